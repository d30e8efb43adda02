' Draws the dimension rulers for one sheet side, selected by d, as horizontal segments through
' DrawHorizontalRuler, all labelled with the same string-table entry. Three groups are drawn in
' order. The top rows are built from column widths and gaps. The bottom rows are built from scale
' widths plus spacings chosen by each column's rotation flag. The last row holds margin and offset
' segments at both sheet edges. The module state CurrentY and BaseX carry the row position and
' segment start into each call, while _indentWidth, RightSpacing and LeftSpacing carry values from
' the loops to the segments after them.
Imports App.Geometry
Imports SettingsExport

Namespace PrintLayout
    Partial Module StripDrawer

        ''' <summary>
        ''' Every grid lookup uses d - 1, so d counts from one: d = 1 reads index 0 of ColumnWidths,
        ''' CellWidthGrid, ScaleGrid and CutMarkFlagGrid.
        ''' </summary>
        Public Sub DrawSheetWidthsI(ByVal d As Integer)

            ' The colour bar height and its offset are added only when the bar is on top and bars
            ' are enabled at all; the fixed 10 + 7 is added in both branches.
            If ((Znaczniki_Paski.SB_PasekNaGorze.Value) And (Znaczniki_Paski.sb_PASKI.Value)) Then
                CurrentY = My.Settings.MarginesGorny + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + 10 + 7
            Else
                CurrentY = My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + 10 + 7
            End If
            ' Y sums every column width and gap width for the full-width ruler drawn after the
            ' loop; XPosition is left out here and added when that ruler is drawn.
            Dim Y As Single = 0

            ' Lead segment from x = 0 covering the left margin plus ScaleX, SheetOffsetX and
            ' SideMarginMarkLength, before the first column.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY, My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)

            'Legowanie w poziomie
            For col = 1 To ImpositionState.PlateColumnsCount


                '------- POIONOWO M1 -------
                'Linia dziurowania w poziomie 1

                '----Rysowanie---
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.ColumnWidths(col, d - 1))
                '----------------
                If ImpositionState.CellWidthGrid(col, d - 1) > 0 Then
                    ' A gap segment is drawn only for a positive cell width, but Y still adds the
                    ' value whatever its sign.
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.CellWidthGrid(col, d - 1))
                End If

                'Linia dziurowania w poziomie 2
                If col = (ImpositionState.PlateColumnsCount \ 2) And SettingsExporter.XPosition > 0 Then
                    ' Reached only at the middle column, PlateColumnsCount \ 2 by integer
                    ' division: 5 columns give column 2, and so do 4. With a single column this
                    ' gives 0, so no column matches and neither this segment nor _indentWidth is
                    ' set in the loop.
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.XPosition)
                End If

                'Linie Lovs
                If col = (ImpositionState.PlateColumnsCount \ 2) Then _indentWidth = (BaseX - ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount \ 2, d - 1) - SettingsExporter.XPosition)
                '----Stałe---
                Y = Y + SettingsExporter.ColumnWidths(col, d - 1) + ImpositionState.CellWidthGrid(col, d - 1)
            Next

            ' Trailing segment from the last column out to the right edge, mirroring the lead
            ' segment with the right margin.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Settings.MarginesPrawy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)

            ' Second ruler 6 lower, spanning the whole column area in one piece. For example,
            ' columns of 100 and 100 with gaps of 5 and 5 and an XPosition of 10 give a length of
            ' 220.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength, CurrentY + 6, Y + SettingsExporter.XPosition)


            If ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount \ 2, d - 1) > 0 And SettingsExporter.XPosition > 0 Then
                ' Piece 12 above the row spanning the middle gap and XPosition together. Its
                ' start, _indentWidth, was taken from BaseX at the middle column minus those two
                ' widths, so it depends on the loop having reached that column.
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), _indentWidth, CurrentY - 12, ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount \ 2, d - 1) + SettingsExporter.XPosition)
            End If

            ' The bottom row is placed from the paper height: PaperHeightAdjust less the vertical
            ' offsets and the fixed 10 + 13.
            CurrentY = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.SheetOffsetY - ImpositionState.PlateIndexC - 10 - 13


            If ((Znaczniki_Paski.SB_PasekNaDole.Value) And (Znaczniki_Paski.sb_PASKI.Value)) Then
                ' A bottom colour bar, when enabled, moves this row up by its height and offset.
                CurrentY = CurrentY - SettingsExporter.ColorBarHeightMm - Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
            End If

            'Odcinek przed kratkami składowymi
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY, My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + BleedLeft)

            ' Loops over all but the last column despite the variable name, pairing each column
            ' with the next so both sides of each inner gap are known; the last column is handled
            ' after the loop.
            For row = 1 To ImpositionState.PlateColumnsCount - 1


                '####### Granice grup ##########
                If ImpositionState.CutMarkFlagGrid(row, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then
                    ' Flags are read from the last plate row of the active sheet. The values 0,
                    ' 180, 90 and 270 pick which of four spacing values applies to this column's
                    ' right side. Any other value leaves RightSpacing as set by the previous
                    ' column or an earlier call.
                    RightSpacing = Form_PasekWykonaj.NUD_Sp_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(row, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then
                    RightSpacing = Form_PasekWykonaj.NUD_Sl_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(row, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then
                    RightSpacing = Form_PasekWykonaj.NUD_Sg_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(row, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then
                    RightSpacing = Form_PasekWykonaj.NUD_Sd_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(row + 1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then
                    ' The next column's left side uses the same four values paired differently: 0
                    ' picks Sl and 180 picks Sp, the reverse of the right side, and 90 and 270
                    ' likewise swap Sg and Sd.
                    LeftSpacing = Form_PasekWykonaj.NUD_Sl_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(row + 1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then
                    LeftSpacing = Form_PasekWykonaj.NUD_Sp_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(row + 1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then
                    LeftSpacing = Form_PasekWykonaj.NUD_Sd_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(row + 1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then
                    LeftSpacing = Form_PasekWykonaj.NUD_Sg_i_Value
                End If

                ' Scale segment for the column itself, followed by the gap segment after it.
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.ScaleGrid(row, d - 1))
                If row = (ImpositionState.PlateColumnsCount \ 2) Then
                    ' For example, spacings of 3 and 2 with a cell width of 4 give a gap of 9; at
                    ' the middle column XPosition is added as in the top row.
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, (LeftSpacing + RightSpacing + ImpositionState.CellWidthGrid(row, d - 1) + SettingsExporter.XPosition))
                Else
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, (LeftSpacing + RightSpacing + ImpositionState.CellWidthGrid(row, d - 1)))
                End If
            Next

            ' Scale segment of the last column; only its right spacing is needed after it, since
            ' no column follows.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.ScaleGrid((ImpositionState.PlateColumnsCount), d - 1))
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
            ' RightSpacing now holds the value set for the rotation of the last column.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + ImpositionState.CellWidthGrid((ImpositionState.PlateColumnsCount), d - 1) + My.Settings.MarginesPrawy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)
            ' Full-width ruler 6 lower, starting BleedLeft further in and shortened by both
            ' bleeds, with XPosition added as in the top row.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + BleedLeft, CurrentY + 6, Y - BleedLeft - BleedRight + SettingsExporter.XPosition)

            ' The edge group starts from the top again; the colour bar height and offset are added
            ' here without checking the bar flags, then 15 and then 12 below that.
            CurrentY = My.Settings.MarginesGorny + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + 10 + 15

            ' BaseX is reset so the left-edge segments begin at x = 0.
            BaseX = 0
            CurrentY = CurrentY + 12


            'PIONOWE GRANICE
            Dim yAdd As Single = (Form_Glowna.Final_HPZ - Convert.ToSingle(Form_Glowna.NUD_RPlyty_Szer_I.Value)) / 2
            ' yAdd is half the difference between Final_HPZ and the NUD_RPlyty_Szer_I width, used
            ' only when sb_RozmiarMakiety is checked; for example, 1040 and 1000 give 20.
            If Not Form_Glowna.sb_RozmiarMakiety.Checked Then yAdd = 0


            'Legowanie w pionie
            If yAdd > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY, yAdd)
            ' Half the difference between the two widths, computed in Decimal before conversion;
            ' for example, 1000 and 900 give 50.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2))
            ' The rest of the left margin after that half-difference and yAdd: a margin of 60 with
            ' 50 and a yAdd of 0 leaves 10. A negative yAdd draws no segment above but still
            ' lengthens this one.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Settings.MarginesLewy - (Convert.ToSingle((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2)) - yAdd)
            ' Offset segments are drawn only when positive, so zero widths leave no mark.
            If ImpositionState.ScaleX > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.ScaleX)
            If ImpositionState.SheetOffsetX > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetX)
            If ImpositionState.SideMarginMarkLength > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SideMarginMarkLength)

            ' The right-edge group starts at the full width less the right margin and offsets. It
            ' uses Final_HPZ when sb_RozmiarMakiety is checked and NUD_RPlyty_Szer_I otherwise,
            ' matching how yAdd was chosen.
            If Form_Glowna.sb_RozmiarMakiety.Checked Then BaseX = Form_Glowna.Final_HPZ - (My.Settings.MarginesPrawy + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + ImpositionState.ScaleX)
            If Not Form_Glowna.sb_RozmiarMakiety.Checked Then BaseX = Convert.ToSingle(Form_Glowna.NUD_RPlyty_Szer_I.Value) - (My.Settings.MarginesPrawy + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + ImpositionState.ScaleX)


            ' Right-edge segments repeat the left-edge ones in reverse order, from the inner
            ' offsets out to yAdd; the margin piece reuses MarginesLewy exactly as the left side
            ' did.
            If ImpositionState.SideMarginMarkLength > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SideMarginMarkLength)
            If ImpositionState.SheetOffsetX > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetX)
            If ImpositionState.ScaleX > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.ScaleX)
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Settings.MarginesLewy - (Convert.ToSingle((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2)) - yAdd)
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2))
            If yAdd > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, yAdd)

        End Sub

    End Module
End Namespace
