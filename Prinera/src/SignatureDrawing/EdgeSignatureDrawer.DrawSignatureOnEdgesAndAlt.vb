' Places glue strips and signature marks for one sheet, based on a layout string and the current
' settings on the Znaczniki_Sygnatura form. Each method compares i with two strings taken from
' StringTable and runs a separate block for each match, so a value matching neither draws nothing.
' Each block first draws glue strips at plus and minus half of SettingsExporter.XPosition. It then
' chooses between single DrawSignatureMark calls and several AddSignatureMarks calls, depending on
' the sb_SygnaturaNaKrawedzi switch. The two methods differ only in the first layout, where they
' pick different strip rows, mark positions and rotations.
Imports System.Drawing.Printing

Namespace SignatureDrawing
Partial Friend Module EdgeSignatureDrawer

    ''' <summary>
    ''' d and e are passed unchanged to every mark call. Nothing is returned, and all options are
    ''' read live from the form's default instance, so they must be set before this runs.
    ''' </summary>
    Public Sub DrawSignatureOnEdges(ByVal d As Integer, ByVal e As Integer, ByVal i As String)
        ' The two layout checks are plain Ifs, not ElseIf, so each is tested on its own against
        ' the looked-up text.
        If i = StringTable.StringTable.LookupString(77232) Then
            ' The strips are symmetric about zero. "/" is floating-point division, so an XPosition
            ' of 40 gives -20 and 20, and 41 gives -20.5 and 20.5 before the value is handed to
            ' DrawGlueStrip.
            DrawGlueStrip(1, 2, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 2, SettingsExport.SettingsExporter.XPosition / 2)

            ' With the edge switch off, one mark is drawn at position 1,2 turned 270, and the
            ' radio buttons are ignored.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If

            ' With the switch on, the radio buttons choose which AddSignatureMarks calls run.
            ' RadioSgd enables all six, and with none checked no mark is drawn.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                ' Calls whose second number is 1 depend on RadioSd or RadioSgd. Here the 1,1 call
                ' uses rotation 0, while the second layout uses 180 for the same position.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                ' Calls whose second number is 2 or 0 depend on RadioSg or RadioSgd. Within each
                ' pair the True flag always goes with first number 1 and False with 2.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
            End If

        End If

        ' The second layout uses both strip rows, 1 and 2, on each side, so four strips are drawn.
        If i = StringTable.StringTable.LookupString(77242) Then
            DrawGlueStrip(1, 2, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 2, SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExport.SettingsExporter.XPosition / 2)

            ' Two fixed marks, at 1,2 turned 270 and at 1,1 turned 90, are drawn when the edge
            ' switch is off.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

            ' The six conditional calls match the first layout except that 1,1 is rotated 180
            ' instead of 0.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
            End If

        End If

    End Sub


    ''' <summary>
    ''' Same flow and parameters as DrawSignatureOnEdges. Only the first layout differs, and the
    ''' second layout block is identical to the one above.
    ''' </summary>
    Public Sub DrawSignatureOnEdgesAlt(ByVal d As Integer, ByVal e As Integer, ByVal i As String)
        If i = StringTable.StringTable.LookupString(77232) Then
            ' Unlike DrawSignatureOnEdges, this layout puts both strips on row 1 rather than row
            ' 2, still at plus and minus XPosition / 2.
            DrawGlueStrip(1, 1, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExport.SettingsExporter.XPosition / 2)

            ' The single fixed mark here sits at 1,1 with the False flag and rotation 90, instead
            ' of 1,2, True and 270.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

            ' The edge-mode calls for this layout keep 1,1 at rotation 0, the same as the first
            ' layout in DrawSignatureOnEdges.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
            End If

        End If

        ' From here the strips, fixed marks and rotations repeat the second layout of
        ' DrawSignatureOnEdges exactly, so a change to one should usually be mirrored in the
        ' other.
        If i = StringTable.StringTable.LookupString(77242) Then
            DrawGlueStrip(1, 2, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 2, SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExport.SettingsExporter.XPosition / 2)

            ' Both fixed marks are drawn, facing opposite ways at 270 and 90.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

            ' Position 1,1 is turned 180 here, as in the other method's second layout. The
            ' remaining five calls keep the same radio-button gating.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
            End If

        End If

    End Sub

End Module
End Namespace
