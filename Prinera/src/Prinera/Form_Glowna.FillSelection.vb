' Lets the user edit the imposition grid of the main form and trigger sheet generation.
' Rectangular grid selections are normalised from two corner coordinates, then written into the
' shared ImpositionState arrays. When multi-sheet use is checked, the edits are copied to every
' sheet. Most handlers finish by re-summarising, renumbering and redrawing. Handlers also copy net
' sizes from the file table into the numeric inputs, start partial generation with a page offset
' of 0, 1 or 2, react to the keyboard, and move selected table rows up or down.
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport
Imports KeyHandling

Namespace Prinera
    Partial Public Class Form_Glowna
        Inherits Office2007RibbonForm

        ''' <summary>
        ''' Clears a rectangular selection of cells. The two corners (wybrana_kolumna,
        ''' wybrany_wiersz) and (the _DOWN pair) may be given in any order. For example, corners
        ''' (5,2) and (3,4) become columns 3..5 and rows 2..4, which is 9 cells. If any corner
        ''' coordinate is below 1, no cell changes, but the summary, renumbering and redraw at the
        ''' end still run.
        ''' </summary>
        Private Sub ResetSelectedCells(d As Object, e As System.EventArgs) Handles Item_Wyczysc_uzytek.Click
            If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
                Dim kolumna, kolumna_max As Integer
                Dim wiersz, wiersz_max As Integer
                If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                    kolumna_max = wybrana_kolumna
                    kolumna = wybrana_kolumna_DOWN
                Else
                    kolumna = wybrana_kolumna
                    kolumna_max = wybrana_kolumna_DOWN
                End If
                If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                    wiersz_max = wybrany_wiersz
                    wiersz = wybrany_wiersz_DOWN
                Else
                    wiersz = wybrany_wiersz
                    wiersz_max = wybrany_wiersz_DOWN
                End If
                For i = kolumna To kolumna_max
                    For j = wiersz To wiersz_max
                        ' Each cell gets a fold flag of 0. Its cut flag is copied from
                        ' SideFlagGrid, which is always read from sheet 1, whatever sheet is
                        ' active.
                        ImpositionState.FoldMarkFlagGrid(i, j, ImpositionState.ActiveSheetIndex, wybrana_strona) = 0
                        ImpositionState.CutMarkFlagGrid(i, j, ImpositionState.ActiveSheetIndex, wybrana_strona) = ImpositionState.SideFlagGrid(i, j, 1, wybrana_strona)
                        If ButtonX_UzytekWieloarkuszowy.Checked Then
                            ' ActiveSheetIndex is itself the loop counter here, so it must be
                            ' saved and put back after each cell. Otherwise later code would see
                            ' it set one past the last sheet.
                            Dim old_arkusz As Integer = ImpositionState.ActiveSheetIndex
                            ' The sheet count is the number of columns in DGW_Arkusze, and sheets
                            ' are numbered from 1.
                            Dim arkusz_max As Integer = DGW_Arkusze.ColumnCount
                            ImpositionState.ActiveSheetIndex = 1
                            Do While ImpositionState.ActiveSheetIndex <= arkusz_max
                                ImpositionState.FoldMarkFlagGrid(i, j, ImpositionState.ActiveSheetIndex, wybrana_strona) = 0
                                ImpositionState.CutMarkFlagGrid(i, j, ImpositionState.ActiveSheetIndex, wybrana_strona) = ImpositionState.SideFlagGrid(i, j, 1, wybrana_strona)
                                ImpositionState.ActiveSheetIndex += 1
                            Loop
                            ImpositionState.ActiveSheetIndex = old_arkusz
                        End If
                    Next
                Next
            End If
            ' RecalculatePrintArea is called only when the processing-canceled flag is set, and it
            ' runs before the summary and redraw.
            If ImpositionState.IsProcessingCanceled Then
                SettingsExporter.RecalculatePrintArea()
            End If

            Podsumuj_skladke_I()

            Przenumeruj()
            Rysuj_ctp(False)
        End Sub

        ''' <summary>
        ''' Copies the net width (column 3) and height (column 4) of the current table row into one
        ''' of two input pairs. The pair is chosen by comparing ActiveSourceTab with a looked-up
        ''' string. CDec throws on text that is not numeric, and assigning a value outside a
        ''' NumericUpDown's range throws ArgumentOutOfRangeException.
        ''' </summary>
        Private Sub LoadNettoFromSelectedRow(d As Object, e As System.EventArgs) Handles Ustaw_parametry_uzytka.Click
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                NUD_HNetto_i.Value = CDec(tabela.Item(3, tabela.CurrentCell.RowIndex).Value)
                NUD_VNetto_i.Value = CDec(tabela.Item(4, tabela.CurrentCell.RowIndex).Value)
            Else
                NUD_HNetto_m.Value = CDec(tabela.Item(3, tabela.CurrentCell.RowIndex).Value)
                NUD_VNetto_m.Value = CDec(tabela.Item(4, tabela.CurrentCell.RowIndex).Value)
            End If
            ' Renumbers after the sizes change, then gives focus back to the table so keyboard
            ' navigation goes on from the same row.
            Przenumeruj()
            tabela.Focus()
        End Sub

#Region "Generuj skladki czastkowe"
        ''' <summary>
        ''' Starts partial generation with a page offset of 0. IsSplitPages is raised for the length
        ''' of the call only. The file list's scroll position is saved first, so
        ''' DockGridAndRestoreScroll can bring it back afterwards.
        ''' </summary>
        Private Sub GenerateFirstPartialContribution(d As Object, e As System.EventArgs) Handles ImpozycjaCzastkowa0.Click
            ImpositionState.StartPageOffset = 0
            ImpositionState.IsSplitPages = True
            SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
            My.Forms.Form_PasekWykonaj.GenerujSkladkeCzastkowa(0)
            ' IsRotated is the flag the Escape key sets in OnMainFormKeyDown. If it is set once
            ' generation returns, the user is warned and the handler leaves early, so the scroll
            ' restore and cursor reset are skipped. IsRotated is not cleared here.
            If ImpositionState.IsRotated Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwanie_czastkowej, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "?"c, False)
                ImpositionState.IsSplitPages = False
                Exit Sub
            End If
            ImpositionState.IsSplitPages = False
            SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, 0)
            Cursor.Current = Cursors.Default
        End Sub

        ''' <summary>
        ''' Same sequence as the offset-0 handler, with a page offset of 1.
        ''' </summary>
        Private Sub GenerateSecondPartialContribution(d As Object, e As System.EventArgs) Handles ImpozycjaCzastkowa1.Click
            ImpositionState.StartPageOffset = 1
            ImpositionState.IsSplitPages = True
            SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
            My.Forms.Form_PasekWykonaj.GenerujSkladkeCzastkowa(1)
            If ImpositionState.IsRotated Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwanie_czastkowej, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "?"c, False)
                ImpositionState.IsSplitPages = False
                Exit Sub
            End If
            ImpositionState.IsSplitPages = False
            SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, 0)
            Cursor.Current = Cursors.Default
        End Sub

        ''' <summary>
        ''' Same sequence as the offset-0 handler, with a page offset of 2.
        ''' </summary>
        Private Sub GenerateThirdPartialContribution(d As Object, e As System.EventArgs) Handles ImpozycjaCzastkowa2.Click
            ImpositionState.StartPageOffset = 2
            ImpositionState.IsSplitPages = True
            SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
            My.Forms.Form_PasekWykonaj.GenerujSkladkeCzastkowa(2)
            If ImpositionState.IsRotated Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwanie_czastkowej, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "?"c, False)
                ImpositionState.IsSplitPages = False
                Exit Sub
            End If
            ImpositionState.IsSplitPages = False
            SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, 0)
            Cursor.Current = Cursors.Default
        End Sub
