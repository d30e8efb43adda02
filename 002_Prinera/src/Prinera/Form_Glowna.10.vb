Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
    ''' <summary>
    ''' Rebuilds every placement grid after the row or column spinner changes. Each grid is
    ''' reallocated, then refilled for the current PendingAction mode. Rows that existed before keep
    ''' their data; new rows get defaults. If PendingAction matches none of the four modes, the
    ''' grids are left freshly allocated and only the lock pass at the end runs.
    ''' </summary>
    Public Sub AktualizujSiatkeUzytkow_IWiersze()
        ' Must be read before PlateCopies is overwritten below. Every copy-back step compares
        ' against this old row count.
        Dim IlosciStron As Integer = Prinera.Globals.PageContext.PlateCopies

        Prinera.Globals.PageContext.PlateColumnsCount = NUD_UzytkiKolumny.Value
        Prinera.Globals.PageContext.PlateCopies = NUD_UzytkiWiersze.Value
        ' Each flag is True exactly when its count is even; odd counts clear it.
        If Prinera.Globals.PageContext.PlateColumnsCount Mod 2 = 0 Then Prinera.GlobalState.LayoutOptions.IsLoadComplete = True Else Prinera.GlobalState.LayoutOptions.IsLoadComplete = False
        If Prinera.Globals.PageContext.PlateCopies Mod 2 = 0 Then Prinera.GlobalState.LayoutOptions.IsDirty = True Else Prinera.GlobalState.LayoutOptions.IsDirty = False
        ' The two incomplete-duplex buttons follow the same parity: B tracks the column count, C
        ' tracks PlateCopies.
        If Prinera.Globals.PageContext.PlateColumnsCount Mod 2 = 0 Then ButtonX_DwustronnyNiepelnyB.Enabled = True Else ButtonX_DwustronnyNiepelnyB.Enabled = False
        If Prinera.Globals.PageContext.PlateCopies Mod 2 = 0 Then ButtonX_DwustronnyNiepelnyC.Enabled = True Else ButtonX_DwustronnyNiepelnyC.Enabled = False


        ' These keep references to the old arrays. ReDim without Preserve binds fresh,
        ' default-filled arrays, so the old values survive only through these locals.
        Dim Temp_Impozycje As Object = Prinera.Globals.PageContext.FoldMarkFlagGrid
        Dim Temp_Indeksow_CMYK_Przod As Object = Prinera.Globals.PageContext.CutMarkFlagGrid
        Dim Temp_Kolory_CMYK_Przod As Object = Prinera.Globals.PageContext.MarkLabelGrid
        Dim Temp_RozmiarL As Object = Prinera.Globals.PageContext.OffsetGrid
        Dim Temp_RozmiarS As Object = Prinera.Globals.PageContext.CellHeightGrid
        Dim Temp_Kulka As Object = Prinera.Globals.PageContext.CellLockedGrid

        ' ReDim takes upper bounds, so each dimension runs 0..N while the loops use 1..N. The
        ' sheet dimension matches the sheet grid's column count, and the last dimension holds side
        ' 0 and side 1.
        ReDim Prinera.Globals.PageContext.FoldMarkFlagGrid(Prinera.Globals.PageContext.PlateColumnsCount, Prinera.Globals.PageContext.PlateCopies, DGW_Arkusze.ColumnCount, 1)
        ReDim Prinera.Globals.PageContext.MarkLabelGrid(Prinera.Globals.PageContext.PlateColumnsCount, Prinera.Globals.PageContext.PlateCopies, DGW_Arkusze.ColumnCount, 1)
        ' SideLabelGrid, ColorGrid, SideFlagGrid, SideOrderGrid and CellLabelGrid are not saved
        ' first, so their previous contents are lost here.
        ReDim Prinera.Globals.PageContext.SideLabelGrid(Prinera.Globals.PageContext.PlateColumnsCount, Prinera.Globals.PageContext.PlateCopies, 1, 1)

        ReDim Prinera.Globals.PageContext.ColorGrid(Prinera.Globals.PageContext.PlateColumnsCount, Prinera.Globals.PageContext.PlateCopies, 1)

        ReDim Prinera.Globals.PageContext.CutMarkFlagGrid(Prinera.Globals.PageContext.PlateColumnsCount, Prinera.Globals.PageContext.PlateCopies, DGW_Arkusze.ColumnCount, 1)
        ReDim Prinera.Globals.PageContext.SideFlagGrid(Prinera.Globals.PageContext.PlateColumnsCount, Prinera.Globals.PageContext.PlateCopies, 1, 1)
        ReDim Prinera.Globals.PageContext.SideOrderGrid(Prinera.Globals.PageContext.PlateColumnsCount, Prinera.Globals.PageContext.PlateCopies, 1, 1)
        ReDim Prinera.Globals.PageContext.CellLabelGrid(Prinera.Globals.PageContext.PlateColumnsCount, Prinera.Globals.PageContext.PlateCopies, 0)

        ' These grids are indexed only by row and side, not by column or sheet. The loops below
        ' rewrite each row once per column and per sheet with the same value.
        ReDim Prinera.Globals.PageContext.OffsetGrid(Prinera.Globals.PageContext.PlateCopies, 1)
        ReDim Prinera.Globals.PageContext.CellHeightGrid(Prinera.Globals.PageContext.PlateCopies, 1)
        ReDim Prinera.Globals.PageContext.CellLockedGrid(Prinera.Globals.PageContext.PlateCopies, 1)

        ' This runs on the resized, still unfilled grids, before any old value is copied back.
        Oblicz_Obroty_i_Wyrownania_Na_Wzorze()

        ' ActiveSheetIndex doubles as the sheet loop counter below, so it is saved here and
        ' restored at the end.
        Dim Strona As Integer = Prinera.Globals.PageContext.ActiveSheetIndex
        ' Both of these modes touch only side 0. Side 1 keeps the defaults from ReDim.
        If GlobalState.LayoutOptions.PendingAction = StringResources.StringTable.LookupString(90372) Or GlobalState.LayoutOptions.PendingAction = StringResources.StringTable.LookupString(73060) Then
            For Prinera.Globals.PageContext.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                For YY As Integer = 1 To Prinera.Globals.PageContext.PlateColumnsCount
                    For XX As Integer = 1 To Prinera.Globals.PageContext.PlateCopies
                        ' Rows up to the old count are copied at the same position. Rows beyond it
                        ' are new and take defaults: no fold mark, marks taken from SideFlagGrid
                        ' and SideLabelGrid at slot 1, offset GuideOffsetD, height 0, unlocked.
                        If XX <= IlosciStron Then 'Autonumeracja
                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Impozycje(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Indeksow_CMYK_Przod(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Kolory_CMYK_Przod(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 0) = Temp_RozmiarL(XX, 0)
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 0) = Temp_RozmiarS(XX, 0)
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 0) = Temp_Kulka(XX, 0)
                        Else
                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = 0 'Puste
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Prinera.Globals.PageContext.SideFlagGrid(YY, XX, 1, 0)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Prinera.Globals.PageContext.SideLabelGrid(YY, XX, 1, 0)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 0) = Prinera.Globals.PageContext.GuideOffsetD
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 0) = 0
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 0) = False
                        End If
                    Next
                Next
            Next
        End If
        ' This mode copies side 0 and side 1 in lockstep at the same row positions.
        If GlobalState.LayoutOptions.PendingAction = StringResources.StringTable.LookupString(73024) Then
            For Prinera.Globals.PageContext.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                For YY As Integer = 1 To Prinera.Globals.PageContext.PlateColumnsCount
                    For XX As Integer = 1 To Prinera.Globals.PageContext.PlateCopies
                        If XX <= IlosciStron Then 'Autonumeracja
                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Impozycje(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Indeksow_CMYK_Przod(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Kolory_CMYK_Przod(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 0) = Temp_RozmiarL(XX, 0)
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 0) = Temp_RozmiarS(XX, 0)
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 0) = Temp_Kulka(XX, 0)

                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1) = Temp_Impozycje(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1)
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1) = Temp_Indeksow_CMYK_Przod(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1) = Temp_Kolory_CMYK_Przod(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 1) = Temp_RozmiarL(XX, 1)
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 1) = Temp_RozmiarS(XX, 1)
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 1) = Temp_Kulka(XX, 1)
                        Else
                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = 0 'Puste
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Prinera.Globals.PageContext.SideFlagGrid(YY, XX, 1, 0)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Prinera.Globals.PageContext.SideLabelGrid(YY, XX, 1, 0)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 0) = Prinera.Globals.PageContext.GuideOffsetD
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 0) = 0
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 0) = False

                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1) = 0 'Puste
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1) = Prinera.Globals.PageContext.SideFlagGrid(YY, XX, 1, 1)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1) = Prinera.Globals.PageContext.SideLabelGrid(YY, XX, 1, 1)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 1) = Prinera.Globals.PageContext.GuideOffsetD
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 1) = 0
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 1) = False
                        End If
                    Next
                Next
            Next
        End If
        ' Split mode handles side 0 only. The first half of the rows stays anchored at the top and
        ' the second half at the bottom, so new or dropped rows land in the middle.
        If GlobalState.LayoutOptions.PendingAction = StringResources.StringTable.LookupString(73048) Then
            For Prinera.Globals.PageContext.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                For YY As Integer = 1 To Prinera.Globals.PageContext.PlateColumnsCount
                    ' Integer division puts the middle row of an odd count in the bottom half; for
                    ' example, 7 rows split as 1..3 and 7..4.
                    For XX As Integer = 1 To Prinera.Globals.PageContext.PlateCopies \ 2
                        If XX <= IlosciStron \ 2 Then 'Autonumeracja
                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Impozycje(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Indeksow_CMYK_Przod(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Kolory_CMYK_Przod(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 0) = Temp_RozmiarL(XX, 0)
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 0) = Temp_RozmiarS(XX, 0)
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 0) = Temp_Kulka(XX, 0)
                        Else
                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = 0 'Puste
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Prinera.Globals.PageContext.SideFlagGrid(YY, XX, 1, 0)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Prinera.Globals.PageContext.SideLabelGrid(YY, XX, 1, 0)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 0) = Prinera.Globals.PageContext.GuideOffsetD
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 0) = 0
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 0) = False
                        End If
                    Next
                    ' Rows are read from the old grid shifted by (new count - old count). Example:
                    ' old 6 rows, new 8 gives a shift of 2, so new rows 8, 7 and 6 take old rows
                    ' 6, 5 and 4, while new rows 4 and 5 are defaults. Example: old 8 rows, new 6
                    ' gives a shift of -2, so new rows 6, 5 and 4 take old rows 8, 7 and 6, and
                    ' old rows 4 and 5 are dropped.
                    For XX As Integer = Prinera.Globals.PageContext.PlateCopies To Prinera.Globals.PageContext.PlateCopies \ 2 + 1 Step -1
                        If XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron) >= IlosciStron \ 2 + 1 Then
                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Impozycje(YY, XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron), Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Indeksow_CMYK_Przod(YY, XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron), Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Kolory_CMYK_Przod(YY, XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron), Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 0) = Temp_RozmiarL(XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron), 0)
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 0) = Temp_RozmiarS(XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron), 0)
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 0) = Temp_Kulka(XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron), 0)
                        Else
                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = 0 'Puste
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Prinera.Globals.PageContext.SideFlagGrid(YY, XX, 1, 0)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Prinera.Globals.PageContext.SideLabelGrid(YY, XX, 1, 0)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 0) = Prinera.Globals.PageContext.GuideOffsetD
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 0) = 0
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 0) = False
                        End If
                    Next
                Next
            Next
        End If
        ' Side 0 is refilled from the top as in the first modes. Side 1 is refilled separately
        ' from the bottom up.
        If GlobalState.LayoutOptions.PendingAction = StringResources.StringTable.LookupString(73036) Then
            For Prinera.Globals.PageContext.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                For YY As Integer = 1 To Prinera.Globals.PageContext.PlateColumnsCount
                    For XX As Integer = 1 To Prinera.Globals.PageContext.PlateCopies
                        If XX <= IlosciStron Then 'Autonumeracja
                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Impozycje(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Indeksow_CMYK_Przod(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Temp_Kolory_CMYK_Przod(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 0) = Temp_RozmiarL(XX, 0)
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 0) = Temp_RozmiarS(XX, 0)
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 0) = Temp_Kulka(XX, 0)
                        Else
                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = 0 'Puste
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Prinera.Globals.PageContext.SideFlagGrid(YY, XX, 1, 0)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 0) = Prinera.Globals.PageContext.SideLabelGrid(YY, XX, 1, 0)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 0) = Prinera.Globals.PageContext.GuideOffsetD
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 0) = 0
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 0) = False
                        End If
                    Next
                    For XX As Integer = Prinera.Globals.PageContext.PlateCopies To 1 Step -1
                        ' The source row is XX - (new count - old count), and this test passes
                        ' only when that source equals the old count. So only the old last row of
                        ' side 1 is carried over, into the new last row; every other side-1 row
                        ' gets defaults. Example: old 6, new 8 gives row 8 from old row 6, and
                        ' rows 7..1 default.
                        If XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron) > IlosciStron - 1 Then
                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1) = Temp_Impozycje(YY, XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron), Prinera.Globals.PageContext.ActiveSheetIndex, 1)
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1) = Temp_Indeksow_CMYK_Przod(YY, XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron), Prinera.Globals.PageContext.ActiveSheetIndex, 1)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1) = Temp_Kolory_CMYK_Przod(YY, XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron), Prinera.Globals.PageContext.ActiveSheetIndex, 1)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 1) = Temp_RozmiarL(XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron), 1)
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 1) = Temp_RozmiarS(XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron), 1)
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 1) = Temp_Kulka(XX - (Prinera.Globals.PageContext.PlateCopies - IlosciStron), 1)
                        Else
                            Prinera.Globals.PageContext.FoldMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1) = 0 'Puste
                            Prinera.Globals.PageContext.CutMarkFlagGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1) = Prinera.Globals.PageContext.SideFlagGrid(YY, XX, 1, 1)
                            Prinera.Globals.PageContext.MarkLabelGrid(YY, XX, Prinera.Globals.PageContext.ActiveSheetIndex, 1) = Prinera.Globals.PageContext.SideLabelGrid(YY, XX, 1, 1)
                            Prinera.Globals.PageContext.OffsetGrid(XX, 1) = Prinera.Globals.PageContext.GuideOffsetD
                            Prinera.Globals.PageContext.CellHeightGrid(XX, 1) = 0
                            Prinera.Globals.PageContext.CellLockedGrid(XX, 1) = False
                        End If
                    Next
                Next
            Next
        End If

        ' With a single row, both sides' heights are forced to 0 whatever was copied above.
        If Prinera.Globals.PageContext.PlateCopies = 1 Then Prinera.Globals.PageContext.CellHeightGrid(1, 1) = 0
        If Prinera.Globals.PageContext.PlateCopies = 1 Then Prinera.Globals.PageContext.CellHeightGrid(1, 0) = 0

        ' ImposedPageCount is borrowed as the counter. It is not restored, so afterwards it holds
        ' PlateCopies + 1.
        For Prinera.Globals.PageContext.ImposedPageCount = 1 To Prinera.Globals.PageContext.PlateCopies
            ' The lock flag is recomputed from the offset on both sides: a row is locked exactly
            ' when its offset differs from GuideOffsetD. This overrides any lock values copied in
            ' the mode loops.
            If Prinera.Globals.PageContext.OffsetGrid(Prinera.Globals.PageContext.ImposedPageCount, 1) <> Prinera.Globals.PageContext.GuideOffsetD Then Prinera.Globals.PageContext.CellLockedGrid(Prinera.Globals.PageContext.ImposedPageCount, 1) = True Else Prinera.Globals.PageContext.CellLockedGrid(Prinera.Globals.PageContext.ImposedPageCount, 1) = False
            If Prinera.Globals.PageContext.OffsetGrid(Prinera.Globals.PageContext.ImposedPageCount, 0) <> Prinera.Globals.PageContext.GuideOffsetD Then Prinera.Globals.PageContext.CellLockedGrid(Prinera.Globals.PageContext.ImposedPageCount, 0) = True Else Prinera.Globals.PageContext.CellLockedGrid(Prinera.Globals.PageContext.ImposedPageCount, 0) = False
        Next

        ' The sheet loops left ActiveSheetIndex at sheet count + 1, or untouched if no mode ran.
        ' Restoring it keeps the selected sheet unchanged.
        Prinera.Globals.PageContext.ActiveSheetIndex = Strona
    End Sub

End Class
End Namespace
