' Draws the vertical dimension rulers for one sheet layout in three columns. The outer left column
' splits the page height into a top edge gap, one segment per strip row and a bottom edge gap,
' with an overall ruler 6 units to its right. A right-hand column takes its row segments from
' rotation and angle values in the main form's grids. An inner left column breaks the top and
' bottom edge gaps into colour bar, gap, sheet offset and plate terms. Every ruler goes through
' DrawVerticalRuler with the same label, an x, a start y and a height, and most calls start at the
' shared CurrentY. The directive silences the implicit Integer-to-Single conversion warnings that
' the mixed arithmetic would raise.
#Disable Warning BC42016 ' Konwersja typu "Integer" na typ "Single".
Namespace PrintLayout
Partial Module StripDrawer


    Public Sub DrawHeightsM()
        ' The x of the outer left column is the left margin plus the horizontal sheet terms, plus
        ' fixed steps of 10 and 7.
        BaseX = PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + 10 + 7
        ' Running total of the strip rows, ColumnCount times StripHeight; for example 3 rows of
        ' 100 give 300. The overall rulers below use it.
        Dim WysTabChartL As Single = 0

        ' Strip, ColorBarHeightMm and nud_OdsuniecieBrodzikow only count toward the edge gap when both the
        ' top-strip switch and the master strip switch are on. The same pair of tests gates every
        ' strip term below.
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' The top segment starts at y 0 and reaches down to where the first strip row begins:
            ' top margin, optional colour bar and gap, SheetOffsetY and PlateIndexB.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB)
        End If

        ' There is one segment per row. CurrentY is never changed here, so each row starts
        ' wherever the previous ruler call left it. With ColumnCount 0 the loop does not run and
        ' WysTabChartL stays 0.
        For ilosc_w_rzedzie As Integer = 1 To Imposition.LayoutCalculator.ColumnCount
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.StripHeight)

            ' ColumnCount \ 2 is integer division, so this marker follows row ColumnCount \ 2.
            ' With 4 rows it comes after the second row; with 3 it comes after the first.
            If ilosc_w_rzedzie = Imposition.LayoutCalculator.ColumnCount \ 2 And SettingsExport.SettingsExporter.StripHeightLimit > 0 Then
                ' The extra marker has height StripHeightLimit. The second overall ruler adds it
                ' to the row total.
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExport.SettingsExporter.StripHeightLimit)
            End If

            ' Only full StripHeight rows are summed here; StripHeightLimit is added separately
            ' where the total is used.
            WysTabChartL = WysTabChartL + App.Geometry.ImpositionState.StripHeight
        Next

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' The bottom segment mirrors the top one, with PlateIndexC in place of PlateIndexB and
            ' PageMarginBottom in place of PageMarginTop.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom + App.Geometry.ImpositionState.SheetOffsetY + SettingsExport.SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + App.Geometry.ImpositionState.PlateIndexC)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC)
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' This overall ruler sits 6 units right of the breakdown. It starts at the same y as
            ' the first row and spans all rows plus StripHeightLimit, so it ends where the row
            ' chain ends.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB, WysTabChartL + SettingsExport.SettingsExporter.StripHeightLimit)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB, WysTabChartL + SettingsExport.SettingsExporter.StripHeightLimit)
        End If

        ' The right-hand column is measured back from PaperWidthAdjust with the same horizontal
        ' terms. The final fixed step is 13, not the 7 used on the left.
        BaseX = PageMarginLeft + App.Geometry.ImpositionState.PaperWidthAdjust - App.Geometry.ImpositionState.ScaleX - App.Geometry.ImpositionState.SheetOffsetX - App.Geometry.ImpositionState.SideMarginMarkLength - 10 - 13
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' On this side the top segment also includes BleedTop.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop)
        End If

        ' r selects the rotation column for the current angle offset and L_w_r the column for the
        ' next one. Both stay 0 when none of the five buttons is checked.
        Dim L_w_r, r As Integer
        L_w_r = 0
        r = 0
        ' The checks run in order with no Else, so if several buttons were checked the last one
        ' wins. The pairs are: _2 gives 1/1, _4 gives 1/1, _8 gives 2/4, _12 gives 3/6, _16 gives
        ' 4/8.
        If My.Forms.Form_Glowna.ButtonX_2.Checked = True Then
            r = 1
            L_w_r = 1
        End If

        If My.Forms.Form_Glowna.ButtonX_4.Checked = True Then
            r = 1
            L_w_r = 1
        End If

        If My.Forms.Form_Glowna.ButtonX_8.Checked = True Then
            r = 2
            L_w_r = 4
        End If

        If My.Forms.Form_Glowna.ButtonX_12.Checked = True Then
            r = 3
            L_w_r = 6
        End If

        If My.Forms.Form_Glowna.ButtonX_16.Checked = True Then
            r = 4
            L_w_r = 8
        End If

        ' The parity of the fold grid value in column r + 4 picks a mapping. Rotation values 0 and
        ' 18 map the same way in both branches, but 91 and 27 swap between NUD_Sw_m and NUD_Sz_m.
        ' For example, with r = 2 and an odd value in column 6, a rotation of 91 takes NUD_Sz_m.
        If My.Forms.Form_Glowna.DataGridView_Skladka_M(r + 4, SignatureRowIndex).Value Mod 2 = 0 Then
            ' The string overload of the DataGridView indexer looks the column up by name, so the
            ' rotation grid needs columns named "0", "1" and so on; SignatureRowIndex is the row.
            If My.Forms.Form_Glowna.DataGridView_Obroty_M(r.ToString, SignatureRowIndex).Value = 0 Then
                ' A rotation value that matches none of the four tests leaves CurrentAngleOffset
                ' at whatever an earlier call set.
                CurrentAngleOffset = My.Forms.Form_Glowna.NUD_Sd_m.Value
            End If

            If My.Forms.Form_Glowna.DataGridView_Obroty_M(r.ToString, SignatureRowIndex).Value = 18 Then
                CurrentAngleOffset = My.Forms.Form_Glowna.NUD_Sg_m.Value
            End If

            If My.Forms.Form_Glowna.DataGridView_Obroty_M(r.ToString, SignatureRowIndex).Value = 91 Then
                CurrentAngleOffset = My.Forms.Form_Glowna.NUD_Sw_m.Value
            End If

            If My.Forms.Form_Glowna.DataGridView_Obroty_M(r.ToString, SignatureRowIndex).Value = 27 Then
                CurrentAngleOffset = My.Forms.Form_Glowna.NUD_Sz_m.Value
            End If
        Else
            If My.Forms.Form_Glowna.DataGridView_Obroty_M(r.ToString, SignatureRowIndex).Value = 0 Then
                CurrentAngleOffset = My.Forms.Form_Glowna.NUD_Sd_m.Value
            End If

            If My.Forms.Form_Glowna.DataGridView_Obroty_M(r.ToString, SignatureRowIndex).Value = 18 Then
                CurrentAngleOffset = My.Forms.Form_Glowna.NUD_Sg_m.Value
            End If

            If My.Forms.Form_Glowna.DataGridView_Obroty_M(r.ToString, SignatureRowIndex).Value = 91 Then
                CurrentAngleOffset = My.Forms.Form_Glowna.NUD_Sz_m.Value
            End If

            If My.Forms.Form_Glowna.DataGridView_Obroty_M(r.ToString, SignatureRowIndex).Value = 27 Then
                CurrentAngleOffset = My.Forms.Form_Glowna.NUD_Sw_m.Value
            End If
        End If

        ' NextAngleOffset is computed only when ButtonX_2 is unchecked; with ButtonX_2 it keeps
        ' its previous value. It is read below only for the 8, 12 and 16 cases.
        If My.Forms.Form_Glowna.ButtonX_2.Checked = False Then
            If My.Forms.Form_Glowna.DataGridView_Skladka_M(L_w_r + 4, SignatureRowIndex).Value Mod 2 = 0 Then
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(L_w_r.ToString, SignatureRowIndex).Value = 0 Then
                    ' For the next offset, 0 and 18 take the opposite inputs from the current
                    ' offset: 0 gives NUD_Sg_m and 18 gives NUD_Sd_m.
                    NextAngleOffset = My.Forms.Form_Glowna.NUD_Sg_m.Value
                End If

                If My.Forms.Form_Glowna.DataGridView_Obroty_M(L_w_r.ToString, SignatureRowIndex).Value = 18 Then
                    NextAngleOffset = My.Forms.Form_Glowna.NUD_Sd_m.Value
                End If

                If My.Forms.Form_Glowna.DataGridView_Obroty_M(L_w_r.ToString, SignatureRowIndex).Value = 91 Then
                    NextAngleOffset = My.Forms.Form_Glowna.NUD_Sz_m.Value
                End If

                If My.Forms.Form_Glowna.DataGridView_Obroty_M(L_w_r.ToString, SignatureRowIndex).Value = 27 Then
                    NextAngleOffset = My.Forms.Form_Glowna.NUD_Sw_m.Value
                End If
            Else
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(L_w_r.ToString, SignatureRowIndex).Value = 0 Then
                    NextAngleOffset = My.Forms.Form_Glowna.NUD_Sg_m.Value
                End If

                If My.Forms.Form_Glowna.DataGridView_Obroty_M(L_w_r.ToString, SignatureRowIndex).Value = 18 Then
                    NextAngleOffset = My.Forms.Form_Glowna.NUD_Sd_m.Value
                End If

                If My.Forms.Form_Glowna.DataGridView_Obroty_M(L_w_r.ToString, SignatureRowIndex).Value = 91 Then
                    NextAngleOffset = My.Forms.Form_Glowna.NUD_Sw_m.Value
                End If

                If My.Forms.Form_Glowna.DataGridView_Obroty_M(L_w_r.ToString, SignatureRowIndex).Value = 27 Then
                    NextAngleOffset = My.Forms.Form_Glowna.NUD_Sz_m.Value
                End If
            End If
        End If

        ' The rotation in the column named after ColumnCount chooses the first right-hand row
        ' height. Values 0 or 18 use GuideOffsetF; any other value uses GuideOffsetE. VB's Or
        ' evaluates both reads.
        If My.Forms.Form_Glowna.DataGridView_Obroty_M(Imposition.LayoutCalculator.ColumnCount.ToString, SignatureRowIndex).Value = 0 Or My.Forms.Form_Glowna.DataGridView_Obroty_M(Imposition.LayoutCalculator.ColumnCount.ToString, SignatureRowIndex).Value = 18 Then
            _pageHeight = App.Geometry.ImpositionState.GuideOffsetF
        Else
            _pageHeight = App.Geometry.ImpositionState.GuideOffsetE
        End If

        ' This is the first right-hand row segment, drawn at the y left by the preceding top-edge
        ' ruler.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, _pageHeight)

        ' The middle segment combines both angle offsets and StripHeightLimit. It appears only for
        ' 8, 12 or 16; with ButtonX_4 there is no middle segment.
        If My.Forms.Form_Glowna.ButtonX_2.Checked = False Then
            If My.Forms.Form_Glowna.ButtonX_8.Checked = True Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + SettingsExport.SettingsExporter.StripHeightLimit) 'dla 8  wierszy
            End If

            If My.Forms.Form_Glowna.ButtonX_12.Checked = True Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + SettingsExport.SettingsExporter.StripHeightLimit) 'dla 12 wierszy
            End If

            If My.Forms.Form_Glowna.ButtonX_16.Checked = True Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + SettingsExport.SettingsExporter.StripHeightLimit) 'dla 16 wierszy
            End If
        End If

        ' With exactly two rows, a second _pageHeight segment comes before the bottom edge.
        ' Otherwise the bottom edge follows the middle segment directly.
        If Imposition.LayoutCalculator.ColumnCount = 2 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, _pageHeight)

            If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
                ' On the right-hand side the bottom segment also includes BleedBottom, matching
                ' BleedTop in the top segment.
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + PageMarginBottom + SettingsExport.SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + PageMarginBottom + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC)
            End If
        Else
            If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + PageMarginBottom + SettingsExport.SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + PageMarginBottom + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC)
            End If
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' The start is shifted by BleedTop, so both bleeds come off the height to keep the
            ' end at the same place as the left-hand overall marker.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop, WysTabChartL + SettingsExport.SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop, WysTabChartL + SettingsExport.SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        End If

        ' The third column sits 27 units in from the same base as the outer left column. It breaks
        ' the edge gaps into their separate terms.
        BaseX = PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + 10 + 27
        ' The reset makes the breakdown start at the page top, whatever the right-hand column left
        ' in CurrentY.
        CurrentY = 0

        ' Each term gets its own segment only when it adds height, so zero-height rulers are not
        ' drawn.
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True And SettingsExport.SettingsExporter.ColorBarHeightMm > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, SettingsExport.SettingsExporter.ColorBarHeightMm)
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True And My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            If App.Geometry.ImpositionState.SheetOffsetY > 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetY)
            End If
        Else
            ' With the top strip off, no colour bar or gap segment comes before this one, so it
            ' starts explicitly at 0.
            If App.Geometry.ImpositionState.SheetOffsetY > 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, App.Geometry.ImpositionState.SheetOffsetY)
            End If
        End If

        ' PlateIndexB is drawn whatever the strip switches say, because it is part of the top gap
        ' in both cases.
        If App.Geometry.ImpositionState.PlateIndexB > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.PlateIndexB)
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' This jumps straight to the top of the bottom edge stack: PaperHeightAdjust minus the
            ' bottom terms. For example, 700 - (10 + 5 + 3 + 6 + 2) = 674. The four segments below
            ' cover the same terms except PageMarginBottom.
            CurrentY = App.Geometry.ImpositionState.PaperHeightAdjust - (PageMarginBottom + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC + SettingsExport.SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        Else
            CurrentY = App.Geometry.ImpositionState.PaperHeightAdjust - (PageMarginBottom + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC)
        End If

        ' The bottom stack runs in reverse of the top stack: plate term first, then sheet offset,
        ' gap and colour bar.
        If App.Geometry.ImpositionState.PlateIndexC > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.PlateIndexC)
        End If

        If App.Geometry.ImpositionState.SheetOffsetY > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetY)
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' The gap and colour bar segments here are gated only by the two strip switches, with
            ' no test for a value above 0.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExport.SettingsExporter.ColorBarHeightMm)
        End If
    End Sub
End Module
End Namespace
