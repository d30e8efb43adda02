' Draws cut-strip rectangles and signature marks for one signature layout, picked by comparing the
' kind string against three StringTable entries. Each matching kind first gets strip rectangles
' offset by minus and plus half of SettingsExporter.StripHeightLimit. The sb_SygnaturaNaKrawedzi
' switch on the Znaczniki_Sygnatura form then picks one of two modes. With the switch off, extra
' rectangles go at offset 0 and AddSignatureMarks places marks. With it on, DrawSignatureMark
' places rotated marks, gated by the RadioSg, RadioSd and RadioSgd buttons, and both counts and
' the form's SignatureSource pass unchanged into every mark call.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer
    ''' <summary>
    ''' iloscWkladow and iloscArkuszy are only forwarded to the mark helpers and are never read
    ''' here. RodzajSygnatury must equal one of the strings looked up for ids 77252, 77262 or 77272;
    ''' any other value makes the method draw nothing. The kind checks are separate If blocks rather
    ''' than ElseIf, so every block whose lookup matches runs.
    ''' </summary>
    Public Sub DrawSignature7(ByVal iloscWkladow As Integer, ByVal iloscArkuszy As Integer, ByVal RodzajSygnatury As String)


        ' These strip rectangles are drawn for a matching kind in both edge modes. With
        ' StripHeightLimit 10 the offsets are -5 and +5. The "/" operator yields a Double, so a
        ' limit of 7 gives -3.5 and 3.5 without rounding.
        If RodzajSygnatury = StringTable.StringTable.LookupString(77252) Then
            'kreski do wyciecia
            Call DrawStripRectangle(4, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            Call DrawStripRectangle(4, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        End If
        ' The second kind doubles the strips: positions 4 and 3, each at both half-limit offsets,
        ' four rectangles in total.
        If RodzajSygnatury = StringTable.StringTable.LookupString(77262) Then
            'kreski do wyciecia
            Call DrawStripRectangle(4, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            Call DrawStripRectangle(3, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            Call DrawStripRectangle(4, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            Call DrawStripRectangle(3, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        End If
        ' The third kind covers all four positions 1 to 4 at both offsets, eight rectangles in
        ' total.
        If RodzajSygnatury = StringTable.StringTable.LookupString(77272) Then
            'kreski do wyciecia
            Call DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            Call DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            Call DrawStripRectangle(3, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            Call DrawStripRectangle(4, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            Call DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            Call DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            Call DrawStripRectangle(3, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            Call DrawStripRectangle(4, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        End If

        ' Off mode tests the kind again and adds rectangles at offset 0 between the pair drawn
        ' above, so each position ends up with three offsets. With a limit of 10 these are -5, 0
        ' and +5.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

            If RodzajSygnatury = StringTable.StringTable.LookupString(77252) Then
                'kreski do wyciecia
                Call DrawStripRectangle(4, 1, 0)
                ' In every AddSignatureMarks call in this mode, the True flag comes with 180 and
                ' False comes with 0. Change the flag and the last argument together to keep that
                ' pairing.
                Call AddSignatureMarks(iloscWkladow, iloscArkuszy, 4, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            ' Position 4 gets the True/180 mark and position 3 the False/0 mark, matching the two
            ' offset-0 rectangles drawn just before them.
            If RodzajSygnatury = StringTable.StringTable.LookupString(77262) Then
                'kreski do wyciecia
                Call DrawStripRectangle(4, 1, 0)
                Call DrawStripRectangle(3, 1, 0)

                Call AddSignatureMarks(iloscWkladow, iloscArkuszy, 4, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                Call AddSignatureMarks(iloscWkladow, iloscArkuszy, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

            End If

            ' Marks alternate by position: odd positions 1 and 3 get False/0, and even positions 2
            ' and 4 get True/180.
            If RodzajSygnatury = StringTable.StringTable.LookupString(77272) Then
                'kreski do zcinacia 
                Call DrawStripRectangle(1, 1, 0)
                Call DrawStripRectangle(2, 1, 0)
                Call DrawStripRectangle(3, 1, 0)
                Call DrawStripRectangle(4, 1, 0)

                Call AddSignatureMarks(iloscWkladow, iloscArkuszy, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                Call AddSignatureMarks(iloscWkladow, iloscArkuszy, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                Call AddSignatureMarks(iloscWkladow, iloscArkuszy, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                Call AddSignatureMarks(iloscWkladow, iloscArkuszy, 4, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
        End If

        ' Edge mode draws no offset-0 rectangles and uses DrawSignatureMark instead. RadioSgd
        ' enables every group. RadioSg alone enables only the SG group. RadioSd alone enables the
        ' SD, SGD and GD groups. If none of the three is checked, this mode draws no marks at all.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

            ' The first kind uses position 1 for SG, position 0 for SD, position 2 for SGD and
            ' position 4 for GD.
            If RodzajSygnatury = StringTable.StringTable.LookupString(77252) Then
                'sygnaturka do wyciecia
                'SG
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' Each placement is drawn twice, as copy 1 with False and copy 2 with True.
                    ' Every DrawSignatureMark call in the method keeps that pairing. Outside the
                    ' SGD group, both copies share the same offset and angle.
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If


                'SD
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' SD marks use position 0 with the same 270 angle as SG.
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                'SGD
                If SettingsExport.SettingsExporter.XPosition > 0 Then
                    ' sygnaturka do wyciecia
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        ' This branch is reached only when SettingsExporter.XPosition is positive,
                        ' and it places four position-2 marks, one of each copy on each side. With
                        ' XPosition 20 the offsets are -10 and +10. Copy 1 goes to -10 at 90 and
                        ' to +10 at 270. Copy 2 goes to +10 at 270 and to -10 at 90. So the
                        ' negative side always uses 90 and the positive side always uses 270.
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    ' sygnaturka do wyciecia
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                Else
                    'sygnaturka do wyciecia
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        ' When XPosition is zero or less, only two position-2 marks are drawn.
                        ' Copy 1 takes 270 and copy 2 takes 90. With XPosition 0 both sit at
                        ' offset 0. With XPosition -20, copy 1 lands at +10 rotated 270 and copy 2
                        ' at -10 rotated 90.
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                End If


                'GD
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' GD uses position 4 at angle 90. It is gated by RadioSd or RadioSgd, not by
                    ' RadioSg.
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If


            ' The second kind's edge-mode marks match the first kind call for call. Position 3,
            ' which gets strips and marks in off mode, gets no mark here.
            If RodzajSygnatury = StringTable.StringTable.LookupString(77262) Then
                'sygnaturka do wyciecia

                'SG
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If




                'SD
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                'SGD
                If SettingsExport.SettingsExporter.XPosition > 0 Then
                    ' sygnaturka do wyciecia
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        ' This is the same positive-XPosition layout as the first kind: the
                        ' negative-offset side at 90 and the positive side at 270.
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    ' sygnaturka do wyciecia
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If

                Else
                    'sygnaturka do wyciecia
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        ' A non-positive XPosition again gives only two marks, copy 1 at 270 and
                        ' copy 2 at 90.
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                End If



                'GD
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If

            ' The third kind adds position 3 to the SG group, so RadioSg or RadioSgd draws four SG
            ' marks here instead of two. The SD, SGD and GD groups match the other two kinds.
            If RodzajSygnatury = StringTable.StringTable.LookupString(77272) Then

                'sygnaturka do zcinacia

                'SG
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' Position 3 follows the same pairing as position 1: copy 1 with False, copy 2
                    ' with True, both at 270.
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If




                'SD
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                'SGD
                If SettingsExport.SettingsExporter.XPosition > 0 Then
                    ' sygnaturka do zcinacia
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        ' The four-mark SGD layout is repeated here, with the negative side at 90
                        ' and the positive side at 270.
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    ' sygnaturka do zcinacia
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                Else
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        ' Here the two-mark layout applies: copy 1 at 270 on the negated half of
                        ' XPosition, and copy 2 at 90 on the plain half.
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                End If


                'GD
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' With RadioSgd checked and a positive XPosition, this kind draws 4 SG, 2 SD,
                    ' 4 SGD and 2 GD marks, 12 in total. With XPosition at zero or below it draws
                    ' 10.
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    Call DrawSignatureMark(iloscWkladow, iloscArkuszy, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If

        End If
    End Sub

End Module
End Namespace
