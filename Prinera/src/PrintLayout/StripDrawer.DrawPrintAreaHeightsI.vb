' Draws height rulers for column d of the imposition, all labelled with string 56918, in three
' vertical lines plus two overall rulers. The first line stacks the top margin block, each copy's
' row height and gap, and the bottom block. The second line, measured in from the right side,
' stacks each copy's offset and a gap whose size depends on that copy's cut-mark angle, and it
' takes the bleeds into its end segments. The third line itemises the top and bottom margin blocks
' part by part. Sizes are read at call time from ImpositionState, SettingsExporter and the
' Znaczniki_Paski, Form_PasekWykonaj and Form_Glowna forms. BaseX, CurrentY, MiddleLabelY and the
' two angle offsets are declared outside this method, and the method overwrites them.
Imports App.Geometry
Imports SettingsExport

Namespace PrintLayout
Partial Module StripDrawer

    ''' <summary>
    ''' Every grid is indexed with d - 1 in its column position, so d = 1 reads index 0 and d must
    ''' be at least 1.
    ''' </summary>
    Public Sub DrawPrintAreaHeightsI(ByVal d As Integer)

        ' The first ruler line sits 17 units (10 + 7) beyond the left-side offsets. The third line
        ' uses 10 + 27 from the same base, and the overall rulers sit at BaseX + 6.
        BaseX = PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10 + 7

        ' This is the running total of every row height and gap in this column. It is built in the
        ' first loop and reused as the span of both overall rulers, so it must be complete before
        ' either of them is drawn.
        Dim aktualna_wysokosc As Single = 0

        ' The top strip counts only when both switches are on. It then adds
        ' SettingsExporter.ColorBarHeightMm and the nud_OdsuniecieBrodzikow spacing to the top segment,
        ' which starts at y = 0.
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
            ' The length of this ruler equals the start y that the first overall ruler uses after
            ' the loop.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        End If

        ' If PlateRowCount is 0, the loop is skipped and aktualna_wysokosc stays 0.
        For k As Integer = 1 To ImpositionState.PlateRowCount

            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.RowHeights(k, d - 1))

            ' A zero gap draws no ruler, but its zero still goes into the total below.
            If ImpositionState.CellHeightGrid(k, d - 1) > 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.CellHeightGrid(k, d - 1))
            End If

            ' PlateRowCount \ 2 is an integer division, so this test and the next also match for an
            ' odd number of copies: with 5 copies the middle ruler follows copy 2.
            If k = ImpositionState.PlateRowCount \ 2 And SettingsExporter.StripHeightLimit > 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.StripHeightLimit)
            End If

            If k = ImpositionState.PlateRowCount \ 2 Then
                ' This backs off from CurrentY by the middle gap and StripHeightLimit, so the
                ' ruler of exactly that sum drawn later ends at this CurrentY. For example,
                ' CurrentY 120, a gap of 4 and a limit of 6 give 110, and 110 + 10 = 120.
                MiddleLabelY = CurrentY - ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount \ 2, d - 1) - SettingsExporter.StripHeightLimit
            End If
            ' For example, rows of 10 and 12 with gaps of 3 and 0 give 10 + 3 + 12 + 0 = 25.
            aktualna_wysokosc = aktualna_wysokosc + SettingsExporter.RowHeights(k, d - 1) + ImpositionState.CellHeightGrid(k, d - 1)
        Next

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom + ImpositionState.SheetOffsetY + SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.PlateIndexB)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
            ' This starts at the same y that the top segment covered from 0. For example,
            ' PageMarginTop 10, SheetOffsetY 5 and PlateIndexB 2 with the bar off start at 17. The
            ' length is the rows and gaps plus StripHeightLimit.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB, aktualna_wysokosc + SettingsExporter.StripHeightLimit)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB, aktualna_wysokosc + SettingsExporter.StripHeightLimit)
        End If

        ' The same middle row that set MiddleLabelY above: 5 copies read row 2 and 7 copies read
        ' row 3.
        If ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount \ 2, d - 1) > 0 And SettingsExporter.StripHeightLimit > 0 Then
            ' This is drawn 12 units left of the first line, so it stands beside the middle gap
            ' and the strip limit taken together.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX - 12, MiddleLabelY, ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount \ 2, d - 1) + SettingsExporter.StripHeightLimit)
        End If

        ' This mirrors the first line by subtracting the same offsets from PageMarginLeft +
        ' PaperWidthAdjust, 23 units (10 + 13) in.
        BaseX = PageMarginLeft + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - ImpositionState.SheetOffsetX - ImpositionState.SideMarginMarkLength - 10 - 13

        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
            ' Unlike the first line's top segment, this one adds BleedTop.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop)
        End If

        ' Walks adjacent pairs of copies, so it stops one short of PlateRowCount; the last copy's
        ' offset is drawn after the loop.
        For s As Integer = 1 To ImpositionState.PlateRowCount - 1

            ' The flag values 0, 180, 90 and 270 choose which form value is the gap contribution.
            ' For the same angle, copy s and copy s + 1 read different fields: 0 gives Sd for s
            ' but Sg for s + 1, and 90 gives Sp for s but Sl for s + 1. A flag that matches none
            ' of the four leaves the offset from the previous pass or the previous call.
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, s, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then
                CurrentAngleOffset = My.Forms.Form_PasekWykonaj.NUD_Sd_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, s, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then
                CurrentAngleOffset = My.Forms.Form_PasekWykonaj.NUD_Sg_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, s, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then
                CurrentAngleOffset = My.Forms.Form_PasekWykonaj.NUD_Sp_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, s, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then
                CurrentAngleOffset = My.Forms.Form_PasekWykonaj.NUD_Sl_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, s + 1, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then
                NextAngleOffset = My.Forms.Form_PasekWykonaj.NUD_Sg_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, s + 1, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then
                NextAngleOffset = My.Forms.Form_PasekWykonaj.NUD_Sd_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, s + 1, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then
                NextAngleOffset = My.Forms.Form_PasekWykonaj.NUD_Sl_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, s + 1, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then
                NextAngleOffset = My.Forms.Form_PasekWykonaj.NUD_Sp_i_Value
            End If

            ' Each copy's offset is drawn before the gap that follows it.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.OffsetGrid(s, d - 1))

            ' The middle gap also holds StripHeightLimit. As in the first loop, an odd copy count
            ' puts it after copy PlateRowCount \ 2.
            If s = ImpositionState.PlateRowCount \ 2 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + ImpositionState.CellHeightGrid(s, d - 1) + SettingsExporter.StripHeightLimit)
            Else
                ' For example, CurrentAngleOffset 2, NextAngleOffset 3 and a gap of 4 give 9. At
                ' the middle copy, a StripHeightLimit of 6 would make it 15.
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, CurrentAngleOffset + NextAngleOffset + ImpositionState.CellHeightGrid(s, d - 1))
            End If
        Next

        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.OffsetGrid(ImpositionState.PlateRowCount, d - 1))

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
            ' This bottom segment also takes BleedBottom and the last copy's cell height, and
            ' ends with PlateIndexC rather than PlateIndexB.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount, d - 1) + PageMarginBottom + SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount, d - 1) + PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
            ' Overall height between the bleeds: the first column's total less BleedTop and
            ' BleedBottom.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop, aktualna_wysokosc + SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop, aktualna_wysokosc + SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        End If

        ' Third column, 37 units in, itemising the stacks. Zero-length parts are skipped, except
        ' PageMarginTop and PageMarginBottom.
        BaseX = PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10 + 27

        ' Top parts come in the same order as the sum in the first line's top segment: margin,
        ' bar, spacing, SheetOffsetY, PlateIndexB.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop)

        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value And SettingsExporter.ColorBarHeightMm > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.ColorBarHeightMm)
        End If

        ' The spacing counts only while the top bar is on, matching the first line's top segment.
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value And My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
        End If

        ' SheetOffsetY and PlateIndexB are drawn whatever the bar switches say, as they are in
        ' every top segment.
        If ImpositionState.SheetOffsetY > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetY)
        End If

        If ImpositionState.PlateIndexB > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.PlateIndexB)
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
            ' Restarts at the paper height minus the whole bottom stack, so the parts drawn below
            ' end at the paper edge. A height of 700 with PageMarginBottom 10, SheetOffsetY 5 and
            ' PlateIndexC 3 gives 682, and 682 + 3 + 5 + 10 = 700.
            CurrentY = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - (PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC + SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
        Else
            ' With the bars off, the 700 example gives 682 directly. With the bar on, a bar of 8
            ' and a spacing of 2 would move the start up to 672.
            CurrentY = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - (PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
        End If

        ' Bottom parts are drawn in the reverse order of the top ones, ending with PageMarginBottom.
        If ImpositionState.PlateIndexC > 0 Then
            ' PlateIndexC, not PlateIndexB, is the bottom counterpart here, matching the
            ' subtraction that set CurrentY.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.PlateIndexC)
        End If

        If ImpositionState.SheetOffsetY > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetY)
        End If

        ' The spacing and bar use the bottom switch, so each can appear on one side only.
        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value And My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value And SettingsExporter.ColorBarHeightMm > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.ColorBarHeightMm)
        End If

        ' This is the last part, so after the restart above it ends at the paper height taken from
        ' NUD_RPapieru_Wys_Cyfra.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom)

    End Sub

End Module
End Namespace
