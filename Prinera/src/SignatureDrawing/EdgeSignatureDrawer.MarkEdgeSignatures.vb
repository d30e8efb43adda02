' Chooses which signature stripes or mark rectangles to draw along sheet edges and with what
' arguments. The choice depends on the page side in BlankCellText ("RECTO" or "VERSO"), the layout
' Mode string, the selected brand symbol, and the check boxes and radio buttons on the
' Znaczniki_Sygnatura form. All of these are read live on each call, so the forms and shared state
' must be set up before MarkEdgeSignatures runs. Modes "4" and "2" pass the caller's d and e
' straight through. Modes "1" and "3" derive a pair of positions from d and a row from i and k.
' The drawing itself is done by DrawSignatureStripe and DrawSignatureMarkRectangle; this code only
' picks their arguments and call order.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' In modes "4" and "2" only d and e are used, and both go unchanged as the first two
    ''' arguments. In modes "1" and "3" e is never read: d picks two adjacent first-argument values
    ''' and (i * 2) + k gives the second. Within one branch, calls run in source order, so marks are
    ''' produced in that order.
    ''' </summary>
    Public Sub MarkEdgeSignatures(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer)

        ' Master switch: unless sb_KrawedzieNaParzystych is True, the method draws nothing at all.
        ' The side/mode blocks below are separate If statements rather than ElseIf, and each one
        ' reads BlankCellText and Mode again when it is reached. VB's And and Or evaluate both
        ' operands, so every property in a guard is read even when the first test already fails.
        If My.Forms.Znaczniki_Sygnatura.sb_KrawedzieNaParzystych.Value = True Then

            '-------------------------RECTO-----------------------------
            If App.Geometry.ImpositionState.BlankCellText = "RECTO" And Imposition.LayoutCalculator.Mode = "4" Then

                ' RECTO in mode "4" draws only when sb_SygnaturaNaKrawedzi is True; when it is
                ' False nothing is drawn here. With BrandB, RadioSd (or RadioSgd) yields the two
                ' stripes whose fourth argument is 1, and RadioSg (or RadioSgd) the two whose
                ' fourth argument is 0. RadioSgd therefore yields all four.
                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                    ' Each stripe pair passes third argument 1 with True and third argument 2 with
                    ' False. The two calls carry identical guards that are tested one after the
                    ' other, so any state the first call changes is already visible to the second
                    ' test.
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    ' RadioSg half of the BrandB mapping for mode "4": same third-argument and
                    ' Boolean pairing as above, but with fourth argument 0.
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                End If

                ' BrandC reverses BrandB's mapping: RadioSd now gives fourth argument 0 and
                ' RadioSg gives 1. If rm_Marki matches neither brand symbol, this mode draws
                ' nothing. If BrandB and BrandC share a symbol, both blocks run and both sets of
                ' stripes are drawn.
                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    ' Example: with only RadioSg checked, BrandC draws (1, 1, True) and (2, 1,
                    ' False). These are the same calls BrandB makes for RadioSd.
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                End If
            End If


            ' RECTO in mode "2" draws the same four stripes as mode "4" but with the radio roles
            ' swapped. For BrandB, RadioSg now selects fourth argument 1 and RadioSd selects 0. As
            ' in mode "4", nothing is drawn while sb_SygnaturaNaKrawedzi is False.
            If App.Geometry.ImpositionState.BlankCellText = "RECTO" And Imposition.LayoutCalculator.Mode = "2" Then

                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    ' RadioSd half for BrandB in mode "2": fourth argument 0, again with third
                    ' argument 1 paired with True and 2 with False.
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                End If

                ' BrandC in mode "2" is again the reverse of BrandB: RadioSg gives fourth argument
                ' 0 and RadioSd gives 1. With RadioSgd checked, both brands end up drawing all
                ' four stripes, only in a different order.
                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                End If
            End If


            '-------------------------VERSO-----------------------------
            If App.Geometry.ImpositionState.BlankCellText = "VERSO" And Imposition.LayoutCalculator.Mode = "4" Then

                ' VERSO in mode "4" makes exactly the same calls as RECTO in mode "4" for every
                ' brand and radio choice. In this mode the page side therefore does not change the
                ' output, and a change to one block alone would make the two sides differ.
                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                End If

                ' BrandC for VERSO mode "4", matching the RECTO block: RadioSd gives fourth
                ' argument 0 and RadioSg gives 1.
                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                End If
            End If


            ' VERSO in mode "2" repeats the RECTO mode "2" calls unchanged, including the swap of
            ' RadioSg and RadioSd relative to mode "4".
            If App.Geometry.ImpositionState.BlankCellText = "VERSO" And Imposition.LayoutCalculator.Mode = "2" Then

                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                End If

                ' BrandC for VERSO mode "2": RadioSg gives fourth argument 0 and RadioSd gives 1,
                ' the same as on RECTO.
                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                        DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                End If
            End If


            ' VERSO in mode "1" computes its arguments instead of passing d and e through. The
            ' first argument is ((d - 1) * 2) plus an offset, and the second is (i * 2) + k.
            ' Example: d = 3, i = 2, k = 1 gives the pair 5 and 6 (Case 0) and second argument 5.
            If App.Geometry.ImpositionState.BlankCellText = "VERSO" And Imposition.LayoutCalculator.Mode = "1" Then

                ' The count is looked up with
                ' licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet and decides how the
                ' position pair is shifted. Case 0 uses offsets +1 and +2; Case 1 uses +0 and +1.
                ' Any other value matches no Case, and nothing is drawn for this mode.
                Dim licznikNiepelnych As Integer = My.Forms.Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(My.Forms.Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)

                Select Case licznikNiepelnych

                    Case 0

                        ' When sb_SygnaturaNaKrawedzi is False, the two stripes are drawn whatever
                        ' the radio buttons say. This is the opposite of modes "4" and "2", where
                        ' False draws nothing.
                        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then

                                ' BrandB: the higher position (6 for d = 3) gets third argument 2
                                ' with True, and the lower one (5) gets 1 with False. The fourth
                                ' argument is 1 for both.
                                DrawSignatureStripe(((d - 1) * 2) + 2, (i * 2) + k, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                                DrawSignatureStripe(((d - 1) * 2) + 1, (i * 2) + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                            End If

                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then

                                ' BrandC swaps which position gets third argument 2. The lower one
                                ' (5) gets 2 with True, the higher one (6) gets 1 with False, and
                                ' the fourth argument is 0.
                                DrawSignatureStripe(((d - 1) * 2) + 1, (i * 2) + k, 2, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                                DrawSignatureStripe(((d - 1) * 2) + 2, (i * 2) + k, 1, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                            End If

                        End If

                        ' When sb_SygnaturaNaKrawedzi is True, mark rectangles replace the
                        ' stripes. Each position can receive one rectangle per radio group, so
                        ' RadioSgd yields four rectangles and RadioSd or RadioSg alone yields two.
                        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then

                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    ' BrandB passes True to every rectangle, and the fourth
                                    ' argument is 1 in all rectangle calls. Only the position, the
                                    ' third argument and the X offset vary. Here RadioSd puts
                                    ' third argument 2 on the higher position with no offset.
                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 2, (i * 2) + k, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    ' Rectangles with third argument 1 are shifted by half of
                                    ' SettingsExporter.XPosition: positive on one position and
                                    ' negative on the other. With XPosition = 10 and d = 3, BrandB
                                    ' gets +5 on position 6 here and -5 on position 5 below.
                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 2, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If


                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    ' Under RadioSd, the lower position gets third argument 0,
                                    ' while the higher one got 2 just above.
                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 0, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If


                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    ' The negative half offset goes to the lower position, so the
                                    ' two RadioSg rectangles sit at +XPosition/2 and -XPosition/2
                                    ' on the pair.
                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If

                            End If


                            ' BrandC passes False and mirrors BrandB across the pair. The lower
                            ' position gets the 2 rectangle and +XPosition/2; the higher one gets
                            ' the 0 rectangle and -XPosition/2.
                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then

                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    ' For d = 3 and XPosition = 10, this places the +5 rectangle
                                    ' on position 5, the reverse of BrandB.
                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    ' Position (d - 1) * 2 + 2 receives the third-argument 0
                                    ' rectangle under RadioSd, with False.
                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 2, (i * 2) + k, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 2, (i * 2) + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If

                            End If

                        End If

                    ' Case 1 repeats Case 0 with both positions one lower: offsets +0 and +1
                    ' instead of +1 and +2, so d = 3 gives 4 and 5. The pairing of brand, third
                    ' argument and Boolean with higher and lower positions is otherwise the same.
                    Case 1

                        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then

                                DrawSignatureStripe(((d - 1) * 2) + 1, (i * 2) + k, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                                ' With d = 1 the lower position evaluates to 0.
                                DrawSignatureStripe(((d - 1) * 2) + 0, (i * 2) + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                            End If

                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                                ' BrandC draws the higher position first here, the reverse of its
                                ' call order in Case 0.
                                DrawSignatureStripe(((d - 1) * 2) + 1, (i * 2) + k, 1, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                                DrawSignatureStripe(((d - 1) * 2) + 0, (i * 2) + k, 2, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                            End If

                        End If

                        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                            ' BrandB rectangles for Case 1: the higher position (5 for d = 3) gets
                            ' the 2 rectangle and +XPosition/2, and the lower one (4) gets the 0
                            ' rectangle and -XPosition/2, all with True.
                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then

                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If


                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 0, (i * 2) + k, 0, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If


                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 0, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If

                            End If


                            ' BrandC rectangles for Case 1: the lower position gets the 2
                            ' rectangle and +XPosition/2, and the higher one gets the 0 rectangle
                            ' and -XPosition/2, all with False.
                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then

                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 0, (i * 2) + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 0, (i * 2) + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If

                            End If

                        End If

                End Select

            End If


            ' VERSO mode "3" uses the same position and row formulas and the same Case 0/Case 1
            ' shift as mode "1". For rectangles, however, the radio groups trade roles: RadioSg
            ' controls the third-argument 2 and 0 rectangles, and RadioSd controls the two offset
            ' ones.
            If App.Geometry.ImpositionState.BlankCellText = "VERSO" And Imposition.LayoutCalculator.Mode = "3" Then

                ' As in mode "1", only counts of 0 and 1 lead to any drawing.
                Dim licznikNiepelnych As Integer = My.Forms.Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(My.Forms.Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)

                Select Case licznikNiepelnych
                    Case 0

                        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then

                                ' Compared with mode "1", the third argument moves to the other
                                ' position while the Boolean stays with its position. For BrandB
                                ' the lower position gets 2 with False and the higher one gets 1
                                ' with True.
                                DrawSignatureStripe(((d - 1) * 2) + 1, (i * 2) + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                                DrawSignatureStripe(((d - 1) * 2) + 2, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                            End If

                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then

                                ' BrandC: the higher position gets 2 with False and the lower one
                                ' gets 1 with True, both with fourth argument 0.
                                DrawSignatureStripe(((d - 1) * 2) + 2, (i * 2) + k, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                                DrawSignatureStripe(((d - 1) * 2) + 1, (i * 2) + k, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                            End If

                        End If


                        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then

                                ' In mode "3", BrandB puts the 2 rectangle and +XPosition/2 on the
                                ' lower position, and the 0 rectangle and -XPosition/2 on the
                                ' higher one. This is the reverse of mode "1". With XPosition = 10
                                ' and d = 3, position 5 gets +5 and position 6 gets -5.
                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 2, (i * 2) + k, 0, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    ' The offset rectangles here are driven by RadioSd, whereas in
                                    ' mode "1" RadioSg drives them.
                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 2, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If

                            End If


                            ' BrandC mirrors BrandB again: the higher position gets the 2
                            ' rectangle and +XPosition/2, and the lower one gets the 0 rectangle
                            ' and -XPosition/2, all with False.
                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then

                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 2, (i * 2) + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 2, (i * 2) + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If

                            End If

                        End If

                    ' Case 1 tests the brand before sb_SygnaturaNaKrawedzi, and it guards each
                    ' stripe call with its own False test. The resulting calls still match Case 0
                    ' shifted one position lower. ((d - 1) * 2) - 0 equals ((d - 1) * 2) + 0, so
                    ' for d = 1 the lower position is 0.
                    Case 1

                        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then

                            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                                ' BrandB: the lower position gets third argument 2 with False, and
                                ' the higher one gets 1 with True, as in Case 0.
                                DrawSignatureStripe(((d - 1) * 2) - 0, (i * 2) + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                            End If

                            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                                DrawSignatureStripe(((d - 1) * 2) + 1, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                            End If

                        End If

                        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then

                            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                                ' BrandC: the higher position gets 2 with False, and the lower one
                                ' gets 1 with True, with fourth argument 0.
                                DrawSignatureStripe(((d - 1) * 2) + 1, (i * 2) + k, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                            End If

                            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                                DrawSignatureStripe(((d - 1) * 2) + 0, (i * 2) + k, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                            End If

                        End If

                        ' Rectangles repeat the Case 0 layout one position lower. With d = 3 and
                        ' XPosition = 10, BrandB gives position 4 the 2 rectangle and +5, and
                        ' position 5 the 0 rectangle and -5.
                        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then

                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) - 0, (i * 2) + k, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 0, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If


                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) - 0, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If

                            End If


                            ' BrandC: position (d - 1) * 2 + 1 gets the 2 rectangle and
                            ' +XPosition/2, and position (d - 1) * 2 gets the 0 rectangle and
                            ' -XPosition/2, all with False.
                            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then

                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If


                                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 0, (i * 2) + k, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                                End If

                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 0, (i * 2) + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If


                                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                                    ' This is the last rectangle for BrandC in mode "3" Case 1.
                                    ' Under RadioSgd it follows three earlier calls, in the order
                                    ' 2, 0, negative offset, positive offset.
                                    DrawSignatureMarkRectangle(((d - 1) * 2) + 1, (i * 2) + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0)

                                End If

                            End If

                        End If

                End Select

            End If

        End If

    End Sub

End Module
End Namespace
