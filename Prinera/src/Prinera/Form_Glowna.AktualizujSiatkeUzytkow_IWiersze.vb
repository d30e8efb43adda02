' Resizes the shared imposition grids in App.Geometry.ImpositionState to the column and row counts
' set in NUD_UzytkiKolumny and NUD_UzytkiWiersze, then carries per-cell and per-row data over from
' the previous layout. The old arrays stay reachable through Object locals while every grid is
' reallocated. Oblicz_Obroty_i_Wyrownania_Na_Wzorze then runs, and one of four copy strategies,
' chosen by SettingsExporter.PendingAction, refills the new arrays sheet by sheet. Cells beyond
' the old row count get defaults from SideFlagGrid, SideLabelGrid and GuideOffsetD. Lock flags are
' recomputed from the offsets last, and ActiveSheetIndex, borrowed as a loop counter, is restored
' at the end.
Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
    ''' <summary>
    ''' There are no parameters. The inputs are the two numeric controls, DGW_Arkusze.ColumnCount
    ''' (the upper bound of the sheet loop and the third grid dimension) and PendingAction. The
    ''' output is the rewritten ImpositionState plus the parity-driven flags and button states.
    ''' </summary>
    Public Sub AktualizujSiatkeUzytkow_IWiersze()
        ' Must be read before PlateRowCount is overwritten below. Every copy-back step compares
        ' against this old row count.
        Dim IlosciStron As Integer = App.Geometry.ImpositionState.PlateRowCount

        ' The control values go into the shared state first, so every ReDim and loop below reads
        ' the new counts, while IlosciStron still holds the old row count.
        App.Geometry.ImpositionState.PlateColumnsCount = NUD_UzytkiKolumny.Value
        App.Geometry.ImpositionState.PlateRowCount = NUD_UzytkiWiersze.Value
        ' An even count sets the flag to True and an odd count sets it to False. With 4 columns
        ' IsLoadComplete becomes True, and with 3 it becomes False. The next line ties IsDirty to
        ' the row count in the same way.
        If App.Geometry.ImpositionState.PlateColumnsCount Mod 2 = 0 Then SettingsExport.SettingsExporter.IsLoadComplete = True Else SettingsExport.SettingsExporter.IsLoadComplete = False
        If App.Geometry.ImpositionState.PlateRowCount Mod 2 = 0 Then SettingsExport.SettingsExporter.IsDirty = True Else SettingsExport.SettingsExporter.IsDirty = False
        ' The two incomplete-duplex buttons follow the same parity: B tracks the column count, C
        ' tracks PlateRowCount.
        If App.Geometry.ImpositionState.PlateColumnsCount Mod 2 = 0 Then ButtonX_DwustronnyNiepelnyB.Enabled = True Else ButtonX_DwustronnyNiepelnyB.Enabled = False
        If App.Geometry.ImpositionState.PlateRowCount Mod 2 = 0 Then ButtonX_DwustronnyNiepelnyC.Enabled = True Else ButtonX_DwustronnyNiepelnyC.Enabled = False


        ' Only references are kept here. The ReDims below bind new arrays to the state fields
        ' without Preserve, so the copy loops reach the previous contents through these locals.
        ' Because they are typed Object, indexing them is late-bound and checked only at run time.
        Dim Temp_Impozycje As Object = App.Geometry.ImpositionState.FoldMarkFlagGrid
        Dim Temp_Indeksow_CMYK_Przod As Object = App.Geometry.ImpositionState.CutMarkFlagGrid
        Dim Temp_Kolory_CMYK_Przod As Object = App.Geometry.ImpositionState.MarkLabelGrid
        Dim Temp_RozmiarL As Object = App.Geometry.ImpositionState.OffsetGrid
        Dim Temp_RozmiarS As Object = App.Geometry.ImpositionState.CellHeightGrid
        Dim Temp_Kulka As Object = App.Geometry.ImpositionState.CellLockedGrid

        ' ReDim takes upper bounds, so 3 columns and 4 rows give indices 0..3 and 0..4. This
        ' method only writes from index 1 upward. The third bound is DGW_Arkusze.ColumnCount for
        ' the per-sheet grids. The last bound of 1 gives entries 0 and 1, which the copy loops
        ' treat as two separate sides.
        ReDim App.Geometry.ImpositionState.FoldMarkFlagGrid(App.Geometry.ImpositionState.PlateColumnsCount, App.Geometry.ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)
        ReDim App.Geometry.ImpositionState.MarkLabelGrid(App.Geometry.ImpositionState.PlateColumnsCount, App.Geometry.ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)
        ' SideLabelGrid, ColorGrid, SideFlagGrid, SideOrderGrid and CellLabelGrid are reallocated
        ' without their old arrays being saved, so here they hold element-type defaults. The copy
        ' loops read SideFlagGrid and SideLabelGrid at sheet index 1 as the fill values for new
        ' cells.
        ReDim App.Geometry.ImpositionState.SideLabelGrid(App.Geometry.ImpositionState.PlateColumnsCount, App.Geometry.ImpositionState.PlateRowCount, 1, 1)

        ReDim App.Geometry.ImpositionState.ColorGrid(App.Geometry.ImpositionState.PlateColumnsCount, App.Geometry.ImpositionState.PlateRowCount, 1)

        ReDim App.Geometry.ImpositionState.CutMarkFlagGrid(App.Geometry.ImpositionState.PlateColumnsCount, App.Geometry.ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)
        ReDim App.Geometry.ImpositionState.SideFlagGrid(App.Geometry.ImpositionState.PlateColumnsCount, App.Geometry.ImpositionState.PlateRowCount, 1, 1)
        ReDim App.Geometry.ImpositionState.SideOrderGrid(App.Geometry.ImpositionState.PlateColumnsCount, App.Geometry.ImpositionState.PlateRowCount, 1, 1)
        ReDim App.Geometry.ImpositionState.CellLabelGrid(App.Geometry.ImpositionState.PlateColumnsCount, App.Geometry.ImpositionState.PlateRowCount, 0)

        ' The per-row grids are indexed only by (row, side), with no column or sheet. The loops
        ' below still write them inside the sheet and column loops, so each row is assigned many
        ' times and the last pass decides its value.
        ReDim App.Geometry.ImpositionState.OffsetGrid(App.Geometry.ImpositionState.PlateRowCount, 1)
        ReDim App.Geometry.ImpositionState.CellHeightGrid(App.Geometry.ImpositionState.PlateRowCount, 1)
        ReDim App.Geometry.ImpositionState.CellLockedGrid(App.Geometry.ImpositionState.PlateRowCount, 1)

        ' This call comes after every grid has its new bounds and before the copy-back. Whatever
        ' it stores in the fresh arrays is therefore in place when the loops read SideFlagGrid and
        ' SideLabelGrid for defaults.
        Oblicz_Obroty_i_Wyrownania_Na_Wzorze()

        ' Saved because each mode loop uses ActiveSheetIndex itself as its For counter. It is
        ' written back at the end.
        Dim Strona As Integer = App.Geometry.ImpositionState.ActiveSheetIndex
        ' The four mode blocks are separate If tests, not ElseIf. A PendingAction matching none of
        ' the looked-up strings leaves the reallocated grids at their defaults, apart from the
        ' final steps. These two strings share the simplest strategy: only side 0 is rebuilt row
        ' for row, and side 1 keeps its defaults.
        If SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(90372) Or SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73060) Then
            For App.Geometry.ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                For YY As Integer = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                    For XX As Integer = 1 To App.Geometry.ImpositionState.PlateRowCount
                        ' Rows that existed before keep their old values at the same index. For
                        ' example, growing from 4 to 6 rows copies rows 1 to 4 and fills rows 5
                        ' and 6 from the Else branch. Shrinking just drops the rows past the new
                        ' count.
                        If XX <= IlosciStron Then 'Autonumeracja
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Impozycje(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Indeksow_CMYK_Przod(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Kolory_CMYK_Przod(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 0) = Temp_RozmiarL(XX, 0)
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 0) = Temp_RozmiarS(XX, 0)
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 0) = Temp_Kulka(XX, 0)
                        Else
                            ' A new cell gets fold flag 0, a cut flag and label from sheet 1 of
                            ' SideFlagGrid and SideLabelGrid for the same cell and side, the guide
                            ' offset as its offset, zero height and no lock.
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = 0 'Puste
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = App.Geometry.ImpositionState.SideFlagGrid(YY, XX, 1, 0)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = App.Geometry.ImpositionState.SideLabelGrid(YY, XX, 1, 0)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 0) = App.Geometry.ImpositionState.GuideOffsetD
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 0) = 0
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 0) = False
                        End If
                    Next
                Next
            Next
        End If
        ' The row-for-row rule is the same as in the previous block, but applied to both sides, so
        ' side 1 is copied and defaulted as well.
        If SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73024) Then
            For App.Geometry.ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                For YY As Integer = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                    For XX As Integer = 1 To App.Geometry.ImpositionState.PlateRowCount
                        If XX <= IlosciStron Then 'Autonumeracja
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Impozycje(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Indeksow_CMYK_Przod(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Kolory_CMYK_Przod(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 0) = Temp_RozmiarL(XX, 0)
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 0) = Temp_RozmiarS(XX, 0)
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 0) = Temp_Kulka(XX, 0)

                            ' Side 1 is copied under the same XX <= IlosciStron test as side 0, so
                            ' both sides of a row either survive together or are reset together.
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1) = Temp_Impozycje(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1)
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1) = Temp_Indeksow_CMYK_Przod(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1) = Temp_Kolory_CMYK_Przod(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 1) = Temp_RozmiarL(XX, 1)
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 1) = Temp_RozmiarS(XX, 1)
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 1) = Temp_Kulka(XX, 1)
                        Else
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = 0 'Puste
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = App.Geometry.ImpositionState.SideFlagGrid(YY, XX, 1, 0)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = App.Geometry.ImpositionState.SideLabelGrid(YY, XX, 1, 0)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 0) = App.Geometry.ImpositionState.GuideOffsetD
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 0) = 0
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 0) = False

                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1) = 0 'Puste
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1) = App.Geometry.ImpositionState.SideFlagGrid(YY, XX, 1, 1)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1) = App.Geometry.ImpositionState.SideLabelGrid(YY, XX, 1, 1)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 1) = App.Geometry.ImpositionState.GuideOffsetD
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 1) = 0
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 1) = False
                        End If
                    Next
                Next
            Next
        End If
        ' Rebuilds only side 0, in two halves. The top half stays anchored to row 1 and the bottom
        ' half to the last row, so rows that are added or removed fall in the middle.
        If SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73048) Then
            For App.Geometry.ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                For YY As Integer = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                    ' This is integer division. With 5 rows, this loop covers rows 1 and 2 and the
                    ' bottom loop covers 5 down to 3, so an odd middle row belongs to the bottom
                    ' half.
                    For XX As Integer = 1 To App.Geometry.ImpositionState.PlateRowCount \ 2
                        If XX <= IlosciStron \ 2 Then 'Autonumeracja
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Impozycje(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Indeksow_CMYK_Przod(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Kolory_CMYK_Przod(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 0) = Temp_RozmiarL(XX, 0)
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 0) = Temp_RozmiarS(XX, 0)
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 0) = Temp_Kulka(XX, 0)
                        Else
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = 0 'Puste
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = App.Geometry.ImpositionState.SideFlagGrid(YY, XX, 1, 0)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = App.Geometry.ImpositionState.SideLabelGrid(YY, XX, 1, 0)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 0) = App.Geometry.ImpositionState.GuideOffsetD
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 0) = 0
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 0) = False
                        End If
                    Next
                    For XX As Integer = App.Geometry.ImpositionState.PlateRowCount To App.Geometry.ImpositionState.PlateRowCount \ 2 + 1 Step -1
                        ' The source row is XX minus the change in row count, which keeps the
                        ' bottom rows aligned to the end. Growing from 4 to 6 rows gives a shift
                        ' of 2. Rows 6 and 5 read old rows 4 and 3, which pass the test against 4
                        ' \ 2 + 1 = 3. Row 4 would read old row 2, fails, and is reset. The top
                        ' loop keeps rows 1 and 2, so rows 3 and 4 end up empty. Shrinking from 6
                        ' to 4 gives a shift of -2, so rows 4 and 3 read old rows 6 and 5.
                        If XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron) >= IlosciStron \ 2 + 1 Then
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Impozycje(YY, XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron), App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Indeksow_CMYK_Przod(YY, XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron), App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Kolory_CMYK_Przod(YY, XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron), App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 0) = Temp_RozmiarL(XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron), 0)
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 0) = Temp_RozmiarS(XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron), 0)
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 0) = Temp_Kulka(XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron), 0)
                        Else
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = 0 'Puste
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = App.Geometry.ImpositionState.SideFlagGrid(YY, XX, 1, 0)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = App.Geometry.ImpositionState.SideLabelGrid(YY, XX, 1, 0)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 0) = App.Geometry.ImpositionState.GuideOffsetD
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 0) = 0
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 0) = False
                        End If
                    Next
                Next
            Next
        End If
        ' Rebuilds side 0 row for row, as the first block does, then rebuilds side 1 separately
        ' using the bottom-anchored shift.
        If SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73036) Then
            For App.Geometry.ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                For YY As Integer = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                    For XX As Integer = 1 To App.Geometry.ImpositionState.PlateRowCount
                        If XX <= IlosciStron Then 'Autonumeracja
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Impozycje(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Indeksow_CMYK_Przod(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = Temp_Kolory_CMYK_Przod(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 0) = Temp_RozmiarL(XX, 0)
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 0) = Temp_RozmiarS(XX, 0)
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 0) = Temp_Kulka(XX, 0)
                        Else
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = 0 'Puste
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = App.Geometry.ImpositionState.SideFlagGrid(YY, XX, 1, 0)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 0) = App.Geometry.ImpositionState.SideLabelGrid(YY, XX, 1, 0)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 0) = App.Geometry.ImpositionState.GuideOffsetD
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 0) = 0
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 0) = False
                        End If
                    Next
                    ' Walks side 1 from the last row upward. When the test passes it reads the old
                    ' row at XX - (PlateRowCount - IlosciStron); otherwise it writes the defaults.
                    ' Side 0, already filled by the loop above, is not touched here.
                    For XX As Integer = App.Geometry.ImpositionState.PlateRowCount To 1 Step -1
                        If XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron) > IlosciStron - 1 Then
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1) = Temp_Impozycje(YY, XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron), App.Geometry.ImpositionState.ActiveSheetIndex, 1)
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1) = Temp_Indeksow_CMYK_Przod(YY, XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron), App.Geometry.ImpositionState.ActiveSheetIndex, 1)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1) = Temp_Kolory_CMYK_Przod(YY, XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron), App.Geometry.ImpositionState.ActiveSheetIndex, 1)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 1) = Temp_RozmiarL(XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron), 1)
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 1) = Temp_RozmiarS(XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron), 1)
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 1) = Temp_Kulka(XX - (App.Geometry.ImpositionState.PlateRowCount - IlosciStron), 1)
                        Else
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1) = 0 'Puste
                            App.Geometry.ImpositionState.CutMarkFlagGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1) = App.Geometry.ImpositionState.SideFlagGrid(YY, XX, 1, 1)
                            App.Geometry.ImpositionState.MarkLabelGrid(YY, XX, App.Geometry.ImpositionState.ActiveSheetIndex, 1) = App.Geometry.ImpositionState.SideLabelGrid(YY, XX, 1, 1)
                            App.Geometry.ImpositionState.OffsetGrid(XX, 1) = App.Geometry.ImpositionState.GuideOffsetD
                            App.Geometry.ImpositionState.CellHeightGrid(XX, 1) = 0
                            App.Geometry.ImpositionState.CellLockedGrid(XX, 1) = False
                        End If
                    Next
                Next
            Next
        End If

        ' With a single row, row 1's height is forced to zero on both sides, overriding any value
        ' the mode blocks copied.
        If App.Geometry.ImpositionState.PlateRowCount = 1 Then App.Geometry.ImpositionState.CellHeightGrid(1, 1) = 0
        If App.Geometry.ImpositionState.PlateRowCount = 1 Then App.Geometry.ImpositionState.CellHeightGrid(1, 0) = 0

        ' ImposedPageCount is borrowed as the counter. It is not restored, so afterwards it holds
        ' PlateRowCount + 1.
        For App.Geometry.ImpositionState.ImposedPageCount = 1 To App.Geometry.ImpositionState.PlateRowCount
            ' This runs after every mode block, so the lock flags copied from Temp_Kulka or reset
            ' above are replaced. A row side ends locked exactly when its offset differs from
            ' GuideOffsetD. A row reset to GuideOffsetD ends unlocked, and a copied custom offset
            ' ends locked. This also applies to a side that no mode block wrote, where the
            ' comparison uses the offset's element default.
            If App.Geometry.ImpositionState.OffsetGrid(App.Geometry.ImpositionState.ImposedPageCount, 1) <> App.Geometry.ImpositionState.GuideOffsetD Then App.Geometry.ImpositionState.CellLockedGrid(App.Geometry.ImpositionState.ImposedPageCount, 1) = True Else App.Geometry.ImpositionState.CellLockedGrid(App.Geometry.ImpositionState.ImposedPageCount, 1) = False
            If App.Geometry.ImpositionState.OffsetGrid(App.Geometry.ImpositionState.ImposedPageCount, 0) <> App.Geometry.ImpositionState.GuideOffsetD Then App.Geometry.ImpositionState.CellLockedGrid(App.Geometry.ImpositionState.ImposedPageCount, 0) = True Else App.Geometry.ImpositionState.CellLockedGrid(App.Geometry.ImpositionState.ImposedPageCount, 0) = False
        Next

        ' Restores the sheet index saved before the mode loops. Any mode loop that ran leaves it
        ' one past DGW_Arkusze.ColumnCount.
        App.Geometry.ImpositionState.ActiveSheetIndex = Strona
    End Sub

End Class
End Namespace
