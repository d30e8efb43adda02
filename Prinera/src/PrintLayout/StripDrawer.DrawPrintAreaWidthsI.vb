' Draws the measurement rulers for one side of the sheet, chosen by d. The first chain runs across
' the top: the left margin span, then each column width and gap, the middle XPosition gap, the
' right margin span, and two extra rulers for the total width and the combined middle gap. The
' second chain runs along the bottom: it uses ScaleGrid widths and gaps whose spacings depend on
' each bottom-row cell's rotation flag. A third row shows the left and right margin parts, and the
' last step marks the centre offsets on all four paper edges. The steps share module state
' (CurrentY, BaseX, _indentWidth, LeftSpacing, RightSpacing) with the rest of StripDrawer, and the
' later steps reuse values set by the earlier ones.
Imports App.Geometry
Imports SettingsExport

Namespace PrintLayout
Partial Module StripDrawer
#Region "ZNACZNIKI NA ARKUSZU"

    ''' <summary>
    ''' d is a 1-based side index. Every grid is read at column d - 1, and d = 1 or d = 2 selects
    ''' the *_Nieparzysta or *_Parzysta centre offsets. Any other d still draws the three chains but
    ''' no centre marks. CurrentY, BaseX, _indentWidth and the two spacings are left holding their
    ''' last values when the method returns.
    ''' </summary>
    Public Sub DrawPrintAreaWidthsI(d As Integer)

        'GORA
        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            ' The top strip is pushed down past the colour bar (ColorBarHeightMm plus
            ' nud_OdsuniecieBrodzikow) only when both SB_PasekNaGorze and sb_PASKI are on.
            ' Otherwise it sits 10 + 7 below the sheet offset.
            CurrentY = PageMarginTop + SettingsExporter.ColorBarHeightMm + CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) _
            + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + 10 + 7
        Else
            ' Example with the strips off: PageMarginTop 10, SheetOffsetY 5 and PlateIndexB 2 give
            ' CurrentY = 10 + 5 + 2 + 17 = 34.
            CurrentY = PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + 10 + 7
        End If

        ' Collects each top column's ColumnWidths plus its CellWidthGrid; both total-width rulers
        ' below read it, so it must be complete before the bottom chain runs.
        Dim Temp_A4 As Single = 0

        ' The first segment starts at x 0 and covers the left margin, ScaleX, SheetOffsetX and
        ' SideMarginMarkLength as one piece; every later segment in the chain is placed at BaseX.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY,
                      PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)

        ' Columns are 1-based; with PlateColumnsCount 0 the loop is skipped and Temp_A4 stays 0.
        For i As Integer = 1 To ImpositionState.PlateColumnsCount

            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY,
                          SettingsExporter.ColumnWidths(i, d - 1))
            ' A gap of zero or less draws nothing, yet its value is still added to Temp_A4 below.
            If ImpositionState.CellWidthGrid(i, d - 1) > 0 Then
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY,
                              ImpositionState.CellWidthGrid(i, d - 1))
            End If

            ' "\" is integer division, so for an odd column count (5 \ 2 = 2) the middle-column
            ' extras follow column 2, where the layout places the XPosition gap.
            If i = ImpositionState.PlateColumnsCount \ 2 And SettingsExporter.XPosition > 0 Then
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY,
                             SettingsExporter.XPosition)
            End If
            ' Takes BaseX after the middle column's rulers and steps back by that column's gap and
            ' XPosition, giving the start x of the combined gap ruler drawn later. With one
            ' column, 1 \ 2 = 0 never equals i, so _indentWidth keeps its value from before this
            ' call.
            If i = ImpositionState.PlateColumnsCount \ 2 Then
                _indentWidth = BaseX - ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount \ 2, d - 1) - SettingsExporter.XPosition
            End If
            ' Example: two columns 100 wide with gaps of 4 give Temp_A4 = 104 + 104 = 208.
            Temp_A4 = Temp_A4 + SettingsExporter.ColumnWidths(i, d - 1) + ImpositionState.CellWidthGrid(i, d - 1)
        Next i

        ' Closes the chain with the right margin span, built from the same three parts as the left
        ' one.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY,
                      PageMarginRight + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)
        ' The total ruler sits 6 below the chain and begins where the left span ends; with Temp_A4
        ' 208 and XPosition 3 it is 211 long.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918),
                      PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength,
                      CurrentY + 6, Temp_A4 + SettingsExporter.XPosition)
        ' The middle column is the same one whose extras set _indentWidth above, so 5 columns
        ' read column 2 and 7 columns read column 3.
        If ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount \ 2, d - 1) > 0 And SettingsExporter.XPosition > 0 Then
            ' Sits 12 above the chain and starts at _indentWidth, so the top loop must run first
            ' to set it.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), _indentWidth, CurrentY - 12,
                          ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount \ 2, d - 1) + SettingsExporter.XPosition)
        End If

        'DOL
        CurrentY = PageMarginTop + ImpositionState.PaperHeightAdjust - ImpositionState.SheetOffsetY - ImpositionState.PlateIndexC - 10 - 13
        ' Example: with both switches on, ColorBarHeightMm 5 and nud_OdsuniecieBrodzikow 2 lift
        ' the bottom chain by 7.
        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value Then
            CurrentY = CurrentY - SettingsExporter.ColorBarHeightMm - CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        End If

        ' Unlike the top chain, the left span here also includes BleedLeft.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY,
                      PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + BleedLeft)
        ' Stops one column short because each pass reads both column i and column i + 1; the last
        ' column is handled after the loop.
        For i As Integer = 1 To ImpositionState.PlateColumnsCount - 1
            ' The flag of column i in the bottom row picks the spacing on its right: 0 gives Sp,
            ' 180 gives Sl, 90 gives Sg, 270 gives Sd. Any other flag leaves RightSpacing at its
            ' previous value, from an earlier column or an earlier call.
            If ImpositionState.CutMarkFlagGrid(i, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then
                RightSpacing = Form_PasekWykonaj.NUD_Sp_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(i, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then
                RightSpacing = Form_PasekWykonaj.NUD_Sl_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(i, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then
                RightSpacing = Form_PasekWykonaj.NUD_Sg_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(i, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then
                RightSpacing = Form_PasekWykonaj.NUD_Sd_i_Value
            End If
            ' For column i + 1 the mapping is the opposite edge (0 gives Sl, 180 Sp, 90 Sd, 270
            ' Sg), so the two spacings summed in the gap come from the facing sides of
            ' neighbouring cells.
            If ImpositionState.CutMarkFlagGrid(i + 1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then
                LeftSpacing = Form_PasekWykonaj.NUD_Sl_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(i + 1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then
                LeftSpacing = Form_PasekWykonaj.NUD_Sp_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(i + 1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then
                LeftSpacing = Form_PasekWykonaj.NUD_Sd_i_Value
            End If
            If ImpositionState.CutMarkFlagGrid(i + 1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then
                LeftSpacing = Form_PasekWykonaj.NUD_Sg_i_Value
            End If
            ' The bottom chain measures cells with ScaleGrid, not the ColumnWidths used on top.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.ScaleGrid(i, d - 1))

            ' The middle gap also carries XPosition, at the same i = PlateColumnsCount \ 2 as on
            ' top.
            If i = ImpositionState.PlateColumnsCount \ 2 Then
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY,
                              LeftSpacing + RightSpacing + ImpositionState.CellWidthGrid(i, d - 1) + SettingsExporter.XPosition)
            Else
                ' Example: LeftSpacing 2, RightSpacing 3 and CellWidthGrid 4 give a gap ruler of
                ' 9.
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY,
                              LeftSpacing + RightSpacing + ImpositionState.CellWidthGrid(i, d - 1))
            End If
        Next i

        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY,
                      ImpositionState.ScaleGrid(ImpositionState.PlateColumnsCount, d - 1))
        ' Only RightSpacing is chosen for the last column; LeftSpacing keeps its value from the
        ' final loop pass and is not read again in this step.
        If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then
            RightSpacing = Form_PasekWykonaj.NUD_Sp_i_Value
        End If
        If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then
            RightSpacing = Form_PasekWykonaj.NUD_Sl_i_Value
        End If
        If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then
            RightSpacing = Form_PasekWykonaj.NUD_Sg_i_Value
        End If
        If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then
            RightSpacing = Form_PasekWykonaj.NUD_Sd_i_Value
        End If
        ' RightSpacing now holds the value set for the rotation of column PlateColumnsCount.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY,
                      RightSpacing + ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount, d - 1) + PageMarginRight _
                      + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)
        ' Starts after BleedLeft and is shortened by BleedLeft + BleedRight so it
        ' matches the bottom layout.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918),
                      PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + BleedLeft,
                      CurrentY + 6, Temp_A4 - BleedLeft - BleedRight + SettingsExporter.XPosition)

        ' This row always includes ColorBarHeightMm and nud_OdsuniecieBrodzikow, whatever the
        ' strip switches say. With the strips on it lies 8 below the top chain (15 against 7).
        CurrentY = PageMarginTop + SettingsExporter.ColorBarHeightMm + CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) _
        + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + 10 + 15

        ' The bare left margin is drawn from x 0, 12 lower than the parts that follow it.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY + 12, PageMarginLeft)
        ' Zero parts are skipped. From the left they follow in the order ScaleX, SheetOffsetX,
        ' SideMarginMarkLength.
        If ImpositionState.ScaleX > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.ScaleX)
        End If
        If ImpositionState.SheetOffsetX > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetX)
        End If
        If ImpositionState.SideMarginMarkLength > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SideMarginMarkLength)
        End If

        ' Restarts at the right edge. The right margin parts are drawn in the reverse order of the
        ' left ones, so they mirror it. Example: width 700, PageMarginRight 5, SheetOffsetX 3,
        ' SplitWidth 2, ScaleX 10 gives BaseX = 680.
        BaseX = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - (PageMarginRight + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + ImpositionState.ScaleX)
        ' A part skipped for being zero subtracted nothing from BaseX above. A negative part is
        ' skipped here too, but it still shifted the starting BaseX.
        If ImpositionState.SideMarginMarkLength > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SideMarginMarkLength)
        End If
        If ImpositionState.SheetOffsetX > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetX)
        End If
        If ImpositionState.ScaleX > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.ScaleX)
        End If
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginRight)

        ' Centre offset marks for side 1, set 2.5 in from each paper edge. A positive value draws
        ' from the paper centre toward the right or downward; a negative value draws its absolute
        ' length ending at the centre; zero draws nothing. Example: width 700 and DI_X_Nieparzysta
        ' -4 give a mark from 346 to 350.
        If d = 1 Then
            If Form_Glowna.DI_X_Nieparzysta.Value > 0 Then
                ' Top edge, y 2.5.
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2), 2.5F, CSng(Math.Abs(Form_Glowna.DI_X_Nieparzysta.Value)))
            End If
            If Form_Glowna.DI_X_Nieparzysta.Value < 0 Then
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_X_Nieparzysta.Value)), 2.5F, CSng(Math.Abs(Form_Glowna.DI_X_Nieparzysta.Value)))
            End If
            If Form_Glowna.DI_X_Nieparzysta.Value > 0 Then
                ' Bottom edge, 2.5 above the paper height.
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2), CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - 2.5), CSng(Math.Abs(Form_Glowna.DI_X_Nieparzysta.Value)))
            End If
            If Form_Glowna.DI_X_Nieparzysta.Value < 0 Then
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_X_Nieparzysta.Value)), CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - 2.5), CSng(Math.Abs(Form_Glowna.DI_X_Nieparzysta.Value)))
            End If
            If Form_Glowna.DI_Y_Nieparzysta.Value > 0 Then
                ' Vertical marks use the paper height's centre; this one is on the left edge at x
                ' 2.5.
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), 2.5F, CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2), CSng(Math.Abs(Form_Glowna.DI_Y_Nieparzysta.Value)))
            End If
            If Form_Glowna.DI_Y_Nieparzysta.Value < 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), 2.5F, CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_Y_Nieparzysta.Value)), CSng(Math.Abs(Form_Glowna.DI_Y_Nieparzysta.Value)))
            End If
            If Form_Glowna.DI_Y_Nieparzysta.Value > 0 Then
                ' Right edge, 2.5 inside the paper width.
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - 2.5), CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2), CSng(Math.Abs(Form_Glowna.DI_Y_Nieparzysta.Value)))
            End If
            If Form_Glowna.DI_Y_Nieparzysta.Value < 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - 2.5), CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_Y_Nieparzysta.Value)), CSng(Math.Abs(Form_Glowna.DI_Y_Nieparzysta.Value)))
            End If
        End If

        ' Same marks for side 2, read from the *_Parzysta controls.
        If d = 2 Then
            If Form_Glowna.DI_X_Parzysta.Value > 0 Then
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2), 2.5F, CSng(Math.Abs(Form_Glowna.DI_X_Parzysta.Value)))
            End If
            If Form_Glowna.DI_X_Parzysta.Value < 0 Then
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_X_Parzysta.Value)), 2.5F, CSng(Math.Abs(Form_Glowna.DI_X_Parzysta.Value)))
            End If
            If Form_Glowna.DI_X_Parzysta.Value > 0 Then
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2), CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - 2.5), CSng(Math.Abs(Form_Glowna.DI_X_Parzysta.Value)))
            End If
            If Form_Glowna.DI_X_Parzysta.Value < 0 Then
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_X_Parzysta.Value)), CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - 2.5), CSng(Math.Abs(Form_Glowna.DI_X_Parzysta.Value)))
            End If
            If Form_Glowna.DI_Y_Parzysta.Value > 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), 2.5F, CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2), CSng(Math.Abs(Form_Glowna.DI_Y_Parzysta.Value)))
            End If
            If Form_Glowna.DI_Y_Parzysta.Value < 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), 2.5F, CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_Y_Parzysta.Value)), CSng(Math.Abs(Form_Glowna.DI_Y_Parzysta.Value)))
            End If
            If Form_Glowna.DI_Y_Parzysta.Value > 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - 2.5), CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2), CSng(Math.Abs(Form_Glowna.DI_Y_Parzysta.Value)))
            End If
            If Form_Glowna.DI_Y_Parzysta.Value < 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - 2.5), CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_Y_Parzysta.Value)), CSng(Math.Abs(Form_Glowna.DI_Y_Parzysta.Value)))
            End If
        End If

    End Sub

#End Region
End Module
End Namespace
