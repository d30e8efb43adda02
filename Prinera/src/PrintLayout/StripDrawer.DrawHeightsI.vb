' Draws the vertical dimension rulers for one side (d) of the layout in three columns. The left
' column chains the top offset, every row height and gap, the middle strip limit and the bottom
' offset, with an overall ruler 6 units to its right. The right column uses per-strip offsets and
' gaps whose edge allowances depend on each strip's cut mark angle, and its overall ruler has both
' bleeds removed. The third column splits the top and bottom offsets into their parts. BaseX,
' CurrentY, MiddleLabelY and Odsunecie carry positions and totals from one step to the next, so
' the steps must run in this order.
Imports App.Geometry
Imports SettingsExport

Namespace PrintLayout
Partial Module StripDrawer

#Region "Poziome"
    ''' <summary>
    ''' d is the 1-based side number, and every grid is indexed with d - 1. PageMarginLeft, PageMarginTop,
    ''' PageMarginBottom, BleedTop and BleedBottom are only read here, so they must be set before the
    ''' call.
    ''' </summary>
    Public Sub DrawHeightsI(ByVal d As Integer) 'sloty z biekami

        ' The left column's x is the left margin plus scale, sheet offset and mark length, plus 17
        ' more units. For example, with margin 10, ScaleX 0, SheetOffsetX 5 and mark length 3, x
        ' is 10 + 0 + 5 + 3 + 17 = 35.
        BaseX = PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10 + 7

        ' Odsunecie collects the total height of all rows and their gaps. The two overall rulers
        ' then use it as their length.
        Dim Odsunecie As Single = 0

        ' The ColorBarHeightMm and nud_OdsuniecieBrodzikow terms are added only when both bar switches are
        ' on. The same sum repeats in every top and overall ruler, so the copies must change
        ' together to stay aligned.
        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            DrawVerticalRuler("3", BaseX, 0, PageMarginTop + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        Else
            DrawVerticalRuler("3", BaseX, 0, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        End If

        ' Rows are 1-based. When PlateRowCount is 0 the loop does not run and Odsunecie stays 0.
        For i = 1 To ImpositionState.PlateRowCount Step 1

            ' Each row gets a height ruler from CurrentY. A second ruler for the cell gap is drawn
            ' only when that gap is positive.
            DrawVerticalRuler("3", BaseX, CurrentY, SettingsExporter.RowHeights(i, d - 1))

            If ImpositionState.CellHeightGrid(i, d - 1) > 0 Then DrawVerticalRuler("3", BaseX, CurrentY, ImpositionState.CellHeightGrid(i, d - 1))

            ' The middle mark follows copy PlateRowCount \ 2, so an odd count (5 \ 2 = 2) gets it
            ' too, and MiddleLabelY is set in this call.
            If i = ImpositionState.PlateRowCount \ 2 And SettingsExporter.StripHeightLimit > 0 Then DrawVerticalRuler("3", BaseX, CurrentY, SettingsExporter.StripHeightLimit)

            ' MiddleLabelY is CurrentY read back after the middle strip's rulers, minus that
            ' strip's cell height and the strip limit. It is used below as the start of the
            ' bracket ruler over those two lengths.
            If i = ImpositionState.PlateRowCount \ 2 Then MiddleLabelY = CurrentY - ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount \ 2, d - 1) - SettingsExporter.StripHeightLimit

            ' For example, three rows of height 60 with gaps of 5 give Odsunecie = 3 × (60 + 5) =
            ' 195.
            Odsunecie += SettingsExporter.RowHeights(i, d - 1) + ImpositionState.CellHeightGrid(i, d - 1)

        Next

        ' The bottom offset mirrors the top one, but it uses PageMarginBottom in place of
        ' PageMarginTop.
        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value Then
            DrawVerticalRuler("3", BaseX, CurrentY, PageMarginBottom + ImpositionState.SheetOffsetY + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.PlateIndexB)
        Else
            DrawVerticalRuler("3", BaseX, CurrentY, PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        End If

        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            ' The overall ruler starts at the end of the top offset. Its length adds
            ' StripHeightLimit once, because the loop drew the limit once, at the middle strip.
            DrawVerticalRuler("3", BaseX + 6, PageMarginTop + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB, Odsunecie + SettingsExporter.StripHeightLimit)
        Else
            DrawVerticalRuler("3", BaseX + 6, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB, Odsunecie + SettingsExporter.StripHeightLimit)
        End If

        ' The bracket ruler sits 12 units left of the column and spans the middle gap plus the
        ' strip limit. It is drawn only when both are positive.
        If ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount \ 2, d - 1) > 0 And SettingsExporter.StripHeightLimit > 0 Then
            DrawVerticalRuler("3", BaseX - 12, MiddleLabelY, ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount \ 2, d - 1) + SettingsExporter.StripHeightLimit)
        End If

        ' The right column is measured back from PageMarginLeft + PaperWidthAdjust by the same
        ' terms as the left column, less 23 more units.
        BaseX = PageMarginLeft + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - ImpositionState.SheetOffsetX - ImpositionState.SideMarginMarkLength - 10 - 13

        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            ' Unlike the left column, the top offset here also includes BleedTop.
            DrawVerticalRuler("3", BaseX, 0, PageMarginTop + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop)
        Else
            DrawVerticalRuler("3", BaseX, 0, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop)
        End If

        ' The loop stops at PlateRowCount - 1 because each pass reads strip i + 1. The last strip's
        ' offset is drawn after the loop.
        For i = 1 To ImpositionState.PlateRowCount - 1

            ' CurrentAngleOffset comes from strip i's flag in the last column: 0 gives Sd, 180
            ' gives Sg, 90 gives Sp and 270 gives Sl. Any other flag leaves the value set by an
            ' earlier pass or call.
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, i, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then
                CurrentAngleOffset = Form_PasekWykonaj.NUD_Sd_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, i, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then
                CurrentAngleOffset = Form_PasekWykonaj.NUD_Sg_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, i, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then
                CurrentAngleOffset = Form_PasekWykonaj.NUD_Sp_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, i, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then
                CurrentAngleOffset = Form_PasekWykonaj.NUD_Sl_i_Value
            End If


            ' For strip i + 1 the mapping is swapped: 0 gives Sg, 180 gives Sd, 90 gives Sl and
            ' 270 gives Sp. Any other flag again keeps the earlier NextAngleOffset.
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, i + 1, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then
                NextAngleOffset = Form_PasekWykonaj.NUD_Sg_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, i + 1, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then
                NextAngleOffset = Form_PasekWykonaj.NUD_Sd_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, i + 1, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then
                NextAngleOffset = Form_PasekWykonaj.NUD_Sl_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, i + 1, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then
                NextAngleOffset = Form_PasekWykonaj.NUD_Sp_i_Value
            End If

            ' After strip i's offset, the gap ruler adds both angle offsets to the cell height.
            ' For example, with Sd 3, Sg 2 and a cell of 5 the gap is 10. At the middle strip, a
            ' limit of 4 makes it 14.
            DrawVerticalRuler("3", BaseX, CurrentY, ImpositionState.OffsetGrid(i, d - 1))
            If i = ImpositionState.PlateRowCount \ 2 Then
                DrawVerticalRuler("3", BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + ImpositionState.CellHeightGrid(i, d - 1) + SettingsExporter.StripHeightLimit)
            Else
                DrawVerticalRuler("3", BaseX, CurrentY, CurrentAngleOffset + NextAngleOffset + ImpositionState.CellHeightGrid(i, d - 1))
            End If

        Next

        ' The last strip's offset is drawn here. The bottom ruler also covers BleedBottom and the
        ' last cell's height, and it uses PlateIndexC where the top uses PlateIndexB.
        DrawVerticalRuler("3", BaseX, CurrentY, ImpositionState.OffsetGrid(ImpositionState.PlateRowCount, d - 1))
        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value Then
            DrawVerticalRuler("3", BaseX, CurrentY, BleedBottom + ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount, d - 1) + PageMarginBottom + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
        Else
            DrawVerticalRuler("3", BaseX, CurrentY, BleedBottom + ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount, d - 1) + PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
        End If


        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            ' This is the same overall length with both bleeds removed, for example 215 - 8 - 8 =
            ' 199, and it starts BleedTop lower.
            DrawVerticalRuler("3", BaseX + 6, PageMarginTop + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop, Odsunecie + SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        Else
            DrawVerticalRuler("3", BaseX + 6, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop, Odsunecie + SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        End If

        ' The third column sits 20 units right of the first and splits the top and bottom offsets
        ' into their parts, the top ones from the top edge. Any part that is zero is skipped.
        BaseX = PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10 + 27
        ' The third column starts again from the top edge, so CurrentY is reset.
        CurrentY = 0

        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value And SettingsExporter.ColorBarHeightMm > 0 Then
            DrawVerticalRuler("3", BaseX, 0, SettingsExporter.ColorBarHeightMm)
        End If

        ' The bar gap is drawn only when the top bar is on and the gap is positive, after the
        ' color bar part.
        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value And Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then DrawVerticalRuler("3", BaseX, CurrentY, Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)

        If ImpositionState.SheetOffsetY > 0 Then DrawVerticalRuler("3", BaseX, CurrentY, ImpositionState.SheetOffsetY)

        If ImpositionState.PlateIndexB > 0 Then DrawVerticalRuler("3", BaseX, CurrentY, ImpositionState.PlateIndexB)

        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value Then
            ' CurrentY jumps to where the bottom offset begins: paper height less the bottom
            ' offset sum. For example, 320 - (10 + 5 + 2) = 303 when the bars are off.
            CurrentY = ImpositionState.PaperHeightAdjust - (PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
        Else
            CurrentY = ImpositionState.PaperHeightAdjust - (PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
        End If

        ' The bottom parts are drawn in the reverse of the top order: PlateIndexC, sheet offset,
        ' bar gap, then color bar.
        If ImpositionState.PlateIndexC > 0 Then DrawVerticalRuler("3", BaseX, CurrentY, ImpositionState.PlateIndexC)
        If ImpositionState.SheetOffsetY > 0 Then DrawVerticalRuler("3", BaseX, CurrentY, ImpositionState.SheetOffsetY)

        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value And Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then DrawVerticalRuler("3", BaseX, CurrentY, Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)

        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value And SettingsExporter.ColorBarHeightMm > 0 Then DrawVerticalRuler("3", BaseX, CurrentY, SettingsExporter.ColorBarHeightMm)


    End Sub
#End Region

End Module
End Namespace
