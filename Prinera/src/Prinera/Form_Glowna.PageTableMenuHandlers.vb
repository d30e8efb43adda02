' Handles the menu commands that act on the page table grid `tabela`. These commands import files
' into the selected rows, change which rows are selected, and replace the file behind the current
' row. Import hides the active tab's file list behind progress controls and passes each chosen
' file through ImpositionState.ConvertSourceToPdf and WstawPilkPO. It then docks the list again
' and restores its scroll position. Replacement loads values from the current row into shared
' ImpositionState fields, and Edytuj_wiersz then writes the measured page data into every selected
' row. The active tab is chosen by comparing SettingsExporter.ActiveSourceTab with "Prinera I" or
' "Prinera M".
Imports DevComponents.DotNetBar
Imports System.Drawing.Printing
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.PageElements.Barcoding
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF.PageAssemblies
Imports System.Security
Imports ceTe.DynamicPDF.Text
Imports ceTe.DynamicPDF.ReaderWriter
Imports ceTe.DynamicPDF.PageOrganization
Imports ceTe.DynamicPDF.PageWriter
Imports ceTe.DynamicPDF.ReaderWriter.Protection
Imports ceTe.DynamicPDF.ReaderWriter.Modification
Imports System.Security.Permissions
Imports O2S.Components.PDFView4NET.Security
Imports DevComponents.DotNetBar.Rendering
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Import pliku"
    ''' <summary>
    ''' The ribbon stays disabled for the whole import. The cleanup that follows the dialog block
    ''' runs even when the dialog is cancelled, so the grid is always shown again and the ribbon
    ''' re-enabled.
    ''' </summary>
    Private Sub AddFilesClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_WstawPilkPO.Click
        Dim NumerWiersza As Integer
        Dim i As Integer

        RibbonControl1.Enabled = False

        If Me.OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' A skip chosen in an earlier load does not carry over to this one.
            SettingsExporter.IsPrinterReady = False

            'Wyświetla progres gdy importuje z PDF-a
            Dim File As String

            If SettingsExporter.ActiveSourceTab = "Prinera I" Then
                ' This maximum comes from the previous contents of ListaPlikow. It is overwritten
                ' after the list has been refilled with the new selection.
                CP_FilePDF_i.Maximum = ListaPlikow.Items.Count
                CP_FilePDF_i.Value = 0
                CP_PagePDF_i.Value = 0
                CP_FilePDF_i.Visible = True
                CP_PagePDF_i.Visible = True
                DGW_ListaPlikowI.Visible = False
                TLP_OpenPDF_i.RowStyles(0).Height = 0
                TLP_OpenPDF_i.RowStyles(1).Height = 100
            End If

            If SettingsExporter.ActiveSourceTab = "Prinera M" Then
                CP_FilePDF_m.Maximum = ListaPlikow.Items.Count
                CP_FilePDF_m.Value = 0
                CP_PagePDF_m.Value = 0
                CP_FilePDF_m.Visible = True
                CP_PagePDF_m.Visible = True
                DGW_ListaPlikowM.Visible = False
                TLP_OpenPDF_m.RowStyles(0).Height = 0
                TLP_OpenPDF_m.RowStyles(1).Height = 100
            End If


            ' The scroll position is saved now so that DockGridAndRestoreScroll can bring the list
            ' back to the same place after rows have been inserted.
            If SettingsExporter.ActiveSourceTab = "Prinera I" Then
                SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
            Else
                SettingsExporter.SavedScrollIndex = DGW_ListaPlikowM.FirstDisplayedScrollingRowIndex
            End If

            ' ListaPlikow is emptied and refilled with the dialog's file names. Setting Sorted to
            ' False keeps them in the order the dialog returned.
            ListaPlikow.Items.Clear()

            For Each File In OpenFileDialog1.FileNames
                ListaPlikow.Items.Add(File)
            Next

            ListaPlikow.Sorted = False

            ' The progress maximum counts one step per file per selected row. For example, 3 files
            ' and 2 selected rows give 6 steps.
            CP_FilePDF_m.Maximum = ListaPlikow.Items.Count * tabela.SelectedRows.Count
            CP_FilePDF_i.Maximum = ListaPlikow.Items.Count * tabela.SelectedRows.Count

            ' Every selected row receives all chosen files. They are walked from last to first,
            ' and each one is passed with that row's index NumerWiersza.
            For Each Row As DataGridViewRow In tabela.SelectedRows
                NumerWiersza = Row.Index

                For i = ListaPlikow.Items.Count - 1 To 0 Step -1

                    If SettingsExporter.ActiveSourceTab = "Prinera I" Then
                        CP_FilePDF_i.Value = CP_FilePDF_i.Value + 1
                        CP_FilePDF_i.Text = My.Resources.ResourceStrings.txtPlik & ": " & CP_FilePDF_i.Value & "/" & CP_FilePDF_i.Maximum
                        CP_FilePDF_i.Refresh()
                    End If

                    If SettingsExporter.ActiveSourceTab = "Prinera M" Then
                        CP_FilePDF_m.Value = CP_FilePDF_m.Value + 1
                        CP_FilePDF_m.Text = My.Resources.ResourceStrings.txtPlik & ": " & CP_FilePDF_m.Value & "/" & CP_FilePDF_m.Maximum
                        CP_FilePDF_m.Refresh()
                    End If

                    ' Together, this branch and the next one cover every index of the loop and
                    ' make the same calls. An empty result from the conversion ends only the inner
                    ' loop, so the remaining selected rows are still processed.
                    If i = ListaPlikow.Items.Count - 1 Then
                        If ImpositionState.ConvertSourceToPdf(ListaPlikow.Items(i), 1) = "" Then
                            Cursor.Current = System.Windows.Forms.Cursors.Default
                            Exit For
                        Else
                            WstawPilkPO(ListaPlikow.Items(i), NumerWiersza, True, False)
                        End If
                    End If

                    If i >= 0 And i < ListaPlikow.Items.Count - 1 Then
                        If ImpositionState.ConvertSourceToPdf(ListaPlikow.Items(i), 1) = "" Then
                            Cursor.Current = System.Windows.Forms.Cursors.Default
                            Exit For
                        Else
                            WstawPilkPO(ListaPlikow.Items(i), NumerWiersza, True, False)
                        End If
                    End If

                Next

            Next


            If SettingsExporter.ActiveSourceTab = "Prinera I" Then
                ' The list is docked back on the active tab only after all insertions, so
                ' scrolling is restored once.
                SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, 0)
            Else
                SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowM, 0)
            End If

            ' The table is refreshed once, after all files have been inserted, rather than once
            ' per file.
            Aktualizuj_po_zmianie_TSDI(False)

        End If

        ' The row heights swap back to 100 and 0, so the list fills the panel again and the
        ' progress row collapses.
        If SettingsExporter.ActiveSourceTab = "Prinera I" Then
            CP_FilePDF_i.Value = 0
            CP_PagePDF_i.Value = 0
            CP_FilePDF_i.Visible = False
            CP_PagePDF_i.Visible = False
            DGW_ListaPlikowI.Visible = True
            TLP_OpenPDF_i.RowStyles(0).Height = 100
            TLP_OpenPDF_i.RowStyles(1).Height = 0

        End If

        If SettingsExporter.ActiveSourceTab = "Prinera M" Then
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

#End Region

#Region "Zaznacz Wszystko"

    Private Sub SelectAllRowsClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_ZaznaczWszystko.Click

        tabela.SelectAll()
        ZmienMenu_DGW_ListaPlikow()
    End Sub


#End Region

#Region "Zaznacz Parzyste/Nieparzysteste"

    ''' <summary>
    ''' Column 0 is tested with late-bound Mod. For example, values 1, 2 and 3 select only the row
    ''' holding 2.
    ''' </summary>
    Private Sub SelectEvenValueRows(ByVal sender As Object, ByVal e As System.EventArgs) Handles Iten_ZaznaczParzyste.Click

        ' The selection is cleared first because the loop only adds rows. Odd rows would otherwise
        ' stay selected.
        tabela.ClearSelection()

        For i As Integer = 0 To tabela.Rows.Count - 1
            If tabela(0, i).Value Mod 2 = 0 Then
                tabela.Rows(i).Selected = True
            End If
        Next

        ZmienMenu_DGW_ListaPlikow()

    End Sub

    Private Sub SelectOddValueRows(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_ZaznaczNieparzyste.Click

        tabela.ClearSelection()

        For i As Integer = 0 To tabela.Rows.Count - 1
            ' Only a remainder of exactly 1 matches. A negative odd value gives -1 and is not
            ' selected.
            If tabela(0, i).Value Mod 2 = 1 Then
                tabela.Rows(i).Selected = True
            End If
        Next

        ZmienMenu_DGW_ListaPlikow()

    End Sub

#End Region

#Region "Odwroc Zaznaczenie"

    Private Sub InvertRowSelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_OdwrocZaznaczenie.Click

        ' The array's upper bound is Rows.Count, and indices are shifted by one, so rows 0 to
        ' Count-1 map to slots 1 to Count and slot 0 is unused. The snapshot is taken first
        ' because changing Selected while iterating SelectedRows would change that collection.
        Dim tablica(tabela.Rows.Count) As Boolean

        For Each Row As DataGridViewRow In tabela.SelectedRows
            tablica(Row.Index + 1) = True
        Next

        ' Each row is flipped against the snapshot. Rows that were selected become unselected, and
        ' all others become selected.
        For Each Row2 As DataGridViewRow In tabela.Rows
            If tablica(Row2.Index + 1) = True Then
                tabela.Rows(Row2.Index).Selected = False
            Else
                tabela.Rows(Row2.Index).Selected = True
            End If
        Next

        ZmienMenu_DGW_ListaPlikow()
    End Sub

#End Region

#Region "Zaznacz Ujęte/Nieujęte"

    ''' <summary>
    ''' Every row's Selected value is set explicitly, so no ClearSelection is needed. Rows whose
    ''' column 9 is empty, or Nothing, which compares equal to "", are selected.
    ''' </summary>
    Private Sub SelectRowsEqualToFlag(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_ZaznaczNieujete.Click

        For Each Row As DataGridViewRow In tabela.Rows
            If tabela(9, Row.Index).Value = "" Then
                tabela.Rows(Row.Index).Selected = True
            Else
                tabela.Rows(Row.Index).Selected = False
            End If
        Next

        ZmienMenu_DGW_ListaPlikow()

    End Sub

    ''' <summary>
    ''' This is the mirror of the handler above: it selects rows whose column 9 holds any non-empty
    ''' text.
    ''' </summary>
    Private Sub SelectRowsNotEqualToFlag(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_ZaznaczUjete.Click

        For Each Row As DataGridViewRow In tabela.Rows
            If tabela(9, Row.Index).Value <> "" Then
                tabela.Rows(Row.Index).Selected = True
            Else
                tabela.Rows(Row.Index).Selected = False
            End If
        Next

        ZmienMenu_DGW_ListaPlikow()

    End Sub

#End Region

#Region "Wymien plik do wstawienia"

    Private Sub ReplaceFileClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_EdytujWiersz.Click

        ' Wymiana pliku

        Viewer1I.Enabled = False
        ' The viewers stay disabled while the dialogs run and are re-enabled at the end of the
        ' handler on every path.
        Viewer2I.Enabled = False

        ' The warning shows until the user ticks the dialog's checkbox. The flag then becomes
        ' False and later replacements skip the message.
        If Komunikat_ZastepowaniePlikow Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtZamianaPliku, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.LookupString(40466), "", "", "i"c, True)
            Komunikat_ZastepowaniePlikow = Not My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked
        End If

        If My.Forms.Form_DodajPlik.OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then


            ' The new file name, the current row's stored path from column 6, and its page number
            ' from column 1 go into shared ImpositionState fields, which the steps below read.
            ImpositionState.ExportFormat = My.Forms.Form_DodajPlik.OpenFileDialog2.FileName
            ImpositionState.ExportPath = tabela.Item(6, tabela.CurrentRow.Index).Value
            ImpositionState.MarginCheckCode = tabela(1, tabela.CurrentRow.Index).Value


            ' An empty result from the conversion skips the edit step. Verification and redrawing
            ' still run.
            If ImpositionState.ConvertSourceToPdf(ImpositionState.ExportFormat, 1) <> "" Then

                ImpositionState.MarginColumnIndex = ImpositionState.SourcePageCountText

                ' The stored page is kept only if it is non-zero and within the new file's page
                ' count. For example, page 5 with a 3-page file falls back to 1, while page 2
                ' stays 2.
                If ImpositionState.MarginCheckCode = 0 Then
                    ImpositionState.MarginRowIndex = 1
                ElseIf ImpositionState.MarginCheckCode <= ImpositionState.SourcePageCountText Then
                    ImpositionState.MarginRowIndex = ImpositionState.MarginCheckCode
                Else
                    ImpositionState.MarginRowIndex = 1
                End If

                Edytuj_wiersz()

                Cursor.Current = System.Windows.Forms.Cursors.Arrow
            End If

            ' Verification is repeated only when the last result was not OK. The preview is
            ' redrawn either way.
            If Weryfikacja_OK = False Then Weryfikuj_po_wczytaniu()
            Rysuj_ctp_I(False)
            Me.Refresh()
        End If

        Viewer1I.Enabled = True
        Viewer2I.Enabled = True

    End Sub

    ''' <summary>
    ''' The dialog's result is applied to every selected row, not only the current row.
    ''' </summary>
    Public Sub Edytuj_wiersz()

        My.Forms.Form_DodajPlik.ShowDialog()

        Cursor.Current = System.Windows.Forms.Cursors.Default


        If My.Forms.Form_DodajPlik.DialogResult = DialogResult.OK Then

            ' The chosen page must be measured first. This fills ImpositionState and
            ' SettingsExporter.CurrentPage, which the column writes below read.
            SettingsExporter.TryMeasureFilePage(My.Forms.Form_DodajPlik.Button_Open.Text, My.Forms.Form_DodajPlik.NUD_Strona.Value, True)

            For i As Integer = 0 To tabela.RowCount - 1

                If tabela.Rows(i).Selected = True Then

                    tabela.Item(1, i).Value = My.Forms.Form_DodajPlik.NUD_Strona.Value
                    tabela.Item(2, i).Value = System.IO.Path.GetFileName(My.Forms.Form_DodajPlik.Button_Open.Text)

                    ' For 0 and 180 the size and the crop and trim boxes keep their width and
                    ' height order. For any other rotation they are swapped.
                    If SettingsExporter.PageRotation = 0 Or SettingsExporter.PageRotation = 180 Then
                        tabela.Item(3, i).Value = Math.Round(CDbl(ImpositionState.TrimWidthMm), 1)
                        tabela.Item(4, i).Value = Math.Round(CDbl(ImpositionState.TrimHeightMm), 1)
                        tabela.Item(7, i).Value = SettingsExporter.CurrentPage.CropBox.Width
                        tabela.Item(8, i).Value = SettingsExporter.CurrentPage.CropBox.Height

                        tabela.Item(10, i).Value = SettingsExporter.CurrentPage.TrimBox.Width
                        tabela.Item(11, i).Value = SettingsExporter.CurrentPage.TrimBox.Height

                    Else
                        tabela.Item(3, i).Value = Math.Round(CDbl(ImpositionState.TrimHeightMm), 1)
                        tabela.Item(4, i).Value = Math.Round(CDbl(ImpositionState.TrimWidthMm), 1)
                        tabela.Item(7, i).Value = SettingsExporter.CurrentPage.CropBox.Height
                        tabela.Item(8, i).Value = SettingsExporter.CurrentPage.CropBox.Width

                        tabela.Item(10, i).Value = SettingsExporter.CurrentPage.TrimBox.Height
                        tabela.Item(11, i).Value = SettingsExporter.CurrentPage.TrimBox.Width
                    End If

                    tabela.Item(5, i).Value = ImpositionState.SourcePageCountText
                    tabela.Item(6, i).Value = My.Forms.Form_DodajPlik.Button_Open.Text

                    ' The gap columns 12 to 15 change only for exactly 0, 90, 180 or 270. Any
                    ' other rotation leaves their previous values.
                    If SettingsExporter.PageRotation = 0 Then
                        tabela.Item(12, i).Value = ImpositionState.PageGapLeftMm
                        tabela.Item(13, i).Value = ImpositionState.PageGapRightMm
                        tabela.Item(14, i).Value = ImpositionState.PageGapBottomMm
                        tabela.Item(15, i).Value = ImpositionState.PageGapTopMm

                    End If

                    ' A half turn swaps left with right and top with bottom.
                    If SettingsExporter.PageRotation = 180 Then
                        tabela.Item(12, i).Value = ImpositionState.PageGapRightMm
                        tabela.Item(13, i).Value = ImpositionState.PageGapLeftMm
                        tabela.Item(14, i).Value = ImpositionState.PageGapTopMm
                        tabela.Item(15, i).Value = ImpositionState.PageGapBottomMm

                    End If

                    ' For 90 and 270 the four gap values shift by a quarter turn, so each column
                    ' keeps the page edge it had before rotation.
                    If SettingsExporter.PageRotation = 90 Then
                        tabela.Item(12, i).Value = ImpositionState.PageGapTopMm
                        tabela.Item(13, i).Value = ImpositionState.PageGapBottomMm
                        tabela.Item(14, i).Value = ImpositionState.PageGapLeftMm
                        tabela.Item(15, i).Value = ImpositionState.PageGapRightMm

                    End If

                    ' This mapping is the reverse of the 90-degree case.
                    If SettingsExporter.PageRotation = 270 Then
                        tabela.Item(12, i).Value = ImpositionState.PageGapBottomMm
                        tabela.Item(13, i).Value = ImpositionState.PageGapTopMm
                        tabela.Item(14, i).Value = ImpositionState.PageGapRightMm
                        tabela.Item(15, i).Value = ImpositionState.PageGapLeftMm

                    End If

                    tabela.Item(17, i).Value = StringTable.LookupString(43630)

                    tabela.Item(18, i).Value = SettingsExporter.PageRotation.ToString

                    tabela.Item(19, i).Value = CStr(ImpositionState.IsPdfXCompliant)

                    ' Orientation is taken from the rounded size columns, and a square page counts
                    ' as "PION". For example, 210 by 297 gives "PION", and 297 by 210 gives
                    ' "POZIOM".
                    If (tabela.Item(3, i).Value <= tabela.Item(4, i).Value) Then
                        tabela.Item(16, i).Value = "PION"
                    Else
                        tabela.Item(16, i).Value = "POZIOM"
                    End If


                End If

            Next

            ' The summary for the active tab is recomputed before renumbering, so the new sizes
            ' are included.
            If SettingsExporter.ActiveSourceTab = "Prinera I" Then Podsumuj_skladke_I()
            If SettingsExporter.ActiveSourceTab = "Prinera M" Then Zmien_skladke_M()


            Przenumeruj()
            ZmienMenu_DGW_ListaPlikow()


        End If

        ' The cursor is reset again whether or not the dialog was accepted.
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

#End Region


End Class
End Namespace
