' Two ribbon click handlers on the main form that rewrite rows of the page grid `tabela`. The
' replace handler lets the user pick a file, converts it, then refills every row that shared the
' current row's file path (column 6) with measurements taken from the new file, adjusting for page
' rotation. It then refreshes the active tab's layout, renumbers and redraws. The clear handler
' blanks the selected rows behind a progress panel and empties the grid once no row keeps a
' nonzero page number. Both handlers use ImpositionState.OutputPageCount as their loop counter, so
' that shared value is overwritten.
Imports System.IO
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub ReplaceFileInAllRowsClick(ByVal d As Object, ByVal e As EventArgs) Handles Item_ZamienPlik.Click
        ' The viewers stay disabled for the whole replacement and are re-enabled both on the early
        ' return and at the end.
        Viewer1I.Enabled = False
        Viewer2I.Enabled = False
        ' The warning appears only while the flag is set; ticking the dialog's checkbox turns the
        ' flag off, so it is not shown again.
        If Komunikat_ZastepowaniePlikow Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtZamianaPliku, My.Resources.ResourceStrings.txtOstrzezenie, "komunikat_%%%%%%%%_2140", "", "", "i"c, True)
            Komunikat_ZastepowaniePlikow = Not My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked
        End If
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim nazwa As String
            Dim nr, nr_wst As Integer
            Dim stronnice As String = ""
            Dim cala_nazwa As String
            ' A current row is required; its column 6 full path is the key that selects which rows
            ' get the new file.
            nazwa = tabela.Item(6, tabela.CurrentRow.Index).Value
            nr = tabela.Item(5, tabela.CurrentRow.Index).Value
            cala_nazwa = OpenFileDialog1.FileName
            ' An empty result from the conversion is treated as failure: controls are restored and
            ' no row is changed.
            If ImpositionState.ConvertSourceToPdf(cala_nazwa, 1) = "" Then
                Me.Enabled = True
                Viewer1I.Enabled = True
                Viewer2I.Enabled = True
                Return
            End If
            ' The new file's page count is the upper limit; rows asking for a later page keep
            ' their old data and are reported.
            nr_wst = ImpositionState.SourcePageCountText
            ' The shared counter is the row index; after the loop it is left at RowCount.
            For ImpositionState.OutputPageCount = 0 To tabela.RowCount - 1
                If tabela.Item(6, ImpositionState.OutputPageCount).Value = nazwa Then
                    ' Column 1 is the row's page number; Val turns a blank or non-numeric cell
                    ' into 0. Example: with a 4-page file, page 6 is skipped and listed, page 3 is
                    ' measured, and page 0 measures page 1 and writes 1 back.
                    If CInt(Val(tabela.Item(1, ImpositionState.OutputPageCount).Value)) <= nr_wst Then
                        If CInt(Val(tabela.Item(1, ImpositionState.OutputPageCount).Value)) > 0 Then
                            SettingsExporter.TryMeasureFilePage(cala_nazwa, CInt(Val(tabela.Item(1, ImpositionState.OutputPageCount).Value)), True)
                        Else
                            SettingsExporter.TryMeasureFilePage(cala_nazwa, 1, True)
                            tabela.Item(1, ImpositionState.OutputPageCount).Value = 1
                        End If
                        tabela.Item(2, ImpositionState.OutputPageCount).Value = Path.GetFileName(cala_nazwa)
                        ' At 0 or 180 degrees, width and height are stored as measured; at 90 or
                        ' 270 they are swapped. Example: a 210 x 297 mm trim read at 90 degrees
                        ' gives column 3 = 297 and column 4 = 210.
                        If SettingsExporter.PageRotation = 0 Or SettingsExporter.PageRotation = 180 Then
                            tabela.Item(3, ImpositionState.OutputPageCount).Value = Math.Round(ImpositionState.TrimWidthMm, 1)
                            tabela.Item(4, ImpositionState.OutputPageCount).Value = Math.Round(ImpositionState.TrimHeightMm, 1)
                            tabela.Item(7, ImpositionState.OutputPageCount).Value = SettingsExporter.CurrentPage.CropBox.Width
                            tabela.Item(8, ImpositionState.OutputPageCount).Value = SettingsExporter.CurrentPage.CropBox.Height
                            tabela.Item(10, ImpositionState.OutputPageCount).Value = SettingsExporter.CurrentPage.TrimBox.Width
                            tabela.Item(11, ImpositionState.OutputPageCount).Value = SettingsExporter.CurrentPage.TrimBox.Height
                        Else
                            tabela.Item(3, ImpositionState.OutputPageCount).Value = Math.Round(ImpositionState.TrimHeightMm, 1)
                            tabela.Item(4, ImpositionState.OutputPageCount).Value = Math.Round(ImpositionState.TrimWidthMm, 1)
                            tabela.Item(7, ImpositionState.OutputPageCount).Value = SettingsExporter.CurrentPage.CropBox.Height
                            tabela.Item(8, ImpositionState.OutputPageCount).Value = SettingsExporter.CurrentPage.CropBox.Width
                            tabela.Item(10, ImpositionState.OutputPageCount).Value = SettingsExporter.CurrentPage.TrimBox.Height
                            tabela.Item(11, ImpositionState.OutputPageCount).Value = SettingsExporter.CurrentPage.TrimBox.Width
                        End If
                        tabela.Item(5, ImpositionState.OutputPageCount).Value = ImpositionState.SourcePageCountText
                        tabela.Item(6, ImpositionState.OutputPageCount).Value = cala_nazwa
                        ' Columns 12 to 15 take the four gaps in an order rotated with the page. A
                        ' rotation other than 0, 90, 180 or 270 leaves these columns untouched.
                        If SettingsExporter.PageRotation = 0 Then
                            tabela.Item(12, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapLeftMm
                            tabela.Item(13, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapRightMm
                            tabela.Item(14, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapBottomMm
                            tabela.Item(15, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapTopMm
                        End If
                        If SettingsExporter.PageRotation = 180 Then
                            tabela.Item(12, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapRightMm
                            tabela.Item(13, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapLeftMm
                            tabela.Item(14, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapTopMm
                            tabela.Item(15, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapBottomMm
                        End If
                        If SettingsExporter.PageRotation = 90 Then
                            tabela.Item(12, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapTopMm
                            tabela.Item(13, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapBottomMm
                            tabela.Item(14, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapLeftMm
                            tabela.Item(15, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapRightMm
                        End If
                        If SettingsExporter.PageRotation = 270 Then
                            tabela.Item(12, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapBottomMm
                            tabela.Item(13, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapTopMm
                            tabela.Item(14, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapRightMm
                            tabela.Item(15, ImpositionState.OutputPageCount).Value = ImpositionState.PageGapLeftMm
                        End If
                        tabela.Item(17, ImpositionState.OutputPageCount).Value = 0
                        tabela.Item(18, ImpositionState.OutputPageCount).Value = SettingsExporter.PageRotation.ToString
                        tabela.Item(19, ImpositionState.OutputPageCount).Value = CStr(ImpositionState.IsPdfXCompliant)
                        ' Orientation is derived from the stored columns 3 and 4, which are
                        ' already swapped for rotation; equal sizes count as portrait.
                        If tabela.Item(3, ImpositionState.OutputPageCount).Value <= tabela.Item(4, ImpositionState.OutputPageCount).Value Then
                            tabela.Item(16, ImpositionState.OutputPageCount).Value = "portrait"
                        Else
                            tabela.Item(16, ImpositionState.OutputPageCount).Value = "landscape"
                        End If
                    Else
                        ' The 1-based row number is collected, for example "3, 7, ", and shown in
                        ' the warning after the loop.
                        stronnice = stronnice & (ImpositionState.OutputPageCount + 1).ToString & ", "
                    End If
                End If
                Label_nazwa.Text = My.Resources.ResourceStrings.txtZamiana_plikow
            Next
            Label_nazwa.Text = ""

            ' Only after all rows are updated is the active tab's layout recomputed. Used files
            ' are marked, rows renumbered, the file menu rebuilt and the sheet redrawn, in that
            ' order.
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then Me.Podsumuj_skladke_I()
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then Zmien_skladke_M()
            SettingsExporter.MarkUsedFiles()
            Me.Przenumeruj()
            ZmienMenu_DGW_ListaPlikow()
            tabela.Focus()
            Me.Rysuj_ctp(False)
            If stronnice <> "" Then
                SettingsExporter.ShowMessageDialog(stronnice & My.Resources.ResourceStrings.txtZamiana_plikow1, My.Resources.ResourceStrings.txtOstrzezenie, "komunikat_%%%%%%%%_2140", "", "", "i"c, False)
            End If
        End If

        ' This runs whether or not a file was chosen, so the viewers are always re-enabled.
        Me.Refresh()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Viewer1I.Enabled = True
        Viewer2I.Enabled = True
    End Sub

    ''' <summary>
    ''' Progress is shown on the active tab's file list. Each selected grid row is wiped, and rows
    ''' are removed only when every page number in the grid is zero.
    ''' </summary>
    Private Sub ClearSelectedRowsClick(ByVal d As Object, ByVal e As EventArgs) Handles Item_WyczyscWiersz.Click
        RibbonControl1.Enabled = False
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        RibbonControl1.Enabled = False

        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            ' The bar's maximum comes from the file list's selection, while the loop below steps
            ' once per selected row of `tabela`.
            Me.CP_PagePDF_i.Maximum = Me.DGW_ListaPlikowI.SelectedRows.Count
            Me.CP_PagePDF_i.Value = 0
            Me.CP_PagePDF_i.Visible = True
            Me.DGW_ListaPlikowI.Visible = False
            ' Row 0 collapses and row 1 fills the panel, swapping the file list for the progress
            ' bar; the reverse is done after the update.
            Me.TLP_OpenPDF_i.RowStyles(0).Height = 0
            Me.TLP_OpenPDF_i.RowStyles(1).Height = 100
        End If
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            Me.CP_PagePDF_m.Maximum = Me.DGW_ListaPlikowM.SelectedRows.Count
            Me.CP_PagePDF_m.Value = 0
            Me.CP_PagePDF_m.Visible = True
            Me.DGW_ListaPlikowM.Visible = False
            Me.TLP_OpenPDF_m.RowStyles(0).Height = 0
            Me.TLP_OpenPDF_m.RowStyles(1).Height = 100
        End If

        For Each wiersz As DataGridViewRow In tabela.SelectedRows
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                Me.CP_PagePDF_i.Value = Me.CP_PagePDF_i.Value + 1
            End If
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                Me.CP_PagePDF_m.Value = Me.CP_PagePDF_m.Value + 1
            End If
            Dim i As Integer
            i = wiersz.Index
            tabela.Item(6, i).Value = "" ' nazwa
            ' Every column is set to Nothing, reusing the shared counter as the column index.
            For ImpositionState.OutputPageCount = 0 To tabela.ColumnCount - 1
                tabela.Item(ImpositionState.OutputPageCount, i).Value = Nothing
                ' The page-number cell's background and selection colours are reset to those of
                ' column 3, clearing any marking it had.
                If ImpositionState.OutputPageCount = 1 Then tabela.Item(ImpositionState.OutputPageCount, i).Style.BackColor = tabela.Item(3, i).Style.BackColor : tabela.Item(ImpositionState.OutputPageCount, i).Style.SelectionBackColor = tabela.Item(3, i).Style.SelectionBackColor
            Next
        Next


        ' Rows are removed only when no row in the grid still has a nonzero page number. In that
        ' case every row qualifies, so the grid ends up empty.
        Dim usuwanie As Boolean = True
        For indeks As Integer = 0 To tabela.Rows.Count - 1
            If Val(tabela.Item(1, indeks).Value) <> 0 Then
                usuwanie = False
                Exit For
            End If
        Next

        If usuwanie Then
            Dim nrWiersza As Integer = 0
            Do While nrWiersza <= tabela.Rows.Count - 1
                If Val(tabela.Item(1, nrWiersza).Value) = 0 Then
                    tabela.Rows.RemoveAt(nrWiersza)
                    ' RemoveAt shifts the next row into this index, so the decrement cancels the
                    ' increment below and that row is checked too.
                    nrWiersza -= 1
                End If
                nrWiersza += 1
            Loop
        End If

        ' The update runs after rows are cleared or removed, so it works from the final grid.
        Aktualizuj_po_zmianie_TSDI(False)

        ' The panel is restored for the active tab, and both its file and page progress bars are
        ' reset and hidden.
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            Me.CP_FilePDF_i.Value = 0
            Me.CP_PagePDF_i.Value = 0
            Me.CP_FilePDF_i.Visible = False
            Me.CP_PagePDF_i.Visible = False
            Me.DGW_ListaPlikowI.Visible = True
            Me.TLP_OpenPDF_i.RowStyles(0).Height = 100
            Me.TLP_OpenPDF_i.RowStyles(1).Height = 0
        End If
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            Me.CP_FilePDF_m.Value = 0
            Me.CP_PagePDF_m.Value = 0
            Me.CP_FilePDF_m.Visible = False
            Me.CP_PagePDF_m.Visible = False
            Me.DGW_ListaPlikowM.Visible = True
            Me.TLP_OpenPDF_m.RowStyles(0).Height = 100
            Me.TLP_OpenPDF_m.RowStyles(1).Height = 0
        End If
        ' The ribbon was disabled at the start and is re-enabled only here, so nothing else in the
        ' ribbon runs while rows are cleared.
        RibbonControl1.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

End Class
End Namespace
