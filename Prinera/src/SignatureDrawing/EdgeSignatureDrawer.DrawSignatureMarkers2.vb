' Picks which edge markers to draw for a signature by testing two string settings against four
' looked-up combinations, then checking the current brand symbol and several signature option
' controls within each. The routine reads shared state from App.Geometry.ImpositionState,
' Imposition.LayoutCalculator, Form_Glowna and Znaczniki_Sygnatura and keeps none of its own. It
' only dispatches to DrawStripRectangle, DrawGlueStrip, DrawSignatureStripe and
' DrawSignatureMarkRectangle. Both integer parameters pass through unchanged to the stripe and
' mark-rectangle calls, and every call gives 0F for its trailing float arguments.
Namespace SignatureDrawing
    Partial Module EdgeSignatureDrawer

        ''' <summary>
        ''' Works through four independent If blocks in order and returns nothing. The looked-up
        ''' strings are fetched again on every test. When those strings differ from one another, at
        ''' most one block can match per call.
        ''' </summary>
        Public Sub DrawSignatureMarkers2(d As Integer, e As Integer)

            ' VB And does not short-circuit here, so both comparisons and both lookups always run.
            ' This block pairs the 6392 text with the 76114 mode.
            If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76114) Then

                ' The two brand tests are separate Ifs, not ElseIf, so a symbol equal to both
                ' BrandB and BrandC would draw both rectangles.
                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                    DrawStripRectangle(1, 0, 0F)
                End If


                ' Differs from the BrandB call only in the second argument (1 instead of 0). The
                ' next block swaps these values.
                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                    DrawStripRectangle(1, 1, 0F)
                End If


                ' The strip rectangle above is drawn whatever this flag holds. The stripes and
                ' mark rectangles below appear only when it is set.
                If Znaczniki_Sygnatura.sb_KrawedzieNaParzystych.Value Then
                    ' With edge signatures off, a single stripe is drawn per brand. BrandB passes
                    ' (1, 0, True) and BrandC passes (1, 1, False).
                    If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                            DrawSignatureStripe(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                            DrawSignatureStripe(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                    End If

                    ' With edge signatures on, the radio buttons decide which mark rectangles
                    ' appear. RadioSgd satisfies both conditions, so for example BrandB with
                    ' RadioSgd draws (0, 1, False) and then (1, 1, False). RadioSg alone draws
                    ' only the first, and RadioSd alone only the second.
                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                        ' If none of the three radios is checked, nothing is drawn here even
                        ' though edge signatures are on.
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureMarkRectangle(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                    End If

                    ' BrandC mirrors BrandB: the RadioSg case uses first argument 1 and the
                    ' RadioSd case uses 0, both with True instead of False.
                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureMarkRectangle(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureMarkRectangle(d, e, 0, 1, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                    End If
                End If
            End If


            ' Same 6392 text as the first block, but paired with the 76154 mode. Each brand's
            ' values are mirrored relative to that block.
            If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76154) Then

                ' BrandB now takes (1, 1) and BrandC takes (1, 0), the reverse of the 76114 case.
                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                    DrawStripRectangle(1, 1, 0F)
                End If


                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                    DrawStripRectangle(1, 0, 0F)
                End If


                ' The stripe arguments are swapped between brands compared with the first block:
                ' BrandB gets (1, 1, False) and BrandC gets (1, 0, True).
                If Znaczniki_Sygnatura.sb_KrawedzieNaParzystych.Value Then
                    If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                            DrawSignatureStripe(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                            DrawSignatureStripe(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                    End If

                    ' The RadioSd test comes first here, so with RadioSgd checked BrandB draws (0,
                    ' 1, True) before (1, 1, True). This order is the reverse of the first block.
                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureMarkRectangle(d, e, 0, 1, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureMarkRectangle(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                    End If

                    ' BrandC uses False for both rectangles, against True for BrandB in this
                    ' block.
                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureMarkRectangle(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                    End If
                End If
            End If


            ' The 6296 text selects a glue strip instead of a strip rectangle, and it swaps the
            ' roles of the stripe and mark calls used in the 6392 blocks.
            If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76114) Then

                ' BrandB passes (1, 1) and BrandC passes (0, 1). Here the first argument varies,
                ' not the second.
                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                    DrawGlueStrip(1, 1, 0F)
                End If


                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                    DrawGlueStrip(0, 1, 0F)
                End If


                ' As before, only the glue strip is drawn when this flag is clear.
                If Znaczniki_Sygnatura.sb_KrawedzieNaParzystych.Value Then

                    ' With edge signatures off, this block draws a mark rectangle where the 6392
                    ' blocks drew a stripe.
                    If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                            DrawSignatureMarkRectangle(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                            DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                    End If

                    ' With edge signatures on it draws stripes, gated by the same radio rules.
                    ' RadioSg gives (1, 0, True), RadioSd gives (1, 1, True), and RadioSgd gives
                    ' both in that order.
                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureStripe(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureStripe(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                    End If

                    ' For BrandC, RadioSg maps to (1, 1, False) and RadioSd to (1, 0, False), the
                    ' opposite second arguments from BrandB.
                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureStripe(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureStripe(d, e, 1, 0, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                    End If
                End If
            End If


            ' The 6296 text with the 76154 mode mirrors the previous block by brand.
            If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76154) Then

                ' The glue arguments are swapped between brands: BrandB (0, 1) and BrandC (1, 1).
                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                    DrawGlueStrip(0, 1, 0F)
                End If


                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                    DrawGlueStrip(1, 1, 0F)
                End If


                ' Mark rectangles and stripes below still require this flag.
                If Znaczniki_Sygnatura.sb_KrawedzieNaParzystych.Value Then

                    ' The BrandB and BrandC mark rectangles take each other's arguments from the
                    ' 76114 glue block.
                    If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                            DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                            DrawSignatureMarkRectangle(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                    End If

                    ' BrandB here uses the arguments that BrandC had in the 76114 glue block, and
                    ' the radio order stays RadioSg then RadioSd.
                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureStripe(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureStripe(d, e, 1, 0, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                    End If


                    ' BrandC takes BrandB's 76114 arguments, (1, 0, True) for RadioSg and (1, 1,
                    ' True) for RadioSd. This completes the mirror.
                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureStripe(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then
                            DrawSignatureStripe(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        End If
                    End If
                End If
            End If
        End Sub


    End Module
End Namespace
