' Draws the dimension rulers of a print sheet as chained horizontal segments in four groups: a top
' row across the strips, a bottom row across the pages with the spacing between them, a side row
' of margin and offset parts, and centre offset markers on the paper edges. Each row sets CurrentY
' first and starts with a segment at x 0. Later segments in the row pass BaseX to
' DrawHorizontalRuler, so where each one lands depends on the value BaseX holds at that call.
' Widths come from live form controls, ImpositionState and SettingsExporter, and page spacing
' comes from each page's rotation and a parity value in the two grids. CurrentY, BaseX,
' RightSpacing, LeftSpacing and _pageWidth are shared fields that the method overwrites and leaves
' set.
Namespace PrintLayout
Partial Module StripDrawer

    ''' <summary>
    ''' d selects the variant: which brand and mode combinations get the extra 12-layout gap, and
    ''' whether the Nieparzysta (d = 1) or Parzysta (d = 2) edge offsets are drawn at the end. Any
    ''' other d still draws the three measurement rows, but it adds no extra gap segments inside the
    ''' loops and draws no edge markers.
    ''' </summary>
    Public Sub DrawPrintAreaWidthsM(ByVal d As Integer) 'Pasek, Plandeka
        'POZIOM GORNY
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' With both the top strip and the strips switch on, the row moves down by ColorBarHeightMm plus
            ' nud_OdsuniecieBrodzikow. Otherwise it stays at the base position. Both branches add
            ' 10 + 7.
            CurrentY = PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + 10 + 7
        Else
            CurrentY = PageMarginTop + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + 10 + 7
        End If
        ' Extra width added to the total-width lines and, in the bottom loop, to the gap after one
        ' page. It is the NUD_Odstep12 value in the 12 layout for DRUK or LAKIER, and 0 otherwise.
        Dim Dodatek As Single
        ' Sum of strip widths: the top loop adds StripWidth once per strip, so CurrentMode 4 with
        ' StripWidth 250 ends at 1000. It is never reset, and the bottom total at the end reuses
        ' this same sum rather than adding up page widths.
        Dim lf As Single = 0
        ' Left lead-in of the top row: left margin plus scale, sheet offset and side mark length,
        ' starting at x 0. The calls that follow pass BaseX instead of a fixed x.
        DrawHorizontalRuler(My.Settings.kolor_TLO, 0, CurrentY, PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)
        ' One strip segment per pass. With CurrentMode below 1 the loop is skipped and lf stays 0.
        For ii As Integer = 1 To Imposition.LayoutCalculator.CurrentMode
            DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, App.Geometry.ImpositionState.StripWidth)
            ' The extra NUD_Odstep12 gap is drawn after one strip, and only in the 12 layout. For
            ' d = 1 it follows strip 2 for DRUK and strip 1 for LAKIER. For d = 2 the brand symbol
            ' decides: DRUK puts it after strip 1 for BrandB and strip 2 for BrandC, and LAKIER
            ' after strip 2 for BrandB and strip 1 for BrandC.
            If My.Forms.Form_Glowna.ButtonX_12.Checked = True Then
                If d = 1 And My.Forms.Form_Glowna.ButtonX_12.Checked = True And Imposition.LayoutCalculator.Mode = "DRUK" And ii = 2 Then
                    DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, My.Forms.Form_Opcje.NUD_Odstep12.Value)
                End If
                ' A brand matches when the Symbol of rm_Marki equals the Symbol of BrandB or
                ' BrandC.
                If d = 2 And My.Forms.Form_Glowna.ButtonX_12.Checked = True And Imposition.LayoutCalculator.Mode = "DRUK" And ii = 1 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                    DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, My.Forms.Form_Opcje.NUD_Odstep12.Value)
                End If
                If d = 2 And My.Forms.Form_Glowna.ButtonX_12.Checked = True And Imposition.LayoutCalculator.Mode = "DRUK" And ii = 2 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                    DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, My.Forms.Form_Opcje.NUD_Odstep12.Value)
                End If
                If d = 1 And My.Forms.Form_Glowna.ButtonX_12.Checked = True And Imposition.LayoutCalculator.Mode = "LAKIER" And ii = 1 Then
                    DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, My.Forms.Form_Opcje.NUD_Odstep12.Value)
                End If
                If d = 2 And My.Forms.Form_Glowna.ButtonX_12.Checked = True And Imposition.LayoutCalculator.Mode = "LAKIER" And ii = 2 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                    DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, My.Forms.Form_Opcje.NUD_Odstep12.Value)
                End If
                If d = 2 And My.Forms.Form_Glowna.ButtonX_12.Checked = True And Imposition.LayoutCalculator.Mode = "LAKIER" And ii = 1 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                    DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, My.Forms.Form_Opcje.NUD_Odstep12.Value)
                End If
            End If
            ' "\" is integer division, so the centre gap follows strip CurrentMode \ 2. With 4,
            ' ii = 2 matches. With 3, ii = 1 matches.
            If ii = Imposition.LayoutCalculator.CurrentMode \ 2 And SettingsExport.SettingsExporter.XPosition > 0 Then
                ' With CurrentMode 1, CurrentMode \ 2 is 0, which no ii reaches, so no centre gap
                ' is drawn. A zero or negative XPosition also skips it.
                DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, SettingsExport.SettingsExporter.XPosition)
            End If
            ' Only strip widths go into lf; the centre gap and the extra gap are added to the
            ' total separately.
            lf = lf + App.Geometry.ImpositionState.StripWidth
        Next
        ' Right lead-out of the top row, mirroring the left one with PageMarginRight in place of
        ' PageMarginLeft.
        DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, PageMarginRight + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)

        ' Unlike the per-strip tests above, this choice ignores d and the brand. The total
        ' therefore includes NUD_Odstep12 whenever the 12 layout is in DRUK or LAKIER.
        If My.Forms.Form_Glowna.ButtonX_12.Checked = True And (Imposition.LayoutCalculator.Mode = "DRUK" Or Imposition.LayoutCalculator.Mode = "LAKIER") Then
            Dodatek = My.Forms.Form_Opcje.NUD_Odstep12.Value
        Else
            Dodatek = 0
        End If


        DrawHorizontalRuler(My.Settings.kolor_TLO, PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength, CurrentY + 6, lf + SettingsExport.SettingsExporter.XPosition + Dodatek)

        ' The bottom row is measured up from PaperHeightAdjust: the sheet offset, PlateIndexC and
        ' 10 + 13 are subtracted, so it sits above the lower edge.
        CurrentY = PageMarginTop + App.Geometry.ImpositionState.PaperHeightAdjust - App.Geometry.ImpositionState.SheetOffsetY - App.Geometry.ImpositionState.PlateIndexC - 10 - 13
        'POZIOM DOLNA KRAWEDŹ
        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' When both the bottom strip and the strips switch are on, the row moves up by the
            ' strip height and its spacing, mirroring the top row's downward shift.
            CurrentY = CurrentY - SettingsExport.SettingsExporter.ColorBarHeightMm - Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        End If

        ' The left lead-in of the bottom row also covers BleedLeft, so the pages start after the
        ' bleed.
        DrawHorizontalRuler(My.Settings.kolor_TLO, 0, CurrentY, PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + BleedLeft)

        ' Range of page columns measured in the bottom row, picked by the layout button: 2 and 4
        ' give 1 to 1, 8 gives 3 to 3, 12 gives 4 to 5 and 16 gives 5 to 7. The tests run in
        ' order, so if several buttons are checked the last one wins. With none checked both stay
        ' 0 and the loop runs once with ii 0.
        Dim Poczotkowa_Naddatki As Integer = 0
        Dim Koncowa_Naddatki As Integer = 0

        If My.Forms.Form_Glowna.ButtonX_2.Checked = True Then
            Poczotkowa_Naddatki = 1
            Koncowa_Naddatki = 1
        End If
        If My.Forms.Form_Glowna.ButtonX_4.Checked = True Then
            Poczotkowa_Naddatki = 1
            Koncowa_Naddatki = 1
        End If
        If My.Forms.Form_Glowna.ButtonX_8.Checked = True Then
            Poczotkowa_Naddatki = 3
            Koncowa_Naddatki = 3
        End If
        If My.Forms.Form_Glowna.ButtonX_12.Checked = True Then
            Poczotkowa_Naddatki = 4
            Koncowa_Naddatki = 5
        End If
        If My.Forms.Form_Glowna.ButtonX_16.Checked = True Then
            Poczotkowa_Naddatki = 5
            Koncowa_Naddatki = 7
        End If
        ' Each pass draws one page segment and, outside the 2 layout, the gap after it. The
        ' closing page after the range is drawn after the loop.
        For ii As Integer = Poczotkowa_Naddatki To Koncowa_Naddatki
            ' RightSpacing of page ii comes from two grids: its rotation in DataGridView_Obroty_M,
            ' read from the column named by the page number as text, and the parity of
            ' DataGridView_Skladka_M column ii + 4. Even parity maps rotation 0 to Sw, 18 to Sz,
            ' 91 to Sg and 27 to Sd; odd parity swaps the 0 and 18 choices. Any other rotation
            ' leaves RightSpacing at its previous value, which may come from an earlier call.
            If My.Forms.Form_Glowna.DataGridView_Skladka_M(ii + 4, SignatureRowIndex).Value Mod 2 = 0 Then
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii, String).ToString, SignatureRowIndex).Value = 0 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sw_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii, String).ToString, SignatureRowIndex).Value = 18 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sz_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii, String).ToString, SignatureRowIndex).Value = 91 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii, String).ToString, SignatureRowIndex).Value = 27 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_m.Value)
                End If
            Else
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii, String).ToString, SignatureRowIndex).Value = 0 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sz_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii, String).ToString, SignatureRowIndex).Value = 18 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sw_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii, String).ToString, SignatureRowIndex).Value = 91 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii, String).ToString, SignatureRowIndex).Value = 27 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_m.Value)
                End If
            End If
            ' LeftSpacing is read the same way for the next page, ii + 1, but here 91 gives Sd and
            ' 27 gives Sg. Even parity maps 0 to Sz and 18 to Sw; odd parity maps 0 to Sw and 18
            ' to Sz. The 2 layout skips this, since no gap follows its single page.
            If My.Forms.Form_Glowna.ButtonX_2.Checked = False Then
                If My.Forms.Form_Glowna.DataGridView_Skladka_M(ii + 1 + 4, SignatureRowIndex).Value Mod 2 = 0 Then
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii + 1, String).ToString, SignatureRowIndex).Value = 0 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sz_m.Value)
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii + 1, String).ToString, SignatureRowIndex).Value = 18 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sw_m.Value)
                    End If

                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii + 1, String).ToString, SignatureRowIndex).Value = 91 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_m.Value)
                    End If

                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii + 1, String).ToString, SignatureRowIndex).Value = 27 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_m.Value)
                    End If
                Else
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii + 1, String).ToString, SignatureRowIndex).Value = 0 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sw_m.Value)
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii + 1, String).ToString, SignatureRowIndex).Value = 18 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sz_m.Value)
                    End If

                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii + 1, String).ToString, SignatureRowIndex).Value = 91 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_m.Value)
                    End If

                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii + 1, String).ToString, SignatureRowIndex).Value = 27 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_m.Value)
                    End If
                End If
            End If
            ' Page width is GuideOffsetE for rotations 0 and 18, and GuideOffsetF for every other
            ' value, including 91 and 27.
            If My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii, String).ToString, SignatureRowIndex).Value = 0 Or My.Forms.Form_Glowna.DataGridView_Obroty_M(CType(ii, String).ToString, SignatureRowIndex).Value = 18 Then
                _pageWidth = App.Geometry.ImpositionState.GuideOffsetE
            Else
                _pageWidth = App.Geometry.ImpositionState.GuideOffsetF
            End If

            DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, _pageWidth)

            ' The gap after page ii is its RightSpacing plus the next page's LeftSpacing. The
            ' centre page of each layout also gets XPosition: ii 1 for 4, 3 for 8, 4 for 12 and 6
            ' for 16. For example, RightSpacing 3, LeftSpacing 4 and XPosition 20 give a centre
            ' gap of 27.
            If My.Forms.Form_Glowna.ButtonX_2.Checked = False Then
                If My.Forms.Form_Glowna.ButtonX_4.Checked = True Then
                    If ii = 1 Then
                        DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, RightSpacing + LeftSpacing + SettingsExport.SettingsExporter.XPosition)
                    Else
                        DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, RightSpacing + LeftSpacing)
                    End If
                End If
                If My.Forms.Form_Glowna.ButtonX_8.Checked = True Then
                    If ii = 3 Then
                        DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, RightSpacing + LeftSpacing + SettingsExport.SettingsExporter.XPosition)
                    Else
                        DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, RightSpacing + LeftSpacing)
                    End If
                End If
                ' Dodatek is reset for every page and set for one page only. For d = 1 that is
                ' page 5 for DRUK and page 4 for LAKIER; for d = 2 the brand picks the page. Each
                ' choice is the top row's strip plus 3, so strip 1 pairs with page 4 and strip 2
                ' with page 5.
                If My.Forms.Form_Glowna.ButtonX_12.Checked = True Then
                    Dodatek = 0
                    If d = 1 And Imposition.LayoutCalculator.Mode = "DRUK" And ii = 5 Then
                        Dodatek = My.Forms.Form_Opcje.NUD_Odstep12.Value
                    End If

                    If d = 2 And Imposition.LayoutCalculator.Mode = "DRUK" And ii = 4 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                        Dodatek = My.Forms.Form_Opcje.NUD_Odstep12.Value
                    End If
                    If d = 2 And Imposition.LayoutCalculator.Mode = "DRUK" And ii = 5 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                        Dodatek = My.Forms.Form_Opcje.NUD_Odstep12.Value
                    End If
                    If d = 1 And Imposition.LayoutCalculator.Mode = "LAKIER" And ii = 4 Then
                        Dodatek = My.Forms.Form_Opcje.NUD_Odstep12.Value
                    End If
                    If d = 2 And Imposition.LayoutCalculator.Mode = "LAKIER" And ii = 5 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                        Dodatek = My.Forms.Form_Opcje.NUD_Odstep12.Value
                    End If
                    If d = 2 And Imposition.LayoutCalculator.Mode = "LAKIER" And ii = 4 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                        Dodatek = My.Forms.Form_Opcje.NUD_Odstep12.Value
                    End If
                    ' Page 4 is the centre of the 12 layout, so its gap also carries XPosition.
                    If ii = 4 Then
                        DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, RightSpacing + LeftSpacing + SettingsExport.SettingsExporter.XPosition + Dodatek)
                    Else
                        DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, RightSpacing + LeftSpacing + Dodatek)
                    End If
                End If

                If My.Forms.Form_Glowna.ButtonX_16.Checked = True Then
                    ' Page 6 is the middle of the range 5 to 7, so its gap carries XPosition.
                    If ii = 6 Then
                        DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, RightSpacing + LeftSpacing + SettingsExport.SettingsExporter.XPosition)
                    Else
                        DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, RightSpacing + LeftSpacing)
                    End If

                End If
            End If
        Next
        ' Recomputed because the 12-layout loop resets Dodatek for each page. As in the top row,
        ' the value now depends only on the layout and mode.
        If My.Forms.Form_Glowna.ButtonX_12.Checked = True And (Imposition.LayoutCalculator.Mode = "DRUK" Or Imposition.LayoutCalculator.Mode = "LAKIER") Then
            Dodatek = My.Forms.Form_Opcje.NUD_Odstep12.Value
        Else
            Dodatek = 0
        End If
        ' Outside the 2 layout, a closing page is drawn after the last gap. It reuses _pageWidth
        ' as chosen from the rotation of the last page in the loop. Both branches then draw the
        ' right lead-out, which includes BleedRight, and the same total line.
        If My.Forms.Form_Glowna.ButtonX_2.Checked = False Then
            DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, _pageWidth)
            DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, BleedRight + PageMarginRight + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)
            ' The total line starts after the left bleed and spans the strip sum minus both bleeds
            ' plus the gaps. For example, lf 1000, bleeds 3 and 3, XPosition 20 and Dodatek 0 give
            ' 1014.
            DrawHorizontalRuler(My.Settings.kolor_TLO, PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + BleedLeft, CurrentY + 6, lf - BleedLeft - BleedRight + SettingsExport.SettingsExporter.XPosition + Dodatek)
        Else
            DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, BleedRight + PageMarginRight + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)
            DrawHorizontalRuler(My.Settings.kolor_TLO, PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + BleedLeft, CurrentY + 6, lf - BleedLeft - BleedRight + SettingsExport.SettingsExporter.XPosition + Dodatek)
        End If
        ' This row always includes ColorBarHeightMm and nud_OdsuniecieBrodzikow, whether or not the top
        ' strip is on, and adds 10 + 15.
        CurrentY = PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + 10 + 15
        ' Side row: the left margin segment at x 0 sits 12 below CurrentY, while the segments
        ' after it use CurrentY itself.
        DrawHorizontalRuler(My.Settings.kolor_TLO, 0, CurrentY + 12, PageMarginLeft)

        ' Each side component is drawn only when it is positive, so a zero part adds no empty
        ' segment.
        If App.Geometry.ImpositionState.ScaleX > 0 Then
            DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, App.Geometry.ImpositionState.ScaleX)
        End If
        If App.Geometry.ImpositionState.SheetOffsetX > 0 Then
            DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetX)
        End If
        If App.Geometry.ImpositionState.SideMarginMarkLength > 0 Then
            DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, App.Geometry.ImpositionState.SideMarginMarkLength)
        End If

        ' BaseX is moved so the right-hand segments, drawn in reverse order, span exactly up to
        ' the paper width. Width 1020 with PageMarginRight 10, SheetOffsetX 5, SheetMarginX 3 and
        ' ScaleX 2 gives BaseX 1000. BaseX keeps this value after the method returns.
        BaseX = Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - (PageMarginRight + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + App.Geometry.ImpositionState.ScaleX)
        ' The right side repeats the components in reverse order.
        If App.Geometry.ImpositionState.SideMarginMarkLength > 0 Then
            DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, App.Geometry.ImpositionState.SideMarginMarkLength)
        End If
        If App.Geometry.ImpositionState.SheetOffsetX > 0 Then
            DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetX)
        End If
        If App.Geometry.ImpositionState.ScaleX > 0 Then
            DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, App.Geometry.ImpositionState.ScaleX)
        End If
        ' PageMarginRight is drawn unconditionally as the last segment of the side row.
        DrawHorizontalRuler(My.Settings.kolor_TLO, BaseX, CurrentY, PageMarginRight)

        'Poziom Góra strona A

        If d = 1 Then 'Paski
            ' Edge markers for d = 1: a horizontal segment of length |DI_X_Nieparzysta|, drawn at
            ' 2.5 from the top edge and again at height − 2.5. A positive value starts the segment
            ' at the paper centre; a negative one ends it there. With width 1020 and a value of
            ' −5, the segment starts at 505 and ends at 510. Zero draws nothing.
            If My.Forms.Form_Glowna.DI_X_Nieparzysta.Value > 0 Then
                DrawHorizontalRuler(My.Settings.kolor_TLO, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2), 2.5, Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_X_Nieparzysta.Value)))
            End If
            If My.Forms.Form_Glowna.DI_X_Nieparzysta.Value < 0 Then
                DrawHorizontalRuler(My.Settings.kolor_TLO, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2 - Math.Abs(My.Forms.Form_Glowna.DI_X_Nieparzysta.Value)), 2.5, Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_X_Nieparzysta.Value)))
            End If
            If My.Forms.Form_Glowna.DI_X_Nieparzysta.Value > 0 Then 'strona nr 2 lewa don gora
                DrawHorizontalRuler(My.Settings.kolor_TLO, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2), My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - 2.5, Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_X_Nieparzysta.Value)))
            End If
            If My.Forms.Form_Glowna.DI_X_Nieparzysta.Value < 0 Then
                DrawHorizontalRuler(My.Settings.kolor_TLO, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2 - Math.Abs(My.Forms.Form_Glowna.DI_X_Nieparzysta.Value)), My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - 2.5, Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_X_Nieparzysta.Value)))
            End If

            'poziom prawa strona = poziom góra do dołu 'kolejna strona prawa góra do dolu
            If My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value > 0 Then
                ' The same scheme runs vertically with DI_Y_Nieparzysta, at 2.5 from the left edge
                ' and at width − 2.5, around half the paper height.
                DrawVerticalRuler(My.Settings.kolor_TLO, 2.5, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2), Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value)))
            End If
            If My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value < 0 Then
                DrawVerticalRuler(My.Settings.kolor_TLO, 2.5, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2 - Math.Abs(My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value)), Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value)))
            End If
            If My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value > 0 Then 'druga strona
                DrawVerticalRuler(My.Settings.kolor_TLO, My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - 2.5, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2), Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value)))
            End If
            If My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value < 0 Then
                DrawVerticalRuler(My.Settings.kolor_TLO, My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - 2.5, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2 - Math.Abs(My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value)), Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value)))
            End If
        End If


        ' For d = 2 the edge markers repeat with the DI_X_Parzysta and DI_Y_Parzysta controls in
        ' place of the Nieparzysta ones.
        If d = 2 Then 'Plandeka

            'Poziom Góra strona A
            If My.Forms.Form_Glowna.DI_X_Parzysta.Value > 0 Then
                DrawHorizontalRuler(My.Settings.kolor_TLO, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2), 2.5, Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_X_Parzysta.Value)))
            End If
            If My.Forms.Form_Glowna.DI_X_Parzysta.Value < 0 Then
                DrawHorizontalRuler(My.Settings.kolor_TLO, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2 - Math.Abs(My.Forms.Form_Glowna.DI_X_Parzysta.Value)), 2.5, Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_X_Parzysta.Value)))
            End If
            If My.Forms.Form_Glowna.DI_X_Parzysta.Value > 0 Then 'strona nr 2 lewa don gora
                DrawHorizontalRuler(My.Settings.kolor_TLO, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2), My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - 2.5, Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_X_Parzysta.Value)))
            End If
            If My.Forms.Form_Glowna.DI_X_Parzysta.Value < 0 Then
                DrawHorizontalRuler(My.Settings.kolor_TLO, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2 - Math.Abs(My.Forms.Form_Glowna.DI_X_Parzysta.Value)), My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - 2.5, Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_X_Parzysta.Value)))
            End If

            'poziom prawa strona = poziom góra do dołu
            If My.Forms.Form_Glowna.DI_Y_Parzysta.Value > 0 Then
                DrawVerticalRuler(My.Settings.kolor_TLO, 2.5, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2), Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_Y_Parzysta.Value)))
            End If
            If My.Forms.Form_Glowna.DI_Y_Parzysta.Value < 0 Then
                DrawVerticalRuler(My.Settings.kolor_TLO, 2.5, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2 - Math.Abs(My.Forms.Form_Glowna.DI_Y_Parzysta.Value)), Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_Y_Parzysta.Value)))
            End If
            If My.Forms.Form_Glowna.DI_Y_Parzysta.Value > 0 Then 'druga strona
                DrawVerticalRuler(My.Settings.kolor_TLO, My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - 2.5, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2), Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_Y_Parzysta.Value)))
            End If
            If My.Forms.Form_Glowna.DI_Y_Parzysta.Value < 0 Then
                DrawVerticalRuler(My.Settings.kolor_TLO, My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - 2.5, Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2 - Math.Abs(My.Forms.Form_Glowna.DI_Y_Parzysta.Value)), Convert.ToSingle(Math.Abs(My.Forms.Form_Glowna.DI_Y_Parzysta.Value)))
            End If
        End If


    End Sub

End Module
End Namespace
