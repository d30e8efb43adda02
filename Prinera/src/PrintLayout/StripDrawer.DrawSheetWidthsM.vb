Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace PrintLayout
Partial Module StripDrawer
    ''' <summary>
    ''' The checks compare d only with 1 and 2, and d - 1 also serves as the second index into
    ''' CellWidthGrid. With any other d, none of the d-dependent gap segments are drawn.
    ''' </summary>
    Public Sub DrawSheetWidthsM(ByVal d As Integer)

        ' The top row sits below the strip block only when both the top-strip and strips switches
        ' are on; otherwise ColorBarHeightMm and the strip offset are left out. Example: margin 10, ColorBarHeightMm
        ' 5, offset 2, SheetOffsetY 0 and PlateIndexB 3 give 10 + 5 + 2 + 0 + 3 + 17 = 37.
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            CurrentY = My.Settings.MarginesGorny + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + 10 + 7.0!
        Else
            ' Without the strip block the same example values give 10 + 0 + 3 + 17 = 30, which is
            ' 7 less than the 37 above.
            CurrentY = My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + 10 + 7.0!
        End If

        ' The 0.0! literal makes the variable a Single, which matches the Convert.ToSingle results
        ' assigned to it later.
        Dim ZapasNaObciecie = 0.0!
        If My.Forms.Form_Glowna.ButtonX_12.Checked = True And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
            ZapasNaObciecie = Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value)
        End If
        If My.Forms.Form_Glowna.ButtonX_12.Checked = True And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
            ZapasNaObciecie = Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value)
        End If

        ' Grows by StripWidth on each pass of the strip loop, so it ends as CurrentMode ×
        ' StripWidth. For example, 4 strips of 50 give 200. The total lines further down take
        ' their length from it.
        Dim Sadd = 0.0!

        ' The first segment starts at x 0 and covers the left margin plus ScaleX, SheetOffsetX and
        ' SideMarginMarkLength. The call after the loop mirrors it with the right margin.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0.0!, CurrentY, My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)

        ' With a CurrentMode of 0 or less the loop body never runs, so no strip segments are drawn
        ' and Sadd stays 0.
        For i = 1 To LayoutCalculator.CurrentMode
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.StripWidth)

            ' Each check below inserts one extra segment of NUD_Odstep12 width after strip i. For
            ' the first mode string: d 1 uses i 2, d 2 with BrandB uses i 1, and d 2 with BrandC
            ' uses i 2. The second mode string swaps these positions: i 1, i 2 and i 1.
            If My.Forms.Form_Glowna.ButtonX_12.Checked = True Then
                If d = 1 And My.Forms.Form_Glowna.ButtonX_12.Checked = True And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) And i = 2 Then
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value))
                End If
                If d = 2 And My.Forms.Form_Glowna.ButtonX_12.Checked = True And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) And i = 1 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value))
                End If
                If d = 2 And My.Forms.Form_Glowna.ButtonX_12.Checked = True And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) And i = 2 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value))
                End If
                If d = 1 And My.Forms.Form_Glowna.ButtonX_12.Checked = True And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) And i = 1 Then
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value))
                End If
                If d = 2 And My.Forms.Form_Glowna.ButtonX_12.Checked = True And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) And i = 2 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value))
                End If
                If d = 2 And My.Forms.Form_Glowna.ButtonX_12.Checked = True And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) And i = 1 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value))
                End If
            End If

            ' The "\" division yields a whole number, so with an odd CurrentMode (3 gives 1) the
            ' centre gap follows column 1. With 4 it follows column 2.
            If i = LayoutCalculator.CurrentMode \ 2 And SettingsExporter.XPosition > 0.0! Then
                ' The segment is drawn only when XPosition is positive, so a zero or negative
                ' value leaves no gap in the row.
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.XPosition)
            End If

            Sadd += ImpositionState.StripWidth
        Next

        ' After the loop, the right-side segment closes the strip row with the same three offsets
        ' as the first segment.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Settings.MarginesPrawy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)
        ' The gap is counted once in the top total whenever ButtonX_12 is checked and either mode
        ' string matches, whatever d and the brand are. For example, Sadd 200, XPosition 4 and gap
        ' 3 give 207.
        If My.Forms.Form_Glowna.ButtonX_12.Checked = True And (LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Or LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088)) Then
            ZapasNaObciecie = Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value)
        Else
            ZapasNaObciecie = 0
        End If

        ' The total line sits 6 below the row and starts at the sum of the left margin offsets,
        ' which is the point where the strips begin.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength, CurrentY + 6.0!, Sadd + SettingsExporter.XPosition + ZapasNaObciecie)

        ' The "/" operator gives a Double, and CInt rounds halves to even. So 5 plate columns give
        ' index 2 (2.5), while 7 give index 4 (3.5). The line drawn 12 above leaves out the
        ' NUD_Odstep12 gap.
        If ImpositionState.CellWidthGrid(CInt(ImpositionState.PlateColumnsCount / 2), d - 1) > 0 And SettingsExporter.XPosition > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), _indentWidth, CurrentY - 12.0!, Sadd + SettingsExporter.XPosition)
        End If

        ' The bottom row is measured up from the paper height adjustment. For example, margin 10,
        ' PaperHeightAdjust 500, SheetOffsetY 0 and PlateIndexC 3 give 10 + 500 − 0 − 3 − 23 =
        ' 484.
        CurrentY = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.SheetOffsetY - ImpositionState.PlateIndexC - 10.0! - 13.0!
        ' The row is raised past the strip block only when both the bottom-strip and strips
        ' switches are on. With ColorBarHeightMm 5 and offset 2, the 484 becomes 477.
        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            CurrentY = CurrentY - (SettingsExporter.ColorBarHeightMm) - (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
        End If
        ' Unlike the top row's first segment, this one also includes BleedLeft.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0.0!, CurrentY, My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + BleedLeft)

        ' Later checks overwrite earlier ones, so if several buttons are checked, the last one in
        ' this order decides the range. If none is checked, both values stay 0 and the loop still
        ' runs once, with a = 0.
        Dim Repeater_X = 0
        Dim RepeaterStartFrom_X = 0
        If My.Forms.Form_Glowna.ButtonX_2.Checked = True Then
            RepeaterStartFrom_X = 1
            Repeater_X = 1
        End If
        If My.Forms.Form_Glowna.ButtonX_4.Checked = True Then
            RepeaterStartFrom_X = 1
            Repeater_X = 1
        End If
        If My.Forms.Form_Glowna.ButtonX_8.Checked = True Then
            RepeaterStartFrom_X = 3
            Repeater_X = 3
        End If
        If My.Forms.Form_Glowna.ButtonX_12.Checked Then
            RepeaterStartFrom_X = 4
            Repeater_X = 5
        End If
        If My.Forms.Form_Glowna.ButtonX_16.Checked Then
            RepeaterStartFrom_X = 5
            Repeater_X = 7
        End If


        ' ButtonX_2 and ButtonX_4 give a single pass at a = 1, ButtonX_8 gives a = 3, ButtonX_12
        ' gives a = 4 to 5, and ButtonX_16 gives a = 5 to 7.
        For a = RepeaterStartFrom_X To Repeater_X
            ' The parity of the cell at column a + 4 picks the mapping from the Obroty value to a
            ' NUD. The even and odd mappings differ only for 0 and 18, which swap NUD_Sw_m and
            ' NUD_Sz_m. A value outside 0, 18, 91 and 27 leaves RightSpacing at whatever it held
            ' before, possibly from an earlier pass or call.
            If My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(a + 4, SignatureRowIndex).Value Mod 2 = 0 Then
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a), SignatureRowIndex).Value = 0 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sw_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a), SignatureRowIndex).Value = 18 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sz_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a), SignatureRowIndex).Value = 91 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a), SignatureRowIndex).Value = 27 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_m.Value)
                End If
            Else
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a), SignatureRowIndex).Value = 0 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sz_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a), SignatureRowIndex).Value = 18 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sw_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a), SignatureRowIndex).Value = 91 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a), SignatureRowIndex).Value = 27 Then
                    RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_m.Value)
                End If
            End If
            ' LeftSpacing is read from the next column, a + 1, and only when ButtonX_2 is
            ' unchecked. Otherwise it keeps its previous value.
            If My.Forms.Form_Glowna.ButtonX_2.Checked = False Then
                ' Compared with the RightSpacing mapping, every pair is swapped here. With an even
                ' cell, 0 gives NUD_Sz_m, 18 gives NUD_Sw_m, 91 gives NUD_Sd_m and 27 gives
                ' NUD_Sg_m.
                If My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(a + 1 + 4, SignatureRowIndex).Value Mod 2 = 0 Then
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a + 1), SignatureRowIndex).Value = 0 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sz_m.Value)
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a + 1), SignatureRowIndex).Value = 18 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sw_m.Value)
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a + 1), SignatureRowIndex).Value = 91 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_m.Value)
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a + 1), SignatureRowIndex).Value = 27 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_m.Value)
                    End If
                Else
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a + 1), SignatureRowIndex).Value = 0 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sw_m.Value)
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a + 1), SignatureRowIndex).Value = 18 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sz_m.Value)
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a + 1), SignatureRowIndex).Value = 91 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_m.Value)
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a + 1), SignatureRowIndex).Value = 27 Then
                        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_m.Value)
                    End If
                End If
            End If
            ' Values 0 and 18 select GuideOffsetE. Every other value, including 91, 27 and
            ' unexpected ones, selects GuideOffsetF.
            If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a), SignatureRowIndex).Value = 0 Or My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(a), SignatureRowIndex).Value = 18 Then
                _pageWidth = ImpositionState.GuideOffsetE
            Else
                _pageWidth = ImpositionState.GuideOffsetF
            End If

            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, _pageWidth)

            ' Each pass adds one gap made of RightSpacing + LeftSpacing after the page. At the
            ' centre column the gap also takes XPosition: a 1 for ButtonX_4, a 3 for ButtonX_8, a
            ' 4 for ButtonX_12 and a 6 for ButtonX_16. For example, 3 + 3 + 4 gives a 10-wide
            ' centre gap.
            If My.Forms.Form_Glowna.ButtonX_2.Checked = False Then

                If My.Forms.Form_Glowna.ButtonX_4.Checked = True Then
                    If a = 1 Then
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing + SettingsExporter.XPosition)
                    Else
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing)
                    End If
                End If

                If My.Forms.Form_Glowna.ButtonX_8.Checked = True Then
                    If a = 3 Then
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing + SettingsExporter.XPosition)
                    Else
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing)
                    End If
                End If

                ' ZapasNaObciecie is reset on every pass, so the extra gap lands on at most one
                ' column. Each case maps to the top row's strip index plus 3. For example, the
                ' first mode with d 1 uses strip 2 above and column 5 here.
                If My.Forms.Form_Glowna.ButtonX_12.Checked = True Then
                    ZapasNaObciecie = 0.0!
                    If d = 1 And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) And a = 5 Then
                        ZapasNaObciecie = Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value)
                    End If
                    If d = 2 And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) And a = 4 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                        ZapasNaObciecie = Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value)
                    End If
                    If d = 2 And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) And a = 5 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                        ZapasNaObciecie = Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value)
                    End If

                    If d = 1 And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) And a = 4 Then
                        ZapasNaObciecie = Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value)
                    End If

                    If d = 2 And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) And a = 5 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                        ZapasNaObciecie = Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value)
                    End If
                    If d = 2 And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) And a = 4 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                        ZapasNaObciecie = Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value)
                    End If
                    ' At column 4 the gap carries both XPosition and any extra gap. For example, 3
                    ' + 3 + 4 + 2 gives 12.
                    If a = 4 Then
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing + SettingsExporter.XPosition + ZapasNaObciecie)
                    Else
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing + ZapasNaObciecie)
                    End If
                End If
                ' This branch takes the same form as the ButtonX_4 and ButtonX_8 branches, with
                ' column 6 as the centre.
                If My.Forms.Form_Glowna.ButtonX_16.Checked = True Then
                    If a = 6 Then
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing + SettingsExporter.XPosition)
                    Else
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing)
                    End If
                End If
            End If
        Next

        ' As in the top row, the total counts the gap once whenever ButtonX_12 is checked and
        ' either mode string matches.
        If My.Forms.Form_Glowna.ButtonX_12.Checked And (LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Or LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088)) Then
            ZapasNaObciecie = Convert.ToSingle(My.Forms.Form_Opcje.NUD_Odstep12.Value)
        Else
            ZapasNaObciecie = 0.0!
        End If

        ' The loop draws one page per pass, so without ButtonX_2 one more page is needed. For
        ' example, ButtonX_12 runs 2 passes and then adds a third page, and ButtonX_16 runs 3 and
        ' adds a fourth. The extra page reuses the _pageWidth left by the last pass.
        If My.Forms.Form_Glowna.ButtonX_2.Checked = False Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, _pageWidth)

            ' The closing segment mirrors the left one and adds BleedRight.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedRight + PageMarginRight + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)

            ' Starts BleedLeft further right than the top dimension line, and its length drops
            ' BleedLeft and BleedRight from Sadd.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + BleedLeft, CurrentY + 6.0!, Sadd - BleedLeft - BleedRight + SettingsExporter.XPosition + ZapasNaObciecie)
        Else
            ' Apart from the extra page segment, this branch draws the same closing segment and
            ' total line as the other branch.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedRight + PageMarginRight + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)


            ' For example, Sadd 200, bleeds of 3 each, XPosition 4 and gap 3 give 200 − 3 − 3 + 4
            ' + 3 = 201.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + BleedLeft, CurrentY + 6.0!, Sadd - BleedLeft - BleedRight + SettingsExporter.XPosition + ZapasNaObciecie)
        End If
        ' Info-block row. Unlike the top row, ColorBarHeightMm and the strip offset are added regardless of
        ' the strip switches; together with the 12 added below, the fixed part is 25 + 12 = 37.
        CurrentY = PageMarginTop + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + 10 + 15.0!

        ' The margin row starts again from the left edge of the sheet.
        BaseX = 0.0!
        CurrentY += 12.0!

        ' Half the difference between Final_HPZ and the plate width. For example, 1100 and 1030
        ' give 35.
        Dim Xprim As Single = (My.Forms.Form_Glowna.Final_HPZ - Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value)) / 2.0!

        ' The offset applies only when sb_RozmiarMakiety is checked.
        If My.Forms.Form_Glowna.sb_RozmiarMakiety.Checked = False Then
            Xprim = 0.0!
        End If


        ' A negative Xprim is not drawn, but it still enters the subtractions below.
        If Xprim > 0.0! Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0.0!, CurrentY, Xprim)
        End If

        ' NUD values are Decimal, so the half-difference is computed in Decimal before the
        ' conversion. A plate width of 1030 and a paper width of 1000 give 15.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle((My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2))

        ' This is the rest of PageMarginLeft once Xprim and the half-difference are taken out. For
        ' example, 60 − 15 − 35 = 10, so the three left segments add up to 60.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginLeft - Convert.ToSingle((My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) - Xprim)

        ' Each of these three segments is drawn only when positive, in the order ScaleX,
        ' SheetOffsetX, SideMarginMarkLength. The right side draws them in reverse.
        If ImpositionState.ScaleX > 0.0! Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.ScaleX)
        End If

        If ImpositionState.SheetOffsetX > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetX)
        End If

        If ImpositionState.SideMarginMarkLength > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SideMarginMarkLength)
        End If


        ' The right group starts where its offsets end at the sheet's right edge. For example,
        ' Final_HPZ 1100 minus (60 + 0 + 2 + 5) gives a start of 1033.
        If My.Forms.Form_Glowna.sb_RozmiarMakiety.Checked = True Then
            BaseX = My.Forms.Form_Glowna.Final_HPZ - (PageMarginRight + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + ImpositionState.ScaleX)
        End If
        ' Without sb_RozmiarMakiety the plate width stands in for the right edge, which matches
        ' Xprim having been set to 0.
        If My.Forms.Form_Glowna.sb_RozmiarMakiety.Checked = False Then BaseX = Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value) - (PageMarginRight + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + ImpositionState.ScaleX)

        If ImpositionState.SideMarginMarkLength > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SideMarginMarkLength)
        End If

        If ImpositionState.SheetOffsetX > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetX)
        End If


        If ImpositionState.ScaleX > 0.0! Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.ScaleX)
        End If

        ' The remaining margin and the half-difference reuse the values from the left side, in
        ' reverse order.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginLeft - Convert.ToSingle((My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) - Xprim)
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle((My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2))

        ' The row ends with the same Xprim segment that it started with, and it is again drawn
        ' only when positive.
        If Xprim > 0.0! Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Xprim)
        End If
    End Sub
End Module
End Namespace
