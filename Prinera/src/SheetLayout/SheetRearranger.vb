' Rearranges imposition slots between layouts by reading the source grid SideIndexGrid and writing
' the destination grid FoldMarkFlagGrid. Both grids are indexed (column, row, sheet, side), with
' side 0 the front and 1 the back. Each rearrangement method walks the sheets whose
' ArrangementFlags entry is True and copies half-rows, half-columns or whole sides between
' positions and sheets. It then calls Podsumuj_skladke_I_KreatorFalse, removes unflagged sheet
' columns from DGW_Arkusze while more than one remains, and reselects the first column to set
' ActiveSheetIndex. DispatchLayoutOperation picks the method from the pair TargetFilePath and
' PendingAction; for some pairs it chains two methods and copies the first result back into
' SideIndexGrid in between, because every method reads only SideIndexGrid.
Namespace SheetLayout
Module SheetRearranger
    ''' <summary>
    ''' Front sides are copied as they are, and each back side is turned through 180 degrees: slot
    ''' (column, row) takes the source back slot with both indices counted from the opposite edge.
    ''' Only flagged sheets are written. It runs alone for one pair of settings, and as the first or
    ''' last step of four two-step conversions in DispatchLayoutOperation.
    ''' </summary>
    Public Sub CopyMirroredSideToBack()
        Dim kolX, wierszX, strona As Integer
        ' Sheet indices in the grids and in ArrangementFlags start at 1, while the matching
        ' DGW_Arkusze columns are 0 to ColumnCount - 1.
        For strona = 1 To My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
            If App.Geometry.ImpositionState.ArrangementFlags(strona) = True Then
                For wierszX = 1 To App.Geometry.ImpositionState.PlateRowCount
                    For kolX = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, strona, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX, wierszX, strona, 0)
                        ' With 4 columns and 2 rows, destination back (1,1) reads source back
                        ' (4,2) and destination back (3,2) reads source back (2,1). Each
                        ' destination cell maps to a distinct source cell, so nothing is lost or
                        ' duplicated, and applying this twice restores the back.
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, strona, 1) = App.Geometry.ImpositionState.SideIndexGrid((App.Geometry.ImpositionState.PlateColumnsCount - kolX + 1), (App.Geometry.ImpositionState.PlateRowCount - wierszX + 1), strona, 1)
                    Next kolX
                Next wierszX
            End If
        Next strona
        ' Called only after every flagged sheet has been written and before any sheet column is
        ' removed.
        My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
        Dim strona_do_del As Integer = 0
        ' zmiana_arkusza stays False while columns are removed and the selection moves, and is set
        ' back to True just before the first column is selected.
        My.Forms.Form_Glowna.zmiana_arkusza = False
        ' Walks from the last column down, so removing a column does not shift the indices still
        ' to be visited.
        For strona_do_del = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount To 1 Step -1
            ' The ColumnCount > 1 test keeps at least one column. Because And does not
            ' short-circuit, ArrangementFlags is read for every index even when no removal can
            ' happen.
            If App.Geometry.ImpositionState.ArrangementFlags(strona_do_del) = False And My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount > 1 Then
                My.Forms.Form_Glowna.UsunArkusz(strona_do_del)
            End If
            ' This is true only right after the current index, then the last column, was removed.
            ' The selection then moves to the new last column; Item takes a 0-based column index,
            ' hence ColumnCount - 1.
            If strona_do_del > My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount Then
                My.Forms.Form_Glowna.DGW_Arkusze.Item(My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount - 1, 0).Selected = True
            End If
        Next strona_do_del
        My.Forms.Form_Glowna.zmiana_arkusza = True
        My.Forms.Form_Glowna.DGW_Arkusze.Item(0, 0).Selected = True
        ' Val reads the leading number of the first column's cell value, so a value that does not
        ' start with a number gives 0.
        App.Geometry.ImpositionState.ActiveSheetIndex = Val(My.Forms.Form_Glowna.DGW_Arkusze.CurrentCell.Value)

    End Sub

    ''' <summary>
    ''' This is front side only (side 0). The front rows of a sheet are regrouped so that each
    ''' target row takes half-rows from two source rows. PlateRowCount and PlateColumnsCount are
    ''' expected to be even.
    ''' </summary>
    Public Sub FoldSheetHalvesLeft()
        ' Both passes write only side 0 of flagged sheets. Target rows 1 to PlateRowCount / 2 take
        ' left halves of source rows, and the remaining target rows take right halves read from
        ' the last column inward.
        Dim kolX, wierszX, strona, kolejny_slot As Integer
        For strona = 1 To My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
            If App.Geometry.ImpositionState.ArrangementFlags(strona) = True Then
                Dim kolejny_rzad As Integer = App.Geometry.ImpositionState.PlateRowCount
                ' kolejny_rzad starts at PlateRowCount and drops by 2 per target row, so with 4
                ' rows target row 2 reads source rows 4 and 3, and target row 1 reads rows 2 and
                ' 1. The / operator yields a Double that is rounded to an integer, which is exact
                ' only for even counts.
                For wierszX = App.Geometry.ImpositionState.PlateRowCount / 2 To 1 Step -1
                    For kolX = (App.Geometry.ImpositionState.PlateColumnsCount / 2 + 1) To App.Geometry.ImpositionState.PlateColumnsCount
                        ' The target's right half takes the left half of source row kolejny_rzad,
                        ' shifted right by PlateColumnsCount / 2 columns.
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, strona, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX - App.Geometry.ImpositionState.PlateColumnsCount / 2, kolejny_rzad, strona, 0)
                    Next kolX
                    For kolX = 1 To App.Geometry.ImpositionState.PlateColumnsCount / 2
                        ' The target's left half takes the left half of source row kolejny_rzad -
                        ' 1 at the same column positions.
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, strona, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX, kolejny_rzad - 1, strona, 0)
                    Next kolX
                    kolejny_rzad -= 2
                Next wierszX
                kolejny_slot = 0
                kolejny_rzad = 1
                ' The second pass fills target rows from the last down to PlateRowCount / 2 + 1
                ' while kolejny_rzad climbs 1, 3, 5, so each target row again draws on two
                ' adjacent source rows.
                For wierszX = App.Geometry.ImpositionState.PlateRowCount To App.Geometry.ImpositionState.PlateRowCount / 2 + 1 Step -1
                    kolejny_slot = 0
                    For kolX = App.Geometry.ImpositionState.PlateColumnsCount / 2 + 1 To App.Geometry.ImpositionState.PlateColumnsCount
                        ' The column expression reduces to PlateColumnsCount - kolejny_slot, so
                        ' the source's right half is read from the last column inward, here from
                        ' row kolejny_rzad + 1. With 4 columns and 4 rows, target (3,4) and (4,4)
                        ' read source (4,2) and (3,2).
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, strona, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX + App.Geometry.ImpositionState.PlateColumnsCount - kolX - kolejny_slot, kolejny_rzad + 1, strona, 0)
                        kolejny_slot += 1
                    Next kolX
                    ' Reset so that the left half also starts reading from the last source column.
                    kolejny_slot = 0
                    For kolX = 1 To App.Geometry.ImpositionState.PlateColumnsCount / 2
                        ' This also reduces to PlateColumnsCount - kolejny_slot, now reading row
                        ' kolejny_rzad. With 4 columns and 4 rows, target (1,4) and (2,4) read
                        ' source (4,1) and (3,1).
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, strona, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX + App.Geometry.ImpositionState.PlateColumnsCount / 2 + App.Geometry.ImpositionState.PlateColumnsCount - (kolX + App.Geometry.ImpositionState.PlateColumnsCount / 2) - kolejny_slot, kolejny_rzad, strona, 0)
                        kolejny_slot += 1
                    Next kolX
                    ' Stepping by 2 pairs source rows 3 and 4 for target row 3 when there are 4
                    ' rows.
                    kolejny_rzad += 2
                Next wierszX
            End If
        Next strona
        ' Same removal and reselection sequence as in CopyMirroredSideToBack.
        My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
        Dim strona_do_del As Integer = 0
        My.Forms.Form_Glowna.zmiana_arkusza = False
        For strona_do_del = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount To 1 Step -1
            If App.Geometry.ImpositionState.ArrangementFlags(strona_do_del) = False And My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount > 1 Then
                My.Forms.Form_Glowna.UsunArkusz(strona_do_del)
            End If
            If strona_do_del > My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount Then
                My.Forms.Form_Glowna.DGW_Arkusze.Item(My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount - 1, 0).Selected = True
            End If
        Next strona_do_del
        My.Forms.Form_Glowna.zmiana_arkusza = True
        My.Forms.Form_Glowna.DGW_Arkusze.Item(0, 0).Selected = True
        App.Geometry.ImpositionState.ActiveSheetIndex = Val(My.Forms.Form_Glowna.DGW_Arkusze.CurrentCell.Value)

    End Sub

    ''' <summary>
    ''' This is front side only. Each source row fills a pair of target rows. Source rows 1 to
    ''' PlateRowCount/2 feed the left halves, and the rows above feed the right halves in reverse.
    ''' </summary>
    Public Sub FoldSheetHalvesRight()
        ' The first pass writes the left half of every target row and the second pass writes the
        ' right half; the back side is not touched.
        Dim kolX, wierszX, strona, kolejny_slot As Integer
        For strona = 1 To My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
            If App.Geometry.ImpositionState.ArrangementFlags(strona) = True Then
                ' Starts at the middle source row and counts down as target rows are filled from
                ' the last one.
                Dim kolejny_rzad As Integer = (App.Geometry.ImpositionState.PlateRowCount / 2)
                ' Step -2 writes rows wierszX and wierszX - 1, so PlateRowCount must be even or row
                ' 0 is written. With 4 copies, rows 4 and 3 come from source row 2, and rows 2 and
                ' 1 from source row 1.
                For wierszX = App.Geometry.ImpositionState.PlateRowCount To 1 Step -2
                    For kolX = 1 To (App.Geometry.ImpositionState.PlateColumnsCount / 2)
                        ' The higher target row of each pair takes the source row's right half,
                        ' moved into columns 1 to PlateColumnsCount / 2.
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, strona, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX + (App.Geometry.ImpositionState.PlateColumnsCount / 2), kolejny_rzad, strona, 0)
                    Next kolX
                    For kolX = 1 To (App.Geometry.ImpositionState.PlateColumnsCount / 2)
                        ' The lower row of the pair takes the left half at the same positions.
                        ' With 4 columns, target (1,4) and (2,4) read source (3,2) and (4,2), and
                        ' target (1,3) and (2,3) read source (1,2) and (2,2).
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX - 1, strona, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX, kolejny_rzad, strona, 0)
                    Next kolX
                    kolejny_rzad -= 1
                Next wierszX
                kolejny_slot = 0
                ' The second pass starts from the last source row and walks down one row per pair
                ' of target rows, beginning with target rows 1 and 2.
                kolejny_rzad = App.Geometry.ImpositionState.PlateRowCount
                For wierszX = 1 To App.Geometry.ImpositionState.PlateRowCount Step 2
                    kolejny_slot = 0
                    For kolX = (App.Geometry.ImpositionState.PlateColumnsCount / 2 + 1) To App.Geometry.ImpositionState.PlateColumnsCount
                        ' The column expression reduces to PlateColumnsCount / 2 - kolejny_slot,
                        ' so row wierszX's right half takes the source's left half from its middle
                        ' column down to column 1. With 4 columns and 4 rows, target (3,1) and
                        ' (4,1) read source (2,4) and (1,4).
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, strona, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX - App.Geometry.ImpositionState.PlateColumnsCount / 2 + (App.Geometry.ImpositionState.PlateColumnsCount - kolX) - kolejny_slot, kolejny_rzad, strona, 0)
                        kolejny_slot += 1
                    Next kolX
                    kolejny_slot = 0
                    For kolX = (App.Geometry.ImpositionState.PlateColumnsCount / 2 + 1) To App.Geometry.ImpositionState.PlateColumnsCount
                        ' This reduces to PlateColumnsCount - kolejny_slot, so the source's right
                        ' half is read in reverse into row wierszX + 1. That row must exist, which
                        ' again needs an even PlateRowCount.
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX + 1, strona, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX + (App.Geometry.ImpositionState.PlateColumnsCount - kolX) - kolejny_slot, kolejny_rzad, strona, 0)
                        kolejny_slot += 1
                    Next kolX
                    ' Each pair of target rows uses one source row, so source rows PlateRowCount
                    ' down to PlateRowCount / 2 + 1 are consumed.
                    kolejny_rzad -= 1
                Next wierszX
            End If
        Next strona
        ' Same removal and reselection sequence as in CopyMirroredSideToBack.
        My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
        Dim strona_do_del As Integer = 0
        My.Forms.Form_Glowna.zmiana_arkusza = False
        For strona_do_del = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount To 1 Step -1
            If App.Geometry.ImpositionState.ArrangementFlags(strona_do_del) = False And My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount > 1 Then
                My.Forms.Form_Glowna.UsunArkusz(strona_do_del)
            End If
            If strona_do_del > My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount Then
                My.Forms.Form_Glowna.DGW_Arkusze.Item(My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount - 1, 0).Selected = True
            End If
        Next strona_do_del
        My.Forms.Form_Glowna.zmiana_arkusza = True
        My.Forms.Form_Glowna.DGW_Arkusze.Item(0, 0).Selected = True
        App.Geometry.ImpositionState.ActiveSheetIndex = Val(My.Forms.Form_Glowna.DGW_Arkusze.CurrentCell.Value)

    End Sub

    ''' <summary>
    ''' Splits each flagged sheet into a pair of sheets, writing only side 0 of each. The first
    ''' sheet of the pair keeps the source front's left half and the source back's right half in
    ''' place. The second gets the source front's right half moved left and the source back's left
    ''' half moved right.
    ''' </summary>
    Public Sub ExpandAndFoldColumns()
        Dim kolX, wierszX, strona As Integer
        Dim strona_do_dod As Integer = 0
        Dim liczba_stron_tyl As Integer = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
        ' MergeCount sheets are appended before any rearrangement. A value of 0 or less adds none,
        ' because the loop end then lies below its start.
        Dim ile_dodac As Integer = liczba_stron_tyl + SettingsExport.SettingsExporter.MergeCount
        For strona_do_dod = liczba_stron_tyl + 1 To ile_dodac
            My.Forms.Form_Glowna.DodajArkusz()
        Next strona_do_dod

        ' kolejny_rzad is the higher sheet of the pair being written, starting at the count after
        ' the additions.
        Dim kolejny_rzad As Integer = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
        ' Source sheets are taken from the last down, so pairs pack toward the end. With 2 flagged
        ' sheets and MergeCount 2, sheet 2 fills sheets 3 and 4, and sheet 1 fills sheets 1 and 2.
        ' The count after the additions has to be at least twice the number of flagged sheets for
        ' kolejny_rzad - 1 to stay at 1 or above.
        For strona = liczba_stron_tyl To 1 Step -1
            If App.Geometry.ImpositionState.ArrangementFlags(strona) = True Then
                For wierszX = 1 To App.Geometry.ImpositionState.PlateRowCount
                    For kolX = 1 To App.Geometry.ImpositionState.PlateColumnsCount / 2
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, kolejny_rzad - 1, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX, wierszX, strona, 0)
                        ' The source front's right half lands in the second sheet's left half.
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, kolejny_rzad, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX + App.Geometry.ImpositionState.PlateColumnsCount / 2, wierszX, strona, 0)
                    Next kolX
                Next wierszX
                For wierszX = 1 To App.Geometry.ImpositionState.PlateRowCount
                    For kolX = (App.Geometry.ImpositionState.PlateColumnsCount / 2 + 1) To App.Geometry.ImpositionState.PlateColumnsCount
                        ' The source back's right half stays in the same columns, but on the first
                        ' sheet's front.
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, kolejny_rzad - 1, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX, wierszX, strona, 1)
                        ' The source back's left half moves into the second sheet's right half.
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, kolejny_rzad, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX - App.Geometry.ImpositionState.PlateColumnsCount / 2, wierszX, strona, 1)
                    Next kolX
                Next wierszX
                kolejny_rzad -= 2
            End If
        Next strona
        ' Same removal and reselection sequence as in CopyMirroredSideToBack.
        My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
        Dim strona_do_del As Integer = 0
        My.Forms.Form_Glowna.zmiana_arkusza = False
        For strona_do_del = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount To 1 Step -1
            If App.Geometry.ImpositionState.ArrangementFlags(strona_do_del) = False And My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount > 1 Then
                My.Forms.Form_Glowna.UsunArkusz(strona_do_del)
            End If
            If strona_do_del > My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount Then
                My.Forms.Form_Glowna.DGW_Arkusze.Item(My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount - 1, 0).Selected = True
            End If
        Next strona_do_del
        My.Forms.Form_Glowna.zmiana_arkusza = True
        My.Forms.Form_Glowna.DGW_Arkusze.Item(0, 0).Selected = True
        App.Geometry.ImpositionState.ActiveSheetIndex = Val(My.Forms.Form_Glowna.DGW_Arkusze.CurrentCell.Value)

    End Sub

    ''' <summary>
    ''' Joins flagged sheets in pairs without adding sheets, reading only source fronts. The first
    ''' sheet of a pair keeps its front left half and moves its front right half to its own back.
    ''' The second sheet's two front halves fill the first sheet's remaining half-sides.
    ''' </summary>
    Public Sub ShiftSheetHalvesRight()
        Dim kolX, wierszX As Integer
        Dim strona As Integer = 1
        ' This is True while waiting for the first sheet of a pair and flips after each flagged
        ' sheet, so unflagged sheets do not break the alternation. With an odd number of flagged
        ' sheets, the last one is written as a first sheet with no partner.
        Dim tryb_calosc_nowy_stary As Boolean = True
        ' ColumnCount is reread on each pass, but no sheets are added or removed inside this loop.
        Do While strona <= My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
            If App.Geometry.ImpositionState.ArrangementFlags(strona) = True Then
                If tryb_calosc_nowy_stary = True Then
                    For wierszX = 1 To App.Geometry.ImpositionState.PlateRowCount
                        For kolX = 1 To App.Geometry.ImpositionState.PlateColumnsCount / 2
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, strona, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX, wierszX, strona, 0)
                        Next kolX
                    Next wierszX
                    For wierszX = 1 To App.Geometry.ImpositionState.PlateRowCount
                        For kolX = (App.Geometry.ImpositionState.PlateColumnsCount / 2 + 1) To App.Geometry.ImpositionState.PlateColumnsCount
                            ' The source front's right half goes to the same columns on the back.
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX, wierszX, strona, 1) = App.Geometry.ImpositionState.SideIndexGrid(kolX, wierszX, strona, 0)
                        Next kolX
                    Next wierszX
                    tryb_calosc_nowy_stary = False
                Else
                    For wierszX = 1 To App.Geometry.ImpositionState.PlateRowCount
                        For kolX = 1 To App.Geometry.ImpositionState.PlateColumnsCount / 2
                            ' strona - 1 is the column directly before this one, which is the
                            ' pair's first sheet only when the two flagged sheets are next to each
                            ' other. The second sheet's front left half fills the first sheet's
                            ' front right half.
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX + App.Geometry.ImpositionState.PlateColumnsCount / 2, wierszX, strona - 1, 0) = App.Geometry.ImpositionState.SideIndexGrid(kolX, wierszX, strona, 0)
                        Next kolX
                    Next wierszX
                    For wierszX = 1 To App.Geometry.ImpositionState.PlateRowCount
                        For kolX = (App.Geometry.ImpositionState.PlateColumnsCount / 2 + 1) To App.Geometry.ImpositionState.PlateColumnsCount
                            ' The second sheet's front right half fills the first sheet's back
                            ' left half. With 4 columns, pair (1,2) gives sheet 1 a front of sheet
                            ' 1 columns 1-2 then sheet 2 columns 1-2, and a back of sheet 2
                            ' columns 3-4 then sheet 1 columns 3-4.
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(kolX - App.Geometry.ImpositionState.PlateColumnsCount / 2, wierszX, strona - 1, 1) = App.Geometry.ImpositionState.SideIndexGrid(kolX, wierszX, strona, 0)
                        Next kolX
                    Next wierszX
                    tryb_calosc_nowy_stary = True
                End If
            End If
            strona += 1
        Loop

        ' Same removal and reselection sequence as in CopyMirroredSideToBack.
        My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
        Dim strona_do_del As Integer = 0
        My.Forms.Form_Glowna.zmiana_arkusza = False
        For strona_do_del = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount To 1 Step -1
            If App.Geometry.ImpositionState.ArrangementFlags(strona_do_del) = False And My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount > 1 Then
                My.Forms.Form_Glowna.UsunArkusz(strona_do_del)
            End If
            If strona_do_del > My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount Then
                My.Forms.Form_Glowna.DGW_Arkusze.Item(My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount - 1, 0).Selected = True
            End If
        Next strona_do_del
        My.Forms.Form_Glowna.zmiana_arkusza = True
        My.Forms.Form_Glowna.DGW_Arkusze.Item(0, 0).Selected = True
        App.Geometry.ImpositionState.ActiveSheetIndex = Val(My.Forms.Form_Glowna.DGW_Arkusze.CurrentCell.Value)

    End Sub

    ''' <summary>
    ''' Uses the same sheet additions and pairing as ExpandAndFoldColumns, but splits across rows
    ''' and writes only side 0. The first sheet of each pair keeps the source front's upper half and
    ''' the source back's lower half in place. The second gets the source front's lower half moved
    ''' up and the source back's upper half moved down.
    ''' </summary>
    Public Sub ExpandAndFoldRows()
        Dim kolX, wierszX, strona As Integer
        Dim strona_do_dod As Integer = 0
        Dim liczba_stron_tyl As Integer = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
        Dim ile_dodac As Integer = liczba_stron_tyl + SettingsExport.SettingsExporter.MergeCount
        For strona_do_dod = liczba_stron_tyl + 1 To ile_dodac
            My.Forms.Form_Glowna.DodajArkusz()
        Next strona_do_dod

        Dim kolejny_rzad As Integer = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
        For strona = liczba_stron_tyl To 1 Step -1
            If App.Geometry.ImpositionState.ArrangementFlags(strona) = True Then
                ' Here wierszX runs over columns and kolX over rows, and both grids take them as
                ' (column, row).
                For wierszX = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                    For kolX = 1 To App.Geometry.ImpositionState.PlateRowCount / 2
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(wierszX, kolX, kolejny_rzad - 1, 0) = App.Geometry.ImpositionState.SideIndexGrid(wierszX, kolX, strona, 0)
                        ' Source back row r lands at row r + PlateRowCount / 2 of the second
                        ' sheet; with 4 rows, back row 1 goes to row 3.
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(wierszX, kolX + App.Geometry.ImpositionState.PlateRowCount / 2, kolejny_rzad, 0) = App.Geometry.ImpositionState.SideIndexGrid(wierszX, kolX, strona, 1)
                    Next kolX
                Next wierszX
                For wierszX = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                    For kolX = (App.Geometry.ImpositionState.PlateRowCount / 2 + 1) To App.Geometry.ImpositionState.PlateRowCount
                        ' Source front row r moves up by PlateRowCount / 2 on the second sheet;
                        ' with 4 rows, front row 3 goes to row 1.
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(wierszX, kolX - App.Geometry.ImpositionState.PlateRowCount / 2, kolejny_rzad, 0) = App.Geometry.ImpositionState.SideIndexGrid(wierszX, kolX, strona, 0)
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(wierszX, kolX, kolejny_rzad - 1, 0) = App.Geometry.ImpositionState.SideIndexGrid(wierszX, kolX, strona, 1)
                    Next kolX
                Next wierszX
                ' Steps down to the next pair, as in ExpandAndFoldColumns.
                kolejny_rzad -= 2
            End If
        Next strona
        ' Same removal and reselection sequence as in CopyMirroredSideToBack.
        My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
        Dim strona_do_del As Integer = 0
        My.Forms.Form_Glowna.zmiana_arkusza = False
        For strona_do_del = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount To 1 Step -1
            If App.Geometry.ImpositionState.ArrangementFlags(strona_do_del) = False And My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount > 1 Then
                My.Forms.Form_Glowna.UsunArkusz(strona_do_del)
            End If
            If strona_do_del > My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount Then
                My.Forms.Form_Glowna.DGW_Arkusze.Item(My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount - 1, 0).Selected = True
            End If
        Next strona_do_del
        My.Forms.Form_Glowna.zmiana_arkusza = True
        My.Forms.Form_Glowna.DGW_Arkusze.Item(0, 0).Selected = True
        App.Geometry.ImpositionState.ActiveSheetIndex = Val(My.Forms.Form_Glowna.DGW_Arkusze.CurrentCell.Value)

    End Sub

    ''' <summary>
    ''' Makes the same additions and the same cell mapping as ExpandAndFoldRows. Each flagged sheet
    ''' becomes a pair: the first holds the source front's upper half over the source back's lower
    ''' half, and the second holds the source front's lower half over the source back's upper half.
    ''' </summary>
    Public Sub ExpandAndFoldRowsAgain()
        Dim kolX, wierszX, strona As Integer
        Dim strona_do_dod As Integer = 0
        Dim liczba_stron_tyl As Integer = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
        Dim ile_dodac As Integer = liczba_stron_tyl + SettingsExport.SettingsExporter.MergeCount
        For strona_do_dod = liczba_stron_tyl + 1 To ile_dodac
            My.Forms.Form_Glowna.DodajArkusz()
        Next strona_do_dod

        ' Pairs are filled from the last sheet down, so the last flagged sheet takes the last two
        ' sheets.
        Dim kolejny_rzad As Integer = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
        For strona = liczba_stron_tyl To 1 Step -1
            If App.Geometry.ImpositionState.ArrangementFlags(strona) = True Then
                For wierszX = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                    For kolX = 1 To App.Geometry.ImpositionState.PlateRowCount / 2
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(wierszX, kolX, kolejny_rzad - 1, 0) = App.Geometry.ImpositionState.SideIndexGrid(wierszX, kolX, strona, 0)
                        ' Source back row r goes to row r + PlateRowCount / 2 of the second sheet
                        ' of the pair.
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(wierszX, kolX + App.Geometry.ImpositionState.PlateRowCount / 2, kolejny_rzad, 0) = App.Geometry.ImpositionState.SideIndexGrid(wierszX, kolX, strona, 1)
                    Next kolX
                Next wierszX
                For wierszX = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                    For kolX = (App.Geometry.ImpositionState.PlateRowCount / 2 + 1) To App.Geometry.ImpositionState.PlateRowCount
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(wierszX, kolX - App.Geometry.ImpositionState.PlateRowCount / 2, kolejny_rzad, 0) = App.Geometry.ImpositionState.SideIndexGrid(wierszX, kolX, strona, 0)
                        App.Geometry.ImpositionState.FoldMarkFlagGrid(wierszX, kolX, kolejny_rzad - 1, 0) = App.Geometry.ImpositionState.SideIndexGrid(wierszX, kolX, strona, 1)
                    Next kolX
                Next wierszX
                kolejny_rzad -= 2
            End If
        Next strona
        ' Same removal and reselection sequence as in CopyMirroredSideToBack.
        My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
        Dim strona_do_del As Integer = 0
        My.Forms.Form_Glowna.zmiana_arkusza = False
        For strona_do_del = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount To 1 Step -1
            If App.Geometry.ImpositionState.ArrangementFlags(strona_do_del) = False And My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount > 1 Then
                My.Forms.Form_Glowna.UsunArkusz(strona_do_del)
            End If
            If strona_do_del > My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount Then
                My.Forms.Form_Glowna.DGW_Arkusze.Item(My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount - 1, 0).Selected = True
            End If
        Next strona_do_del
        My.Forms.Form_Glowna.zmiana_arkusza = True
        My.Forms.Form_Glowna.DGW_Arkusze.Item(0, 0).Selected = True
        App.Geometry.ImpositionState.ActiveSheetIndex = Val(My.Forms.Form_Glowna.DGW_Arkusze.CurrentCell.Value)

    End Sub

    ''' <summary>
    ''' Row-wise form of ShiftSheetHalvesRight: flagged sheets are joined in adjacent pairs. The
    ''' first sheet keeps its front upper half and moves its front lower half to its back, and the
    ''' second sheet's front halves fill the first sheet's remaining half-sides.
    ''' </summary>
    Public Sub ShiftSheetHalvesDown()
        Dim kolX, wierszX As Integer
        Dim strona As Integer = 1
        Dim tryb_calosc_nowy_stary As Boolean = True
        Do While strona <= My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
            If App.Geometry.ImpositionState.ArrangementFlags(strona) = True Then
                If tryb_calosc_nowy_stary = True Then
                    ' As in ExpandAndFoldRows, wierszX walks columns and kolX walks rows.
                    For wierszX = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                        For kolX = 1 To App.Geometry.ImpositionState.PlateRowCount / 2
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(wierszX, kolX, strona, 0) = App.Geometry.ImpositionState.SideIndexGrid(wierszX, kolX, strona, 0)
                        Next kolX
                    Next wierszX
                    For wierszX = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                        For kolX = (App.Geometry.ImpositionState.PlateRowCount / 2 + 1) To App.Geometry.ImpositionState.PlateRowCount
                            ' The source front's lower half moves to the same rows on the back.
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(wierszX, kolX, strona, 1) = App.Geometry.ImpositionState.SideIndexGrid(wierszX, kolX, strona, 0)
                        Next kolX
                    Next wierszX
                    tryb_calosc_nowy_stary = False
                Else
                    For wierszX = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                        For kolX = 1 To App.Geometry.ImpositionState.PlateRowCount / 2
                            ' The second sheet's front lower half fills the first sheet's back
                            ' upper half.
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(wierszX, kolX, strona - 1, 1) = App.Geometry.ImpositionState.SideIndexGrid(wierszX, kolX + App.Geometry.ImpositionState.PlateRowCount / 2, strona, 0)
                        Next kolX
                    Next wierszX
                    For wierszX = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                        For kolX = (App.Geometry.ImpositionState.PlateRowCount / 2 + 1) To App.Geometry.ImpositionState.PlateRowCount
                            ' The second sheet's front upper half fills the first sheet's front
                            ' lower half. With 4 rows, pair (1,2) gives sheet 1 a front of sheet 1
                            ' rows 1-2 over sheet 2 rows 1-2, and a back of sheet 2 rows 3-4 over
                            ' sheet 1 rows 3-4.
                            App.Geometry.ImpositionState.FoldMarkFlagGrid(wierszX, kolX, strona - 1, 0) = App.Geometry.ImpositionState.SideIndexGrid(wierszX, kolX - App.Geometry.ImpositionState.PlateRowCount / 2, strona, 0)
                        Next kolX
                    Next wierszX
                    tryb_calosc_nowy_stary = True
                End If
            End If
            strona += 1
        Loop
        ' Same removal and reselection sequence as in CopyMirroredSideToBack.
        My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
        Dim strona_do_del As Integer = 0
        My.Forms.Form_Glowna.zmiana_arkusza = False
        For strona_do_del = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount To 1 Step -1
            If App.Geometry.ImpositionState.ArrangementFlags(strona_do_del) = False And My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount > 1 Then
                My.Forms.Form_Glowna.UsunArkusz(strona_do_del)
            End If
            If strona_do_del > My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount Then
                My.Forms.Form_Glowna.DGW_Arkusze.Item(My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount - 1, 0).Selected = True
            End If
        Next strona_do_del
        My.Forms.Form_Glowna.zmiana_arkusza = True
        My.Forms.Form_Glowna.DGW_Arkusze.Item(0, 0).Selected = True
        App.Geometry.ImpositionState.ActiveSheetIndex = Val(My.Forms.Form_Glowna.DGW_Arkusze.CurrentCell.Value)

    End Sub

    ''' <summary>
    ''' Compares TargetFilePath and PendingAction with the strings StringTable returns for ids
    ''' 73024, 73036, 73048 and 73060, then runs the rearrangement for that ordered pair. Every
    ''' ordered pair of two different ids is tested by exactly one If, so when the four strings
    ''' differ at most one branch runs. Equal values, or values matching none of them, change
    ''' nothing. The Ifs are independent, so every condition is evaluated.
    ''' </summary>
    Sub DispatchLayoutOperation()


        'jeżeli rozłóż jest tym samym co składaj skład na krzyż
        If SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73024) And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73036) Or SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73036) And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73024) Then
            ' And binds tighter than Or, so this covers 73024 with 73036 in either order. One
            ' method serves both directions because turning the back twice restores it.
            CopyMirroredSideToBack()
        End If

        'jeżeli rozłóż jest tym samym co składaj książkowo zdvojone
        If SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73048) And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73060) Then
            ' 73048 to 73060; the reverse pair uses FoldSheetHalvesLeft below.
            FoldSheetHalvesRight()
        End If

        'jeżeli rozłóż jest tym samym co składaj ksiazkowo z rownymi pagesami
        If SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73024) And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73060) Then
            ' For 73024 to 73060, sheets are added and split. ShiftSheetHalvesRight, used for the
            ' reverse pair, undoes this: a pair built here holds front-left/back-right and
            ' front-right/back-left, and joining it gives front-left/front-right on the front and
            ' back-left/back-right on the back.
            ExpandAndFoldColumns()
        End If

        'jeżeli rozłóż jest tym samym co składaj OBWOLUTA z rownymi pagesami
        If SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73060) And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73024) Then
            ShiftSheetHalvesRight()
        End If

        'jeżeli rozłóż jest tym samym co składaj konspekt
        If SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73036) And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73048) Then
            ' For 73036 to 73048, sheets are added and split by rows. ShiftSheetHalvesDown, used
            ' for the reverse pair, joins such a pair back into the front upper half over the
            ' front lower half and the back upper half over the back lower half.
            ExpandAndFoldRows()
        End If

        'jeżeli rozłóż jest tym samym co składaj konspekt lewa gora prawy dol
        If SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73048) And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73036) Then
            ShiftSheetHalvesDown()
        End If

        'jeżeli rozłóż ksiazkowo zdvojony jest tym samym co składaj skład na krzyż
        If SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73060) And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73048) Then

            ' With 4 columns and 4 rows, this puts every front slot produced by
            ' FoldSheetHalvesRight back in its starting place, so pairs 73048/73060 and
            ' 73060/73048 undo each other.
            FoldSheetHalvesLeft()
        End If


        '7.2.6 skład na krzyż na skład na krzyż zdwojony
        If SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73024) And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73048) Then
            ' 73024 to 73048 has no single method, so it goes through 73036:
            ' CopyMirroredSideToBack covers 73024 to 73036, then ExpandAndFoldRows covers 73036 to
            ' 73048.
            CopyMirroredSideToBack()
            Try
                ' The rearrangement methods read only SideIndexGrid, so the first step's result is
                ' moved into a fresh grid. The bounds give sizes PlateColumnsCount + 1,
                ' PlateRowCount + 1, sheet count + 1 and 2, using the sheet count left after the
                ' first step removed columns.
                App.Geometry.ImpositionState.SideIndexGrid = New Integer(
                            App.Geometry.ImpositionState.PlateColumnsCount,
                            App.Geometry.ImpositionState.PlateRowCount,
                            My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount,
                            1) {}
                ' Array.Copy treats both arrays as flat sequences in row-major order, so cells
                ' line up only when FoldMarkFlagGrid has the same shape. Any exception from this
                ' block is caught and ignored, and the second step runs regardless.
                Array.Copy(App.Geometry.ImpositionState.FoldMarkFlagGrid, App.Geometry.ImpositionState.SideIndexGrid, App.Geometry.ImpositionState.FoldMarkFlagGrid.Length)
                ' After the clear, cells the second step does not write keep the default value.
                ' ExpandAndFoldRows writes only side 0, so every back side ends at that default.
                Array.Clear(App.Geometry.ImpositionState.FoldMarkFlagGrid, 0, App.Geometry.ImpositionState.FoldMarkFlagGrid.Length)
            Catch ex As Exception
            End Try
            ' Reads the rotated layout that was just copied into SideIndexGrid, and appends
            ' MergeCount sheets.
            ExpandAndFoldRows()
        End If

        'skład na krzyż zdwojony na 7.2.6 skład na krzyż
        If SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73048) And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73024) Then
            ' The reverse path 73048 to 73036 to 73024: ShiftSheetHalvesDown joins the pairs, then
            ' CopyMirroredSideToBack turns the back side.
            ShiftSheetHalvesDown()
            Try
                App.Geometry.ImpositionState.SideIndexGrid = New Integer(
                            App.Geometry.ImpositionState.PlateColumnsCount,
                            App.Geometry.ImpositionState.PlateRowCount,
                            My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount,
                            1) {}
                ' Same hand-over of the first result into SideIndexGrid as in the branch above.
                Array.Copy(App.Geometry.ImpositionState.FoldMarkFlagGrid, App.Geometry.ImpositionState.SideIndexGrid, App.Geometry.ImpositionState.FoldMarkFlagGrid.Length)
                Array.Clear(App.Geometry.ImpositionState.FoldMarkFlagGrid, 0, App.Geometry.ImpositionState.FoldMarkFlagGrid.Length)
            Catch ex As Exception
            End Try
            ' Rewrites both sides of every flagged sheet from the joined layout, so the cleared
            ' destination is filled again.
            CopyMirroredSideToBack()
        End If

        'konspekt na składanie skład na krzyż
        If SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73036) And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73060) Then
            ' 73036 to 73060 goes through 73024: CopyMirroredSideToBack turns the back back, then
            ' ExpandAndFoldColumns splits by columns.
            CopyMirroredSideToBack()
            Try
                App.Geometry.ImpositionState.SideIndexGrid = New Integer(
                            App.Geometry.ImpositionState.PlateColumnsCount,
                            App.Geometry.ImpositionState.PlateRowCount,
                            My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount,
                            1) {}
                Array.Copy(App.Geometry.ImpositionState.FoldMarkFlagGrid, App.Geometry.ImpositionState.SideIndexGrid, App.Geometry.ImpositionState.FoldMarkFlagGrid.Length)
                Array.Clear(App.Geometry.ImpositionState.FoldMarkFlagGrid, 0, App.Geometry.ImpositionState.FoldMarkFlagGrid.Length)
            Catch ex As Exception
            End Try
            ' Only side 0 of the resulting sheets is written here, so the cleared back sides stay
            ' at the default value.
            ExpandAndFoldColumns()
        End If

        'obwoluta na składanie skład na krzyż

        If SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73060) And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73036) Then
            ' 73060 to 73036 goes through 73024: ShiftSheetHalvesRight joins the column pairs,
            ' then CopyMirroredSideToBack turns the back.
            ShiftSheetHalvesRight()
            Try
                App.Geometry.ImpositionState.SideIndexGrid = New Integer(
                            App.Geometry.ImpositionState.PlateColumnsCount,
                            App.Geometry.ImpositionState.PlateRowCount,
                            My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount,
                            1) {}
                Array.Copy(App.Geometry.ImpositionState.FoldMarkFlagGrid, App.Geometry.ImpositionState.SideIndexGrid, App.Geometry.ImpositionState.FoldMarkFlagGrid.Length)
                Array.Clear(App.Geometry.ImpositionState.FoldMarkFlagGrid, 0, App.Geometry.ImpositionState.FoldMarkFlagGrid.Length)
            Catch ex As Exception
            End Try
            ' Reads the joined layout copied into SideIndexGrid and writes both sides of each
            ' flagged sheet.
            CopyMirroredSideToBack()
        End If

    End Sub


End Module
End Namespace
