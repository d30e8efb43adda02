' Resizes the per-cell and per-column layout grids when the column and row counters change, and
' carries old values into the new shape. The method records the old counts, reads the new ones
' from the two numeric controls, sets flags and button states from their parity, keeps references
' to six current grids and reallocates every grid at the new size. After
' Oblicz_Obroty_i_Wyrownania_Na_Wzorze runs, PendingAction picks one of four copy schemes, which
' is applied to each sheet. Cells with no old counterpart take values from SideFlagGrid and
' SideLabelGrid plus fixed column defaults. ActiveSheetIndex serves as the loop counter and is
' restored before returning.
Imports SettingsExport.SettingsExporter
Imports App.Geometry.ImpositionState
Imports StringTable.StringTable
Imports System.Drawing.Drawing2D

Namespace Prinera

    Partial Public Class Form_Glowna
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Procedury zdarzeniowe GUI"

#Region "ZarzadzajUzytkami"

        ''' <summary>
        ''' Reads NUD_UzytkiKolumny and NUD_UzytkiWiersze itself, so the controls must already hold
        ''' the new counts. It rewrites shared form fields (the grids, PlateColumnsCount,
        ''' PlateRowCount, IsLoadComplete, IsDirty) rather than returning a result.
        ''' </summary>
        Public Sub AktualizujSiatkeUzytkow_IKolumny()

            ' Taken before PlateColumnsCount is overwritten. It bounds which columns have an old
            ' cell, and the schemes that anchor columns to the right use it in the shift
            ' PlateColumnsCount - UzytkiKolumny_Old.
            Dim UzytkiKolumny_Old As Integer = PlateColumnsCount
            ' The grids were built with this many rows; a row past it has no old cell to copy.
            Dim UzytkiWiersze_Old As Integer = PlateRowCount

            ' From here on the shared fields hold the new counts, and only the two locals above
            ' remember the old ones.
            PlateColumnsCount = NUD_UzytkiKolumny.Value
            PlateRowCount = NUD_UzytkiWiersze.Value

            ' IsLoadComplete follows column parity and IsDirty follows row parity. For example, 4
            ' columns gives True and 5 gives False.
            If PlateColumnsCount Mod 2 = 0 Then
                IsLoadComplete = True
            Else
                IsLoadComplete = False
            End If

            If PlateRowCount Mod 2 = 0 Then
                IsDirty = True
            Else
                IsDirty = False
            End If

            ' Button B is usable only with an even column count and button C only with an even row
            ' count.
            If PlateColumnsCount Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyB.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyB.Enabled = False
            End If

            If PlateRowCount Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyC.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyC.Enabled = False
            End If

            ' Declared as Object, so the indexing below is late-bound. Each variable holds a
            ' reference to the current array, and that old array stays intact after the ReDim
            ' below replaces the field.
            Dim TempUzytkiOrientBackup, TempUzytkiKatyBackup, TempUzytkiArkuszBackup, TempUzytkiSkalowanieBackup, TempUzytkiProcentBackup, TempArkuszeOrientBackup, TempArkuszeObrotWewBackup As Object
            TempUzytkiOrientBackup = FoldMarkFlagGrid
            TempUzytkiKatyBackup = CutMarkFlagGrid
            TempUzytkiArkuszBackup = MarkLabelGrid
            TempUzytkiSkalowanieBackup = ScaleGrid
            TempUzytkiProcentBackup = CellWidthGrid
            TempArkuszeOrientBackup = ColumnLockedGrid

            ' ReDim without Preserve allocates fresh arrays with every element at its default, so
            ' the backups above must be taken first. Indices run from 0 to each count, but the
            ' loops use only 1 to count. The third dimension is the sheet index and the last is
            ' side 0 or 1. SideLabelGrid, ColorGrid, SideFlagGrid, SideOrderGrid and CellLabelGrid
            ' are not backed up, so their old contents are dropped.
            ReDim FoldMarkFlagGrid(PlateColumnsCount, PlateRowCount, DGW_Arkusze.ColumnCount, 1)
            ReDim MarkLabelGrid(PlateColumnsCount, PlateRowCount, DGW_Arkusze.ColumnCount, 1)
            ReDim SideLabelGrid(PlateColumnsCount, PlateRowCount, 1, 1)
            ReDim ColorGrid(PlateColumnsCount, PlateRowCount, 1)
            ReDim CutMarkFlagGrid(PlateColumnsCount, PlateRowCount, DGW_Arkusze.ColumnCount, 1)
            ReDim SideFlagGrid(PlateColumnsCount, PlateRowCount, 1, 1)
            ReDim SideOrderGrid(PlateColumnsCount, PlateRowCount, 1, 1)
            ReDim CellLabelGrid(PlateColumnsCount, PlateRowCount, 0)
            ReDim ScaleGrid(PlateColumnsCount, 1)
            ReDim CellWidthGrid(PlateColumnsCount, 1)

            ReDim ColumnLockedGrid(PlateColumnsCount, 1)

            ' The loops below copy SideFlagGrid and SideLabelGrid into new cells as defaults. This
            ' call therefore has to stay after the ReDims and before the loops, because whatever
            ' it leaves in those two grids is what new cells receive.
            Oblicz_Obroty_i_Wyrownania_Na_Wzorze()

            ' The loops use the ActiveSheetIndex field itself as their counter, so the caller's
            ' selected sheet is saved here and restored at the end.
            Dim ArkuszeIndex As Integer = ActiveSheetIndex

            ' Left-aligned scheme for side 0 only. Column i of the new grid takes old column i,
            ' and the side-1 slots keep their ReDim defaults. If PendingAction matches none of the
            ' four lookups, no branch runs and every grid keeps its ReDim defaults.
            If PendingAction = LookupString(90372) Or PendingAction = LookupString(73048) Then
                For ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                    For j = 1 To PlateRowCount
                        For i = 1 To PlateColumnsCount
                            If i <= UzytkiKolumny_Old Then
                                If j <= UzytkiWiersze_Old Then
                                    ' Reading the backups with the current sheet count assumes
                                    ' DGW_Arkusze.ColumnCount has not grown since the grids were
                                    ' last sized. Otherwise the old array has no such sheet index.
                                    FoldMarkFlagGrid(i, j, ActiveSheetIndex, 0) = TempUzytkiOrientBackup(i, j, ActiveSheetIndex, 0)
                                    CutMarkFlagGrid(i, j, ActiveSheetIndex, 0) = TempUzytkiKatyBackup(i, j, ActiveSheetIndex, 0)
                                    MarkLabelGrid(i, j, ActiveSheetIndex, 0) = TempUzytkiArkuszBackup(i, j, ActiveSheetIndex, 0)
                                Else
                                    ' A row beyond the old row count but within an old column gets
                                    ' side defaults for cut marks and labels. Its FoldMarkFlagGrid
                                    ' cell is left at the ReDim default.
                                    CutMarkFlagGrid(i, j, ActiveSheetIndex, 0) = SideFlagGrid(i, j, 1, 0)
                                    MarkLabelGrid(i, j, ActiveSheetIndex, 0) = SideLabelGrid(i, j, 1, 0)
                                End If
                                ' The per-column grids depend only on i, so they are rewritten
                                ' with the same value for every row and sheet.
                                ScaleGrid(i, 0) = TempUzytkiSkalowanieBackup(i, 0)
                                CellWidthGrid(i, 0) = TempUzytkiProcentBackup(i, 0)
                                ColumnLockedGrid(i, 0) = TempArkuszeOrientBackup(i, 0)
                            Else
                                ' A column beyond the old count starts empty. It gets no fold
                                ' flag, side defaults, ScaleGrid set to GuideOffsetC, zero width
                                ' and unlocked.
                                FoldMarkFlagGrid(i, j, ActiveSheetIndex, 0) = Nothing
                                CutMarkFlagGrid(i, j, ActiveSheetIndex, 0) = SideFlagGrid(i, j, 1, 0)
                                MarkLabelGrid(i, j, ActiveSheetIndex, 0) = SideLabelGrid(i, j, 1, 0)
                                ScaleGrid(i, 0) = GuideOffsetC
                                CellWidthGrid(i, 0) = 0
                                ColumnLockedGrid(i, 0) = False
                            End If
                        Next
                    Next
                Next
            End If

            ' Same left-aligned mapping as the first scheme, applied to both side 0 and side 1
            ' with identical indices.
            If PendingAction = LookupString(73036) Then
                For ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                    For j = 1 To PlateRowCount
                        For i = 1 To PlateColumnsCount
                            If i <= UzytkiKolumny_Old Then
                                If j <= UzytkiWiersze_Old Then
                                    FoldMarkFlagGrid(i, j, ActiveSheetIndex, 0) = TempUzytkiOrientBackup(i, j, ActiveSheetIndex, 0)
                                    CutMarkFlagGrid(i, j, ActiveSheetIndex, 0) = TempUzytkiKatyBackup(i, j, ActiveSheetIndex, 0)
                                    MarkLabelGrid(i, j, ActiveSheetIndex, 0) = TempUzytkiArkuszBackup(i, j, ActiveSheetIndex, 0)
                                Else
                                    CutMarkFlagGrid(i, j, ActiveSheetIndex, 0) = SideFlagGrid(i, j, 1, 0)
                                    MarkLabelGrid(i, j, ActiveSheetIndex, 0) = SideLabelGrid(i, j, 1, 0)
                                End If
                                ScaleGrid(i, 0) = TempUzytkiSkalowanieBackup(i, 0)
                                CellWidthGrid(i, 0) = TempUzytkiProcentBackup(i, 0)
                                ColumnLockedGrid(i, 0) = TempArkuszeOrientBackup(i, 0)

                                If j <= UzytkiWiersze_Old Then
                                    FoldMarkFlagGrid(i, j, ActiveSheetIndex, 1) = TempUzytkiOrientBackup(i, j, ActiveSheetIndex, 1)
                                    CutMarkFlagGrid(i, j, ActiveSheetIndex, 1) = TempUzytkiKatyBackup(i, j, ActiveSheetIndex, 1)
                                    MarkLabelGrid(i, j, ActiveSheetIndex, 1) = TempUzytkiArkuszBackup(i, j, ActiveSheetIndex, 1)
                                Else
                                    CutMarkFlagGrid(i, j, ActiveSheetIndex, 1) = SideFlagGrid(i, j, 1, 1)
                                    MarkLabelGrid(i, j, ActiveSheetIndex, 1) = SideLabelGrid(i, j, 1, 1)
                                End If
                                ScaleGrid(i, 1) = TempUzytkiSkalowanieBackup(i, 1)
                                CellWidthGrid(i, 1) = TempUzytkiProcentBackup(i, 1)
                                ColumnLockedGrid(i, 1) = TempArkuszeOrientBackup(i, 1)
                            Else
                                FoldMarkFlagGrid(i, j, ActiveSheetIndex, 0) = Nothing
                                CutMarkFlagGrid(i, j, ActiveSheetIndex, 0) = SideFlagGrid(i, j, 1, 0)
                                MarkLabelGrid(i, j, ActiveSheetIndex, 0) = SideLabelGrid(i, j, 1, 0)
                                ScaleGrid(i, 0) = GuideOffsetC
                                CellWidthGrid(i, 0) = 0
                                ColumnLockedGrid(i, 0) = False

                                FoldMarkFlagGrid(i, j, ActiveSheetIndex, 1) = Nothing
                                CutMarkFlagGrid(i, j, ActiveSheetIndex, 1) = SideFlagGrid(i, j, 1, 1)
                                MarkLabelGrid(i, j, ActiveSheetIndex, 1) = SideLabelGrid(i, j, 1, 1)
                                ScaleGrid(i, 1) = GuideOffsetC
                                CellWidthGrid(i, 1) = 0
                                ColumnLockedGrid(i, 1) = False
                            End If
                        Next
                    Next
                Next
            End If

            ' Splits the columns into halves for side 0. The left half keeps old left-half columns
            ' by index, and the right half is anchored to the right edge, so added columns appear
            ' in the middle. For example, going from 4 to 6 columns keeps old 1–2 at 1–2, moves
            ' old 3–4 to 5–6, and leaves 3–4 fresh.
            If PendingAction = LookupString(73060) Then
                For ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                    For j = 1 To PlateRowCount
                        ' With an odd count the extra column falls in the right half. For example,
                        ' 5 columns gives a left half of 1–2 and a right half of 3–5.
                        For i = 1 To PlateColumnsCount \ 2
                            If i <= UzytkiKolumny_Old \ 2 Then
                                If j <= UzytkiWiersze_Old Then
                                    FoldMarkFlagGrid(i, j, ActiveSheetIndex, 0) = TempUzytkiOrientBackup(i, j, ActiveSheetIndex, 0)
                                    CutMarkFlagGrid(i, j, ActiveSheetIndex, 0) = TempUzytkiKatyBackup(i, j, ActiveSheetIndex, 0)
                                    MarkLabelGrid(i, j, ActiveSheetIndex, 0) = TempUzytkiArkuszBackup(i, j, ActiveSheetIndex, 0)
                                Else
                                    CutMarkFlagGrid(i, j, ActiveSheetIndex, 0) = SideFlagGrid(i, j, 1, 0)
                                    MarkLabelGrid(i, j, ActiveSheetIndex, 0) = SideLabelGrid(i, j, 1, 0)
                                End If
                                ScaleGrid(i, 0) = TempUzytkiSkalowanieBackup(i, 0)
                                CellWidthGrid(i, 0) = TempUzytkiProcentBackup(i, 0)
                                ColumnLockedGrid(i, 0) = TempArkuszeOrientBackup(i, 0)
                            Else
                                FoldMarkFlagGrid(i, j, ActiveSheetIndex, 0) = Nothing
                                CutMarkFlagGrid(i, j, ActiveSheetIndex, 0) = SideFlagGrid(i, j, 1, 0)
                                MarkLabelGrid(i, j, ActiveSheetIndex, 0) = SideLabelGrid(i, j, 1, 0)
                                ScaleGrid(i, 0) = GuideOffsetC
                                CellWidthGrid(i, 0) = 0
                                ColumnLockedGrid(i, 0) = False
                            End If
                        Next

                        ' Walks the right half from the last column inward. Each new column maps
                        ' to the old index shifted by the change in column count.
                        For iIterator As Integer = PlateColumnsCount To (PlateColumnsCount \ 2) + 1 Step -1
                            ' The copy happens only when the shifted index lands in the old right
                            ' half. When shrinking from 6 to 4, columns 4 and 3 map to old 6 and
                            ' 5, which pass the test of being at least 4, so old columns 3 and 4
                            ' are dropped.
                            If (iIterator - (PlateColumnsCount - UzytkiKolumny_Old)) >= ((UzytkiKolumny_Old \ 2) + 1) Then
                                If j <= UzytkiWiersze_Old Then
                                    FoldMarkFlagGrid(iIterator, j, ActiveSheetIndex, 0) = TempUzytkiOrientBackup(iIterator - (PlateColumnsCount - UzytkiKolumny_Old), j, ActiveSheetIndex, 0)
                                    CutMarkFlagGrid(iIterator, j, ActiveSheetIndex, 0) = TempUzytkiKatyBackup(iIterator - (PlateColumnsCount - UzytkiKolumny_Old), j, ActiveSheetIndex, 0)
                                    MarkLabelGrid(iIterator, j, ActiveSheetIndex, 0) = TempUzytkiArkuszBackup(iIterator - (PlateColumnsCount - UzytkiKolumny_Old), j, ActiveSheetIndex, 0)
                                Else
                                    CutMarkFlagGrid(iIterator, j, ActiveSheetIndex, 0) = SideFlagGrid(iIterator, j, 1, 0)
                                    MarkLabelGrid(iIterator, j, ActiveSheetIndex, 0) = SideLabelGrid(iIterator, j, 1, 0)
                                End If
                                ScaleGrid(iIterator, 0) = TempUzytkiSkalowanieBackup(iIterator - (PlateColumnsCount - UzytkiKolumny_Old), 0)
                                CellWidthGrid(iIterator, 0) = TempUzytkiProcentBackup(iIterator - (PlateColumnsCount - UzytkiKolumny_Old), 0)
                                ColumnLockedGrid(iIterator, 0) = TempArkuszeOrientBackup(iIterator - (PlateColumnsCount - UzytkiKolumny_Old), 0)
                            Else
                                FoldMarkFlagGrid(iIterator, j, ActiveSheetIndex, 0) = Nothing
                                CutMarkFlagGrid(iIterator, j, ActiveSheetIndex, 0) = SideFlagGrid(iIterator, j, 1, 0)
                                MarkLabelGrid(iIterator, j, ActiveSheetIndex, 0) = SideLabelGrid(iIterator, j, 1, 0)
                                ScaleGrid(iIterator, 0) = GuideOffsetC
                                CellWidthGrid(iIterator, 0) = 0
                                ColumnLockedGrid(iIterator, 0) = False
                            End If
                        Next
                    Next
                Next

            End If

            ' Side 0 is kept left-aligned exactly as in the first scheme. The second loop below
            ' handles side 1 separately.
            If PendingAction = LookupString(73024) Then
                For ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                    For j = 1 To PlateRowCount
                        For i = 1 To PlateColumnsCount
                            If i <= UzytkiKolumny_Old Then
                                If j <= UzytkiWiersze_Old Then
                                    FoldMarkFlagGrid(i, j, ActiveSheetIndex, 0) = TempUzytkiOrientBackup(i, j, ActiveSheetIndex, 0)
                                    CutMarkFlagGrid(i, j, ActiveSheetIndex, 0) = TempUzytkiKatyBackup(i, j, ActiveSheetIndex, 0)
                                    MarkLabelGrid(i, j, ActiveSheetIndex, 0) = TempUzytkiArkuszBackup(i, j, ActiveSheetIndex, 0)
                                Else
                                    CutMarkFlagGrid(i, j, ActiveSheetIndex, 0) = SideFlagGrid(i, j, 1, 0)
                                    MarkLabelGrid(i, j, ActiveSheetIndex, 0) = SideLabelGrid(i, j, 1, 0)
                                End If
                                ScaleGrid(i, 0) = TempUzytkiSkalowanieBackup(i, 0)
                                CellWidthGrid(i, 0) = TempUzytkiProcentBackup(i, 0)
                                ColumnLockedGrid(i, 0) = TempArkuszeOrientBackup(i, 0)
                            Else
                                FoldMarkFlagGrid(i, j, ActiveSheetIndex, 0) = Nothing
                                CutMarkFlagGrid(i, j, ActiveSheetIndex, 0) = SideFlagGrid(i, j, 1, 0)
                                MarkLabelGrid(i, j, ActiveSheetIndex, 0) = SideLabelGrid(i, j, 1, 0)
                                ScaleGrid(i, 0) = GuideOffsetC
                                CellWidthGrid(i, 0) = 0
                                ColumnLockedGrid(i, 0) = False
                            End If
                        Next

                        ' Side 1 is anchored to the right edge across the whole width. New column
                        ' k takes old column k - (new - old), and a column is fresh when that
                        ' index is not positive. For example, going from 3 to 5 maps columns 5, 4
                        ' and 3 to old 3, 2 and 1, and leaves 1 and 2 fresh. Going from 5 to 3
                        ' maps 3, 2 and 1 to old 5, 4 and 3.
                        For iIterator As Integer = PlateColumnsCount To 1 Step -1
                            If ((iIterator) - (PlateColumnsCount - UzytkiKolumny_Old)) > 0 Then
                                If j <= UzytkiWiersze_Old Then
                                    FoldMarkFlagGrid(iIterator, j, ActiveSheetIndex, 1) = TempUzytkiOrientBackup(((iIterator)) - (PlateColumnsCount - UzytkiKolumny_Old), j, ActiveSheetIndex, 1)
                                    CutMarkFlagGrid(iIterator, j, ActiveSheetIndex, 1) = TempUzytkiKatyBackup(((iIterator)) - (PlateColumnsCount - UzytkiKolumny_Old), j, ActiveSheetIndex, 1)
                                    MarkLabelGrid(iIterator, j, ActiveSheetIndex, 1) = TempUzytkiArkuszBackup(((iIterator)) - (PlateColumnsCount - UzytkiKolumny_Old), j, ActiveSheetIndex, 1)
                                Else
                                    CutMarkFlagGrid(iIterator, j, ActiveSheetIndex, 1) = SideFlagGrid(iIterator, j, 1, 1)
                                    MarkLabelGrid(iIterator, j, ActiveSheetIndex, 1) = SideLabelGrid(iIterator, j, 1, 1)
                                End If
                                ScaleGrid(iIterator, 1) = TempUzytkiSkalowanieBackup(((iIterator)) - (PlateColumnsCount - UzytkiKolumny_Old), 1)
                                CellWidthGrid(iIterator, 1) = TempUzytkiProcentBackup(((iIterator)) - (PlateColumnsCount - UzytkiKolumny_Old), 1)
                                ColumnLockedGrid(iIterator, 1) = TempArkuszeOrientBackup(((iIterator)) - (PlateColumnsCount - UzytkiKolumny_Old), 1)
                            Else
                                FoldMarkFlagGrid(iIterator, j, ActiveSheetIndex, 1) = Nothing
                                CutMarkFlagGrid(iIterator, j, ActiveSheetIndex, 1) = SideFlagGrid(iIterator, j, 1, 1)
                                MarkLabelGrid(iIterator, j, ActiveSheetIndex, 1) = SideLabelGrid(iIterator, j, 1, 1)
                                ScaleGrid(iIterator, 1) = GuideOffsetC
                                CellWidthGrid(iIterator, 1) = 0
                                ColumnLockedGrid(iIterator, 1) = False
                            End If
                        Next
                    Next
                Next
            End If

            ' With a single column, both sides' widths are zeroed whatever any scheme copied in.
            If PlateColumnsCount = 1 Then
                CellWidthGrid(1, 1) = 0
            End If

            If PlateColumnsCount = 1 Then
                CellWidthGrid(1, 0) = 0
            End If

            ' Restores the sheet selection that the loops overwrote. After the last loop,
            ' ActiveSheetIndex would be one past the sheet count.
            ActiveSheetIndex = ArkuszeIndex

            ' Repeats the parity rule from the top, so these two flags match the new counts
            ' whatever the call and loops in between did to them.
            If (PlateColumnsCount Mod 2) <> 0 Then
                IsLoadComplete = False
            Else
                IsLoadComplete = True
            End If

            If (PlateRowCount Mod 2) <> 0 Then
                IsDirty = False
            Else
                IsDirty = True
            End If

        End Sub

#End Region


#End Region


    End Class

End Namespace
