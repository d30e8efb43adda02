' Draws one filled rectangular mark, with an optional rotated number label, onto
' ImpositionState.SourcePage. Its size and position come from the marker forms, the options form
' and the shared ImpositionState. The horizontal position sits on the boundary after column i of
' the strip. The vertical position either steps one mark height per d down the strip or is a fixed
' start taken from the form. As a side effect it overwrites ImpositionState.StripWidth and
' StripHeight from the guide offsets, chosen by StackIndex, so StackIndex and the guide offsets
' must be set before each call.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports App.Geometry

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer


    ''' <summary>
    ''' By how the code uses them: d is the step number of the mark and e the step count, i is the
    ''' column boundary and k the row. o picks the top-down or mirrored order and where the label
    ''' sits, r is the colour, and x is the label angle. s and w are shifts added before scaling by
    ''' UnitScale.
    ''' </summary>
    Sub DrawSignatureMark(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer, ByVal o As Boolean, ByVal r As ceTe.DynamicPDF.Color, ByVal s As Single, ByVal w As Single, ByVal x As Integer)

        ' Mark width from the form. Zero or a negative value draws nothing at all.
        Dim sg As Single = Convert.ToSingle(My.Forms.Znaczniki_Sygnatura.SgUpDown.Value)

        If sg > 0 Then

            Dim Yk, Xk As Single
            Dim PozycjaYk As Single
            Dim OffsetSygnatura As Single

            ' For BrandC on page 2 the label angle is turned half a turn and wrapped back below
            ' 360, so 270 becomes 450 and then 90. x is ByVal, so the caller's value is unchanged.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol And My.Forms.Form_PasekWykonaj.aktualna = 2 Then

                x = x + 180

                If x >= 360 Then
                    x = x - 360
                End If

            End If


            ' With both bars on or both off, the offset stays at its initial 0. Only a single bar
            ' moves the mark, by the bar distance plus ColorBarHeightMm.
            If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = False And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = False Then
                OffsetSygnatura = 0
            End If

            If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = False Then
                OffsetSygnatura = SettingsExport.SettingsExporter.ColorBarHeightMm + CType(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value, Single)
            End If

            If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = False And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Then
                OffsetSygnatura = -(SettingsExport.SettingsExporter.ColorBarHeightMm + CType(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value, Single))
            End If

            ' A bottom-only bar gives a negative offset, which is clamped to zero here. Only the
            ' top-only case survives as a nonzero shift.
            If OffsetSygnatura < 0 Then
                OffsetSygnatura = 0
            End If

            ' With the bar markers switched off on the main form, no bar offset applies whatever
            ' the bar switches say.
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = False Then
                OffsetSygnatura = 0
            End If

            ' At 0 or 180 the guide offsets map straight to strip width and height; at 90 or 270
            ' they swap. Any other StackIndex keeps whatever values the shared state already held.
            If ImpositionState.StackIndex = 0 Or ImpositionState.StackIndex = 180 Then
                ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                ImpositionState.StripHeight = ImpositionState.GuideOffsetH
            End If

            If ImpositionState.StackIndex = 90 Or ImpositionState.StackIndex = 270 Then
                ImpositionState.StripWidth = ImpositionState.GuideOffsetH
                ImpositionState.StripHeight = ImpositionState.GuideOffsetG
            End If

            ' Extra horizontal shift for 12-up layouts that have a gap after the first columns.
            ' Columns before the gap get none, the gap column gets half of NUD_Odstep12 and later
            ' columns get all of it.
            Dim OffsetPodzial12wPodzialke As Single = 0

            If My.Forms.Form_PasekWykonaj.aktualna = 1 Then

                ' Example with NUD_Odstep12 = 6 in J12: i = 1 gives 0, i = 2 gives 3, i = 3 or
                ' more gives 6. G12 moves the same pattern one column earlier.
                If Imposition.LayoutCalculator.GroupSize = 12 And Imposition.LayoutCalculator.Mode = "J12" And i = 2 Then
                    OffsetPodzial12wPodzialke = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value / 2, Single)
                End If

                If Imposition.LayoutCalculator.GroupSize = 12 And Imposition.LayoutCalculator.Mode = "J12" And i > 2 Then
                    OffsetPodzial12wPodzialke = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value, Single)
                End If

                If Imposition.LayoutCalculator.GroupSize = 12 And Imposition.LayoutCalculator.Mode = "G12" And i = 1 Then
                    OffsetPodzial12wPodzialke = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value / 2, Single)
                End If

                If Imposition.LayoutCalculator.GroupSize = 12 And Imposition.LayoutCalculator.Mode = "G12" And i > 1 Then
                    OffsetPodzial12wPodzialke = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value, Single)
                End If

            End If

            ' BrandB on page 2 uses the other pattern: J12 starts the half gap at i = 1 and G12 at
            ' i = 2.
            If My.Forms.Form_PasekWykonaj.aktualna = 2 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then

                If Imposition.LayoutCalculator.GroupSize = 12 And Imposition.LayoutCalculator.Mode = "J12" And i = 1 Then
                    OffsetPodzial12wPodzialke = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value / 2, Single)
                End If

                If Imposition.LayoutCalculator.GroupSize = 12 And Imposition.LayoutCalculator.Mode = "J12" And i > 1 Then
                    OffsetPodzial12wPodzialke = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value, Single)
                End If

                If Imposition.LayoutCalculator.GroupSize = 12 And Imposition.LayoutCalculator.Mode = "G12" And i = 2 Then
                    OffsetPodzial12wPodzialke = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value / 2, Single)
                End If

                If Imposition.LayoutCalculator.GroupSize = 12 And Imposition.LayoutCalculator.Mode = "G12" And i > 2 Then
                    OffsetPodzial12wPodzialke = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value, Single)
                End If

            End If

            ' BrandC on page 2 uses the same column rules as page 1.
            If My.Forms.Form_PasekWykonaj.aktualna = 2 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then

                If Imposition.LayoutCalculator.GroupSize = 12 And Imposition.LayoutCalculator.Mode = "J12" And i = 2 Then
                    OffsetPodzial12wPodzialke = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value / 2, Single)
                End If

                If Imposition.LayoutCalculator.GroupSize = 12 And Imposition.LayoutCalculator.Mode = "J12" And i > 2 Then
                    OffsetPodzial12wPodzialke = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value, Single)
                End If

                If Imposition.LayoutCalculator.GroupSize = 12 And Imposition.LayoutCalculator.Mode = "G12" And i = 1 Then
                    OffsetPodzial12wPodzialke = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value / 2, Single)
                End If

                If Imposition.LayoutCalculator.GroupSize = 12 And Imposition.LayoutCalculator.Mode = "G12" And i > 1 Then
                    OffsetPodzial12wPodzialke = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value, Single)
                End If

            End If

            If My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = False Then

                ' Sliding mode splits the strip height into e + 2 equal mark heights. For example,
                ' a strip height of 300 with e = 4 gives Yk = 50. In fixed mode the height comes
                ' straight from the form instead.
                Yk = ImpositionState.StripHeight / (e + 2)

            Else

                Yk = CType(My.Forms.Znaczniki_Sygnatura.nud_DlugoscSygnatury.Value, Single)

            End If


            ' Xk is the boundary at i strip widths, moved left by half the mark width so the mark
            ' is centred on it. Past the middle XPosition is added, before the middle nothing is
            ' added, and at exactly half of ProcessedPageCount half of XPosition is added. If no
            ' case matches, Xk keeps its initial 0.
            If i > ImpositionState.ProcessedPageCount / 2 Then
                Xk = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + i * ImpositionState.StripWidth + SettingsExport.SettingsExporter.XPosition - sg / 2
            End If
            If i < ImpositionState.ProcessedPageCount / 2 Then
                Xk = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + i * ImpositionState.StripWidth - sg / 2
            End If
            If i = ImpositionState.ProcessedPageCount / 2 Then
                Xk = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + i * ImpositionState.StripWidth + SettingsExport.SettingsExporter.XPosition / 2 - sg / 2
            End If

            ' The 12-up gap shift is applied after the choice above, so it adds to every case
            ' alike.
            Xk = Xk + OffsetPodzial12wPodzialke


            If My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = False Then
                ' The base is the top of row k (strip height times k - 1 below PaperHeightAdjust)
                ' less one mark height. Each step then moves one more Yk down. With Yk = 50, d = 1
                ' sits 100 below the row top and d = 2 sits 150 below. Rows in the second half of
                ' RemainingPageCount also drop by StripHeightLimit.
                If o = True Then
                    If k > ImpositionState.RemainingPageCount / 2 Then
                        PozycjaYk = ImpositionState.PaperHeightAdjust - SettingsExport.SettingsExporter.StripHeightLimit - ImpositionState.StripHeight * (k - 1) + My.Settings.MarginesGorny - Yk - ImpositionState.ExtraOffsetTop + OffsetSygnatura - d * Yk
                    End If
                    If k <= ImpositionState.RemainingPageCount / 2 Then
                        PozycjaYk = ImpositionState.PaperHeightAdjust - ImpositionState.StripHeight * (k - 1) + My.Settings.MarginesGorny - Yk - ImpositionState.ExtraOffsetTop + OffsetSygnatura - d * Yk
                    End If
                End If

                ' The order is mirrored: with e = 4, d = 1 takes the lowest slot (4 × Yk) and d =
                ' 4 the highest (1 × Yk).
                If o = False Then
                    If k > ImpositionState.RemainingPageCount / 2 Then
                        PozycjaYk = ImpositionState.PaperHeightAdjust - SettingsExport.SettingsExporter.StripHeightLimit - ImpositionState.StripHeight * (k - 1) + My.Settings.MarginesGorny - Yk - ImpositionState.ExtraOffsetTop + OffsetSygnatura - (e + 1 - d) * Yk
                    End If
                    If k <= ImpositionState.RemainingPageCount / 2 Then
                        PozycjaYk = ImpositionState.PaperHeightAdjust - ImpositionState.StripHeight * (k - 1) + My.Settings.MarginesGorny - Yk - ImpositionState.ExtraOffsetTop + OffsetSygnatura - (e + 1 - d) * Yk
                    End If
                End If

            End If

            ' Fixed mode places every mark at the same start offset from the form, so d and e take
            ' no part in the vertical position.
            If My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = True Then

                If o = True Then
                    If k > ImpositionState.RemainingPageCount / 2 Then
                        PozycjaYk = ImpositionState.PaperHeightAdjust - SettingsExport.SettingsExporter.StripHeightLimit - ImpositionState.StripHeight * (k - 1) - Convert.ToSingle(My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) + My.Settings.MarginesGorny - Yk - ImpositionState.ExtraOffsetTop + OffsetSygnatura
                    End If
                    If k <= ImpositionState.RemainingPageCount / 2 Then
                        PozycjaYk = ImpositionState.PaperHeightAdjust - Convert.ToSingle(My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) + My.Settings.MarginesGorny - Yk - ImpositionState.ExtraOffsetTop + OffsetSygnatura
                    End If
                End If

                If o = False Then
                    If k > ImpositionState.RemainingPageCount / 2 Then
                        ' Unlike the other fixed branches, this one has no Yk term, and the row
                        ' term uses k rather than k - 1.
                        PozycjaYk = ImpositionState.PaperHeightAdjust - ImpositionState.StripHeight * k + Convert.ToSingle(My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) - SettingsExport.SettingsExporter.StripHeightLimit + My.Settings.MarginesGorny - ImpositionState.ExtraOffsetTop + OffsetSygnatura
                    End If
                    If k <= ImpositionState.RemainingPageCount / 2 Then
                        ' The two Yk terms cancel, so this reduces to PaperHeightAdjust less one
                        ' strip height plus the start offset.
                        PozycjaYk = ImpositionState.PaperHeightAdjust - (ImpositionState.StripHeight + Yk) + Convert.ToSingle(My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) + My.Settings.MarginesGorny + Yk - ImpositionState.ExtraOffsetTop + OffsetSygnatura
                    End If
                End If

            End If


            ' Positions and sizes are kept in the form's units until here and are all multiplied
            ' by UnitScale only when the element is built. The mark is sg wide and Yk tall.
            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((Xk + s) * SettingsExport.SettingsExporter.UnitScale, (PozycjaYk + w) * SettingsExport.SettingsExporter.UnitScale, sg * SettingsExport.SettingsExporter.UnitScale, Yk * SettingsExport.SettingsExporter.UnitScale, 0, r))

            ' The label text is d, and its font size equals the scaled mark width. The 100 × 100
            ' box is already in page units. It is nudged by 50 or 100 so the rotated box lines up
            ' with the mark centre. Only angles 90 and 270 draw a label.
            If My.Forms.Znaczniki_Sygnatura.sb_NumerowanieSygnatur.Value Then
                If o = True Then
                    If x = 270 Then
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Label(CStr(d), (s + Xk + sg / 2) * SettingsExport.SettingsExporter.UnitScale - 50, (PozycjaYk - 1) * SettingsExport.SettingsExporter.UnitScale, 100, 100, My.Forms.Form_Glowna.MyFontNormalH, sg * SettingsExport.SettingsExporter.UnitScale, ceTe.DynamicPDF.TextAlign.Center, r) With {.Angle = 270, .VAlign = ceTe.DynamicPDF.VAlign.Center})
                    End If
                    If x = 90 Then

                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Label(CStr(d), (s + Xk + sg / 2) * SettingsExport.SettingsExporter.UnitScale + 50, (PozycjaYk - 1) * SettingsExport.SettingsExporter.UnitScale - 100, 100, 100, My.Forms.Form_Glowna.MyFontNormalH, sg * SettingsExport.SettingsExporter.UnitScale, ceTe.DynamicPDF.TextAlign.Right, r) With {.Angle = 90, .VAlign = ceTe.DynamicPDF.VAlign.Center})

                    End If
                End If
                ' In mirrored order the label sits one unit below the mark's bottom edge instead
                ' of one unit above its top.
                If o = False Then
                    If x = 90 Then
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Label(CStr(d), (s + Xk + sg / 2) * SettingsExport.SettingsExporter.UnitScale - 50 + 100, (PozycjaYk + Yk + 1) * SettingsExport.SettingsExporter.UnitScale, 100, 100, My.Forms.Form_Glowna.MyFontNormalH, sg * SettingsExport.SettingsExporter.UnitScale, ceTe.DynamicPDF.TextAlign.Center, r) With {.Angle = 90, .VAlign = ceTe.DynamicPDF.VAlign.Center})
                    End If
                    If x = 270 Then
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Label(CStr(d), (s + Xk + sg / 2) * SettingsExport.SettingsExporter.UnitScale - 50, (PozycjaYk + Yk + 1) * SettingsExport.SettingsExporter.UnitScale + 100, 100, 100, My.Forms.Form_Glowna.MyFontNormalH, sg * SettingsExport.SettingsExporter.UnitScale, ceTe.DynamicPDF.TextAlign.Right, r) With {.Angle = 270, .VAlign = ceTe.DynamicPDF.VAlign.Center})
                    End If
                End If
            End If
        End If

    End Sub


End Module
End Namespace
