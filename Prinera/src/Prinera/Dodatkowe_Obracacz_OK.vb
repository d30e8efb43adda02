' A dialog that turns PDF pages by a right angle and writes the result into a new PDF.
' Button_Obroc_Click checks the chosen file and the optional page range, fills CheckBoxTable and
' calls Obroc, which rebuilds every page, turning the selected ones, and saves the result beside
' the source as a "_R" file. When IsBorderVisible is set, it calls ObrocZTabeli instead, which
' turns the single page named in TextBox_Zakres and saves it into a Rotator folder.
' ObrocStronyWPliku does a whole file with no dialog options, turning each page only by its own
' rotation. Each method reads CurrentPage and PageRotation right after calling TryMeasureFilePage
' for the same page, so the code relies on that call refreshing them. Pages with a nonzero own
' rotation are listed in a "_R.txt" file next to the source.
Imports System.IO
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Public Class Dodatkowe_Obracacz_OK
    ''' <summary>
    ''' Holds the source page count and is used to size CheckBoxTable before Obroc runs. The
    ''' single-page path sets it to 1.
    ''' </summary>
    Dim przerwij_proces As Integer = 0
    ''' <summary>
    ''' Set by OnFormKeyDown and polled by Obroc once per page. Each run clears it first, so an
    ''' Escape pressed before the run is ignored.
    ''' </summary>
    Dim ESC_klawisz As Boolean = False
    ''' <summary>
    ''' Path of the PDF being processed. Load clears it in full mode, and Button_Obroc_Click stops
    ''' with a prompt until Button_Otworz_Click fills it.
    ''' </summary>
    Public NazwaPDFprzetwarzany As String
    ''' <summary>
    ''' Output path: the source folder plus the base name, OutputFileSuffix and ".pdf". For example,
    ''' C:\a\doc.pdf gives C:\a\doc_R.pdf. Set by Button_Obroc_Click, then saved and opened by
    ''' Obroc.
    ''' </summary>
    Dim nazwa_obrobionego_pliku As String
    Private ReadOnly cUns As Integer
    Dim szer_strony_w_punktach As Single
    Dim wys_strony_w_punktach As Single
    Dim CzyZaznaczonoPDF As Boolean = False
    ''' <summary>
    ''' Indexed by 1-based page number, so slot 0 is never read. Obroc turns the pages marked True
    ''' and copies the others unturned. It must hold at least page count + 1 slots before Obroc
    ''' runs.
    ''' </summary>
    Private CheckBoxTable(1) As Boolean
    ''' <summary>
    ''' The output page being built. Each method creates a new one for every page before adding it
    ''' to the merge document.
    ''' </summary>
    Dim Pagepdf As ceTe.DynamicPDF.Page

    ''' <summary>
    ''' Only raises the flag. Obroc sees it between pages because its loop calls DoEvents.
    ''' </summary>
    Private Sub OnFormKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ESC_klawisz = True
        End If
    End Sub

    ''' <summary>
    ''' Sets up the dialog in one of two modes chosen by IsBorderVisible: full mode, or single-page
    ''' mode for ObrocZTabeli.
    ''' </summary>
    Private Sub Dodatkowe_Obracacz_OK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Kept invisible until the Shown handler raises Opacity.
        Me.Opacity = 0.0
        Call ApplyColorScheme(Me)
        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False
        ESC_klawisz = False

        ' Full mode: clears any previous file and range and enables the options.
        If IsBorderVisible = False Then
            GroupPanel3.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & ":"
            NazwaPDFprzetwarzany = ""
            TextBox_Zakres.Text = ""
            Button_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
            Button_Otworz.Enabled = True
            TableLayoutPanel3.Enabled = True
            SB_Parzyste180.Enabled = True
            SB_DodajAA.Enabled = True
            ChB_Optymalizacja.Enabled = True

        Else
            ' Single-page mode forces the even-page, add-own-rotation and optimization options off
            ' and locks them. ObrocZTabeli therefore reads SB_Parzyste180 as False and saves with
            ' ChB_Optymalizacja off.
            TableLayoutPanel3.Enabled = False
            SB_Parzyste180.Value = False
            SB_DodajAA.Value = False
            ChB_Optymalizacja.Value = False
            SB_Parzyste180.Enabled = False
            SB_DodajAA.Enabled = False
            ChB_Optymalizacja.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Validates the input, then runs either the multi-page Obroc or the single-page ObrocZTabeli,
    ''' depending on IsBorderVisible.
    ''' </summary>
    Private Sub Button_Obroc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Obroc.Click
        Dim NumerStrony As String

        If NazwaPDFprzetwarzany = "" Then
            ShowMessageDialog(My.Resources.ResourceStrings.txtWybierz_plik_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "!"c, False)
            Exit Sub
        End If

        ' OutputFileSuffix is shared state. Obroc also uses it to name its "_R.txt" log, so it
        ' must be set before Obroc is called.
        OutputFileSuffix = "_R"
        nazwa_obrobionego_pliku = Path.GetDirectoryName(NazwaPDFprzetwarzany) & "\" & Path.GetFileNameWithoutExtension(NazwaPDFprzetwarzany) & OutputFileSuffix & ".pdf"
        ' Retries TryPrepareOutputFile until it succeeds, and leaves only if IsOutputFileLocked
        ' becomes True.
        While TryPrepareOutputFile(nazwa_obrobionego_pliku) = False
            If IsOutputFileLocked = True Then
                Exit Sub
            End If
        End While

        ' Checked again after the loop, so a locked state also stops the run when the loop ended
        ' through a successful prepare.
        If IsOutputFileLocked = True Then
            Exit Sub
        End If

        If SB_ZakresStron.Value = True Then
            If TextBox_Zakres.Text.Length = 0 Then
                ShowMessageDialog(My.Resources.ResourceStrings.txtPodaj_numery_stron_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                Exit Sub
            End If

            ' Checks characters only: digits, comma and hyphen. For example, "1-3,7" passes, while
            ' "1;3" stops at ';'. Order, bounds and page counts are left to ParsePageRange.
            For K = 1 To TextBox_Zakres.Text.Length
                NumerStrony = Mid(TextBox_Zakres.Text, K, 1)
                If NumerStrony <> "0" And NumerStrony <> "1" And NumerStrony <> "2" And
                                NumerStrony <> "3" And NumerStrony <> "4" And
                                NumerStrony <> "5" And NumerStrony <> "6" And
                                NumerStrony <> "7" And NumerStrony <> "8" And
                                NumerStrony <> "9" And
                                NumerStrony <> "," And NumerStrony <> "-" And NumerStrony <> "-" Then
                    ' The message shows the first offending character after the prompt text.
                    ShowMessageDialog(My.Resources.ResourceStrings.txtNiedozwolony_znak_w_definicji_zakresu & vbCrLf & "," & Mid(TextBox_Zakres.Text, K, 1), My.Resources.ResourceStrings.txtKomunikat, "", "", "", "!"c, False)
                    Exit Sub
                End If
            Next
        End If

        If IsBorderVisible = False Then
            ' CInt throws if SourcePageCountText is not numeric.
            przerwij_proces = CInt(SourcePageCountText)
            ' A ReDim without Preserve leaves every slot False. Sizing to the page count gives
            ' valid indices 0..count, and the loop uses 1..count.
            ReDim CheckBoxTable(0)
            ReDim CheckBoxTable(przerwij_proces)

            ' With no range, every page is selected. For example, 4 pages set slots 1 to 4 to
            ' True.
            If SB_ZakresStron.Value = False Then
                For i = 1 To przerwij_proces
                    CheckBoxTable(i) = True
                Next
                Obroc()
            Else
                ' ParsePageRange marks the requested pages. If it returns False, nothing is
                ' processed and no file is written.
                If ParsePageRange(TextBox_Zakres.Text, CheckBoxTable, CInt(SourcePageCountText)) = True Then
                    Obroc()
                End If
            End If
        End If

        ' The single-page path closes the form right away; ObrocZTabeli has already set the
        ' DialogResult.
        If IsBorderVisible = True Then
            przerwij_proces = 1
            ObrocZTabeli()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Turns the single page whose number is in TextBox_Zakres and saves it as a one-page PDF in a
    ''' Rotator subfolder. DialogResult is set to OK or Cancel from the SaveDocument result.
    ''' </summary>
    Public Sub ObrocZTabeli()
        Dim KatRotacjiStrony As Integer
        Dim Szerokosc_strony_w_punktach As Single
        Dim Wysokosc_strony_w_punktach As Single
        Dim left, up As Single

        Cursor.Current = Cursors.WaitCursor
        Dim mergeDocument As New ceTe.DynamicPDF.Merger.MergeDocument
        Dim pdfReader As New ceTe.DynamicPDF.Merger.PdfDocument(NazwaPDFprzetwarzany)

        ESC_klawisz = False
        Dim mergedPage As ceTe.DynamicPDF.Merger.PdfPage = Nothing
        Dim importedArea As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing

        Me.Refresh()
        ' The range text is used directly as the page number here and again with CInt in the file
        ' name, so it must hold a single number.
        mergedPage = pdfReader.GetPage(TextBox_Zakres.Text)
        TryMeasureFilePage(NazwaPDFprzetwarzany, TextBox_Zakres.Text, True)


        ' If no radio button is checked, the angle stays at the Integer default of 0.
        If rb90.Checked = True Then KatRotacjiStrony = 90
        If rb270.Checked = True Then KatRotacjiStrony = 270
        If rb0.Checked = True Then KatRotacjiStrony = 0
        If rb180.Checked = True Then KatRotacjiStrony = 180

        ' The new page is created as Page(width, height, margin). A quarter turn swaps the crop
        ' box sides, so a 595×842 crop turned 90 gives an 842×595 page. At 0 or 180 the page keeps
        ' the crop size.
        If KatRotacjiStrony = 90 Or KatRotacjiStrony = 270 Then
            Wysokosc_strony_w_punktach = CurrentPage.CropBox.Height
            Szerokosc_strony_w_punktach = CurrentPage.CropBox.Width
        End If

        If KatRotacjiStrony = 0 Or KatRotacjiStrony = 180 Then
            Wysokosc_strony_w_punktach = CurrentPage.CropBox.Width
            Szerokosc_strony_w_punktach = CurrentPage.CropBox.Height
        End If
        Pagepdf = New ceTe.DynamicPDF.Page(Wysokosc_strony_w_punktach, Szerokosc_strony_w_punktach, 0)


        ' Each angle gets an origin offset for the imported area: 0 uses (0,0), 90 shifts x by the
        ' new page width, 270 shifts y by the new page height, and 180 shifts both. The offsets
        ' compensate for the turn of the content.
        If KatRotacjiStrony = 90 Then
            left = Wysokosc_strony_w_punktach
            up = 0.0
            If (PlatePageCount Mod 2) = 0 And SB_Parzyste180.Value = True Then
                KatRotacjiStrony = 270
                left = 0.0
                up = Szerokosc_strony_w_punktach
            End If
        End If

        If KatRotacjiStrony = 270 Then
            left = 0.0
            up = Szerokosc_strony_w_punktach
            If (PlatePageCount Mod 2) = 0 And SB_Parzyste180.Value = True Then
                KatRotacjiStrony = 90
                left = Wysokosc_strony_w_punktach
                up = 0.0
            End If
        End If

        If KatRotacjiStrony = 0 Then
            left = 0.0
            up = 0.0
            If (PlatePageCount Mod 2) = 0 And SB_Parzyste180.Value = True Then
                KatRotacjiStrony = 180
                left = Wysokosc_strony_w_punktach
                up = Szerokosc_strony_w_punktach
            End If
        End If

        If KatRotacjiStrony = 180 Then
            left = Wysokosc_strony_w_punktach
            up = Szerokosc_strony_w_punktach
            If (PlatePageCount Mod 2) = 0 And SB_Parzyste180.Value = True Then
                KatRotacjiStrony = 0
                left = 0.0
                up = 0.0
            End If
        End If


        Cursor.Current = Cursors.WaitCursor
        ' A scale of 1.0 imports the page at its original size.
        importedArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(mergedPage, left, up, 1.0)

        Dim pageDimensions As ceTe.DynamicPDF.PageDimensions = Pagepdf.Dimensions
        ' Margins are zeroed before the trim box is placed. At 0 the box starts at (PageGapLeft,
        ' PageGapTop). For example, gaps of 9 and a 595×842 trim give left 9, right 604, top 9,
        ' bottom 851.
        If KatRotacjiStrony = 0 Then
            Dim zz As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
            zz.TopMargin = 0.0
            zz.BottomMargin = 0.0
            zz.LeftMargin = 0.0
            zz.RightMargin = 0.0
            With zz.TrimBox
                .Width = CurrentPage.TrimBox.Width
                .Height = CurrentPage.TrimBox.Height
                .Top = PageGapTop
                .Bottom = .Top + CurrentPage.TrimBox.Height
                .Left = PageGapLeft
                .Right = .Left + CurrentPage.TrimBox.Width
            End With
            Pagepdf.Dimensions = zz
            importedArea.Angle = KatRotacjiStrony
        End If

        ' At 180 the gaps come from the opposite sides: the box starts at (PageGapRight,
        ' PageGapBottom).
        If KatRotacjiStrony = 180 Then
            Dim zz As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
            zz.TopMargin = 0.0
            zz.BottomMargin = 0.0
            zz.LeftMargin = 0.0
            zz.RightMargin = 0.0
            With zz.TrimBox
                .Width = CurrentPage.TrimBox.Width
                .Height = CurrentPage.TrimBox.Height
                .Top = PageGapBottom
                .Bottom = .Top + CurrentPage.TrimBox.Height
                .Left = PageGapRight
                .Right = .Left + CurrentPage.TrimBox.Width
            End With
            Pagepdf.Dimensions = zz
            importedArea.Angle = KatRotacjiStrony
        End If


        ' At 90 the box starts at (PageGapTop, PageGapRight), and Bottom and Right use the swapped
        ' trim sides.
        If KatRotacjiStrony = 90 Then
            Dim zz As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
            zz.TopMargin = 0.0
            zz.BottomMargin = 0.0
            zz.LeftMargin = 0.0
            zz.RightMargin = 0.0
            With zz.TrimBox
                .Width = CurrentPage.TrimBox.Width
                .Height = CurrentPage.TrimBox.Height
                .Top = PageGapRight
                .Bottom = .Top + CurrentPage.TrimBox.Width
                .Left = PageGapTop
                .Right = .Left + CurrentPage.TrimBox.Height
            End With
            Pagepdf.Dimensions = zz
            importedArea.Angle = KatRotacjiStrony
        End If

        ' At 270 the box starts at (PageGapBottom, PageGapLeft), and Bottom and Right again use
        ' the swapped trim sides.
        If KatRotacjiStrony = 270 Then
            Dim zz As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
            zz.TopMargin = 0.0
            zz.BottomMargin = 0.0
            zz.LeftMargin = 0.0
            zz.RightMargin = 0.0
            With zz.TrimBox
                .Width = CurrentPage.TrimBox.Width
                .Height = CurrentPage.TrimBox.Height
                .Top = PageGapLeft
                .Bottom = .Top + CurrentPage.TrimBox.Width
                .Left = PageGapBottom
                .Right = .Left + CurrentPage.TrimBox.Height
            End With
            Pagepdf.Dimensions = zz
            importedArea.Angle = KatRotacjiStrony
        End If

        Pagepdf.Elements.Add(importedArea)
        mergeDocument.Pages.Add(Pagepdf)

        Cursor.Current = Cursors.WaitCursor
        ' The output folder sits beside ImpositionState.LastOpenedFile and is created when
        ' missing.
        Dim new_folder As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(ImpositionState.LastOpenedFile), "Rotator")
        If Not Directory.Exists(new_folder) Then
            Directory.CreateDirectory(new_folder)
        End If

        ' LastError carries the output path into SaveDocument. For example, page 5 of doc.pdf at
        ' 90 gives Rotator\doc_5_R90.pdf.
        LastError = Path.Combine(new_folder, Path.GetFileNameWithoutExtension(NazwaPDFprzetwarzany) & "_" & CInt(TextBox_Zakres.Text) & "_R" & KatRotacjiStrony & ".pdf")

        ' IsMergeEnabled is turned off only for this save and restored afterwards, whether the
        ' save succeeds or fails.
        Dim bb As Boolean = IsMergeEnabled
        IsMergeEnabled = False
        If SaveDocument(mergeDocument, LastError, ChB_Optymalizacja.Value) = False Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

        IsMergeEnabled = bb

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds every source page into a new document. Selected pages are turned by the chosen
    ''' angle (plus the page's own rotation when SB_DodajAA is on), and the rest are copied at 0.
    ''' The result is saved to nazwa_obrobionego_pliku, and the file and its folder are then opened.
    ''' Requires CheckBoxTable, OutputFileSuffix and nazwa_obrobionego_pliku to be prepared by
    ''' Button_Obroc_Click.
    ''' </summary>
    Public Sub Obroc()
        Dim numerStrony As Integer
        Dim KatRotacjiStrony As Integer
        Dim KatDocelowy As Integer
        Dim Szerokosc_strony_w_punktach As Single
        Dim Wysokosc_strony_w_punktach As Single
        Dim left, up As Single
        Dim mergeDocument As New ceTe.DynamicPDF.Merger.MergeDocument
        Dim pdfReader As New ceTe.DynamicPDF.Merger.PdfDocument(NazwaPDFprzetwarzany)

        ESC_klawisz = False
        CP.Visible = True
        CP.Value = 1
        ' CP.Maximum is the total page count, and CP.Value is advanced once per page.
        CP.Maximum = CInt(SourcePageCountText)

        Dim mergedPage As ceTe.DynamicPDF.Merger.PdfPage = Nothing
        Dim importedArea As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing
        Dim ErrorOK = False
        ' The log is created fresh at the start of the run. It is kept only if at least one page
        ' with its own rotation is written to it.
        Dim sw = New StreamWriter(System.IO.Path.GetDirectoryName(NazwaPDFprzetwarzany) & "\" & Path.GetFileNameWithoutExtension(NazwaPDFprzetwarzany) & (OutputFileSuffix & ".txt"))

        Me.Refresh()
        ' Walks every source page, not just the selected ones, so the output always has the same
        ' page count as the source.
        For numerStrony = 1 To CInt(SourcePageCountText)
            System.Windows.Forms.Application.DoEvents()

            ' A confirmed Escape (dialog result 1) stops the run without saving. The log is closed
            ' and deleted unless it already holds an entry. Declining clears the flag and the loop
            ' continues.
            If ESC_klawisz = True Then
                If ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak,
                       My.Resources.ResourceStrings.txtNie, "", "?"c, False) = 1 Then
                    CP.Value = 0
                    CP.Visible = False
                    sw.Close()
                    If ErrorOK = False Then
                        If File.Exists(System.IO.Path.GetDirectoryName(NazwaPDFprzetwarzany) & "\" & Path.GetFileNameWithoutExtension(NazwaPDFprzetwarzany) & (OutputFileSuffix & ".txt")) = True Then
                            File.Delete(System.IO.Path.GetDirectoryName(NazwaPDFprzetwarzany) & "\" & Path.GetFileNameWithoutExtension(NazwaPDFprzetwarzany) & (OutputFileSuffix & ".txt"))
                        End If
                    End If
                    Exit Sub
                Else
                    ESC_klawisz = False
                End If
            End If

            If CheckBoxTable(numerStrony) = True Then
                mergedPage = pdfReader.GetPage(numerStrony)
                TryMeasureFilePage(NazwaPDFprzetwarzany, numerStrony, True)
                If rb90.Checked = True Then KatRotacjiStrony = 90
                If rb270.Checked = True Then KatRotacjiStrony = 270
                If rb0.Checked = True Then KatRotacjiStrony = 0
                If rb180.Checked = True Then KatRotacjiStrony = 180

                ' Records "page,rotation" lines, such as "3,90". ErrorOK marks that the log now
                ' has content and must be kept.
                If PageRotation <> 0 Then
                    ErrorOK = True
                    Try
                        sw.WriteLine(CStr(numerStrony) & "," & CStr(PageRotation))
                    Catch ex As Exception

                    End Try
                End If


                ' Adds the page's own rotation to the chosen angle. For example, 270 + 180 = 450
                ' becomes 90. One subtraction is enough while each value is below 360.
                If SB_DodajAA.Value = True Then
                    KatRotacjiStrony = KatRotacjiStrony + PageRotation
                    If KatRotacjiStrony >= 360 Then KatRotacjiStrony = KatRotacjiStrony - 360
                End If

                ' If the sum is not one of 0, 90, 180 or 270, neither branch runs, and the sizes
                ' keep the previous page's values.
                If KatRotacjiStrony = 90 Or KatRotacjiStrony = 270 Then
                    Wysokosc_strony_w_punktach = CurrentPage.CropBox.Height
                    Szerokosc_strony_w_punktach = CurrentPage.CropBox.Width
                End If

                If KatRotacjiStrony = 0 Or KatRotacjiStrony = 180 Then
                    Wysokosc_strony_w_punktach = CurrentPage.CropBox.Width
                    Szerokosc_strony_w_punktach = CurrentPage.CropBox.Height
                End If
                Pagepdf = New ceTe.DynamicPDF.Page(Wysokosc_strony_w_punktach, Szerokosc_strony_w_punktach, 0)


                ' The final angle goes into KatDocelowy rather than back into KatRotacjiStrony.
                ' The following ifs test KatRotacjiStrony, so an even-page swap cannot be matched
                ' again by a later block.
                If KatRotacjiStrony = 90 Then
                    left = Wysokosc_strony_w_punktach
                    up = 0.0
                    KatDocelowy = KatRotacjiStrony
                    ' With SB_Parzyste180 on, even page numbers take the opposite angle: 90↔270
                    ' and 0↔180. For example, page 2 chosen at 90 becomes 270 with offset (0, page
                    ' height).
                    If (numerStrony Mod 2) = 0 And SB_Parzyste180.Value = True Then
                        KatDocelowy = 270
                        left = 0.0
                        up = Szerokosc_strony_w_punktach
                    End If
                End If

                If KatRotacjiStrony = 270 Then
                    left = 0.0
                    up = Szerokosc_strony_w_punktach
                    KatDocelowy = KatRotacjiStrony
                    If (numerStrony Mod 2) = 0 And SB_Parzyste180.Value = True Then
                        KatDocelowy = 90
                        left = Wysokosc_strony_w_punktach
                        up = 0.0
                    End If
                End If

                If KatRotacjiStrony = 0 Then
                    left = 0.0
                    up = 0.0
                    KatDocelowy = KatRotacjiStrony
                    If (numerStrony Mod 2) = 0 And SB_Parzyste180.Value = True Then
                        KatDocelowy = 180
                        left = Wysokosc_strony_w_punktach
                        up = Szerokosc_strony_w_punktach
                    End If
                End If

                If KatRotacjiStrony = 180 Then
                    left = Wysokosc_strony_w_punktach
                    up = Szerokosc_strony_w_punktach
                    KatDocelowy = KatRotacjiStrony
                    If (numerStrony Mod 2) = 0 And SB_Parzyste180.Value = True Then
                        KatDocelowy = 0
                        left = 0.0
                        up = 0.0
                    End If
                End If

            Else
                ' Unselected pages are copied at 0 onto a page the size of their crop box.
                mergedPage = pdfReader.GetPage(numerStrony)
                TryMeasureFilePage(NazwaPDFprzetwarzany, numerStrony, True)

                KatDocelowy = 0
                left = 0.0
                up = 0.0
                Wysokosc_strony_w_punktach = CurrentPage.CropBox.Width
                Szerokosc_strony_w_punktach = CurrentPage.CropBox.Height
                Pagepdf = New ceTe.DynamicPDF.Page(Wysokosc_strony_w_punktach, Szerokosc_strony_w_punktach, 0)
            End If

            importedArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(mergedPage, left, up, 1.0)

            Dim pageDimensions As ceTe.DynamicPDF.PageDimensions = Pagepdf.Dimensions
            ' At 0 the crop and trim boxes are copied unchanged from the source page.
            If KatDocelowy = 0 Then
                Dim zz As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
                zz.TopMargin = 0.0
                zz.BottomMargin = 0.0
                zz.LeftMargin = 0.0
                zz.RightMargin = 0.0
                With zz.CropBox
                    .Width = CurrentPage.CropBox.Width
                    .Height = CurrentPage.CropBox.Height
                    .Top = CurrentPage.CropBox.Top
                    .Bottom = CurrentPage.CropBox.Bottom
                    .Left = CurrentPage.CropBox.Left
                    .Right = CurrentPage.CropBox.Right
                End With

                With zz.TrimBox
                    .Width = CurrentPage.TrimBox.Width
                    .Height = CurrentPage.TrimBox.Height
                    .Top = CurrentPage.TrimBox.Top
                    .Bottom = CurrentPage.TrimBox.Bottom
                    .Left = CurrentPage.TrimBox.Left
                    .Right = CurrentPage.TrimBox.Right
                End With
                Pagepdf.Dimensions = zz
                importedArea.Angle = 0.0
            End If

            ' At 180 each box is mirrored within the body. For example, with a body 842 tall, a
            ' crop top of 10 and a height of 800, the new top is 842-10-800 = 32 and the bottom is
            ' 832. The same is done horizontally.
            If KatDocelowy = 180 Then
                Dim zz As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
                zz.TopMargin = 0.0
                zz.BottomMargin = 0.0
                zz.LeftMargin = 0.0
                zz.RightMargin = 0.0
                With zz.CropBox
                    .Width = CurrentPage.CropBox.Width
                    .Height = CurrentPage.CropBox.Height
                    .Top = zz.Body.Height - CurrentPage.CropBox.Top - CurrentPage.CropBox.Height
                    .Bottom = .Top + CurrentPage.CropBox.Height
                    .Left = zz.Body.Width - CurrentPage.CropBox.Left - CurrentPage.CropBox.Width
                    .Right = .Left + CurrentPage.CropBox.Width
                End With

                With zz.TrimBox
                    .Width = CurrentPage.TrimBox.Width
                    .Height = CurrentPage.TrimBox.Height
                    .Top = zz.Body.Height - CurrentPage.TrimBox.Top - CurrentPage.TrimBox.Height
                    .Bottom = .Top + CurrentPage.TrimBox.Height
                    .Left = zz.Body.Width - CurrentPage.TrimBox.Left - CurrentPage.TrimBox.Width
                    .Right = .Left + CurrentPage.TrimBox.Width
                End With
                Pagepdf.Dimensions = zz
                importedArea.Angle = KatDocelowy
            End If


            ' At 90 the box sides swap, the new left takes the old top, and the new top is body
            ' height minus old left minus old width. For example, with body height 595, left 20
            ' and width 555, the new top is 20.
            If KatDocelowy = 90 Then
                Dim zz As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
                zz.TopMargin = 0.0
                zz.BottomMargin = 0.0
                zz.LeftMargin = 0.0
                zz.RightMargin = 0.0
                With zz.CropBox
                    .Width = CurrentPage.CropBox.Height
                    .Height = CurrentPage.CropBox.Width
                    .Top = zz.Body.Height - CurrentPage.CropBox.Left - CurrentPage.CropBox.Width
                    .Bottom = .Top + CurrentPage.CropBox.Width
                    .Left = CurrentPage.CropBox.Top
                    .Right = .Left + CurrentPage.CropBox.Height
                End With

                With zz.TrimBox
                    .Width = CurrentPage.TrimBox.Height
                    .Height = CurrentPage.TrimBox.Width
                    .Top = zz.Body.Height - CurrentPage.TrimBox.Left - CurrentPage.TrimBox.Width
                    .Bottom = .Top + CurrentPage.TrimBox.Width
                    .Left = CurrentPage.TrimBox.Top
                    .Right = .Left + CurrentPage.TrimBox.Height
                End With
                Pagepdf.Dimensions = zz
                importedArea.Angle = KatDocelowy
            End If

            ' At 270 the sides swap, the new top and bottom take the old left and right, and the
            ' new left is body width minus the old bottom.
            If KatDocelowy = 270 Then
                Dim zz As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
                zz.TopMargin = 0.0
                zz.BottomMargin = 0.0
                zz.LeftMargin = 0.0
                zz.RightMargin = 0.0
                With zz.CropBox
                    .Width = CurrentPage.CropBox.Height
                    .Height = CurrentPage.CropBox.Width
                    .Top = CurrentPage.CropBox.Left
                    .Bottom = CurrentPage.CropBox.Right
                    .Left = zz.Body.Width - CurrentPage.CropBox.Bottom
                    .Right = .Left + CurrentPage.CropBox.Height
                End With
                With zz.TrimBox
                    .Width = CurrentPage.TrimBox.Height
                    .Height = CurrentPage.TrimBox.Width
                    .Top = CurrentPage.TrimBox.Left
                    .Bottom = CurrentPage.TrimBox.Right
                    .Left = zz.Body.Width - CurrentPage.TrimBox.Bottom
                    .Right = .Left + CurrentPage.TrimBox.Height
                End With
                Pagepdf.Dimensions = zz
                importedArea.Angle = KatDocelowy
            End If

            ' The secondary area is added only when IsMergeEnabled is set. Rotate is reset to 0,
            ' so the turn lives only in the imported area's Angle.
            Pagepdf.Elements.Add(importedArea)
            If IsMergeEnabled = True Then
                DecorateWithSecondaryArea(Pagepdf)
            End If
            Pagepdf.Rotate = 0
            mergeDocument.Pages.Add(Pagepdf)
            CP.Value = CP.Value + 1
        Next

        ' The save result is not checked here. The shell then opens the output file and its
        ' folder; if either call fails, CP is hidden early.
        SaveDocument(mergeDocument, nazwa_obrobionego_pliku, ChB_Optymalizacja.Value)

        Try
            System.Diagnostics.Process.Start(nazwa_obrobionego_pliku)
            System.Diagnostics.Process.Start(Path.GetDirectoryName(nazwa_obrobionego_pliku))
        Catch ex As Exception

            CP.Visible = False
            CP.Value = 0
        End Try

        ' The log is kept only when some page had its own rotation; otherwise the empty file is
        ' removed.
        sw.Close()
        If ErrorOK = False Then
            If File.Exists(System.IO.Path.GetDirectoryName(NazwaPDFprzetwarzany) & "\" & Path.GetFileNameWithoutExtension(NazwaPDFprzetwarzany) & (OutputFileSuffix & ".txt")) = True Then
                File.Delete(System.IO.Path.GetDirectoryName(NazwaPDFprzetwarzany) & "\" & Path.GetFileNameWithoutExtension(NazwaPDFprzetwarzany) & (OutputFileSuffix & ".txt"))
            End If
        End If
        CP.Value = 0
        CP.Visible = False
        Cursor.Current = Cursors.Default
    End Sub

    'Button przeglądaj pliki PDF
    Private Sub Button_Otworz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Otworz.Click
        ' ConvertSourceToPdf gives the PDF path to process. An empty result leaves the file unset.
        ' The page count shown in the group title is read right after the conversion.
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            NazwaPDFprzetwarzany = ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            If NazwaPDFprzetwarzany <> "" Then
                Button_Otworz.Text = Abbreviate(NazwaPDFprzetwarzany, 48)
                szer_strony_w_punktach = CurrentPage.CropBox.Width
                wys_strony_w_punktach = CurrentPage.CropBox.Height
                CzyZaznaczonoPDF = True
                GroupPanel3.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & ":    " & SourcePageCountText & " " & My.Resources.ResourceStrings.txtStron.ToLower & "."
            Else
                CzyZaznaczonoPDF = False
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' The range box and its label are shown only while the range switch is on, and focus moves to
    ''' the box.
    ''' </summary>
    Private Sub SB_ZakresStron_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_ZakresStron.ValueChanged
        TextBox_Zakres.Visible = SB_ZakresStron.Value
        LabelX1.Visible = SB_ZakresStron.Value
        TextBox_Zakres.Focus()
    End Sub

    Private Sub ChB_Optymalizacja_ValueChanged(sender As Object, e As EventArgs) Handles ChB_Optymalizacja.ValueChanged
        ' Shows a warning when optimization is switched on, while
        ' Form_Glowna.Komunikat_sb_Optymalizacja allows it. If "do not show again" is ticked, the
        ' warning is turned off whichever button was pressed. The switch itself stays on in both
        ' cases.
        If ChB_Optymalizacja.Value = True AndAlso Form_Glowna.Komunikat_sb_Optymalizacja Then
            If ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, My.Resources.ResourceStrings.txtOstrzezenie, "", "", "", "?"c, True) = DialogResult.Cancel Then
                If DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                    Form_Glowna.Komunikat_sb_Optymalizacja = False
                    Exit Sub
                End If
            Else
                If DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                    Form_Glowna.Komunikat_sb_Optymalizacja = False
                End If
            End If
        End If
    End Sub

    Private Sub CP_VisibleChanged(sender As Object, e As EventArgs) Handles CP.VisibleChanged
        ' While CP is visible, CancelButton is removed so Escape is not used to close the form,
        ' and the key is left to OnFormKeyDown. TLP fills the form during the run.
        If CP.Visible = True Then
            Me.CancelButton = Nothing
            TLP.Dock = DockStyle.Fill
            Cursor.Current = Cursors.WaitCursor
        Else
            Me.CancelButton = BTB_Anuluj
            TLP.Dock = DockStyle.None
            Cursor.Current = Cursors.Default
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Turns every page of Nazwa_p only by its own PageRotation and saves it as base_R.pdf without
    ''' optimization. Returns that path, or an empty string when SaveDocument returns False. The
    ''' "_R.txt" log is written and closed but not deleted.
    ''' </summary>
    Function ObrocStronyWPliku(Nazwa_p As String, ByVal ilosc_stron As Integer) As String
        Dim nazwaWyniku As String
        Dim numerStrony As Integer
        Dim KatRotacjiStrony As Integer
        Dim Szerokosc_strony_w_punktach As Single
        Dim Wysokosc_strony_w_punktach As Single
        Dim left, up As Single
        Dim mergeDocument As New ceTe.DynamicPDF.Merger.MergeDocument
        Dim pdfReader As New ceTe.DynamicPDF.Merger.PdfDocument(Nazwa_p)
        OutputFileSuffix = "_R"
        Dim mergedPage As ceTe.DynamicPDF.Merger.PdfPage = Nothing
        Dim importedArea As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing

        nazwaWyniku = Path.GetDirectoryName(Nazwa_p) & "\" & Path.GetFileNameWithoutExtension(Nazwa_p) & OutputFileSuffix & ".pdf"
        Dim sw = New StreamWriter(System.IO.Path.GetDirectoryName(Nazwa_p) & "\" & Path.GetFileNameWithoutExtension(Nazwa_p) & (OutputFileSuffix & ".txt"))

        Form_Glowna.Label_nazwa.Text = My.Resources.ResourceStrings.txtStrona & SourcePageCountText & My.Resources.ResourceStrings.txtObrocona_zostanie_przy_optymalizacji & My.Resources.ResourceStrings.txtESC
        For numerStrony = 1 To ilosc_stron
            System.Windows.Forms.Application.DoEvents()

            ' The per-page value goes to the progress control that matches ActiveSourceTab. Any
            ' other tab value updates neither.
            If ActiveSourceTab = "MAKIETA" Then
                Form_Glowna.CP_PagePDF_i.Value = numerStrony
            End If
            If ActiveSourceTab = "MaSN" Then
                Form_Glowna.CP_PagePDF_m.Value = numerStrony
            End If

            mergedPage = pdfReader.GetPage(numerStrony)
            TryMeasureFilePage(Nazwa_p, numerStrony, True)

            If PageRotation <> 0 Then
                Try
                    sw.WriteLine(CStr(numerStrony) & "," & CStr(PageRotation))
                Catch ex As Exception

                End Try
            End If

            ' The angle is the page's own rotation, with a single 360 subtraction. For example, 90
            ' stays 90.
            KatRotacjiStrony = 0
            KatRotacjiStrony = KatRotacjiStrony + PageRotation
            If KatRotacjiStrony >= 360 Then KatRotacjiStrony = KatRotacjiStrony - 360

            If KatRotacjiStrony = 90 Or KatRotacjiStrony = 270 Then
                Wysokosc_strony_w_punktach = CurrentPage.CropBox.Height
                Szerokosc_strony_w_punktach = CurrentPage.CropBox.Width
            End If

            If KatRotacjiStrony = 0 Or KatRotacjiStrony = 180 Then
                Wysokosc_strony_w_punktach = CurrentPage.CropBox.Width
                Szerokosc_strony_w_punktach = CurrentPage.CropBox.Height
            End If
            Pagepdf = New ceTe.DynamicPDF.Page(Wysokosc_strony_w_punktach, Szerokosc_strony_w_punktach, 0)


            ' Origin offsets match those in Obroc, without any even-page swap.
            If KatRotacjiStrony = 90 Then
                left = Wysokosc_strony_w_punktach
                up = 0

            End If

            If KatRotacjiStrony = 270 Then
                left = 0
                up = Szerokosc_strony_w_punktach
            End If

            If KatRotacjiStrony = 0 Then
                left = 0.0
                up = 0.0
            End If

            If KatRotacjiStrony = 180 Then
                left = Wysokosc_strony_w_punktach
                up = Szerokosc_strony_w_punktach
            End If

            importedArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(mergedPage, left, up, 1.0)

            Dim pageDimensions As ceTe.DynamicPDF.PageDimensions = Pagepdf.Dimensions
            ' Trim boxes are placed from the PageGap values exactly as in ObrocZTabeli.
            If KatRotacjiStrony = 0 Then
                Dim zz As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
                zz.TopMargin = 0.0
                zz.BottomMargin = 0.0
                zz.LeftMargin = 0.0
                zz.RightMargin = 0.0
                With zz.TrimBox
                    .Width = CurrentPage.TrimBox.Width
                    .Height = CurrentPage.TrimBox.Height
                    .Top = PageGapTop
                    .Bottom = .Top + CurrentPage.TrimBox.Height
                    .Left = PageGapLeft
                    .Right = .Left + CurrentPage.TrimBox.Width
                End With
                Pagepdf.Dimensions = zz
                importedArea.Angle = KatRotacjiStrony
            End If

            If KatRotacjiStrony = 180 Then
                Dim zz As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
                zz.TopMargin = 0.0
                zz.BottomMargin = 0.0
                zz.LeftMargin = 0.0
                zz.RightMargin = 0.0
                With zz.TrimBox
                    .Width = CurrentPage.TrimBox.Width
                    .Height = CurrentPage.TrimBox.Height
                    .Top = PageGapBottom
                    .Bottom = .Top + CurrentPage.TrimBox.Height
                    .Left = PageGapRight
                    .Right = .Left + CurrentPage.TrimBox.Width
                End With
                Pagepdf.Dimensions = zz
                importedArea.Angle = KatRotacjiStrony
            End If


            If KatRotacjiStrony = 90 Then
                Dim zz As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
                zz.TopMargin = 0.0
                zz.BottomMargin = 0.0
                zz.LeftMargin = 0.0
                zz.RightMargin = 0.0
                With zz.TrimBox
                    .Width = CurrentPage.TrimBox.Width
                    .Height = CurrentPage.TrimBox.Height
                    .Top = PageGapRight
                    .Bottom = .Top + CurrentPage.TrimBox.Width
                    .Left = PageGapTop
                    .Right = .Left + CurrentPage.TrimBox.Height
                End With
                Pagepdf.Dimensions = zz
                importedArea.Angle = KatRotacjiStrony
            End If

            If KatRotacjiStrony = 270 Then
                Dim zz As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
                zz.TopMargin = 0.0
                zz.BottomMargin = 0.0
                zz.LeftMargin = 0.0
                zz.RightMargin = 0.0
                With zz.TrimBox
                    .Width = CurrentPage.TrimBox.Width
                    .Height = CurrentPage.TrimBox.Height
                    .Top = PageGapLeft
                    .Bottom = .Top + CurrentPage.TrimBox.Width
                    .Left = PageGapBottom
                    .Right = .Left + CurrentPage.TrimBox.Height
                End With
                Pagepdf.Dimensions = zz
                importedArea.Angle = KatRotacjiStrony
            End If

            Pagepdf.Elements.Add(importedArea)
            mergeDocument.Pages.Add(Pagepdf)

        Next

        Try
            ' A False from SaveDocument empties the returned name so the caller can detect the
            ' failure.
            If SaveDocument(mergeDocument, nazwaWyniku, False) = False Then
                nazwaWyniku = ""
            End If
        Catch ex As Exception
        End Try

        sw.Close()

        Return nazwaWyniku
    End Function

    ''' <summary>
    ''' Returns the controls and shared flags to their defaults. IsBorderVisible is cleared and
    ''' DecorationsEnabled, turned off by the Shown handler, is turned back on.
    ''' </summary>
    Private Sub Dodatkowe_Obracacz_OK_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        IsBorderVisible = False
        NazwaPDFprzetwarzany = "---------------------------"
        Button_Otworz.Text = Abbreviate("---------------------------", 48)
        Button_Otworz.Enabled = True
        SB_ZakresStron.Value = False
        TextBox_Zakres.Text = ""
        TableLayoutPanel3.Enabled = True
        SB_Parzyste180.Value = False
        SB_DodajAA.Value = False
        ChB_Optymalizacja.Value = False
        SB_Parzyste180.Enabled = True
        SB_DodajAA.Enabled = True
        ChB_Optymalizacja.Enabled = True
        DecorationsEnabled = True
    End Sub

    Private Sub ShowDialogEventHandler(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Makes the dialog visible only once it is shown, and disables decorations while it stays
        ' open.
        Me.Opacity = 100
        DecorationsEnabled = False
    End Sub

End Class
End Namespace
