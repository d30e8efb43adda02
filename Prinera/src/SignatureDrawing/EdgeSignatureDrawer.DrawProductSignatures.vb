' Draws the strip rectangles and signature marks for one of three product modes. The mode is
' chosen by comparing a string argument with three string-table lookups. Strip rectangles are
' drawn first in every case. After that, the sb_SygnaturaNaKrawedzi switch on the
' Znaczniki_Sygnatura form picks one of two paths. When it is off, marks go through
' AddSignatureMarks. When it is on, they go through DrawSignatureMark, and each call is gated by
' the RadioSg, RadioSd and RadioSgd buttons. Offsets come from StripHeightLimit and XPosition on
' SettingsExport.SettingsExporter, and all of this state is read at the moment of the call.
Imports DynamicPDF.Merger
Imports System.Drawing.Printing
Imports DynamicPDF
Imports DynamicPDF.PageElements
Imports DynamicPDF.HtmlConverter
Imports O2S.Components.PDFView4NET.PDFDoc
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports DynamicPDF.Imaging
Imports DevComponents.DotNetBar


Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

#Region "Drukowanie wybranych produktów - Ulotki i Plakat"

    ''' <summary>
    ''' Parameters d and e are only passed unchanged to the mark methods; the strip rectangles never
    ''' use them. Parameter i is tested with separate If blocks rather than ElseIf, so if it matches
    ''' none of the three lookups, nothing at all is drawn.
    ''' </summary>
    Public Sub DrawProductSignatures(ByVal d As Integer, ByVal e As Integer, ByVal i As String)

        ' Each strip position is drawn twice, once at minus and once at plus half of
        ' StripHeightLimit. For example, a limit of 8 gives -4 and +4. VB's / is not integer
        ' division, so a limit of 5 gives -2.5 and +2.5.
        If i = StringTable.StringTable.LookupString(77252) Then
            DrawStripRectangle(3, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(3, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        End If

        ' This mode adds position 4 to position 3, giving four rectangles in total.
        If i = StringTable.StringTable.LookupString(77262) Then 'Tryptyk
            DrawStripRectangle(3, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(4, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(3, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(4, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        End If

        ' This mode covers positions 1 through 4, giving eight rectangles, each with both
        ' half-limit offsets.
        If i = StringTable.StringTable.LookupString(77272) Then 'Zawieszka 4-rzedowa
            DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(3, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(4, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(3, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(4, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        End If


        ' The two branches test Value against False and then against True, so for a Boolean
        ' exactly one of them runs. In this branch every mark has second argument 1 and zero
        ' offsets. A True flag always comes with rotation 180, and a False flag with rotation 0.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            If i = StringTable.StringTable.LookupString(77252) Then 'Sygnatura w trybie Arkusz
                ' This mode gets a single unrotated mark at position 3.
                AddSignatureMarks(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If i = StringTable.StringTable.LookupString(77262) Then 'Sygnatura w trybie Tryptyk
                ' Position 3 stays unrotated, while position 4 is flagged True and turned 180.
                AddSignatureMarks(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                AddSignatureMarks(d, e, 4, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If i = StringTable.StringTable.LookupString(77272) Then 'Sygnatura w trybie Zawieszka 4-rzedowa
                ' Odd positions 1 and 3 are unrotated and even positions 2 and 4 are flagged True
                ' at 180, giving four marks that alternate.
                AddSignatureMarks(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                AddSignatureMarks(d, e, 2, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

                AddSignatureMarks(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                AddSignatureMarks(d, e, 4, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
        End If

        ' Each call here needs a radio condition. Positions 1 and 3 belong to the RadioSg group,
        ' and positions 0, 2 and 4 belong to the RadioSd group. RadioSgd satisfies both groups,
        ' and if none of the three is checked, no mark is drawn. Marks come in pairs: second
        ' argument 1 goes with flag False, and 2 goes with True.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            'Sygnatura CIEŃ
            If i = StringTable.StringTable.LookupString(77252) Then 'Sygnatura w trybie Arkusz

                ' Position 1 is drawn as both the 1/False and the 2/True variant, each rotated
                ' 270.
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                ' Position 0 is the first of the RadioSd group and uses the same 270 rotation as
                ' position 1.
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                ' For a positive XPosition, position 2 gets four marks: each variant at both
                ' -XPosition/2 and +XPosition/2. The negative offset is always rotated 90 and the
                ' positive one 270. With XPosition 20, that is -10 at 90 and +10 at 270 for each
                ' variant.
                If SettingsExport.SettingsExporter.XPosition > 0 Then
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                Else
                    ' For XPosition of zero or less, only two marks are drawn. Variant 1 sits at
                    ' -XPosition/2 rotated 270, and variant 2 at +XPosition/2 rotated 90. With
                    ' -20, variant 1 lands at +10 and variant 2 at -10, which keeps positive
                    ' offsets at 270 and negative ones at 90. With 0, both offsets are zero.
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                End If


                ' Position 4 uses rotation 90, the opposite of the 270 used at position 0.
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 4, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If

            End If
            ' The calls for this mode repeat the previous mode's edge calls one for one. Editing
            ' one block does not change the other.
            If i = StringTable.StringTable.LookupString(77262) Then 'Sygnatura w trybie Tryptyk
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                ' This is the same XPosition split as above: four position-2 marks when XPosition
                ' is positive, two otherwise.
                If SettingsExport.SettingsExporter.XPosition > 0 Then
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If


                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                Else
                    ' With XPosition of zero or less, these are the same two offset marks as in
                    ' the previous mode's non-positive case.
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                End If


                ' The position-4 pair ends this mode, matching the previous mode.
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 4, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If

            End If
            ' This mode repeats the other modes' edge calls and adds position 3 to the RadioSg
            ' group.
            If i = StringTable.StringTable.LookupString(77272) Then 'Sygnatura w trybie Zawieszka 4-rzedowa
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                ' Position 3 is rotated 270 like position 1. If only RadioSd is checked, these
                ' marks are skipped, and this mode then draws the same marks as the other two.
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If


                ' The RadioSd group for this mode starts here with position 0 and continues
                ' through positions 2 and 4, as in the other modes.
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                ' The XPosition handling is identical to the other modes, with positive offsets
                ' rotated 270 and negative ones 90.
                If SettingsExport.SettingsExporter.XPosition > 0 Then
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If


                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                Else
                    ' Non-positive XPosition again yields only the two position-2 marks.
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                End If


                ' These are the last marks the method draws. Nothing is returned, and all output
                ' happens inside the called drawing methods.
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(d, e, 4, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If

            End If
        End If
    End Sub

#End Region


End Module
End Namespace
