' Copy, cut and paste for the main file grid `tabela` live here, along with the handlers that turn
' the net-size spinners into layout state and a few menu commands. Shared state sits in
' `ImpositionState` (guide offsets, grids, orientation texts) and `SettingsExporter` (`IsLoading`,
' `IsPreviewMode`, `ActiveSourceTab`). After data changes, the same chain runs in order:
' recalculation picked by `ActiveSourceTab` ("Stary" calls `Podsumuj_skladke_I`, "Mieszany" calls
' `Zmien_skladke_M`), then `MarkUsedFiles`, `Przenumeruj` and the menu refresh. The size handlers
' do nothing while `IsLoading` is set, and they end with a print-area recalculation and a redraw
' through `Rysuj_ctp(False)`.
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Widoczność i zachowania kolumn w gridzie"

    ''' <summary>
    ''' Copies the selected rows to the clipboard as the grid's own clipboard content, including the
    ''' columns that are normally hidden.
    ''' </summary>
    Private Sub Item_Kopiuj_Click(sender As Object, e As EventArgs) Handles Item_Kopiuj.Click
        ' `GetClipboardContent` only includes visible columns, so columns 5 through
        ' `ColumnCount`-2 are shown briefly. With 10 columns, columns 5 to 8 are shown, while 0 to
        ' 4 and 9 keep their current visibility.
        For i As Integer = 5 To tabela.ColumnCount - 2
            tabela.Columns(i).Visible = True

        Next


        'Kopiujemy dane z zaznaczonych wierszy tabeli do schowka
        If tabela.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                '' Add the selection to the clipboard.
                Dim dgvr As DataGridViewRow
                ' When whole rows are selected, every cell in each of those rows is selected too,
                ' so the copied block holds every column.
                For Each dgvr In tabela.SelectedRows
                    For i As Integer = 0 To tabela.ColumnCount - 1
                        tabela.Item(i, dgvr.Index).Selected = True
                    Next

                Next
                Clipboard.SetDataObject(tabela.GetClipboardContent())
            Catch exc As Runtime.InteropServices.ExternalException
                ' `ExternalException` means the clipboard could not be opened. The user gets a
                ' warning, and the columns are still hidden again below.
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtSchowek_niedostepny, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try

        End If
        ' Hides the same column range again, whether or not the copy succeeded.
        For i As Integer = 5 To tabela.ColumnCount - 2
            tabela.Columns(i).Visible = False

        Next
        'Zaznaczamy fokusem tabele, bo inaczej nie możemy się do niej dostac przez ctrl+c
        tabela.Focus()

    End Sub


    ''' <summary>
    ''' Only pastes when the grid has rows, because the paste position comes from a selected cell.
    ''' </summary>
    Private Sub Item_Wklej_Click(sender As Object, e As EventArgs) Handles Item_Wklej.Click
        If tabela.Rows.Count > 0 Then

            Pastefromclipboardtodatagridview(tabela)

        End If

    End Sub
    ''' <summary>
    ''' Writes tab-separated clipboard text into the grid, starting at the top-left selected cell.
    ''' It adds rows as needed and then runs the shared recalculation chain.
    ''' </summary>
    Sub Pastefromclipboardtodatagridview(dgv As DataGridView)
        ' Any exception ends the paste without a message and skips the recalculation. Examples are
        ' no text on the clipboard (`GetData` returns Nothing and `Split` fails) or no selected
        ' cell. Rows already written stay changed.
        Try
            ' Splitting on CR and LF separately, with empty entries removed, means "a<TAB>b CRLF c
            ' CRLF" yields two lines. Blank lines in the copied text are also dropped.
            Dim rowSplitter As Char() = {ControlChars.Cr, ControlChars.Lf}
            Dim columnSplitter As Char() = {ControlChars.Tab}
            'get the text from clipboard
            Dim Data_z_Schowka As IDataObject = Clipboard.GetDataObject
            'split it into lines
            Dim rawclipboardRows As String() = CType(Data_z_Schowka.GetData(DataFormats.Text), String).Split(rowSplitter, StringSplitOptions.RemoveEmptyEntries)
            'get the row and column of selected cell in grid
            Dim r As Integer = dgv.SelectedCells(0).RowIndex
            ' The top-left selected cell is the anchor, so pasted values fill rows r onward
            ' and columns c onward.
            Dim c As Integer = dgv.SelectedCells(0).ColumnIndex
            ' Example: with cells (row 4, column 3) and (row 2, column 5) selected, the anchor is
            ' row 2, column 3.
            For Each zaznaczona As DataGridViewCell In dgv.SelectedCells
                r = Math.Min(r, zaznaczona.RowIndex)
                c = Math.Min(c, zaznaczona.ColumnIndex)
            Next
            ' add rows into grid to fit clipboard lines
            If dgv.Rows.Count < (r + rawclipboardRows.Length) Then
                ' Example: with 10 rows, an anchor at row 8 and 4 clipboard lines, 2 rows are
                ' added so that rows 8 to 11 exist.
                dgv.Rows.Add(r + rawclipboardRows.Length - dgv.Rows.Count)
            End If
            ' loop through the lines, split them into cells and place the values in the corresponding cell.
            For rowmenu As Integer = 0 To rawclipboardRows.Length - 1
                'split row into cell values
                Dim rawclipboardRowFields As String() = rawclipboardRows(rowmenu).Split(columnSplitter)
                'loop throuw the cell values
                For i As Integer = 0 To rawclipboardRowFields.Length - 1
                    'check that there is a corresponding cell to place the value
                    If dgv.ColumnCount - 1 >= c + i Then
                        ' Fields past the last column are dropped. Values are stored as strings,
                        ' exactly as they were split.
                        dgv.Rows(r + rowmenu).Cells(c + i).Value = rawclipboardRowFields(i)
                    End If
                Next
            Next

            ' The summary only runs for the "Stary" and "Mieszany" tabs. Other tabs skip both
            ' recalculations.
            If SettingsExporter.ActiveSourceTab = "Stary" Then
                Podsumuj_skladke_I()
            End If

            If SettingsExporter.ActiveSourceTab = "Mieszany" Then
                Zmien_skladke_M()
            End If

            ' Runs after the grid contents change, so it sees the pasted file list.
            SettingsExporter.MarkUsedFiles()

            'przelicza numerację tabeli
            Przenumeruj()

            ' Refreshes the file-list menu after renumbering, so it reflects the final row order.
            ZmienMenu_DGW_ListaPlikow()

            tabela.Focus()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Cut works like copy, then removes the selected rows, but only if they reached the clipboard.
    ''' </summary>
    Private Sub Item_Wytnij_Click(sender As Object, e As EventArgs) Handles Item_Wytnij.Click
        Dim j As Integer
        Dim skopiowano As Boolean = False

        For j = 5 To tabela.ColumnCount - 2
            tabela.Columns(j).Visible = True

        Next


        'Kopiujemy dane z zaznaczonych wierszy tabeli do schowka
        If tabela.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                '' Add the selection to the clipboard.
                Dim dgvr As DataGridViewRow
                For Each dgvr In tabela.SelectedRows
                    For j = 0 To tabela.ColumnCount - 1
                        tabela.Item(j, dgvr.Index).Selected = True
                    Next

                Next
                Clipboard.SetDataObject(tabela.GetClipboardContent())
                ' This flag is set only after `SetDataObject` returns, so a clipboard failure
                ' leaves every row in place.
                skopiowano = True
            Catch exc As Runtime.InteropServices.ExternalException
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtSchowek_niedostepny, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try

        End If
        For j = 5 To tabela.ColumnCount - 2
            tabela.Columns(j).Visible = False

        Next

        If skopiowano Then
            ' Removes the rows that were just copied, using each row's current index.
            For Each dgvr As DataGridViewRow In tabela.SelectedRows

                tabela.Rows.RemoveAt(dgvr.Index)

            Next
        End If


        ' The recalculation chain runs even when nothing was cut, keeping totals and numbering
        ' consistent with the grid.
        If SettingsExporter.ActiveSourceTab = "Stary" Then
            Podsumuj_skladke_I()
        End If
        If SettingsExporter.ActiveSourceTab = "Mieszany" Then
            Zmien_skladke_M()
        End If

        SettingsExporter.MarkUsedFiles()

        Przenumeruj()

        ZmienMenu_DGW_ListaPlikow()


        'Zaznaczamy fokusem tabele, bo inaczej nie możemy się do niej dostac przez ctrl+c
        tabela.Focus()

    End Sub

