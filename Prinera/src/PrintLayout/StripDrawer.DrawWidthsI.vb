' Draws the horizontal dimension rulers for one imposition layout, chosen by d and read from every
' grid at index d - 1. A top row measures each column width, the gaps between columns and the
' middle-column XPosition gap, then a total. A bottom row measures each column's scale width and
' the spacing between neighbours, chosen from their rotation, then a total without bleed. A last
' row measures the side margin segments at both paper edges. All rulers share the module's
' CurrentY and BaseX, which the method moves between rows, and it sets RightSpacing, LeftSpacing
' and _indentWidth as it draws.
Imports App.Geometry
Imports SettingsExport

Namespace PrintLayout
Partial Module StripDrawer

    ''' <summary>
    ''' d is one-based; every grid read here uses d - 1 as its layout index.
    ''' </summary>
    Public Sub DrawWidthsI(ByVal d As Integer)

        ' The top row starts below the color bar and its offset only when both the top-bar switch
        ' and the bar switch are on; otherwise it starts at the top margin, sheet offset, plate
        ' index and bleed, plus 7.
        If (My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value) Then
            CurrentY = PageMarginTop + SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop + 7
        Else
            CurrentY = PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop + 7
        End If

        ' Measures from the paper edge to the start of the layout: margin, scale, sheet offset and
        ' side mark length.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY, PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)
        ' x0 sums every column width and the cell gap after it, giving the layout width for the
        ' total rulers below; for example, widths 100 and 120 with gaps 5 and 0 give 225.
        Dim x0 As Single = 0
        Dim i As Integer
        For i = 1 To ImpositionState.PlateColumnsCount
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.ColumnWidths(i, d - 1))
            ' Columns with no gap get no gap ruler, so no zero-width segment is drawn.
            If ImpositionState.CellWidthGrid(i, d - 1) > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.CellWidthGrid(i, d - 1))
            ' PlateColumnsCount \ 2 is an integer division, so with an odd count (5 gives 2) these
            ' middle-column steps follow column 2, where the layout places the XPosition gap.
            If i = ImpositionState.PlateColumnsCount \ 2 And SettingsExporter.XPosition > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.XPosition)
            ' _indentWidth takes BaseX as it stands after the middle column's rulers, minus the
            ' middle gap and XPosition; the raised ruler below starts there and spans exactly
            ' those two widths.
            If i = ImpositionState.PlateColumnsCount \ 2 Then _indentWidth = BaseX - ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount \ 2, d - 1) - SettingsExporter.XPosition
            x0 = x0 + SettingsExporter.ColumnWidths(i, d - 1) + ImpositionState.CellWidthGrid(i, d - 1)

        Next

        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginRight + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)

        ' The total ruler sits 6 below the row, starts after the left margin segments and spans x0
        ' plus XPosition; with the example above and XPosition 10 it spans 235.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength, CurrentY + 6, x0 + SettingsExporter.XPosition)
        ' The same middle column that set _indentWidth above: 7 columns read column 3 and 5
        ' read column 2.
        If ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount \ 2, d - 1) > 0 And SettingsExporter.XPosition > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), _indentWidth, CurrentY - 12, ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount \ 2, d - 1) + SettingsExporter.XPosition)
        ' The bottom row is measured up from the paper height. When both the bottom-bar switch and
        ' the bar switch are on, it is raised by the bar height and its offset.
        CurrentY = PageMarginTop + ImpositionState.PaperHeightAdjust - ImpositionState.SheetOffsetY - ImpositionState.PlateIndexC - 10 - 13
        If (My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value) Then CurrentY = CurrentY - SettingsExporter.ColorBarHeightMm - System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)

        ' The left edge ruler on this row also includes BleedLeft.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY, PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + BleedLeft)
        For i = 1 To ImpositionState.PlateColumnsCount - 1
            ' Rotation flags come from the last plate row of the active sheet. Column i's rotation
            ' picks the spacing on its right: 0 uses Sp, 180 Sl, 90 Sg, 270 Sd. Any other value
            ' leaves RightSpacing as it was from the previous column or call.
            If ImpositionState.CutMarkFlagGrid(i, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then RightSpacing = My.Forms.Form_PasekWykonaj.NUD_Sp_i_Value
            If ImpositionState.CutMarkFlagGrid(i, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then RightSpacing = My.Forms.Form_PasekWykonaj.NUD_Sl_i_Value
            If ImpositionState.CutMarkFlagGrid(i, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then RightSpacing = My.Forms.Form_PasekWykonaj.NUD_Sg_i_Value
            If ImpositionState.CutMarkFlagGrid(i, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then RightSpacing = My.Forms.Form_PasekWykonaj.NUD_Sd_i_Value


            ' For the neighbour i + 1 the left spacing is mirrored: 0 uses Sl, 180 Sp, 90 Sd, 270
            ' Sg. Two unrotated neighbours therefore give a gap of Sp + Sl + the cell width.
            If ImpositionState.CutMarkFlagGrid(i + 1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then LeftSpacing = My.Forms.Form_PasekWykonaj.NUD_Sl_i_Value
            If ImpositionState.CutMarkFlagGrid(i + 1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then LeftSpacing = My.Forms.Form_PasekWykonaj.NUD_Sp_i_Value
            If ImpositionState.CutMarkFlagGrid(i + 1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then LeftSpacing = My.Forms.Form_PasekWykonaj.NUD_Sd_i_Value
            If ImpositionState.CutMarkFlagGrid(i + 1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then LeftSpacing = My.Forms.Form_PasekWykonaj.NUD_Sg_i_Value

            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.ScaleGrid(i, d - 1))
            ' The middle column's gap also carries XPosition, matching the top row.
            If i = ImpositionState.PlateColumnsCount \ 2 Then
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, LeftSpacing + RightSpacing + ImpositionState.CellWidthGrid(i, d - 1) + SettingsExporter.XPosition)
            Else
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, LeftSpacing + RightSpacing + ImpositionState.CellWidthGrid(i, d - 1))
            End If
        Next
        ' The last column is handled after the loop because it has no right neighbour; its gap
        ' ruler runs on into the right margin.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.ScaleGrid(ImpositionState.PlateColumnsCount, d - 1))
        ' The last column's own rotation picks the spacing on its right, as in the loop.
        If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then RightSpacing = My.Forms.Form_PasekWykonaj.NUD_Sp_i_Value
        If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then RightSpacing = My.Forms.Form_PasekWykonaj.NUD_Sl_i_Value
        If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then RightSpacing = My.Forms.Form_PasekWykonaj.NUD_Sg_i_Value
        If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then RightSpacing = My.Forms.Form_PasekWykonaj.NUD_Sd_i_Value
        ' The last ruler combines the last column's right spacing and cell gap with the right
        ' margin segments.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount, d - 1) + PageMarginRight + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)

        ' This total starts after the left bleed and spans x0 without either bleed, plus
        ' XPosition.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + BleedLeft, CurrentY + 6, x0 - BleedLeft - BleedRight + SettingsExporter.XPosition)
        ' The margin row is placed below the top row and counts the color bar height and offset
        ' whatever the switches say.
        CurrentY = PageMarginTop + SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + 10 + 25
        BaseX = 0

        ' Each left edge segment is drawn only when positive; the first starts at 0 and the later
        ' ones at BaseX.
        If ImpositionState.ScaleX > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY, ImpositionState.ScaleX)
        If ImpositionState.SheetOffsetX > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetX)
        If ImpositionState.SideMarginMarkLength > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SideMarginMarkLength)
        ' BaseX moves to where the right margin segments begin, the paper width less their sum,
        ' and they are drawn in the reverse of the left-side order.
        BaseX = ImpositionState.PaperWidthAdjust - (PageMarginRight + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + ImpositionState.ScaleX)
        If ImpositionState.SideMarginMarkLength > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SideMarginMarkLength)
        If ImpositionState.SheetOffsetX > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetX)
        If ImpositionState.ScaleX > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.ScaleX)


    End Sub

End Module
End Namespace
