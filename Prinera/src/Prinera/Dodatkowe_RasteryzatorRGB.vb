' Renders the pages of an opened source file to TIFF, PNG and/or JPEG images at a chosen DPI, and
' can rebuild those images into a new PDF for print. Button_Otworz_Click converts the chosen file
' to PDF, measures its first page and opens it for rendering. ButtonX_Wykonaj_Click then checks
' the page range, fills WybraneStrony and calls ConvertPages, which renders each selected page,
' writes the images and, when merging, builds one image-filled page per rendered page. A run needs
' both SciezkaPlikuPDF and myPDF, and only opening a file sets both.
' SettingsExporter.DecorationsEnabled stays off from Shown until the form closes.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports O2S.Components.PDFRender4NET
Imports DevComponents.DotNetBar
Imports System.IO
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Public Class Dodatkowe_RasteryzatorRGB
    ''' <summary>
    ''' Przerwij is set by Escape and polled once per page in ConvertPages. WybraneStrony is indexed
    ''' by page number from 1, so slot 0 is never read. IdentyfikatorProjektuPDF is True only after
    ''' a file has been converted and measured.
    ''' </summary>
    Dim NrZadania As Integer = 0, Przerwij As Boolean = False, WybraneStrony(1) As Boolean, IdentyfikatorProjektuPDF As Boolean = False, DuzyPDF As Boolean = False
    ''' <summary>
    ''' Renderer document opened in Button_Otworz_Click. ConvertPages uses it without a null check,
    ''' which it can skip only because a run needs a non-empty SciezkaPlikuPDF, and that is set
    ''' together with this field.
    ''' </summary>
    Dim myPDF As O2S.Components.PDFRender4NET.PDFFile = Nothing
    Dim SciezkaPlikuPDF As String = ""

    ''' <summary>
    ''' Walks every source page, but renders only those flagged in WybraneStrony. Each output goes
    ''' to a folder named after the DPI, next to the PDF. Abort, or a locked output file, leaves
    ''' early without saving the merged PDF.
    ''' </summary>
    Sub ConvertPages()
        Dim path As String = ""
        ProgressCircle.Visible = True
        ProgressCircle.Value = 1
        ' The progress maximum is the source page count, and the loop below advances it once per
        ' page, including skipped ones.
        ProgressCircle.Maximum = CInt(ImpositionState.SourcePageCountText)
        Refresh()
        Przerwij = False
        Dim WynikPDF As ceTe.DynamicPDF.Document = New ceTe.DynamicPDF.Document()
        For StronaZrodlowa = 1 To CInt(ImpositionState.SourcePageCountText)
            ' Pumping messages lets the KeyDown handler set Przerwij while the loop runs.
            ' Cancelling the dialog clears the flag and carries on with the same page.
            Application.DoEvents()
            If Przerwij Then
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                    ProgressCircle.Value = 0
                    ProgressCircle.Visible = False
                    Exit Sub
                Else
                    Przerwij = False
                End If
            End If
            If WybraneStrony(StronaZrodlowa) Then

                Dim PageText As String = CStr(StronaZrodlowa)
                ' Zero-pads the page number to the digit count of the total. For example, with 120
                ' pages, page 7 gets two zeros and becomes "007", so the file names sort in page
                ' order.
                If Len(CType((Val(PageText)), String)) < Len(CType(Val(ImpositionState.SourcePageCountText), String)) Then
                    Dim ZmianaDlugosci As Integer = 0
                    Dim tempadd As String = ""

                    For ZmianaDlugosci = 1 To Len(CType(Val(ImpositionState.SourcePageCountText), String)) - Len(CType(Val(PageText), String))
                        tempadd = tempadd & "0"
                    Next
                    PageText = tempadd & PageText

                End If

                Dim Plik_PDF As String = ""
                myPDF.SerialNumber = "YOUR-PDFRENDER4NET-SERIAL"
                ' The renderer takes a zero-based page index, so source page 1 is index 0. The
                ' image is rendered once and then saved in every checked format.
                Dim page As Bitmap = myPDF.GetPageImage(StronaZrodlowa - 1, DpiNumeric.Value)
                If RB_TIFF.Checked Then
                    If Not Directory.Exists(System.IO.Path.GetDirectoryName(SciezkaPlikuPDF) & "\" & DpiNumeric.Value) Then
                        Directory.CreateDirectory(System.IO.Path.GetDirectoryName(SciezkaPlikuPDF) & "\" & DpiNumeric.Value)
                    End If
                    ' Gives, for example, "book_007.tif" inside the "300" subfolder for book.pdf
                    ' at 300 DPI.
                    Plik_PDF = System.IO.Path.GetDirectoryName(SciezkaPlikuPDF) & "\" & DpiNumeric.Value & "\" & System.IO.Path.GetFileNameWithoutExtension(SciezkaPlikuPDF) & "_" & PageText & "." & My.Resources.ResourceStrings.txtTif
                    ' Retries until the file is ready, and stops retrying once ImpositionState
                    ' reports the file as locked. A locked file then ends the whole run.
                    While Not ImpositionState.TryPrepareOutputFile(Plik_PDF)
                        If ImpositionState.IsOutputFileLocked Then Exit While
                    End While
                    If ImpositionState.IsOutputFileLocked Then
                        ProgressCircle.Value = 0
                        ProgressCircle.Visible = False
                        Exit Sub
                    End If
                    ' The path has no format placeholders, so String.Format returns it unchanged.
                    ' The Replace turns the backslashes used while building it into the platform
                    ' separator.
                    page.Save(String.Format(Plik_PDF, StronaZrodlowa - 1).Replace("\"c, System.IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Tiff)
                End If
                If RB_PNG.Checked Then
                    If Not Directory.Exists(System.IO.Path.GetDirectoryName(SciezkaPlikuPDF) & "\" & DpiNumeric.Value) Then
                        Directory.CreateDirectory(System.IO.Path.GetDirectoryName(SciezkaPlikuPDF) & "\" & DpiNumeric.Value)
                    End If
                    Plik_PDF = System.IO.Path.GetDirectoryName(SciezkaPlikuPDF) & "\" & DpiNumeric.Value & "\" & System.IO.Path.GetFileNameWithoutExtension(SciezkaPlikuPDF) & "_" & PageText & "." & My.Resources.ResourceStrings.txtPng

                    While Not ImpositionState.TryPrepareOutputFile(Plik_PDF)
                        If ImpositionState.IsOutputFileLocked Then Exit While
                    End While
                    If ImpositionState.IsOutputFileLocked Then
                        ProgressCircle.Value = 0
                        ProgressCircle.Visible = False
                        Exit Sub
                    End If
                    page.Save(String.Format(Plik_PDF, StronaZrodlowa - 1).Replace("\"c, System.IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Png)
                End If
                ' The three format blocks are independent. Plik_PDF ends up holding the last
                ' format written, and that is the file the merge step embeds: JPEG over PNG over
                ' TIFF.
                If JpgCheckBox.Checked Then
                    If Not Directory.Exists(System.IO.Path.GetDirectoryName(SciezkaPlikuPDF) & "\" & DpiNumeric.Value) Then
                        Directory.CreateDirectory(System.IO.Path.GetDirectoryName(SciezkaPlikuPDF) & "\" & DpiNumeric.Value)
                    End If
                    Plik_PDF = System.IO.Path.GetDirectoryName(SciezkaPlikuPDF) & "\" & DpiNumeric.Value & "\" & System.IO.Path.GetFileNameWithoutExtension(SciezkaPlikuPDF) & "_" & PageText & "." & My.Resources.ResourceStrings.txtJpg
                    While Not ImpositionState.TryPrepareOutputFile(Plik_PDF)
                        If ImpositionState.IsOutputFileLocked Then Exit While
                    End While
                    If ImpositionState.IsOutputFileLocked Then
                        ProgressCircle.Value = 0
                        ProgressCircle.Visible = False
                        Exit Sub
                    End If
                    page.Save(String.Format(Plik_PDF, StronaZrodlowa - 1).Replace("\"c, System.IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
                ' The bitmap is released before the merge step, which reads the image back from
                ' Plik_PDF rather than from memory.
                page.Dispose()
                If SB_Polacz.Value Then
                    ' Measuring this page fills SettingsExporter.CurrentPage, whose crop box and
                    ' trim box then size the new page.
                    SettingsExporter.TryMeasureFilePage(SciezkaPlikuPDF, StronaZrodlowa, True)
                    Dim page2 As ceTe.DynamicPDF.Page
                    ' The new page takes the source crop box size and has no margins, so the image
                    ' can cover it edge to edge.
                    page2 = New ceTe.DynamicPDF.Page(SettingsExporter.CurrentPage.CropBox.Width, SettingsExporter.CurrentPage.CropBox.Height, 0)
                    Dim pagesize As ExtendedPageDimensions
                    pagesize = New ExtendedPageDimensions(page2.Dimensions.Edge, page2.Dimensions.Body)
                    pagesize.TopMargin = 0
                    pagesize.BottomMargin = 0
                    pagesize.LeftMargin = 0
                    pagesize.RightMargin = 0
                    pagesize.TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                    pagesize.TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                    ' The trim box keeps the source trim size but is offset by the page gap.
                    ' Bottom and Right are derived from Top and Left, so the order of these
                    ' assignments matters.
                    pagesize.TrimBox.Top = ImpositionState.PageGapTop
                    pagesize.TrimBox.Bottom = pagesize.TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
                    pagesize.TrimBox.Left = ImpositionState.PageGapLeft
                    pagesize.TrimBox.Right = pagesize.TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width

                    page2.Dimensions = pagesize

                    Dim page2Image As ceTe.DynamicPDF.PageElements.Image
                    ' The image is anchored at the page origin and stretched to the full page, so
                    ' the pixel size set by the DPI does not affect the page size.
                    page2Image = New ceTe.DynamicPDF.PageElements.Image(Plik_PDF, 0, 0)
                    page2Image.Width = page2.Dimensions.Width
                    page2Image.Height = page2.Dimensions.Height
                    page2Image.Angle = 0
                    page2.Elements.Add(page2Image)

                    If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(page2)
                    WynikPDF.Pages.Add(page2)

                End If
            End If


            ' Runs for skipped pages too, so the circle reaches the page count whatever range was
            ' chosen.
            ProgressCircle.Value = ProgressCircle.Value + 1
        Next StronaZrodlowa
        ' The merged file is the PDF "<name>_Print_<dpi>_<format>.pdf" in the same resolution
        ' folder. The last checked format names it.
        If SB_Polacz.Value Then
            If RB_TIFF.Checked Then path = System.IO.Path.GetDirectoryName(SciezkaPlikuPDF) & "\" & DpiNumeric.Value & "\" & System.IO.Path.GetFileNameWithoutExtension(SciezkaPlikuPDF) & "_Print_" & DpiNumeric.Value & "_" & My.Resources.ResourceStrings.txtTif & ".pdf"
            If RB_PNG.Checked Then path = System.IO.Path.GetDirectoryName(SciezkaPlikuPDF) & "\" & DpiNumeric.Value & "\" & System.IO.Path.GetFileNameWithoutExtension(SciezkaPlikuPDF) & "_Print_" & DpiNumeric.Value & "_" & My.Resources.ResourceStrings.txtPng & ".pdf"
            If JpgCheckBox.Checked Then path = System.IO.Path.GetDirectoryName(SciezkaPlikuPDF) & "\" & DpiNumeric.Value & "\" & System.IO.Path.GetFileNameWithoutExtension(SciezkaPlikuPDF) & "_Print_" & DpiNumeric.Value & "_" & My.Resources.ResourceStrings.txtJpg & ".pdf"
            ' Written only when merging was on; WynikPDF holds a page for each rendered page, in
            ' source order.
            SettingsExporter.SaveDocument(WynikPDF, path, False)
        End If
        Try
            ' Opens the source file's folder rather than its DPI subfolder. If that fails, only
            ' the progress UI is reset.
            Process.Start(System.IO.Path.GetDirectoryName(SciezkaPlikuPDF))
        Catch ex As Exception
            ProgressCircle.Visible = False
            ProgressCircle.Value = 0
        End Try

        ProgressCircle.Value = 0
        ProgressCircle.Visible = False

        ' Resets the wait cursor set when the progress circle became visible.
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Only raises the flag; ConvertPages decides at the start of its next page whether to stop.
    ''' </summary>
    Private Sub Dodatkowe_Rasteryzator_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Przerwij = True
        End If
    End Sub

    Private Sub Dodatkowe_Rasteryzator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form stays invisible until Shown raises its opacity.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        SciezkaPlikuPDF = ""
        Button_Otworz.Text = My.Resources.ResourceStrings.txtOtworz

    End Sub

    Private Sub ButtonX_Wykonaj_Click(sender As Object, e As EventArgs) Handles ButtonX_Wykonaj.Click
        ' An empty path means no file has been opened, or the last file could not be converted to
        ' PDF or its first page could not be measured.
        If SciezkaPlikuPDF = "" Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWybierz_plik_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtOK, "", "", "?"c, False)
            Exit Sub
        End If
        If SB_ZakresStron.Value Then
            If Me.TextBox_Zakres.Text.Length = 0 Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPodaj_numery_stron_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtOK, "", "", "?"c, False)
                Exit Sub
            End If
            ' Checks only the characters: digits, ":", "-" and ",". Whether the numbers and ranges
            ' make sense is left to ParsePageRange.
            For n = 1 To Me.TextBox_Zakres.Text.Length
                If Not (Mid(Me.TextBox_Zakres.Text, n, 1) = "1" Or Mid(Me.TextBox_Zakres.Text, n, 1) = "2" Or Mid(Me.TextBox_Zakres.Text, n, 1) = "3" Or Mid(Me.TextBox_Zakres.Text, n, 1) = "4" Or Mid(Me.TextBox_Zakres.Text, n, 1) = "5" Or Mid(Me.TextBox_Zakres.Text, n, 1) = "6" Or Mid(Me.TextBox_Zakres.Text, n, 1) = "7" Or Mid(Me.TextBox_Zakres.Text, n, 1) = "8" Or Mid(Me.TextBox_Zakres.Text, n, 1) = "9" Or Mid(Me.TextBox_Zakres.Text, n, 1) = "0" Or Mid(Me.TextBox_Zakres.Text, n, 1) = ":" Or Mid(Me.TextBox_Zakres.Text, n, 1) = "-" Or Mid(Me.TextBox_Zakres.Text, n, 1) = ",") Then
                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNiedozwolony_znak_w_definicji_zakresu + ":" + Mid(Me.TextBox_Zakres.Text, n, 1), My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtOK, "", "", "!"c, False)
                    Exit Sub
                End If
            Next
        End If
        ' The second ReDim, without Preserve, clears every flag to False. Its upper bound equals
        ' the page count, so page n maps to index n.
        ReDim WybraneStrony(0)
        ReDim WybraneStrony(CInt(ImpositionState.SourcePageCountText))
        If Not SB_ZakresStron.Value Then
            For poz = 1 To CInt(ImpositionState.SourcePageCountText)
                WybraneStrony(poz) = True
            Next
            ConvertPages()
        ElseIf SettingsExporter.ParsePageRange(TextBox_Zakres.Text, WybraneStrony, CInt(ImpositionState.SourcePageCountText)) Then
            ConvertPages()
        End If
        Refresh()
    End Sub

    Private Sub Button_Otworz_Click(sender As Object, e As EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Returns the path of a PDF made from the chosen file, or an empty string on failure.
            ' Either way the previous file is dropped.
            SciezkaPlikuPDF = ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            IdentyfikatorProjektuPDF = False
            If SciezkaPlikuPDF <> "" Then
                ' A failed measurement of page 1 resets the form to its "no file" state, so
                ' ButtonX_Wykonaj_Click will refuse to run.
                If SettingsExporter.TryMeasureFilePage(SciezkaPlikuPDF, 1, False) Then
                    ' Shows the page count that ImpositionState holds after measuring;
                    ' ConvertPages and the range check use the same value.
                    GroupPanel5.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany + ":" + vbNewLine + " " + My.Resources.ResourceStrings.txtStron.ToLower + " " + ImpositionState.SourcePageCountText
                    ' Shortens the path to 48 characters so it fits on the button.
                    Button_Otworz.Text = SettingsExporter.Abbreviate(SciezkaPlikuPDF, 48)
                    IdentyfikatorProjektuPDF = True
                    myPDF = O2S.Components.PDFRender4NET.PDFFile.Open(SciezkaPlikuPDF)
                Else
                    IdentyfikatorProjektuPDF = False
                    SciezkaPlikuPDF = ""
                    Button_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
                End If
            End If

        End If
        Refresh()
    End Sub

    Private Sub SB_ZakresStron_ValueChanged(sender As Object, e As EventArgs) Handles SB_ZakresStron.ValueChanged
        TextBox_Zakres.Visible = SB_ZakresStron.Value
        LabelX2.Visible = SB_ZakresStron.Value
        ' Focus moves to the range box even when it is being hidden.
        TextBox_Zakres.Focus()
    End Sub

    Private Sub ProgressCircle_VisibleChanged(sender As Object, e As EventArgs) Handles ProgressCircle.VisibleChanged
        If ProgressCircle.Visible Then
            ' During a run, Escape no longer triggers the cancel button, and the merge switch is
            ' hidden so it cannot change while ConvertPages reads it. Both are restored when the
            ' circle hides.
            Me.CancelButton = Nothing
            SB_Polacz.Visible = False
            ProgressLayout.Dock = DockStyle.Fill
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Else
            ProgressLayout.Dock = DockStyle.None
            Me.CancelButton = BTB_Anuluj
            SB_Polacz.Visible = True
            Windows.Forms.Cursor.Current = Cursors.Default
        End If
        Refresh()
    End Sub


    Private Sub Dpi220CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Dpi220CheckBox.CheckedChanged, Dpi150CheckBox.CheckedChanged, Dpi60CheckBox.CheckedChanged, Dpi600CheckBox.CheckedChanged, Dpi350CheckBox.CheckedChanged, Dpi300CheckBox.CheckedChanged, Dpi96CheckBox.CheckedChanged, Dpi72CheckBox.CheckedChanged
        ' Each DPI checkbox keeps its resolution in Tag. Checking or unchecking one copies that
        ' value into DpiNumeric, which names the output folder and sets the rendering resolution.
        DpiNumeric.Value = CInt(sender.tag)
    End Sub

    Private Sub Dodatkowe_RasteryzatorRGB_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.Opacity = 100
        ' Turned off for as long as this form is open; the Closing handler turns it back on.
        SettingsExporter.DecorationsEnabled = False
    End Sub

    Private Sub Dodatkowe_RasteryzatorRGB_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SettingsExporter.DecorationsEnabled = True
    End Sub

End Class
End Namespace
