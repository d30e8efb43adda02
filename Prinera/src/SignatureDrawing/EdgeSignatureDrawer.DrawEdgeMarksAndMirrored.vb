' Chooses which glue strips and signature marks to draw for a mode string, and a second routine
' gives a mirrored arrangement with the same structure. Both routines read live state from the
' Znaczniki_Sygnatura form. Its sb_SygnaturaNaKrawedzi switch picks between fixed marks from
' DrawSignatureMark and a set of up to six marks from AddSignatureMarks, and the RadioSg, RadioSd
' and RadioSgd buttons filter that set. Offsets are read from SettingsExporter at call time.
Imports System.Drawing.Printing
Imports DynamicPDF
Imports O2S.Components.PDFView4NET
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Management
Imports DevComponents.DotNetBar.Layout
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer
    ''' <summary>
    ''' The d and e arguments are only passed through to the mark routines. The string i is tested
    ''' against two looked-up strings in separate Ifs rather than ElseIf, so a value that matches
    ''' neither draws nothing.
    ''' </summary>
    Public Sub DrawEdgeMarks(ByVal d As Integer, ByVal e As Integer, ByVal i As String)
        If i = StringTable.StringTable.LookupString(77232) Then

            ' The two glue strips differ only in the sign of the third argument, which is half of
            ' XPosition each way. For XPosition 40 these are -20 and 20.
            DrawGlueStrip(1, 1, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExport.SettingsExporter.XPosition / 2)

            ' With the switch off, two marks are drawn at 270 degrees with identical arguments
            ' except the offset, which is half of StripHeightLimit on each side of zero. A limit
            ' of 30 gives -15 and 15.
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then

                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2, 270)

            End If
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then

                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2, 270)

            End If
            ' With the switch on, the RadioSg condition adds the first two marks and the RadioSd
            ' condition adds the remaining four. RadioSgd satisfies both conditions, so all six
            ' are added. In every AddSignatureMarks call in both routines, the Boolean is True
            ' exactly when the first position argument is 1.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

            End If

        End If
        If i = StringTable.StringTable.LookupString(77242) Then 'tnij tnij tnij

            ' This mode draws four glue strips: it adds a pair with second argument 2 to the pair
            ' with second argument 1 used by the other mode.
            DrawGlueStrip(1, 1, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 2, -SettingsExport.SettingsExporter.XPosition / 2)

            DrawGlueStrip(1, 1, SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 2, SettingsExport.SettingsExporter.XPosition / 2)

            ' With the switch off, two marks are drawn at zero offset: one at 270 degrees, and one
            ' at 90 degrees with a different second argument and Boolean.
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then

                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                DrawSignatureMark(d, e, 1, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then

                ' Only this first call differs from the first mode, turning the mark to 180
                ' degrees. The other five calls match the first mode's arguments exactly.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

            End If

        End If

    End Sub
    ''' <summary>
    ''' Uses the same mode tests as DrawEdgeMarks, with the arguments changed to give the mirrored
    ''' result. Here too, d and e are only passed through.
    ''' </summary>
    Public Sub DrawEdgeMarksMirrored(ByVal d As Integer, ByVal e As Integer, ByVal i As String)
        If i = StringTable.StringTable.LookupString(77232) Then

            ' Only the glue strips with second argument 2 are drawn here, whereas DrawEdgeMarks
            ' uses second argument 1 for this mode.
            DrawGlueStrip(1, 2, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 2, SettingsExport.SettingsExporter.XPosition / 2)

            ' With the switch off, this mode draws a single mark at 90 degrees instead of the pair
            ' at 270 degrees that DrawEdgeMarks draws.
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then DrawSignatureMark(d, e, 1, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then

                ' All six calls use the same positions as the first mode of DrawEdgeMarks, with
                ' each rotation swapped between 0 and 180. For example, (2, 2) goes from 180 to 0
                ' and (1, 1) goes from 0 to 180.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

            End If

        End If
        If i = StringTable.StringTable.LookupString(77242) Then 'tnij tnij tnij zamień 
            ' The glue strips and the switch-off marks in this mode are identical to those of the
            ' second mode in DrawEdgeMarks.
            DrawGlueStrip(1, 1, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 2, -SettingsExport.SettingsExporter.XPosition / 2)

            DrawGlueStrip(1, 1, SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 2, SettingsExport.SettingsExporter.XPosition / 2)

            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then

                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                DrawSignatureMark(d, e, 1, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)


            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then

                ' The two RadioSg calls keep the rotations that DrawEdgeMarks uses. The four
                ' RadioSd calls have their rotations swapped, so (2, 2) and (1, 2) become 0, and
                ' (1, 0) and (2, 0) become 180.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

            End If
        End If

    End Sub
End Module
End Namespace
