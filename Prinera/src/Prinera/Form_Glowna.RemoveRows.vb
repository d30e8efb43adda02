' Removes rows from the "Interior" or "Menu" file-list grid, choosing by
' SettingsExporter.ActiveSourceTab, and updates the form around each change. Both removal handlers
' follow one sequence: swap the grid for a progress bar and disable the ribbon, save the first
' visible row index, remove rows, restore the grid's docking and scroll, call
' Aktualizuj_po_zmianie_TSDI(True), then swap the grid back. The selection handler refreshes a
' name label, the grid menu and a tooltip from the current row's column 6. Mouse-move handlers
' give the grid under the pointer keyboard focus.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm


#Region "Metody używane do obsługi DataGridow"
    ''' <summary>
    ''' Przenumerowuje numery boków
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Przenumeruj()
        ' Sends the call to the renumbering routine of the active tab; any tab value other than
        ' "Interior" or "Menu" renumbers nothing.
        If SettingsExporter.ActiveSourceTab = "Interior" Then PrzenumerujI()
        If SettingsExporter.ActiveSourceTab = "Menu" Then PrzenumerujM()
    End Sub

    Private Sub RemoveSelectedRows(ByVal sender As Object, ByVal e As System.EventArgs) Handles Item_UsunWiersz.Click
        Me.Cursor = Cursors.WaitCursor
        ' The ribbon stays disabled until the grid is restored at the end of the handler, so no
        ' ribbon command can run on a half-changed list.
        RibbonControl1.Enabled = False

        If SettingsExporter.ActiveSourceTab = "Interior" Then
            ' The maximum equals the selected row count, and the loop below adds 1 per removed
            ' row, so the bar ends exactly full.
            CP_PagePDF_i.Maximum = DGW_ListaPlikowI.SelectedRows.Count
            CP_PagePDF_i.Value = 0
            CP_PagePDF_i.Visible = True
            DGW_ListaPlikowI.Visible = False
            ' The two table-layout rows swap heights, 0 and 100, to hide the grid and give its
            ' space to the progress bar; the final block swaps them back.
            TLP_OpenPDF_i.RowStyles(0).Height = 0
            TLP_OpenPDF_i.RowStyles(1).Height = 100
        End If
        If SettingsExporter.ActiveSourceTab = "Menu" Then
            CP_PagePDF_m.Maximum = DGW_ListaPlikowM.SelectedRows.Count
            CP_PagePDF_m.Value = 0
            CP_PagePDF_m.Visible = True
            DGW_ListaPlikowM.Visible = False
            TLP_OpenPDF_m.RowStyles(0).Height = 0
            TLP_OpenPDF_m.RowStyles(1).Height = 100
        End If

        ' Pamiętam pierwszy widoczny wiersz
        If SettingsExporter.ActiveSourceTab = "Interior" Then
            ' This index is stored before any removal, so the restore call after the loop can
            ' scroll back near where the user was.
            SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
        Else
            SettingsExporter.SavedScrollIndex = DGW_ListaPlikowM.FirstDisplayedScrollingRowIndex
        End If

        'usuwam zaznaczone
        For Each row As DataGridViewRow In tabela.SelectedRows
            If SettingsExporter.ActiveSourceTab = "Interior" Then CP_PagePDF_i.Value = CP_PagePDF_i.Value + 1
            If SettingsExporter.ActiveSourceTab = "Menu" Then CP_PagePDF_m.Value = CP_PagePDF_m.Value + 1
            ' Removal goes by the row's current Index.
            tabela.Rows.RemoveAt(row.Index)
        Next

        If SettingsExporter.ActiveSourceTab = "Interior" Then
            SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, 0)
        Else
            SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowM, 0)
        End If
        ' Runs only after the grid is docked and scrolled again, so the update sees the list with
        ' its rows already removed.
        Aktualizuj_po_zmianie_TSDI(True)

        If SettingsExporter.ActiveSourceTab = "Interior" Then
            CP_FilePDF_i.Value = 0
            CP_PagePDF_i.Value = 0
            CP_FilePDF_i.Visible = False
            CP_PagePDF_i.Visible = False
            DGW_ListaPlikowI.Visible = True
            TLP_OpenPDF_i.RowStyles(0).Height = 100
            TLP_OpenPDF_i.RowStyles(1).Height = 0
        End If
        If SettingsExporter.ActiveSourceTab = "Menu" Then
            CP_FilePDF_m.Value = 0
            CP_PagePDF_m.Value = 0
            CP_FilePDF_m.Visible = False
            CP_PagePDF_m.Visible = False
            DGW_ListaPlikowM.Visible = True
            TLP_OpenPDF_m.RowStyles(0).Height = 100
            TLP_OpenPDF_m.RowStyles(1).Height = 0
        End If
        RibbonControl1.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub FocusListI(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DGW_ListaPlikowI.MouseMove
        DGW_ListaPlikowI.Focus()
    End Sub

    Private Sub FocusListM(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DGW_ListaPlikowM.MouseMove
        DGW_ListaPlikowM.Focus()
    End Sub

    ''' <summary>
    ''' Obsluga klikniecia na wiersz tabeli
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectionChanged(ByVal sender As Object,
                  ByVal e As System.EventArgs) _
                  Handles DGW_ListaPlikowI.SelectionChanged, DGW_ListaPlikowM.SelectionChanged
        ' Updates happen only while the watermark option is on and no loading is in progress, so
        ' loading does not refresh the label, menu or tooltip.
        If ImpositionState.IsWatermarkEnabled And Not SettingsExporter.IsLoading Then
            If tabela.SelectedRows.Count = 1 Then

                ' Column 6 of the current row holds the value shown in Label_nazwa; it is set only
                ' when exactly one row is selected.
                Label_nazwa.Text = tabela.Item(6, tabela.CurrentRow.Index).Value

            End If
            ZmienMenu_DGW_ListaPlikow()

            ' The tooltip text is the resource string followed by the number of selected rows, for
            ' example the string then "3".
            GetToolTip().SetToolTip(tabela, My.Resources.Resources.ResourceManager.GetString("Wybranie_Porzedniego_Bialka") & tabela.SelectedRows.Count)
        End If
    End Sub

    ''' <summary>
    ''' Obsługa pozycji menu Usun strone z pliku
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RemoveMatchingRows(ByVal sender As Object, ByVal e As System.EventArgs) Handles Item_UsunStronyZPlikiem.Click

        Me.Cursor = Cursors.WaitCursor
        RibbonControl1.Enabled = False

        If SettingsExporter.ActiveSourceTab = "Interior" Then
            ' Here the maximum is the full row count, not the selection, because the loop below
            ' visits each original row once.
            CP_PagePDF_i.Maximum = DGW_ListaPlikowI.Rows.Count
            CP_PagePDF_i.Value = 0

            CP_PagePDF_i.Visible = True
            DGW_ListaPlikowI.Visible = False

            TLP_OpenPDF_i.RowStyles(0).Height = 0
            TLP_OpenPDF_i.RowStyles(1).Height = 100
        End If
        If SettingsExporter.ActiveSourceTab = "Menu" Then
            CP_PagePDF_m.Maximum = DGW_ListaPlikowM.Rows.Count
            CP_PagePDF_m.Value = 0

            CP_PagePDF_m.Visible = True
            DGW_ListaPlikowM.Visible = False

            TLP_OpenPDF_m.RowStyles(0).Height = 0
            TLP_OpenPDF_m.RowStyles(1).Height = 100
        End If

        ' Pamiętam pierwszy widoczny wiersz
        If SettingsExporter.ActiveSourceTab = "Interior" Then
            SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
        Else
            SettingsExporter.SavedScrollIndex = DGW_ListaPlikowM.FirstDisplayedScrollingRowIndex
        End If


        Dim i As Integer = 0

        ' Every row whose column 6 equals this value from the current row is removed, not only the
        ' selected ones.
        Dim Nazwa As String = tabela.Item(6, tabela.CurrentRow.Index).Value
        'usuwam zaznaczone ze wszystkich stron
        While (i <= tabela.Rows.Count - 1)

            If SettingsExporter.ActiveSourceTab = "Interior" Then CP_PagePDF_i.Value = CP_PagePDF_i.Value + 1
            If SettingsExporter.ActiveSourceTab = "Menu" Then CP_PagePDF_m.Value = CP_PagePDF_m.Value + 1

            ' Each pass either removes a row or moves past it, so the pass count equals the
            ' starting row count and the progress bar reaches its maximum exactly.
            If (tabela.Item(6, i).Value = Nazwa) Then
                tabela.Rows.RemoveAt(i)
                ' Stepping back cancels the increment below, so the row that shifted into index i
                ' is checked next. With names A, B, A and Nazwa = A: remove at 0, then B stays at
                ' 0, step to 1, remove A, stop with one row.
                i = i - 1
            End If

            i = i + 1
        End While


        If SettingsExporter.ActiveSourceTab = "Interior" Then
            SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, 0)
        Else
            SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowM, 0)
        End If
        ' Called once after all matching rows are gone, not once per removal.
        Aktualizuj_po_zmianie_TSDI(True)

        If SettingsExporter.ActiveSourceTab = "Interior" Then
            CP_FilePDF_i.Value = 0
            CP_PagePDF_i.Value = 0

            CP_FilePDF_i.Visible = False
            CP_PagePDF_i.Visible = False
            DGW_ListaPlikowI.Visible = True

            TLP_OpenPDF_i.RowStyles(0).Height = 100
            TLP_OpenPDF_i.RowStyles(1).Height = 0
        End If
        If SettingsExporter.ActiveSourceTab = "Menu" Then
            CP_FilePDF_m.Value = 0
            CP_PagePDF_m.Value = 0

            CP_FilePDF_m.Visible = False
            CP_PagePDF_m.Visible = False
            DGW_ListaPlikowM.Visible = True

            TLP_OpenPDF_m.RowStyles(0).Height = 100
            TLP_OpenPDF_m.RowStyles(1).Height = 0
        End If
        RibbonControl1.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

#End Region


End Class
End Namespace