#End Region

#Region "Ramki"

    Private Sub NUD_HNetto_i_Click(sender As Object, e As EventArgs) Handles NUD_HNetto_m.Click, NUD_VNetto_m.Click, NUD_UzytkiWiersze.Click, NUD_UzytkiKolumny.Click

    End Sub

    Private Sub NUD_VNetto_i_Click(sender As Object, e As EventArgs) Handles NUD_VNetto_i.Click, NUD_HNetto_i.Click


    End Sub

    ''' <summary>
    ''' Recomputes the orientation text of the cell for the "_i" mode and pushes the net sizes into
    ''' every unlocked column and row entry. Rotations and alignments are recalculated only when the
    ''' orientation flips.
    ''' </summary>
    Public Sub AktualizujRozmiaryUzytka_I()
        Dim Formatuzytka As String
        Formatuzytka = ImpositionState.DefaultCellText

        ' The orientation is judged from `GuideOffsetC` and `GuideOffsetD` as the caller already
        ' stored them, before the preview swap below. Examples: 210 × 297 gives "Pionowy", 297 ×
        ' 210 gives "Poziomy", and equal values give "Pionowy".
        If ImpositionState.GuideOffsetC <= ImpositionState.GuideOffsetD Then
            ImpositionState.DefaultCellText = "Pionowy"

        End If
        If ImpositionState.GuideOffsetC > ImpositionState.GuideOffsetD Then
            ImpositionState.DefaultCellText = "Poziomy"

        End If


        If SettingsExporter.IsPreviewMode = False Then
            ImpositionState.GuideOffsetC = NUD_HNetto_i.Value
            ImpositionState.GuideOffsetD = NUD_VNetto_i.Value
        End If
        ' In preview mode the horizontal spinner feeds D and the vertical feeds C, which is the
        ' reverse of the normal mapping.
        If SettingsExporter.IsPreviewMode = True Then
            ImpositionState.GuideOffsetC = NUD_VNetto_i.Value
            ImpositionState.GuideOffsetD = NUD_HNetto_i.Value
        End If

        ' Both entries (0 and 1) of each plate column get the new C value, unless
        ' `ColumnLockedGrid` marks that entry as locked. Locked entries keep their own size.
        For i = 1 To ImpositionState.PlateColumnsCount
            If ImpositionState.ColumnLockedGrid(i, 1) = False Then ImpositionState.ScaleGrid(i, 1) = ImpositionState.GuideOffsetC
            If ImpositionState.ColumnLockedGrid(i, 0) = False Then ImpositionState.ScaleGrid(i, 0) = ImpositionState.GuideOffsetC

        Next

        ' Same rule for rows: unlocked `OffsetGrid` entries take D, and locked ones keep their
        ' value.
        For i = 1 To ImpositionState.PlateRowCount
            If ImpositionState.CellLockedGrid(i, 1) = False Then ImpositionState.OffsetGrid(i, 1) = ImpositionState.GuideOffsetD
            If ImpositionState.CellLockedGrid(i, 0) = False Then ImpositionState.OffsetGrid(i, 0) = ImpositionState.GuideOffsetD

        Next

        ' Comparing with the text saved at the start limits the costly rotation, alignment and
        ' summary work to actual orientation changes.
        If Formatuzytka <> ImpositionState.DefaultCellText Then

            Oblicz_Obroty_i_Wyrownania_Na_Wzorze()

            Oblicz_Obroty_i_wyrownania()
            Podsumuj_skladke_I_KreatorFalse()
        End If

    End Sub

    ''' <summary>
    ''' Stores both "_i" spinner values, updates the cell sizes, then recalculates the print area,
    ''' redraws and renumbers.
    ''' </summary>
    Public Sub NUD_HNetto_i_ValueChanged(sender As Object, e As EventArgs) Handles NUD_HNetto_i.ValueChanged

        Try
            ' While settings are loading, spinner changes are ignored, so loading values does not
            ' trigger a recalculation for each control.
            If SettingsExporter.IsLoading = False Then
                ImpositionState.GuideOffsetC = NUD_HNetto_i.Value
                ImpositionState.GuideOffsetD = NUD_VNetto_i.Value
                AktualizujRozmiaryUzytka_I()

                Cursor.Current = Cursors.WaitCursor
                SettingsExporter.RecalculatePrintArea()
                Rysuj_ctp(False)

                Przenumeruj()

            End If


        Catch ex As Exception

        Finally
            ' Restores the default cursor even when a step throws. Exceptions are swallowed here.
            Cursor.Current = Cursors.Default
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handles the horizontal net size in the "_m" mode. `GuideOffsetE` is compared with the stored
    ''' `GuideOffsetF` to set the orientation label and text.
    ''' </summary>
    Public Sub NUD_HNetto_m_ValueChanged(sender As Object, e As EventArgs) Handles NUD_HNetto_m.ValueChanged
        Try

            If SettingsExporter.IsLoading = False Then

                Dim predkopiarozmiaru As String
                predkopiarozmiaru = ImpositionState.BlankCellText

                ' Only E changes here. F keeps whatever the vertical spinner last stored.
                ImpositionState.GuideOffsetE = NUD_HNetto_m.Value

                'Sprawdzamy, czy wstawiony format jest poziomy czy pionowy
                If ImpositionState.GuideOffsetE > ImpositionState.GuideOffsetF Then
                    ' E greater than F means horizontal, otherwise vertical. For example, E=297
                    ' and F=210 gives "Poziomy", while equal values give "Pionowy".
                    RibbonBar_Uzytek_m.Text = My.Resources.ResourceStrings.txt_Uzytek_poziomy
                    ImpositionState.BlankCellText = "Poziomy"
                Else
                    RibbonBar_Uzytek_m.Text = My.Resources.ResourceStrings.txt_Uzytek_pionowy
                    ImpositionState.BlankCellText = "Pionowy"
                End If

                If SettingsExporter.IsLoading = False Then
                    ' The schema list is refilled only when the orientation text actually changed
                    ' and `IsWatermarkEnabled` is set.
                    If predkopiarozmiaru <> ImpositionState.BlankCellText Then
                        If ImpositionState.IsWatermarkEnabled = True Then
                            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
                        End If

                    End If

                    ' The print area is recalculated before the redraw, so `Rysuj_ctp` works from
                    ' the new sizes.
                    SettingsExporter.RecalculatePrintArea()

                    Rysuj_ctp(False)

                    If SettingsExporter.IsLoading = False Then
                        Przenumeruj()
                    End If

                    Cursor.Current = Cursors.Default

                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Mirror of the horizontal "_m" handler: it stores the spinner value in F and applies the same
    ''' orientation and refresh rules.
    ''' </summary>
    Public Sub NUD_VNetto_m_ValueChanged(sender As Object, e As EventArgs) Handles NUD_VNetto_m.ValueChanged
        Try

            If SettingsExporter.IsLoading = False Then


                Dim predkopiarozmiaru As String
                predkopiarozmiaru = ImpositionState.BlankCellText

                ImpositionState.GuideOffsetF = NUD_VNetto_m.Value


                'Sprawdzamy, czy wstawiony format jest poziomy czy pionowy
                If ImpositionState.GuideOffsetE > ImpositionState.GuideOffsetF Then
                    RibbonBar_Uzytek_m.Text = My.Resources.ResourceStrings.txt_Uzytek_poziomy
                    ImpositionState.BlankCellText = "Poziomy"
                Else
                    RibbonBar_Uzytek_m.Text = My.Resources.ResourceStrings.txt_Uzytek_pionowy
                    ImpositionState.BlankCellText = "Pionowy"
                End If

                If SettingsExporter.IsLoading = False Then
                    If predkopiarozmiaru <> ImpositionState.BlankCellText Then
                        If ImpositionState.IsWatermarkEnabled = True Then

                            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)

                        End If
                    End If

                    SettingsExporter.RecalculatePrintArea()
                    Rysuj_ctp(False)
                    If SettingsExporter.IsLoading = False Then
                        Przenumeruj()
                    End If

                    Cursor.Current = Cursors.Default
                End If

            End If

        Catch ex As Exception

        Finally
            ' Resets the cursor whether or not an exception occurred. Exceptions are swallowed.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Bound to the vertical "_i" spinner. It does the same work as the horizontal "_i" handler,
    ''' because both spinners are read again each time.
    ''' </summary>
    Public Sub NUD_VNetto_ValueChanged(sender As Object, e As EventArgs) Handles NUD_VNetto_i.ValueChanged
        Try


            If SettingsExporter.IsLoading = False Then


                ImpositionState.GuideOffsetC = NUD_HNetto_i.Value
                ImpositionState.GuideOffsetD = NUD_VNetto_i.Value
                AktualizujRozmiaryUzytka_I()


                Cursor.Current = Cursors.WaitCursor
                SettingsExporter.RecalculatePrintArea()

                Rysuj_ctp(False)

                Przenumeruj()

            End If


        Catch ex As Exception

        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub


#End Region

#Region "Cały Kod"


    ''' <summary>
    ''' Opens the correction dialog modally. Only OK applies changes: double-sided output is
    ''' switched on and the summary for the active tab is rebuilt.
    ''' </summary>
    Private Sub ButtonItem_Koryguj_Click(sender As Object, e As EventArgs) Handles KorygujToolStripMenuItem.Click

        If My.Forms.Form_Koryguj.ShowDialog() = DialogResult.OK Then
            ImpositionState.IsDoubleSidedOutput = True

            If SettingsExporter.ActiveSourceTab = "Stary" Then
                Podsumuj_skladke_I()

            End If
            If SettingsExporter.ActiveSourceTab = "Mieszany" Then
                Zmien_skladke_M()

            End If

            Przenumeruj()

        End If
    End Sub


    Private Sub ButtonItem_Zamknij_program_Click(sender As Object, e As EventArgs) Handles ButtonItem_ZamknijProgram2.Click
        Me.Close()
    End Sub


#End Region


    ''' <summary>
    ''' Loads PDF files through `SettingsExporter`, enables the ribbon and updates the grid tooltip
    ''' with the selected-row count.
    ''' </summary>
    Private Sub ButtonItem_WczytajPDF_Click(sender As Object, e As EventArgs) Handles Button_WczytajPDF.Click, Button_WczytajPDF3.Click

        ' Clears the "apply to all" switch on the bitmap conversion form before the files are
        ' opened.
        My.Forms.Form_KonwersjaBitmap.SB_ZastosujDlaWszystkich.Value = False

        SettingsExporter.OpenPdfFiles()
        RibbonControl1.Enabled = True

        Refresh()

        ' The tooltip text is a looked-up string followed by the number of selected rows, for
        ' example the lookup text plus "3".
        GetToolTip().SetToolTip(tabela, StringTable.StringTable.LookupString(143740) + CStr(tabela.SelectedRows.Count))

        SettingsExporter.IsRightToLeft = False
    End Sub


End Class


End Namespace
