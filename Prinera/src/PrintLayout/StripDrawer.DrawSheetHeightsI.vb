' Draws the height dimension rulers for one side of the imposed sheet as several vertical columns
' of chained segments, each at its own horizontal offset. It reads values from My.Settings, from
' the ImpositionState and SettingsExporter grids, and from controls on Form_Glowna,
' Znaczniki_Paski, Form_PasekWykonaj and Form_Opcje, and returns nothing. Most segments start at
' the module-level CurrentY, which is reset to 0 or to a saved position between columns, while
' BaseX is reassigned for each column. Every ruler passes the same StringTable lookup as its
' label.
Imports App.Geometry
Imports SettingsExport

Namespace PrintLayout
Partial Module StripDrawer

    ''' <summary>
    ''' d is a 1-based side number: every grid lookup uses d - 1, and only d = 1 and d = 2 get
    ''' selection marks at the end. BaseX, CurrentY, MiddleLabelY and the two angle offsets are not
    ''' declared here, so the values this method leaves in them persist after it returns.
    ''' </summary>
    Public Sub DrawSheetHeightsI(ByVal d As Integer)

        ' When sb_PoleZadruku is checked, the form's bottom-margin field replaces the saved
        ' setting, and every total below that uses marginesdolny follows that choice. The fourth
        ' and fifth columns read NUD_MarginesDolny_I directly whatever the switch says.
        Dim marginesdolny As Single = My.Settings.MarginesDolny
        If Form_Glowna.sb_PoleZadruku.Checked Then marginesdolny = Form_Glowna.NUD_MarginesDolny_I.Value

        ' The first column sits 17 units past the left margin plus scale, sheet offset and side
        ' mark length. Its two summary rulers sit at BaseX + 6 and BaseX - 12.
        BaseX = My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10.0F + 7

        ' dlugosc first sums each row's height and cell height, leaving out the middle gap; the
        ' summary rulers add StripHeightLimit back. It is reused later for an unrelated quantity.
        Dim dlugosc As Single = 0.0F
        ' ColorBarHeightMm plus nud_OdsuniecieBrodzikow is added to a top length only when both the global
        ' strip switch and the top strip switch are on. The bottom branches follow the same rule
        ' with SB_PasekNaDole.
        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0.0F, My.Settings.MarginesGorny + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0.0F, My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        End If


        ' For each row, draws the RowHeights entry and then the CellHeightGrid entry, the latter
        ' only when positive so that zero cells add no empty segment.
        For y = 1 To ImpositionState.PlateRowCount
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.RowHeights(y, d - 1))
            If ImpositionState.CellHeightGrid(y, d - 1) > 0.0F Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.CellHeightGrid(y, d - 1))
            End If


            ' y is compared with the whole half of PlateRowCount, e.g. y = 3 for 6 copies and y = 2
            ' for 5, where the layout puts the StripHeightLimit gap.
            If y = ImpositionState.PlateRowCount \ 2 And SettingsExporter.StripHeightLimit > 0.0F Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.StripHeightLimit)
            End If

            ' With a single row the half is 0, which a loop from 1 never reaches, so neither the
            ' gap ruler nor this assignment runs and MiddleLabelY keeps its earlier value.
            If y = ImpositionState.PlateRowCount \ 2 Then

                ' Steps back from CurrentY by the middle row's cell height and the gap, so the
                ' combined ruler at BaseX - 12 starts where that pair of segments begins.
                MiddleLabelY = CurrentY - ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount \ 2, d - 1) - SettingsExporter.StripHeightLimit

            End If

            ' Example: three rows of 90 with cells of 4, 0 and 4 give dlugosc = 278.
            dlugosc = dlugosc + SettingsExporter.RowHeights(y, d - 1) + ImpositionState.CellHeightGrid(y, d - 1)

        Next
        ' The bottom segment mirrors the top one, with marginesdolny in place of the top margin
        ' and the same strip rule.
        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, marginesdolny + ImpositionState.SheetOffsetY + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.PlateIndexB)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, marginesdolny + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        End If

        ' This summary ruler starts where the top block ends, using the same sum as the top
        ' segment, and spans all rows plus the gap; dlugosc 278 and a gap of 10 give 288.
        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, My.Settings.MarginesGorny + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB, dlugosc + SettingsExporter.StripHeightLimit)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB, dlugosc + SettingsExporter.StripHeightLimit)
        End If

        ' Saves the position reached by the first column; the third column's bottom stack and the
        ' selection marks restart from it.
        Dim Borderzz_Y = CurrentY
        ' The combined cell-plus-gap ruler is drawn only when both parts are positive.
        If ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount \ 2, d - 1) > 0.0F And SettingsExporter.StripHeightLimit > 0.0F Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX - 12, MiddleLabelY, ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount \ 2, d - 1) + SettingsExporter.StripHeightLimit)
        End If



        ' The second column mirrors the first from the right side: the same base terms are
        ' subtracted from PageMarginLeft + PaperWidthAdjust, less a further 23. Its top and bottom
        ' segments include bleed.
        BaseX = PageMarginLeft + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - ImpositionState.SheetOffsetX - ImpositionState.SideMarginMarkLength - 10.0F - 13

        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0.0F, My.Settings.MarginesGorny + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0.0F, My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop)
        End If

        ' The loop stops at the second-to-last row because each pass measures the join between row
        ' y and row y + 1; the last row's offset is drawn after the loop. With one row the loop
        ' does not run.
        For y = 1 To ImpositionState.PlateRowCount - 1
            ' The flag in the last column of the active sheet (0, 180, 90 or 270) picks which of
            ' four Form_PasekWykonaj values becomes row y's offset. Any other value leaves
            ' CurrentAngleOffset as it was from the previous row or call.
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, y, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then CurrentAngleOffset = Form_PasekWykonaj.NUD_Sd_i_Value
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, y, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then CurrentAngleOffset = Form_PasekWykonaj.NUD_Sg_i_Value
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, y, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then CurrentAngleOffset = Form_PasekWykonaj.NUD_Sp_i_Value
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, y, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then CurrentAngleOffset = Form_PasekWykonaj.NUD_Sl_i_Value

            ' Row y + 1 uses the opposite pairing: 0 takes Sg where row y took Sd, 180 takes Sd,
            ' 90 takes Sl and 270 takes Sp. So two adjacent rows both flagged 0 contribute Sd +
            ' Sg.
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, y + 1, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then NextAngleOffset = Form_PasekWykonaj.NUD_Sg_i_Value
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, y + 1, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then NextAngleOffset = Form_PasekWykonaj.NUD_Sd_i_Value
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, y + 1, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then NextAngleOffset = Form_PasekWykonaj.NUD_Sl_i_Value
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, y + 1, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then NextAngleOffset = Form_PasekWykonaj.NUD_Sp_i_Value

            ' Draws row y's OffsetGrid length, then the join: both offsets plus the cell height,
            ' plus StripHeightLimit at the middle row. Example: Sd 3, Sg 2, cell 4 and a gap of 10
            ' at the middle give 19.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.OffsetGrid(y, d - 1))
            If y = ImpositionState.PlateRowCount \ 2 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + ImpositionState.CellHeightGrid(y, d - 1) + SettingsExporter.StripHeightLimit)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, CurrentAngleOffset + NextAngleOffset + ImpositionState.CellHeightGrid(y, d - 1))
            End If
        Next

        ' The last row's OffsetGrid length, which the loop above never reaches.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.OffsetGrid(ImpositionState.PlateRowCount, d - 1))

        ' The bottom segment adds BleedBottom and the last row's cell height to the margin terms.
        ' It uses PlateIndexC where the top segment used PlateIndexB.
        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount, d - 1) + marginesdolny + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount, d - 1) + marginesdolny + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
        End If
        ' This summary ruler starts below the top block and BleedTop and spans the first column's
        ' total less both bleeds; 288 with bleeds of 3 and 3 gives 282.
        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, My.Settings.MarginesGorny + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop, dlugosc + SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop, dlugosc + SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        End If

        ' The third column lists the top and bottom margin pieces separately, starting from
        ' PageMarginTop at the top edge. Each optional piece is drawn only when positive, so
        ' disabled strips or zero offsets leave no zero-length segment.
        BaseX = My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10.0F + 27

        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0.0F, PageMarginTop)
        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value And SettingsExporter.ColorBarHeightMm > 0.0F Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.ColorBarHeightMm)
        End If
        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value And Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
        End If

        If ImpositionState.SheetOffsetY > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetY)
        End If
        If ImpositionState.PlateIndexB > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.PlateIndexB)
        End If

        ' Restarts at the saved position so the bottom pieces stack downward in the reverse order
        ' of the top ones: PlateIndexC, sheet offset, strip offset, colour bar, margin.
        CurrentY = Borderzz_Y
        If ImpositionState.PlateIndexC > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.PlateIndexC)
        End If
        If ImpositionState.SheetOffsetY > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetY)
        End If
        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value And Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
        End If
        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value And SettingsExporter.ColorBarHeightMm > 0.0F Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.ColorBarHeightMm)
        End If

        ' The bottom margin is drawn unconditionally, even when it is 0.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, marginesdolny)

        ' The fourth column uses PageMarginLeft as its base instead of My.Settings.MarginesLewy
        ' and restarts at the top edge.
        BaseX = PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10.0F + 36

        CurrentY = 0.0F

        ' dlugosc now holds how far the mockup height exceeds the plate height; 1050 and 1030 give
        ' 20. It becomes 0 when sb_RozmiarMakiety is unchecked. A negative difference is not drawn
        ' but is still subtracted in the remainder below.
        dlugosc = Form_Glowna.Final_VPZ - Form_Glowna.NUD_RPlyty_Wys_I.Value

        If Form_Glowna.sb_RozmiarMakiety.Checked = False Then dlugosc = 0.0F

        If dlugosc > 0.0F Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, dlugosc)
        End If

        ' Plate height less paper height, less the part of the bottom margin beyond Lapki: with
        ' plate 1030, paper 1000, margin 12 and Lapki 8 this is 30 - 4 = 26.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - (Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value))

        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Form_Glowna.NUD_Lapki_I.Value)

        ' The remainder segment subtracts the mockup excess, Lapki, the bottom margin and the
        ' nested plate-paper term from PageMarginTop. When the top strip is on, it adds the colour
        ' bar and strip offset.
        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginTop - dlugosc + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) - Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value - (Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value - (Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)))
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginTop - dlugosc - Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value - (Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value - (Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)))
        End If


        ' The sheet height is the mockup height when sb_RozmiarMakiety is checked and the plate
        ' height otherwise; the bottom rulers are measured up from it.
        Dim wysokoscPlyty = 0.0F
        If Form_Glowna.sb_RozmiarMakiety.Checked Then
            wysokoscPlyty = Form_Glowna.Final_VPZ
        Else
            wysokoscPlyty = Form_Glowna.NUD_RPlyty_Wys_I.Value
        End If
        ' CurrentY becomes the top of the bottom margin, raised further by the colour bar and
        ' strip offset when the bottom strip is on; 1030 - 12 - 5 - 2 = 1011.
        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value Then
            CurrentY = wysokoscPlyty - marginesdolny - SettingsExporter.ColorBarHeightMm - Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        Else
            CurrentY = wysokoscPlyty - marginesdolny
        End If


        ' The Lapki ruler is placed explicitly at the height less the form's bottom margin,
        ' independent of CurrentY.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, wysokoscPlyty - Form_Glowna.NUD_MarginesDolny_I.Value, Form_Glowna.NUD_Lapki_I.Value)

        ' The part of the form's bottom margin left after Lapki, drawn from CurrentY; a margin of
        ' 12 and Lapki of 8 give 4.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)
        ' The fifth column, 55 units past the same base as the first column.
        BaseX = My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10.0F + 45

        ' The full bottom margin, ending at the sheet's lower edge: with height 1030 and margin 12
        ' it runs from 1018 for 12.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, wysokoscPlyty - Form_Glowna.NUD_MarginesDolny_I.Value, Form_Glowna.NUD_MarginesDolny_I.Value)


        'RYSOWANIE_------------- ZAZNACZENIA--------------------------------------------------------------------------------------------------------------------------------------------
        If Form_PasekWykonaj.rysowanie_ZMB = True Then          'RYSOWANIE_------------- ZAZNACZENIA--------------------------------------------------------------------------------------------------------------------------------------------

            ' The distance between the saved row bottom and the bottom margin pieces: colour bar
            ' plus strip offset when the bottom strip is on, otherwise 0.
            Dim Od_SRZ_Next As Single = 0.0F
                If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value Then
                Od_SRZ_Next = SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
                End If

            ' Side 1 reads the chb_ZMP_N_ boxes: LR enables both marks, while L or R enables one.
            ' Each mark is wuz_wymiar long and ends at Borderzz_Y + Od_SRZ_Next + PlateIndexC +
            ' SheetOffsetY.
            If d = 1 Then
                If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                    ' The marks sit at the paper's left and right edges when it is centred on the
                    ' mockup width: with Final_HPZ 1030 and a paper width of 1000 they fall at 15
                    ' and 1015.
                    If Form_Opcje.chb_ZMP_N_LR.Checked Or Form_Opcje.chb_ZMP_N_L.Checked Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), (Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2.0F, Borderzz_Y + Od_SRZ_Next + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                    If Form_Opcje.chb_ZMP_N_LR.Checked Or Form_Opcje.chb_ZMP_N_R.Checked Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), Form_Glowna.Final_HPZ - (Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2.0F, Borderzz_Y + Od_SRZ_Next + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                Else
                    ' The same marks, centred on the plate width from NUD_RPlyty_Szer_I when no
                    ' mockup size is used.
                    If Form_Opcje.chb_ZMP_N_LR.Checked Or Form_Opcje.chb_ZMP_N_L.Checked Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), (Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2, Borderzz_Y + Od_SRZ_Next + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                    If Form_Opcje.chb_ZMP_N_LR.Checked Or Form_Opcje.chb_ZMP_N_R.Checked Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), Form_Glowna.NUD_RPlyty_Szer_I.Value - (Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2, Borderzz_Y + Od_SRZ_Next + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                End If
            End If


            ' Side 2 repeats side 1's placement, driven by its own chb_ZMP_P_ boxes; any other d
            ' draws no marks.
            If d = 2 Then
                If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                    If Form_Opcje.chb_ZMP_P_LR.Checked Or Form_Opcje.chb_ZMP_P_L.Checked Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), (Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2.0F, Borderzz_Y + Od_SRZ_Next + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                    If Form_Opcje.chb_ZMP_P_LR.Checked Or Form_Opcje.chb_ZMP_P_R.Checked Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), Form_Glowna.Final_HPZ - (Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2.0F, Borderzz_Y + Od_SRZ_Next + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                Else
                    If Form_Opcje.chb_ZMP_P_LR.Checked Or Form_Opcje.chb_ZMP_P_L.Checked Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), (Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2, Borderzz_Y + Od_SRZ_Next + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                    If Form_Opcje.chb_ZMP_P_LR.Checked Or Form_Opcje.chb_ZMP_P_R.Checked Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), Form_Glowna.NUD_RPlyty_Szer_I.Value - ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2), Borderzz_Y + Od_SRZ_Next + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                End If
            End If

        End If

    End Sub

End Module
End Namespace
