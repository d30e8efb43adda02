' Keeps the page-table context menu and the margin bleed controls in step with the grids, and
' duplicates selected page rows as blank rows. Menu texts and enabled states are rebuilt each time
' the menu pops up, from the current row of the input grid or the material grid, chosen by the
' shared ActiveSourceTab value ("IM" or "IMP"). Both duplicate handlers run the same sequence:
' lock the ribbon, swap the grid for a progress bar, save the scroll position, insert rows into
' tabela, restore the grid and scroll, refresh through Aktualizuj_po_zmianie_TSDI, then swap the
' layout back. The shared IsDoubleSidedOutput flag is cleared when either grid loses its last row,
' and IsLoading suppresses side effects while settings are being applied.
Imports System.IO
Imports DevComponents.DotNetBar.Controls

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm



    ''' <summary>
    ''' Rebuilds the menu items every time the popup opens, so the texts always describe the row
    ''' that is current at that moment.
    ''' </summary>
    Private Sub UpdateItemsOnPopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles MenuPK_TabelaStron.PopupOpen
        ' With an empty table the whole menu is disabled and the replace text keeps only a bare
        ' "#" marker; exiting here also skips every CurrentRow read below, since no row can be
        ' current.
        If tabela.RowCount = 0 Then
            MenuPK_TabelaStron.Enabled = False
            Item_ZamienPlik.Text = My.Resources.ResourceStrings.txtZamien_wszystkie_wiersze_z_plikiem & "#"
            Exit Sub
        End If
        MenuPK_TabelaStron.Enabled = True

        ' "IM" reads from DGW_ListaPlikowI; the copy item is shown only while the MULTI ribbon tab
        ' is visible.
        If SettingsExport.SettingsExporter.ActiveSourceTab = "IM" Then
            Item_SkopiujZaznaczoneDoTabeli.Text = My.Resources.ResourceStrings.SkopiujZaznaczoneDoKsiazek
            Item_SkopiujZaznaczoneDoTabeli.Visible = RibbonTabItem_MULTI.Visible

            ' Outside single-gripper mode the usable-area items are shown and find-page depends on
            ' column 9 of the current row.
            If App.Geometry.ImpositionState.IsGripperSingleMode = False Then
                If App.Geometry.ImpositionState.IsDoubleSidedOutput = True Then
                    ' Column 6 holds a file path, and only its file name goes into the text
                    ' between "#" markers, so "C:\jobs\a.pdf" yields "...#a.pdf#". When output is
                    ' not double-sided, this text and the replace text keep whatever they held
                    ' before.
                    Item_UsunStronyZPlikiem.Text = My.Resources.ResourceStrings.txtUsun_wszystkie_wiersze_z_plikiem & "#" & Path.GetFileName(CStr(DGW_ListaPlikowI.Rows.Item(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value)) & "#"
                    If DGW_ListaPlikowI.Rows.Item(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value <> "" Then
                        Item_ZamienPlik.Text = My.Resources.ResourceStrings.txtZamien_wszystkie_wiersze_z_plikiem & "#" & Path.GetFileName(CStr(DGW_ListaPlikowI.Rows.Item(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value)) & "# " & My.Resources.ResourceStrings.txtZamien_na
                    End If
                    ' An empty column 6, as in the blank rows the duplicate handlers insert, makes
                    ' the replace text name the upper-cased vacancy string instead of a file.
                    If DGW_ListaPlikowI.Rows.Item(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value = "" Then
                        Item_ZamienPlik.Text = My.Resources.ResourceStrings.txtZamien_wszystkie_wiersze_z_plikiem & " " & My.Resources.ResourceStrings.txtwakat.ToUpper & " " & My.Resources.ResourceStrings.txtZamien_na
                    End If
                End If

                Ustaw_parametry_uzytka.Visible = True
                Item_SzerokoscWysokosc.Visible = True
                Item_AutoWypelnianiePelne.Visible = True

                ' A "-" in column 9 disables find-page; any other value enables it.
                If DGW_ListaPlikowI.Rows.Item(DGW_ListaPlikowI.CurrentRow.Index).Cells(9).Value = "-" Then
                    Item_ZnajdzStrone.Enabled = False
                Else
                    Item_ZnajdzStrone.Enabled = True
                End If
                ' The row number shown is 1-based: current index 4 is displayed as "5".
                Item_ZnajdzStrone.Text = My.Resources.ResourceStrings.txtZnajdzStroneNaArkuszu & " " & CStr(DGW_ListaPlikowI.CurrentRow.Index + 1)

                ' The template button appears only when the first cell of DGW_Arkusze contains "_"
                ' (InStr returns 0 when absent) and the input grid has rows; VB's And evaluates
                ' both sides.
                If InStr(DGW_Arkusze.Item(0, 0).Value, "_") > 0 And DGW_ListaPlikowI.RowCount > 0 Then
                    btnWykonajSzablon.Visible = True
                Else
                    btnWykonajSzablon.Visible = False
                End If
            Else
                ' In single-gripper mode the texts are built the same way, but the usable-area
                ' items are hidden and find-page is disabled whatever column 9 holds.
                If App.Geometry.ImpositionState.IsDoubleSidedOutput = True Then
                    Item_UsunStronyZPlikiem.Text = My.Resources.ResourceStrings.txtUsun_wszystkie_wiersze_z_plikiem & "#" & Path.GetFileName(CStr(DGW_ListaPlikowI.Rows.Item(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value)) & "#"
                    If DGW_ListaPlikowI.Rows.Item(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value <> "" Then
                        Item_ZamienPlik.Text = My.Resources.ResourceStrings.txtZamien_wszystkie_wiersze_z_plikiem & "#" & Path.GetFileName(CStr(DGW_ListaPlikowI.Rows.Item(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value)) & "# " & My.Resources.ResourceStrings.txtZamien_na
                    End If
                    If DGW_ListaPlikowI.Rows.Item(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value = "" Then
                        Item_ZamienPlik.Text = My.Resources.ResourceStrings.txtZamien_wszystkie_wiersze_z_plikiem & " " & My.Resources.ResourceStrings.txtwakat.ToUpper & " " & My.Resources.ResourceStrings.txtZamien_na
                    End If
                End If

                Ustaw_parametry_uzytka.Visible = False
                Item_SzerokoscWysokosc.Visible = False
                Item_AutoWypelnianiePelne.Visible = False
                Item_ZnajdzStrone.Enabled = False

            End If
        End If

        ' "IMP" reads from DGW_ListaPlikowM; the comparison is exact, so at most one of the two
        ' tab branches runs. This branch has no single-gripper split and always hides the
        ' usable-area items.
        If SettingsExport.SettingsExporter.ActiveSourceTab = "IMP" Then
            Item_AutoWypelnianiePelne.Visible = False
            Item_SkopiujZaznaczoneDoTabeli.Text = My.Resources.ResourceStrings.SkopiujZaznaczoneDoAkcydensów
            Item_SkopiujZaznaczoneDoTabeli.Visible = RibbonTabItem_PRINERA.Visible


            If App.Geometry.ImpositionState.IsDoubleSidedOutput = True Then
                Item_UsunStronyZPlikiem.Text = My.Resources.ResourceStrings.txtUsun_wszystkie_wiersze_z_plikiem & "#" & Path.GetFileName(CStr(DGW_ListaPlikowM.Rows.Item(DGW_ListaPlikowM.CurrentRow.Index).Cells(6).Value)) & "#"
                If DGW_ListaPlikowM.Rows.Item(DGW_ListaPlikowM.CurrentRow.Index).Cells(6).Value <> "" Then
                    Item_ZamienPlik.Text = My.Resources.ResourceStrings.txtZamien_wszystkie_wiersze_z_plikiem & "#" & Path.GetFileName(CStr(DGW_ListaPlikowM.Rows.Item(DGW_ListaPlikowM.CurrentRow.Index).Cells(6).Value)) & "# " & My.Resources.ResourceStrings.txtZamien_na
                End If
                If DGW_ListaPlikowM.Rows.Item(DGW_ListaPlikowM.CurrentRow.Index).Cells(6).Value = "" Then
                    Item_ZamienPlik.Text = My.Resources.ResourceStrings.txtZamien_wszystkie_wiersze_z_plikiem & " " & My.Resources.ResourceStrings.txtwakat.ToUpper & " " & My.Resources.ResourceStrings.txtZamien_na
                End If
            End If

            Ustaw_parametry_uzytka.Visible = False
            Item_SzerokoscWysokosc.Visible = False
            Item_AutoWypelnianiePelne.Visible = False
            If DGW_ListaPlikowM.Rows.Item(DGW_ListaPlikowM.CurrentRow.Index).Cells(9).Value = "-" Then
                Item_ZnajdzStrone.Enabled = False
            Else
                Item_ZnajdzStrone.Enabled = True
            End If
            Item_ZnajdzStrone.Text = My.Resources.ResourceStrings.txtZnajdzStroneNaArkuszu & " " & CStr(DGW_ListaPlikowM.CurrentRow.Index + 1)

        End If


        ' Checked again before the selection-dependent item below.
        If tabela.RowCount = 0 Then
            MenuPK_TabelaStron.Enabled = False
            Exit Sub
        End If
        MenuPK_TabelaStron.Enabled = True


        ' The transform item stays enabled only when at most one row is selected.
        If tabela.SelectedRows.Count > 1 Then
            ItemPrzeksztacStrone.Enabled = False
            Exit Sub
        End If

        ItemPrzeksztacStrone.Enabled = True
    End Sub
    ''' <summary>
    ''' Equal bleeds lock the bottom and top bleed fields to the side bleed value; unchecking
    ''' unlocks them without changing their values.
    ''' </summary>
    Private Sub OnEqualBleedsMChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles ChB_SpadyRowne_m.CheckedChanged
        If ChB_SpadyRowne_m.Checked = True Then
            NUD_Sd_m.Enabled = False
            NUD_Sg_m.Enabled = False
            Label_Gorny_m.Enabled = False
            Label_Dolny_m.Enabled = False
            ' Locked fields take NUD_Sz_m's background to show they mirror it; unlocked fields
            ' take NUD_HNetto_m's.
            NUD_Sd_m.BackColor = NUD_Sz_m.BackColor
            NUD_Sg_m.BackColor = NUD_Sz_m.BackColor
            ' While settings load, the loaded top and bottom values are not overwritten by the
            ' side value and the print area is not recalculated.
            If SettingsExport.SettingsExporter.IsLoading = False Then
                NUD_Sd_m.Value = NUD_Sz_m.Value
                NUD_Sg_m.Value = NUD_Sz_m.Value
                SettingsExport.SettingsExporter.RecalculatePrintArea()
            End If
        Else
            NUD_Sd_m.Enabled = True
            NUD_Sg_m.Enabled = True
            Label_Gorny_m.Enabled = True
            Label_Dolny_m.Enabled = True
            NUD_Sd_m.BackColor = NUD_HNetto_m.BackColor
            NUD_Sg_m.BackColor = NUD_HNetto_m.BackColor
            If SettingsExport.SettingsExporter.IsLoading = False Then SettingsExport.SettingsExporter.RecalculatePrintArea()
        End If

    End Sub


    ''' <summary>
    ''' Emptying the input grid resets double-sided output, except during loading, when rows may be
    ''' cleared and refilled.
    ''' </summary>
    Private Sub OnInputRowsRemoved(ByVal d As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DGW_ListaPlikowI.RowsRemoved
        If SettingsExport.SettingsExporter.IsLoading = True Then Exit Sub
        If DGW_ListaPlikowI.RowCount = 0 Then App.Geometry.ImpositionState.IsDoubleSidedOutput = False
    End Sub

    ''' <summary>
    ''' Unlike the input grid handler, this one has no loading guard, so it also resets the flag
    ''' while settings load.
    ''' </summary>
    Private Sub OnMaterialRowsRemoved(ByVal d As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DGW_ListaPlikowM.RowsRemoved
        If DGW_ListaPlikowM.RowCount = 0 Then App.Geometry.ImpositionState.IsDoubleSidedOutput = False
    End Sub

    ''' <summary>
    ''' Inserts one blank row directly after each selected row of tabela.
    ''' </summary>
    Private Sub DuplicateSelectedRowsBelow(ByVal d As Object, ByVal e As EventArgs) Handles Item_WierszPo.Click

        ' The ribbon stays disabled until the end so no other command runs while rows are being
        ' inserted.
        Me.Cursor = Cursors.WaitCursor
        RibbonControl1.Enabled = False

        If SettingsExport.SettingsExporter.ActiveSourceTab = "IM" Then
            ' The bar's maximum is the active grid's selection count; the loop advances it by one
            ' per row.
            CP_PagePDF_i.Maximum = DGW_ListaPlikowI.SelectedRows.Count
            CP_PagePDF_i.Value = 0
            CP_PagePDF_i.Visible = True
            DGW_ListaPlikowI.Visible = False
            ' Collapsing row 0 and expanding row 1 of the layout hides the grid area and shows the
            ' progress area; the end of the method reverses this.
            TLP_OpenPDF_i.RowStyles(0).Height = 0
            TLP_OpenPDF_i.RowStyles(1).Height = 100
        End If
        If SettingsExport.SettingsExporter.ActiveSourceTab = "IMP" Then
            CP_PagePDF_m.Maximum = DGW_ListaPlikowM.SelectedRows.Count
            CP_PagePDF_m.Value = 0
            CP_PagePDF_m.Visible = True
            DGW_ListaPlikowM.Visible = False
            TLP_OpenPDF_m.RowStyles(0).Height = 0
            TLP_OpenPDF_m.RowStyles(1).Height = 100
        End If


        ' The scroll position is saved before the insertions shift rows; any tab other than "IM"
        ' uses the material grid here.
        If SettingsExport.SettingsExporter.ActiveSourceTab = "IM" Then
            SettingsExport.SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
        Else
            SettingsExport.SettingsExporter.SavedScrollIndex = DGW_ListaPlikowM.FirstDisplayedScrollingRowIndex
        End If

        Dim row As DataGridViewRow
        For Each row In tabela.SelectedRows
            If SettingsExport.SettingsExporter.ActiveSourceTab = "IM" Then
                CP_PagePDF_i.Value = CP_PagePDF_i.Value + 1
            End If
            If SettingsExport.SettingsExporter.ActiveSourceTab = "IMP" Then
                CP_PagePDF_m.Value = CP_PagePDF_m.Value + 1
            End If
            ' Index is read on each pass, so shifts from earlier insertions are followed: with
            ' rows 2 and 5 selected and row 2 handled first, row 5 has moved to 6 and its copy is
            ' inserted at 7.
            Dim ind As Integer = row.Index
            tabela.Rows.Insert(ind + 1, 1)
            ' Column 6 is left empty so the new row carries no file and the menu treats it as
            ' vacant.
            tabela.Item(6, ind + 1).Value = ""
        Next

        If SettingsExport.SettingsExporter.ActiveSourceTab = "IM" Then
            ' Restores the saved scroll position; the below variant passes 0 and the above variant
            ' passes 1.
            SettingsExport.SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, 0)
        Else
            SettingsExport.SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowM, 0)
        End If

        ' Refreshes dependent data once after all insertions instead of per row.
        Aktualizuj_po_zmianie_TSDI(False)
        If SettingsExport.SettingsExporter.ActiveSourceTab = "IM" Then
            ' Both bars are reset and hidden, including the file bar that this handler does not
            ' advance.
            CP_FilePDF_i.Value = 0
            CP_PagePDF_i.Value = 0
            CP_FilePDF_i.Visible = False
            CP_PagePDF_i.Visible = False
            DGW_ListaPlikowI.Visible = True
            TLP_OpenPDF_i.RowStyles(0).Height = 100
            TLP_OpenPDF_i.RowStyles(1).Height = 0
        End If
        If SettingsExport.SettingsExporter.ActiveSourceTab = "IMP" Then
            CP_FilePDF_m.Value = 0
            CP_PagePDF_m.Value = 0
            CP_FilePDF_m.Visible = False
            CP_PagePDF_m.Visible = False
            DGW_ListaPlikowM.Visible = True
            TLP_OpenPDF_m.RowStyles(0).Height = 100
            TLP_OpenPDF_m.RowStyles(1).Height = 0
        End If


        ' Undoes the lock taken at the start, re-enabling the ribbon and restoring the cursor.
        RibbonControl1.Enabled = True
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Inserts one blank row directly before each selected row of tabela, otherwise following the
    ''' same steps as the below variant.
    ''' </summary>
    Private Sub DuplicateSelectedRowsAbove(ByVal d As Object, ByVal e As EventArgs) Handles Item_WierszPrzed.Click

        Me.Cursor = Cursors.WaitCursor
        RibbonControl1.Enabled = False

        If SettingsExport.SettingsExporter.ActiveSourceTab = "IM" Then
            CP_PagePDF_i.Maximum = DGW_ListaPlikowI.SelectedRows.Count
            CP_PagePDF_i.Value = 0
            CP_PagePDF_i.Visible = True
            DGW_ListaPlikowI.Visible = False
            TLP_OpenPDF_i.RowStyles(0).Height = 0
            TLP_OpenPDF_i.RowStyles(1).Height = 100
        End If
        If SettingsExport.SettingsExporter.ActiveSourceTab = "IMP" Then
            CP_PagePDF_m.Maximum = DGW_ListaPlikowM.SelectedRows.Count
            CP_PagePDF_m.Value = 0
            CP_PagePDF_m.Visible = True
            DGW_ListaPlikowM.Visible = False
            TLP_OpenPDF_m.RowStyles(0).Height = 0
            TLP_OpenPDF_m.RowStyles(1).Height = 100
        End If
        If SettingsExport.SettingsExporter.ActiveSourceTab = "IM" Then
            SettingsExport.SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
        Else
            SettingsExport.SettingsExporter.SavedScrollIndex = DGW_ListaPlikowM.FirstDisplayedScrollingRowIndex
        End If

        Dim row As DataGridViewRow
        For Each row In tabela.SelectedRows
            If SettingsExport.SettingsExporter.ActiveSourceTab = "IM" Then
                CP_PagePDF_i.Value = CP_PagePDF_i.Value + 1
            End If
            If SettingsExport.SettingsExporter.ActiveSourceTab = "IMP" Then
                CP_PagePDF_m.Value = CP_PagePDF_m.Value + 1
            End If
            ' Inserting at the row's own index puts the blank row in its place and pushes the
            ' selected row down one, so a row at index 3 ends at 4 with the blank at 3.
            Dim ind As Integer = row.Index
            tabela.Rows.Insert(ind, 1)
            ' The blank row now sits at ind, so that is where its file column is cleared.
            tabela.Item(6, ind).Value = ""
        Next

        If SettingsExport.SettingsExporter.ActiveSourceTab = "IM" Then
            ' Uses argument 1 here where the below variant uses 0.
            SettingsExport.SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, 1)
        Else
            SettingsExport.SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowM, 1)
        End If

        Aktualizuj_po_zmianie_TSDI(False)
        If SettingsExport.SettingsExporter.ActiveSourceTab = "IM" Then
            CP_FilePDF_i.Value = 0
            CP_PagePDF_i.Value = 0
            CP_FilePDF_i.Visible = False
            CP_PagePDF_i.Visible = False
            DGW_ListaPlikowI.Visible = True
            TLP_OpenPDF_i.RowStyles(0).Height = 100
            TLP_OpenPDF_i.RowStyles(1).Height = 0
        End If
        If SettingsExport.SettingsExporter.ActiveSourceTab = "IMP" Then
            CP_FilePDF_m.Value = 0
            CP_PagePDF_m.Value = 0
            CP_FilePDF_m.Visible = False
            CP_PagePDF_m.Visible = False
            DGW_ListaPlikowM.Visible = True
            TLP_OpenPDF_m.RowStyles(0).Height = 100
            TLP_OpenPDF_m.RowStyles(1).Height = 0
        End If

        ' Re-enables the ribbon and restores the cursor after the grid is back in view.
        RibbonControl1.Enabled = True
        Me.Cursor = Cursors.Default

    End Sub

End Class
End Namespace
