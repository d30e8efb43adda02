' Builds the overlay output: one base PDF (slot 0) with up to eight overlay PDFs (slots 1–8)
' stamped onto each output page, written either as one PDF per page or as a single combined PDF.
' Wypelnij_tablice_stron turns each slot's from/to page range, repeat count and start offset into
' PageMap, which records for each slot which source page lands on each output page.
' OnToPageValueChanged stores the edited end page, then rebuilds PageMap and the preview.
' OnMergeClicked reads PageMap page by page: it sizes the sheet from the base page or from the
' entered dimensions, places each overlay at its anchor, and saves. The fields PageMap,
' TotalPages, FilePaths and the per-slot arrays are shared by these methods, so PageMap must be
' rebuilt after any of them changes.
Imports DevComponents.DotNetBar
Imports System.IO
Imports ceTe.DynamicPDF
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Imports ceTe.DynamicPDF.Cryptography
Imports ceTe.DynamicPDF.Imaging
Imports O2S.Components.PDFRender4NET
Imports ceTe.DynamicPDF.Merger

Namespace Prinera
Partial Public Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

    ' Globalne dla programu obsługującego pliki PDF

    ' Parametry obsługujące dokładanie stron bez konieczności kopiowania pliku

    '////////////////////////////////////////////////////////////////////////////////////////
    Private Sub OnToPageValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles II_Do_strony_0.ValueChanged
        ' Skips changes raised before the form is initialized.
        If IsInitialized Then
            ItemToPages(ActiveItemIndex) = CInt(II_Do_strony_0.Value)
            ' The apply-to-all switch is only available while the slot covers a single page (from
            ' equals to). Otherwise it is switched off as well as disabled, so a stale True cannot
            ' remain.
            If ItemToPages(ActiveItemIndex) = ItemFromPages(ActiveItemIndex) Then
                ApplyToAllSwitch.Enabled = True
            Else
                ApplyToAllSwitch.Value = False
                ApplyToAllSwitch.Enabled = False
            End If
            ' PageMap must be rebuilt before the preview, because RebuildPreview reads the new
            ' page assignments.
            Wypelnij_tablice_stron()
            RebuildPreview()
        End If
    End Sub

    '////////////////////////////////////////////////////////////////////////////////////////
    Public Sub Wypelnij_tablice_stron()

        '--------------------Wypełnienie tablicy numerami stron w trakcie tworzenia plików ostatecznych--------------------
        ReDim PageMap(8, TotalPages) 'od prawej do lewej i definiowanie tablicy - Wypelnianie tablic


        ' Column 0 is never used as an output page, because every output loop starts at 1. ReDim
        ' already leaves the array zeroed, so this loop only restates the rule that 0 means
        ' "nothing placed".
        For j As Integer = 0 To TotalPages
            PageMap(0, j) = 0
            PageMap(1, j) = 0
            PageMap(2, j) = 0
            PageMap(3, j) = 0
            PageMap(4, j) = 0
            PageMap(5, j) = 0
            PageMap(6, j) = 0
            PageMap(7, j) = 0
            PageMap(8, j) = 0
        Next

        ' Row 0 (the base file) is only filled when the page size is taken from the base PDF
        ' itself.
        If SB_RozmiarStronyDefiniowany.Value = False Then
            If _fileNames(0) <> Nothing Then
                ' An ascending range is written into consecutive columns from 1 and repeated
                ' II_MnoznikBazowy times. For example, pages 2–4 with a multiplier of 2 give
                ' columns 1–6 = 2,3,4,2,3,4.
                If ItemFromPages(0) <= ItemToPages(0) Then
                    Dim m As Integer = 1
                    For If_a As Integer = 1 To II_MnoznikBazowy.Value
                        For i As Integer = ItemFromPages(0) To ItemToPages(0)
                            PageMap(0, m) = i
                            m = m + 1
                        Next
                    Next
                End If
                ' A reversed range (from greater than to) is walked backwards, so pages 5 down to
                ' 3 give 5,4,3 per repetition.
                If ItemFromPages(0) > ItemToPages(0) Then
                    Dim m As Integer = 1
                    For If_a As Integer = 1 To II_MnoznikBazowy.Value
                        For i As Integer = ItemFromPages(0) To ItemToPages(0) Step -1
                            PageMap(0, m) = i
                            m = m + 1
                        Next
                    Next
                End If
                ' A single page with a multiplier above 1 is repeated on every output page. The
                ' ascending branch above also runs in this case, but this loop overwrites its
                ' result across all columns.
                If ItemFromPages(0) = ItemToPages(0) And II_MnoznikBazowy.Value > 1 Then

                    For If_a As Integer = 1 To TotalPages
                        PageMap(0, If_a) = ItemFromPages(0)
                    Next
                End If
            End If
        End If
        ' With a user-defined sheet size the base file contributes nothing, so row 0 is cleared.
        If SB_RozmiarStronyDefiniowany.Value = True Then

            For If_a As Integer = 1 To TotalPages
                PageMap(0, If_a) = 0
            Next

        End If


        ' Each overlay slot is placed independently, and only when a file name is set for it.
        For m As Integer = 1 To 8
            If _fileNames(m) <> Nothing Then

                If ItemFromPages(m) <= ItemToPages(m) Then
                    Dim n As Integer = 1
                    For i As Integer = ItemFromPages(m) To ItemToPages(m)
                        ' The stop check keeps the shifted column within TotalPages. When
                        ' ItemCopyCounts is above 1 it acts as a start offset: the first page
                        ' lands on column ItemCopyCounts. For example, pages 3–5, ItemCopyCounts 2
                        ' and TotalPages 4 give columns 2,3,4 = 3,4,5.
                        If n + ItemCopyCounts(m) > TotalPages + 1 Then
                            Exit For
                        End If
                        ' A count of 0 or 1 both start at column 1, because only values above 1
                        ' shift the position.
                        If ItemCopyCounts(m) > 1 Then
                            PageMap(m, n + ItemCopyCounts(m) - 1) = i
                        Else
                            PageMap(m, n) = i
                        End If

                        n = n + 1
                    Next
                End If



                ' This mirrors the ascending case for reversed ranges, with the same stop check
                ' and column shift.
                If ItemFromPages(m) > ItemToPages(m) Then
                    Dim nn As Integer = 1
                    For i As Integer = ItemFromPages(m) To ItemToPages(m) Step -1
                        If nn + ItemCopyCounts(m) > TotalPages + 1 Then
                            Exit For
                        End If
                        If ItemCopyCounts(m) > 1 Then
                            PageMap(m, nn + ItemCopyCounts(m) - 1) = i
                        Else
                            PageMap(m, nn) = i
                        End If

                        nn = nn + 1
                    Next
                End If

                ' A fixed single page fills every column from ItemCopyCounts up to the last page.
                ' This overwrites the single entry written by the ascending branch above.
                If ItemFromPages(m) = ItemToPages(m) And IsFixedPage(m) = True Then

                    For If_a As Integer = ItemCopyCounts(m) To TotalPages
                        PageMap(m, If_a) = ItemFromPages(m)
                    Next
                End If
            End If
        Next
        'Zasadniczo to jest już jako tablica gotowe
        '--------------------Wypełnienie tablicy numerami stron w trakcie tworzenia plików ostatecznych--------------------


    End Sub


    ' Start przetwarzania pliku
    '////////////////////////////////////////////////////////////////////////////////////////
    Private Sub OnMergeClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Wykonaj.Click

        ' The file name is cleared first, so the dialog opens empty when no slot has a file.
        ' Otherwise it is preset to the name and folder of the first filled slot (0–8).
        Dim i As Int32 = 0
        My.Forms.Form_Glowna.SaveFileDialog1.FileName = "" ' Trick
        For i = 0 To 8
            If (FilePaths(i) <> Nothing) Then
                My.Forms.Form_Glowna.SaveFileDialog1.FileName = Path.GetFileName(FilePaths(i))
                My.Forms.Form_Glowna.SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(FilePaths(i))
                My.Forms.Form_Glowna.SaveFileDialog1.OverwritePrompt = False
                Exit For
            End If
        Next


        '--------Sprawdzanie tego samego rozmiaru wszystkich stron------------------------------------------------
        AnyFileMissing = False
        ' Every filled overlay slot must share the FileGroups value of the first filled slot
        ' (1–8). Slot 0 is not compared. The flag named AnyFileMissing is what records a mismatch.
        Dim ktory_mnoznik As Int32 = 0
        For i = 1 To 8
            If FilePaths(i) <> "" Then
                ktory_mnoznik = FileGroups(i)
                Exit For
            End If
        Next

        For i = 1 To 8
            If FileGroups(i) <> ktory_mnoznik And FilePaths(i) <> "" Then
                AnyFileMissing = True
                Exit For
            End If
        Next

        ' On a mismatch the user is warned, and the merge is abandoned only if the dialog returns
        ' Cancel.
        If AnyFileMissing = True Then
            If AnyFileMissing = True Then
                If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtRoznaIloscStronWPlikach, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        '--------Sprawdzanie tego samego rozmiaru wszystkich stron------------------------------------------------

        ' Define Writer Stream for PDF files
        If My.Forms.Form_Glowna.SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Each filled slot is opened once here and kept for the whole run. Its index matches
            ' its row in PageMap.
            Dim output_document_temp(8) As ceTe.DynamicPDF.Merger.PdfDocument

            If FilePaths(0) <> "" Then
                output_document_temp(0) = New ceTe.DynamicPDF.Merger.PdfDocument(FilePaths(0))
            End If

            If FilePaths(1) <> "" Then
                output_document_temp(1) = New ceTe.DynamicPDF.Merger.PdfDocument(FilePaths(1))
            End If
            If FilePaths(2) <> "" Then
                output_document_temp(2) = New ceTe.DynamicPDF.Merger.PdfDocument(FilePaths(2))
            End If
            If FilePaths(3) <> "" Then
                output_document_temp(3) = New ceTe.DynamicPDF.Merger.PdfDocument(FilePaths(3))
            End If
            If FilePaths(4) <> "" Then
                output_document_temp(4) = New ceTe.DynamicPDF.Merger.PdfDocument(FilePaths(4))
            End If
            If FilePaths(5) <> "" Then
                output_document_temp(5) = New ceTe.DynamicPDF.Merger.PdfDocument(FilePaths(5))
            End If
            If FilePaths(6) <> "" Then
                output_document_temp(6) = New ceTe.DynamicPDF.Merger.PdfDocument(FilePaths(6))
            End If
            If FilePaths(7) <> "" Then
                output_document_temp(7) = New ceTe.DynamicPDF.Merger.PdfDocument(FilePaths(7))
            End If
            If FilePaths(8) <> "" Then
                output_document_temp(8) = New ceTe.DynamicPDF.Merger.PdfDocument(FilePaths(8))
            End If

            ' Progress runs from 1 to TotalPages and is stepped once per output page.
            RootLayoutPanel.Visible = True
            RootLayoutPanel.Dock = DockStyle.Fill
            ProgressIndicator.Visible = True
            ProgressIndicator.Value = 1
            ProgressIndicator.Maximum = TotalPages

            'sprawdzam nazwę plik

            Dim nazwa_pliku_wyjsciowego As String = My.Forms.Form_Glowna.SaveFileDialog1.FileName
            ' The suffix is set on the shared exporter before any path is built. The layout file,
            ' the per-page files and the combined file all include it.
            SettingsExport.SettingsExporter.OutputFileSuffix = ".NAKL"


            Dim writer_plikow_wynikowych As String = Path.GetDirectoryName(nazwa_pliku_wyjsciowego) & "\" & Path.GetFileNameWithoutExtension(nazwa_pliku_wyjsciowego) & SettingsExport.SettingsExporter.OutputFileSuffix & ".IMP"
            ' The current layout is saved next to the chosen output as "<name>.NAKL.IMP" before
            ' any PDF is produced.
            Zapisz_uklad_Nakladacz(writer_plikow_wynikowych)

            Dim nazwy_plikow_wynikowych(TotalPages) As String

            ' Calculations for all files
            Dim width_nakladacz(9) As Single
            Dim height_nakladacz(9) As Single
            ' Created before the loop so that, in combined mode, every page accumulates in this
            ' one document.
            Dim output_document_NK_temp_page As New ceTe.DynamicPDF.Document

            ' CancelRequested is cleared here and polled once per page. DoEvents lets the UI set
            ' it while the loop runs.
            Me.CancelRequested = False

            Refresh()

            For ie As Integer = 1 To TotalPages

                System.Windows.Forms.Application.DoEvents()

                If (Me.CancelRequested = True) Then

                    ' Confirming the cancel hides the progress UI and leaves at once. Per-page
                    ' files already saved stay on disk. Declining clears the flag and the run
                    ' continues.
                    If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                        ProgressIndicator.Value = 0
                        ProgressIndicator.Visible = False
                        RootLayoutPanel.Visible = False
                        RootLayoutPanel.Dock = DockStyle.None
                        Exit Sub
                    Else
                        Me.CancelRequested = False
                    End If
                End If

                ' In per-page mode each output page gets a fresh document, so every saved file
                ' holds exactly one page.
                If SB_Polacz.Value = False Then
                    output_document_NK_temp_page = New Document
                End If

                ' This is a placeholder page. It is replaced by one of the two sizing branches
                ' below, since exactly one of them runs.
                CurrentPage = New Page(100, 100, 0)

                If (SB_RozmiarStronyDefiniowany.Value = False) Then

                    ' The base page is only measured again when its page number differs from the
                    ' previous output page's. Otherwise the size values cached in the fields from
                    ' the earlier page are reused.
                    If ie > 1 Then 'Rozpatrzenie dla pierwszego przypadku jako odmiennego
                        If (PageMap(0, ie) <> PageMap(0, ie - 1)) Then
                            SettingsExport.SettingsExporter.TryMeasureFilePage(FilePaths(0), PageMap(0, ie), True)
                            _offsetX = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width
                            _offsetY = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height
                            TrimWidth = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width
                            TrimHeight = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                            TrimTop = App.Geometry.ImpositionState.PageGapTop
                            TrimLeft = App.Geometry.ImpositionState.PageGapLeft
                        End If
                    Else
                        'Rozpatrzenie dla pierwszego przypadku jako odmiennego
                        SettingsExport.SettingsExporter.TryMeasureFilePage(FilePaths(0), PageMap(0, ie), True)
                        _offsetX = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width
                        _offsetY = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height
                        TrimWidth = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width
                        TrimHeight = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                        TrimTop = App.Geometry.ImpositionState.PageGapTop
                        TrimLeft = App.Geometry.ImpositionState.PageGapLeft
                    End If
                    ' The sheet takes the base page's crop box size. The trim box starts at the
                    ' gap offsets from ImpositionState and has the base trim size, with all
                    ' margins set to 0.
                    CurrentPage = New Page(_offsetX, _offsetY, 0)
                    Dim PageDimensions_temp As PageDimensions = CurrentPage.Dimensions
                    Dim ExtendedPageDimensions_case_arkusz_strona As New ExtendedPageDimensions(PageDimensions_temp.Edge,
                                                                                                PageDimensions_temp.Body)
                    With ExtendedPageDimensions_case_arkusz_strona
                        .TopMargin = 0
                        .BottomMargin = 0
                        .LeftMargin = 0
                        .RightMargin = 0
                        .TrimBox.Width = TrimWidth
                        .TrimBox.Height = TrimHeight
                        .TrimBox.Top = TrimTop
                        .TrimBox.Bottom = .TrimBox.Top + TrimHeight
                        .TrimBox.Left = TrimLeft
                        .TrimBox.Right = .TrimBox.Left + TrimWidth
                    End With
                    CurrentPage.Dimensions = ExtendedPageDimensions_case_arkusz_strona

                    ' The base page is drawn at the origin and stretched to the crop box size, so
                    ' it fills the sheet.
                    Dim Page_temp As ceTe.DynamicPDF.Merger.PdfPage = output_document_temp(0).GetPage(PageMap(0, ie))

                    _importedPageArea = New ImportedPageArea(Page_temp, 0, 0, 1.0F) With {
                .Width = _offsetX,
                .Height = _offsetY
                    }
                    CurrentPage.Elements.Add(_importedPageArea)
                End If

                ' 2.8346456692913384 equals 72/25.4, so the entered millimetres become PDF points.
                ' The sheet is the page size plus the bleed on both sides. For example, a width of
                ' 210 and a bleed of 3 give (210+6)×2.8346 ≈ 612.28 pt, with the trim box running
                ' from 8.50 to 603.78 pt.
                If SB_RozmiarStronyDefiniowany.Value = True Then
                    CurrentPage = New Page((NUD_szerokosc_strony_NK.Value + nud_Spad.Value + nud_Spad.Value) * 2.8346456692913384,
                                (NUD_wysokosc_strony_NK.Value + nud_Spad.Value + nud_Spad.Value) * 2.8346456692913384, 0)
                    Dim PageDimensions_temp As PageDimensions = CurrentPage.Dimensions
                    Dim ExtendedPageDimensions_case_arkusz_strona As New ExtendedPageDimensions(PageDimensions_temp.Edge,
                                                                                                PageDimensions_temp.Body)
                    With ExtendedPageDimensions_case_arkusz_strona
                        .TopMargin = 0
                        .BottomMargin = 0
                        .LeftMargin = 0
                        .RightMargin = 0
                        .TrimBox.Width = NUD_szerokosc_strony_NK.Value * 2.8346456692913384
                        .TrimBox.Height = NUD_wysokosc_strony_NK.Value * 2.8346456692913384
                        .TrimBox.Top = nud_Spad.Value * 2.8346456692913384
                        .TrimBox.Bottom = nud_Spad.Value * 2.8346456692913384 + NUD_wysokosc_strony_NK.Value * 2.8346456692913384
                        .TrimBox.Left = nud_Spad.Value * 2.8346456692913384
                        .TrimBox.Right = nud_Spad.Value * 2.8346456692913384 + NUD_szerokosc_strony_NK.Value * 2.8346456692913384
                    End With
                    CurrentPage.Dimensions = ExtendedPageDimensions_case_arkusz_strona
                End If


                ' Overlays are added after the base page, in slot order 1 to 8, so higher slots
                ' are drawn over lower ones.
                For i = 1 To 8

                    If _fileNames(i) <> "" Then
                        ' A PageMap entry of 0 means the slot has no page for this output page, so
                        ' nothing is drawn.
                        If (PageMap(i, ie) <> 0) Then
                            ' Each overlay page is measured every time, because its size can
                            ' differ from page to page. It is drawn at its own crop box size,
                            ' without scaling to the sheet.
                            SettingsExport.SettingsExporter.TryMeasureFilePage(FilePaths(i), PageMap(i, ie), True)
                            width_nakladacz(i) = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width
                            height_nakladacz(i) = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height

                            '-------------------Wyliczanie dla stron w poziomie ------------------------------------------------------
                            Dim w_lokacja_x_DF As Single = 0
                            Dim w_lokacja_y_DF As Single = 0

                            ' The offset is the anchor point: L puts the page's left edge there, C
                            ' its centre and P its right edge. For example, an offset of 100 mm is
                            ' 283.46 pt, and a 283.46 pt wide page centred there starts at x =
                            ' 141.73. If the alignment matches none of the localized texts, x
                            ' stays 0.
                            If _horizontalAlignments(i) = My.Resources.ResourceStrings.LocalizedTextL Then
                                w_lokacja_x_DF = _horizontalOffsets(i) * 2.8346456692913384
                            End If
                            If _horizontalAlignments(i) = My.Resources.ResourceStrings.LocalizedTextC Then
                                w_lokacja_x_DF = _horizontalOffsets(i) * 2.8346456692913384 - width_nakladacz(i) / 2
                            End If
                            If _horizontalAlignments(i) = My.Resources.ResourceStrings.LocalizedTextP Then
                                w_lokacja_x_DF = _horizontalOffsets(i) * 2.8346456692913384 - width_nakladacz(i)
                            End If
                            '-------------------Wyliczanie dla stron w poziomie ------------------------------------------------------
                            '-------------------Wyliczanie dla stron w pionie -------------------------------------------------------
                            If _verticalAlignments(i) = My.Resources.ResourceStrings.LocalizedTextG Then
                                w_lokacja_y_DF = _verticalOffsets(i) * 2.8346456692913384
                            End If
                            If _verticalAlignments(i) = My.Resources.ResourceStrings.LocalizedTextC Then
                                w_lokacja_y_DF = _verticalOffsets(i) * 2.8346456692913384 - height_nakladacz(i) / 2
                            End If
                            If _verticalAlignments(i) = My.Resources.ResourceStrings.LocalizedTextD Then
                                w_lokacja_y_DF = _verticalOffsets(i) * 2.8346456692913384 - height_nakladacz(i)
                            End If


                            'Wyliczanie pozycji BoxeBoxa na podstawie lokacji strony !!!!!

                            Dim page_temp_nr As ceTe.DynamicPDF.Merger.PdfPage = output_document_temp(i).GetPage(PageMap(i, ie))

                            _importedPageArea = New ImportedPageArea(page_temp_nr, w_lokacja_x_DF, w_lokacja_y_DF, 1.0F) With {
                        .Width = width_nakladacz(i),
                        .Height = height_nakladacz(i)
                            }
                            CurrentPage.Elements.Add(_importedPageArea)

                        End If
                    End If
                Next

                ' The page is decorated before it is added to the document, so the extra area is
                ' saved with it.
                If SettingsExport.SettingsExporter.IsMergeEnabled = True Then
                    SettingsExport.SettingsExporter.DecorateWithSecondaryArea(CurrentPage)
                End If
                output_document_NK_temp_page.Pages.Add(CurrentPage)

                If SB_Polacz.Value = False Then
                    Dim HowMany As String = ie

                    ' The page number is zero-padded to the digit count of lblIloscStron, so the
                    ' files sort in order. For example, page 7 of 120 becomes "007", giving
                    ' "<name>.NAKL.TMP.007.pdf".
                    If Len(CStr(Val(HowMany))) < Len(CStr(Val(lblIloscStron.Text))) Then

                        Dim d_a As Integer = 0
                        Dim d_b As String = ""

                        For d_a = 1 To (Len(CStr(Val(lblIloscStron.Text))) - (Len(CStr(Val(HowMany)))))
                            d_b = d_b & "0"
                        Next
                        HowMany = d_b & HowMany
                    End If

                    SettingsExport.SettingsExporter.SaveDocument(output_document_NK_temp_page, Path.GetDirectoryName(nazwa_pliku_wyjsciowego) & "\" & Path.GetFileNameWithoutExtension(nazwa_pliku_wyjsciowego) & SettingsExport.SettingsExporter.OutputFileSuffix & ".TMP." & HowMany & ".pdf", False)
                End If
                ProgressIndicator.Value = ProgressIndicator.Value + 1
            Next

            ' Łączy pliki tymczasowe jeżeli wymagane przez użytkownika
            If SB_Polacz.Enabled = True And SB_Polacz.Value = True Then
                MergedOutputPath = Path.GetDirectoryName(nazwa_pliku_wyjsciowego) & "\" & Path.GetFileNameWithoutExtension(nazwa_pliku_wyjsciowego) & SettingsExport.SettingsExporter.OutputFileSuffix & ".pdf"
                SettingsExport.SettingsExporter.SaveDocument(output_document_NK_temp_page, MergedOutputPath, False)
            End If

            ' This opens the output folder and then the combined file. Any exception from either
            ' call only hides the progress UI, which is reset again below either way.
            Try
                Process.Start(Path.GetDirectoryName(nazwa_pliku_wyjsciowego))
                Process.Start(MergedOutputPath)
            Catch ex As Exception
                ProgressIndicator.Visible = False
                ProgressIndicator.Value = 0
                RootLayoutPanel.Visible = False
                RootLayoutPanel.Dock = DockStyle.None
            End Try

            ProgressIndicator.Value = 0
            ProgressIndicator.Visible = False
            RootLayoutPanel.Visible = False
            RootLayoutPanel.Dock = DockStyle.None
            Cursor.Current = Cursors.Default

            ' One folder window is opened for each filled input slot, even when several slots
            ' share a folder.
            If Not FilePaths(0) = "" Then
                Process.Start(Path.GetDirectoryName(FilePaths(0)))
            End If

            If Not FilePaths(1) = "" Then
                Process.Start(Path.GetDirectoryName(FilePaths(1)))
            End If

            If Not FilePaths(2) = "" Then
                Process.Start(Path.GetDirectoryName(FilePaths(2)))
            End If

            If Not FilePaths(3) = "" Then
                Process.Start(Path.GetDirectoryName(FilePaths(3)))
            End If

            If Not FilePaths(4) = "" Then
                Process.Start(Path.GetDirectoryName(FilePaths(4)))
            End If

            If Not FilePaths(5) = "" Then
                Process.Start(Path.GetDirectoryName(FilePaths(5)))
            End If

            If Not FilePaths(6) = "" Then
                Process.Start(Path.GetDirectoryName(FilePaths(6)))
            End If
            If Not FilePaths(7) = "" Then
                Process.Start(Path.GetDirectoryName(FilePaths(7)))
            End If
            If Not FilePaths(8) = "" Then
                Process.Start(Path.GetDirectoryName(FilePaths(8)))
            End If

        End If

        ' This runs whether or not the save dialog was confirmed.
        Refresh()

    End Sub
End Class
End Namespace
