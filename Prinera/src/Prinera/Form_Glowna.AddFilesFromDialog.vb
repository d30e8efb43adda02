' Inserts files chosen in a dialog before each selected row of tabela, converting each file with
' ConvertSourceToPdf and passing it to WstawPilkPRZED. Progress is shown in whichever of the two
' source panels (the _i or _m controls) matches SettingsExporter.ActiveSourceTab. ListaPlikow acts
' as a staging list that is refilled on every run. The grid's scroll index and row count are saved
' before the inserts and used afterwards to restore the view, and then Aktualizuj_po_zmianie_TSDI
' refreshes the form. The ribbon stays disabled for the whole call, including when the dialog is
' cancelled.
Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub AddFilesFromDialog(d As Object, e As System.EventArgs) Handles Item_WstawPlikPRZED.Click
        ' The ribbon is disabled so that no other command can run while rows are being inserted.
        ' It is re-enabled at the end on both the OK and the cancel path.
        RibbonControl1.Enabled = False
        Dim num As Integer
        Dim CountRow As Integer
        Dim nn As Integer

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim NameFiles() As String = OpenFileDialog1.FileNames
            ' A skip chosen in an earlier load does not carry over to this one.
            SettingsExport.SettingsExporter.IsPrinterReady = False

            ' Each block compares the active tab with a looked-up string to pick the _i or _m
            ' panel. For the matching panel it shows the progress bars and collapses the grid row
            ' of the layout.
            If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                CP_FilePDF_i.Maximum = ListaPlikow.Items.Count
                CP_FilePDF_i.Value = 0
                CP_PagePDF_i.Value = 0
                CP_FilePDF_i.Visible = True
                CP_PagePDF_i.Visible = True
                DGW_ListaPlikowI.Visible = False
                TLP_OpenPDF_i.RowStyles(0).Height = 0
                TLP_OpenPDF_i.RowStyles(1).Height = 100

            End If

            If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                CP_FilePDF_m.Maximum = ListaPlikow.Items.Count
                CP_FilePDF_m.Value = 0
                CP_PagePDF_m.Value = 0
                CP_FilePDF_m.Visible = True
                CP_PagePDF_m.Visible = True
                DGW_ListaPlikowM.Visible = False
                TLP_OpenPDF_m.RowStyles(0).Height = 0
                TLP_OpenPDF_m.RowStyles(1).Height = 100
            End If

            ' The scroll index and row count are saved before any insert. The row count is later
            ' subtracted from the new count to find how many rows were added.
            If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                SettingsExport.SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
                CountRow = DGW_ListaPlikowI.RowCount
            Else
                SettingsExport.SettingsExporter.SavedScrollIndex = DGW_ListaPlikowM.FirstDisplayedScrollingRowIndex
                CountRow = DGW_ListaPlikowM.RowCount
            End If

            ' Clearing the list first means only the files from this dialog are processed.
            ListaPlikow.Items.Clear()
            For Each NameFile As String In NameFiles
                ListaPlikow.Items.Add(NameFile)
            Next

            ListaPlikow.Sorted = False

            ' There is one progress step per file per selected row, so 2 files and 3 selected rows
            ' give a maximum of 6.
            CP_FilePDF_m.Maximum = ListaPlikow.Items.Count * tabela.SelectedRows.Count
            CP_FilePDF_i.Maximum = ListaPlikow.Items.Count * tabela.SelectedRows.Count

            For Each selectedrow As DataGridViewRow In tabela.SelectedRows

                num = selectedrow.Index
                ' Files are taken from last to first, and each one is passed the same position,
                ' num - 1.
                For nn = ListaPlikow.Items.Count - 1 To 0 Step -1

                    If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                        CP_FilePDF_i.Value = CP_FilePDF_i.Value + 1
                        CP_FilePDF_i.Text = My.Resources.ResourceStrings.txtPlik & StringTable.StringTable.LookupString(41552) & CP_FilePDF_i.Value & StringTable.StringTable.LookupString(51040) & CP_FilePDF_i.Maximum
                        CP_FilePDF_i.Refresh()
                    End If

                    If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        CP_FilePDF_m.Value = CP_FilePDF_m.Value + 1
                        CP_FilePDF_m.Text = My.Resources.ResourceStrings.txtPlik & StringTable.StringTable.LookupString(41552) & CP_FilePDF_m.Value & StringTable.StringTable.LookupString(51040) & CP_FilePDF_m.Maximum
                        CP_FilePDF_m.Refresh()
                    End If

                    ' Both branches convert the file and insert it. If conversion returns an empty
                    ' string, only this inner loop ends, and the outer loop goes on with the next
                    ' selected row.
                    If nn = ListaPlikow.Items.Count - 1 Then
                        If App.Geometry.ImpositionState.ConvertSourceToPdf(CStr(ListaPlikow.Items(nn)), 1) = "" Then
                            Cursor.Current = Cursors.Default
                            Exit For
                        End If
                        WstawPilkPRZED(CStr(ListaPlikow.Items(nn)), num - 1, True, False)
                    End If

                    If nn >= 0 And nn < ListaPlikow.Items.Count - 1 Then
                        If App.Geometry.ImpositionState.ConvertSourceToPdf(CStr(ListaPlikow.Items(nn)), 1) = "" Then
                            Cursor.Current = Cursors.Default
                            Exit For
                        End If

                        WstawPilkPRZED(CStr(ListaPlikow.Items(nn)), num - 1, True, False)

                    End If
                Next

            Next

            ' For example, 10 rows before and 16 after passes 6, so the saved scroll position can
            ' be adjusted by the number of added rows.
            If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                SettingsExport.SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, DGW_ListaPlikowI.RowCount - CountRow)
            Else
                SettingsExport.SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowM, DGW_ListaPlikowM.RowCount - CountRow)
            End If

            Aktualizuj_po_zmianie_TSDI(False)

        End If

        ' This reset runs even when the dialog was cancelled, so the grid is always visible again
        ' and the progress bars are hidden.
        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            CP_FilePDF_i.Value = 0
            CP_PagePDF_i.Value = 0
            CP_FilePDF_i.Visible = False
            CP_PagePDF_i.Visible = False
            DGW_ListaPlikowI.Visible = True
            TLP_OpenPDF_i.RowStyles(0).Height = 100
            TLP_OpenPDF_i.RowStyles(1).Height = 0

        End If

        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            CP_FilePDF_m.Value = 0
            CP_PagePDF_m.Value = 0
            CP_FilePDF_m.Visible = False
            CP_PagePDF_m.Visible = False
            DGW_ListaPlikowM.Visible = True
            TLP_OpenPDF_m.RowStyles(0).Height = 100
            TLP_OpenPDF_m.RowStyles(1).Height = 0

        End If

        RibbonControl1.Enabled = True
    End Sub

End Class
End Namespace