#End Region

        ''' <summary>
        ''' Ctrl+0, Ctrl+1 and Ctrl+2 start full sheet generation with the matching page offset. F2,
        ''' F3, F4, F9, Shift and Escape only raise flags. This handler never clears any of them.
        ''' </summary>
        Private Sub OnMainFormKeyDown(d As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            Cursor.Current = Cursors.Default
            ' In Visual Basic, = binds tighter than And, so this test reads as Control And
            ' (KeyCode = D0).
            If e.Control And e.KeyCode = Keys.D0 Then
                ImpositionState.StartPageOffset = 0
                ImpositionState.IsSplitPages = True
                My.Forms.Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(False)
                ' The default My.Forms instance is disposed after each run. The next access to
                ' My.Forms.Form_PasekWykonaj then creates a new instance.
                My.Forms.Form_PasekWykonaj.Dispose()
                Cursor.Current = Cursors.Default
            End If
            If e.Control And e.KeyCode = Keys.D1 Then
                ImpositionState.StartPageOffset = 1
                ImpositionState.IsSplitPages = True
                My.Forms.Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(False)
                My.Forms.Form_PasekWykonaj.Dispose()
                Cursor.Current = Cursors.Default
            End If
            If e.Control And e.KeyCode = Keys.D2 Then
                ImpositionState.StartPageOffset = 2
                ImpositionState.IsSplitPages = True
                My.Forms.Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(False)
                My.Forms.Form_PasekWykonaj.Dispose()
                Cursor.Current = Cursors.Default
            End If
            If e.KeyCode = Keys.F2 Then
                SheetData.refF2 = True
            End If
            If e.KeyCode = Keys.F3 Then
                SheetData.refF3 = True
            End If
            If e.KeyCode = Keys.F4 Then
                SheetData.refF4 = True
            End If

            If e.KeyCode = Keys.F9 Then
                SheetData.refF9 = True
            End If

            If e.KeyCode = Keys.ShiftKey Then
                SheetData.refShift = True
            End If

            If e.KeyCode = Keys.Escape Then
                ' Raising IsRotated is what the partial generation handlers check after
                ' GenerujSkladkeCzastkowa returns.
                ImpositionState.IsRotated = True
            End If
            ' The status text is rebuilt on every key press. The prefix depends on refShift, which
            ' stays True once Shift has been pressed, because nothing here resets it.
            If SheetData.refShift Then
                LabelX_Status.Text = StringTable.StringTable.LookupString(143668) + My.Settings.Version + StringTable.StringTable.LookupString(39978)
            Else
                LabelX_Status.Text = StringTable.StringTable.LookupString(143704) + My.Settings.Version + StringTable.StringTable.LookupString(39978)
            End If
            Cursor.Current = Cursors.Default
        End Sub

        ''' <summary>
        ''' Copies mark labels and cut-mark flags from sheet komplet_wzorcowy to every sheet, for
        ''' the first PlateColumnsCount by PlateRowCount cells. It does nothing unless multi-sheet use
        ''' is checked. The template sheet is also copied onto itself.
        ''' </summary>
        Sub Wyrownaj_ustawienia_na_arkuszach(komplet_wzorcowy As Integer)
            If ButtonX_UzytekWieloarkuszowy.Checked Then
                For arkusz = 1 To DGW_Arkusze.ColumnCount
                    For strona = 1 To ImpositionState.PlateRowCount
                        For kolor = 1 To ImpositionState.PlateColumnsCount
                            ' Both values 0 and 1 of the last index are copied, whatever
                            ' wybrana_strona is. kolor runs over PlateColumnsCount as the first
                            ' index, and strona over PlateRowCount as the second.
                            ImpositionState.MarkLabelGrid(kolor, strona, arkusz, 0) = ImpositionState.MarkLabelGrid(kolor, strona, komplet_wzorcowy, 0)
                            ImpositionState.MarkLabelGrid(kolor, strona, arkusz, 1) = ImpositionState.MarkLabelGrid(kolor, strona, komplet_wzorcowy, 1)
                            ImpositionState.CutMarkFlagGrid(kolor, strona, arkusz, 0) = ImpositionState.CutMarkFlagGrid(kolor, strona, komplet_wzorcowy, 0)
                            ImpositionState.CutMarkFlagGrid(kolor, strona, arkusz, 1) = ImpositionState.CutMarkFlagGrid(kolor, strona, komplet_wzorcowy, 1)
                        Next
                    Next
                Next
                ' The summary is refreshed only when copying took place. Callers that need it in
                ' every case call their own summary afterwards.
                Podsumuj_skladke_I()
            End If
        End Sub

#Region "Ustawienie Uzytek WZORCOWY / SKLADKA"

        ''' <summary>
        ''' Writes the LocalizedTextLG label into every selected cell of the active sheet, for the
        ''' current wybrana_strona. The corners are normalised the same way as in
        ''' ResetSelectedCells. Alignment, summary and redraw then run even when the selection is
        ''' invalid and nothing was written.
        ''' </summary>
        Private Sub FillSelectionWithLG(d As Object, e As System.EventArgs) Handles LewegoGórnego_Item.Click
            If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
                Dim kolumna_max, kolumna_min As Integer
                If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                    kolumna_max = wybrana_kolumna
                    kolumna_min = wybrana_kolumna_DOWN
                Else
                    kolumna_min = wybrana_kolumna
                    kolumna_max = wybrana_kolumna_DOWN
                End If
                Dim wiersz_max, wiersz_min As Integer
                If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                    wiersz_max = wybrany_wiersz
                    wiersz_min = wybrany_wiersz_DOWN
                Else
                    wiersz_min = wybrany_wiersz
                    wiersz_max = wybrany_wiersz_DOWN
                End If
                For i = kolumna_min To kolumna_max
                    For j = wiersz_min To wiersz_max
                        ImpositionState.MarkLabelGrid(i, j, ImpositionState.ActiveSheetIndex, wybrana_strona) = My.Resources.ResourceStrings.LocalizedTextLG
                    Next
                Next
            End If
            ' Copies the active sheet's labels and cut flags to every sheet. This happens only
            ' when multi-sheet use is checked, and the copy covers both values of the last index.
            Wyrownaj_ustawienia_na_arkuszach(ImpositionState.ActiveSheetIndex)
            Podsumuj_skladke_I_KreatorFalse()

            Rysuj_ctp(False)
        End Sub

        ''' <summary>
        ''' Same as FillSelectionWithLG, but it writes LocalizedTextCC into the selected cells.
        ''' </summary>
        Private Sub FillSelectionWithCC(d As Object, e As System.EventArgs) Handles Centralnie_Item.Click
            If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
                Dim kolumna_max, kolumna_min As Integer
                If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                    kolumna_max = wybrana_kolumna
                    kolumna_min = wybrana_kolumna_DOWN
                Else
                    kolumna_min = wybrana_kolumna
                    kolumna_max = wybrana_kolumna_DOWN
                End If
                Dim wiersz_max, wiersz_min As Integer
                If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                    wiersz_max = wybrany_wiersz
                    wiersz_min = wybrany_wiersz_DOWN
                Else
                    wiersz_min = wybrany_wiersz
                    wiersz_max = wybrany_wiersz_DOWN
                End If
                For i = kolumna_min To kolumna_max
                    For j = wiersz_min To wiersz_max
                        ImpositionState.MarkLabelGrid(i, j, ImpositionState.ActiveSheetIndex, wybrana_strona) = My.Resources.ResourceStrings.LocalizedTextCC
                    Next
                Next
            End If
            Wyrownaj_ustawienia_na_arkuszach(ImpositionState.ActiveSheetIndex)
            Podsumuj_skladke_I_KreatorFalse()

            Rysuj_ctp(False)
        End Sub

        ''' <summary>
        ''' Same as FillSelectionWithLG, but it writes LocalizedTextLD into the selected cells.
        ''' </summary>
        Private Sub FillSelectionWithLD(d As Object, e As System.EventArgs) Handles LewegoDolnego_Item.Click
            If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
                Dim kolumna_max, kolumna_min As Integer
                If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                    kolumna_max = wybrana_kolumna
                    kolumna_min = wybrana_kolumna_DOWN
                Else
                    kolumna_min = wybrana_kolumna
                    kolumna_max = wybrana_kolumna_DOWN
                End If
                Dim wiersz_max, wiersz_min As Integer
                If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                    wiersz_max = wybrany_wiersz
                    wiersz_min = wybrany_wiersz_DOWN
                Else
                    wiersz_min = wybrany_wiersz
                    wiersz_max = wybrany_wiersz_DOWN
                End If
                For i = kolumna_min To kolumna_max
                    For j = wiersz_min To wiersz_max
                        ImpositionState.MarkLabelGrid(i, j, ImpositionState.ActiveSheetIndex, wybrana_strona) = My.Resources.ResourceStrings.LocalizedTextLD
                    Next
                Next
            End If
            Wyrownaj_ustawienia_na_arkuszach(ImpositionState.ActiveSheetIndex)
            Podsumuj_skladke_I_KreatorFalse()

            Rysuj_ctp(False)
        End Sub

        ''' <summary>
        ''' Same as FillSelectionWithLG, but it writes LocalizedTextPG into the selected cells.
        ''' </summary>
        Private Sub FillSelectionWithPG(d As Object, e As System.EventArgs) Handles PrawegoGórnego_Item.Click
            If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
                Dim kolumna_max, kolumna_min As Integer
                If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                    kolumna_max = wybrana_kolumna
                    kolumna_min = wybrana_kolumna_DOWN
                Else
                    kolumna_min = wybrana_kolumna
                    kolumna_max = wybrana_kolumna_DOWN
                End If
                Dim wiersz_max, wiersz_min As Integer
                If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                    wiersz_max = wybrany_wiersz
                    wiersz_min = wybrany_wiersz_DOWN
                Else
                    wiersz_min = wybrany_wiersz
                    wiersz_max = wybrany_wiersz_DOWN
                End If
                For i = kolumna_min To kolumna_max
                    For j = wiersz_min To wiersz_max
                        ImpositionState.MarkLabelGrid(i, j, ImpositionState.ActiveSheetIndex, wybrana_strona) = My.Resources.ResourceStrings.LocalizedTextPG
                    Next
                Next
            End If
            Wyrownaj_ustawienia_na_arkuszach(ImpositionState.ActiveSheetIndex)
            Podsumuj_skladke_I_KreatorFalse()

            Rysuj_ctp(False)
        End Sub

        ''' <summary>
        ''' Same as FillSelectionWithLG, but it writes LocalizedTextPD into the selected cells.
        ''' </summary>
        Private Sub FillSelectionWithPD(d As Object, e As System.EventArgs) Handles PrawegoDolnego_Item.Click
            If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
                Dim kolumna_max, kolumna_min As Integer
                If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                    kolumna_max = wybrana_kolumna
                    kolumna_min = wybrana_kolumna_DOWN
                Else
                    kolumna_min = wybrana_kolumna
                    kolumna_max = wybrana_kolumna_DOWN
                End If
                Dim wiersz_max, wiersz_min As Integer
                If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                    wiersz_max = wybrany_wiersz
                    wiersz_min = wybrany_wiersz_DOWN
                Else
                    wiersz_min = wybrany_wiersz
                    wiersz_max = wybrany_wiersz_DOWN
                End If
                For i = kolumna_min To kolumna_max
                    For j = wiersz_min To wiersz_max
                        ImpositionState.MarkLabelGrid(i, j, ImpositionState.ActiveSheetIndex, wybrana_strona) = My.Resources.ResourceStrings.LocalizedTextPD
                    Next
                Next
            End If
            Wyrownaj_ustawienia_na_arkuszach(ImpositionState.ActiveSheetIndex)
            Podsumuj_skladke_I_KreatorFalse()

            Rysuj_ctp(False)
        End Sub


#End Region

#Region "Ustawienia ramek - Szerokosc Wysokosc"
        ''' <summary>
        ''' Finds the largest width (column 3) and the largest height (column 4) over all rows,
        ''' separately. The result can therefore mix two rows: rows (300,100) and (100,400) give 300
        ''' by 400, a size that fits every row.
        ''' </summary>
        Private Sub UpdateMaxNettoValues(d As Object, e As System.EventArgs) Handles Item_SzerokoscWysokosc.Click
            Dim Ukl_H_Netto As Single = 0
            Dim Ukl_V_Netto As Single = 0
            ' The comparisons on cell Value are late-bound against a Single. Because the maxima
            ' start at 0, negative or zero sizes never win.
            For Each ro As DataGridViewRow In tabela.Rows
                If tabela.Item(3, ro.Index).Value > Ukl_H_Netto Then
                    Ukl_H_Netto = tabela.Item(3, ro.Index).Value
                End If
            Next
            For Each ro As DataGridViewRow In tabela.Rows
                If tabela.Item(4, ro.Index).Value > Ukl_V_Netto Then
                    Ukl_V_Netto = tabela.Item(4, ro.Index).Value
                End If
            Next
            ' The inputs change only when both maxima are positive. An empty table, or one with no
            ' positive sizes, leaves them as they were, but renumbering and the menu refresh still
            ' run.
            If Ukl_H_Netto > 0 And Ukl_V_Netto > 0 Then
                If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                    NUD_HNetto_i.Value = Ukl_H_Netto
                    NUD_VNetto_i.Value = Ukl_V_Netto
                Else
                    NUD_HNetto_m.Value = Ukl_H_Netto
                    NUD_VNetto_m.Value = Ukl_V_Netto
                End If
            End If
            Przenumeruj()
            ZmienMenu_DGW_ListaPlikow()
        End Sub
#End Region

        ''' <summary>
        ''' Moves every selected row of tabela by d positions: a negative d moves rows up and a
        ''' positive d moves them down. blokada records which original indices were selected. Its
        ''' upper bound is RowCount, so it has RowCount + 1 entries.
        ''' </summary>
        Private Sub MoveSelectedRows(ByVal d As Integer)
            Dim i As Integer
            Dim numer As Integer = 0
            Cursor.Current = Cursors.WaitCursor
            Try
                If tabela.SelectedRows.Count > 0 Then
                    Dim blokada(tabela.RowCount) As Boolean
                    For Each row As DataGridViewRow In tabela.SelectedRows
                        blokada(row.Index) = True
                        numer = row.Index
                    Next
                    ' After this loop, numer holds the highest selected index. That index is the
                    ' one tested against the bottom edge.
                    For i = 0 To tabela.RowCount - 1
                        If blokada(i) Then
                            numer = i
                        Else
                            blokada(i) = False
                        End If
                    Next

                    ' Rows moved down must stay inside the table. For example, with 10 rows and
                    ' row 9 selected, d = 1 gives 10 >= 10, so nothing moves. A d of 0 passes this
                    ' test, but neither branch below runs.
                    If numer + d >= tabela.RowCount Then
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If

                    ' Moving up processes rows in ascending order, so a row displaced by an
                    ' earlier move is not yet visited. For example, selected rows 2 and 3 with d =
                    ' -1: row 2 goes to 1, then row 3 goes to 2. If any selected row would land
                    ' above index 0, the method stops at that point.
                    If d < 0 Then
                        For i = 0 To tabela.RowCount - 1
                            If blokada(i) Then
                                If i + d < 0 Then
                                    Cursor.Current = Cursors.Default
                                    Exit Sub
                                End If
                                Dim row As DataGridViewRow = tabela.Rows(i)
                                tabela.Rows().Remove(row)
                                tabela.Rows().Insert(i + d, row)
                                tabela.CurrentCell = tabela.Item(1, i + d)
                            End If
                        Next
                        ' Setting CurrentCell changes the grid selection. The moved rows are
                        ' therefore reselected afterwards, at their original index plus d, using
                        ' the saved flags.
                        For i = 0 To tabela.RowCount - 1
                            If blokada(i) Then
                                tabela.Rows(i + d).Selected = True
                            End If
                        Next
                    End If

                    ' Moving down processes rows from the bottom, so lower rows vacate their
                    ' places before the rows above them move in. For example, rows 2 and 3 with d
                    ' = 1: row 3 goes to 4, then row 2 goes to 3.
                    If d > 0 Then
                        For i = tabela.RowCount - 1 To 0 Step -1
                            If blokada(i) Then
                                Dim row As DataGridViewRow = tabela.Rows(i)
                                tabela.Rows().Remove(row)
                                tabela.Rows().Insert(i + d, row)
                                tabela.CurrentCell = tabela.Item(1, i + d)
                            End If
                        Next
                        For i = 0 To tabela.RowCount - 1
                            If blokada(i) Then
                                tabela.Rows(i + d).Selected = True
                            End If
                        Next
                    End If

                End If
            Catch ex As Exception
                Cursor.Current = Cursors.Default
            End Try
            Cursor.Current = Cursors.Default
        End Sub

    End Class
End Namespace
