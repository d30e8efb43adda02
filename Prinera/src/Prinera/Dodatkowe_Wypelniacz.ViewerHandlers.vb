' Event handlers for a form that places up to five overlay files over a base PDF. Slot 0 holds the
' base document shown in Viewer. Slots 1 to 5 each become a coloured highlight rectangle on the
' viewer's current page, sized to the overlay's first page. Per-slot controls and state live in
' parallel arrays indexed by slot number, and the open, cancel and reload handlers read that
' number from the last character of the sender's Name. The base file must be loaded first, because
' that enables the overlay panel and resets every overlay's origin. Moving or resizing a rectangle
' writes its position and size back into the arrays, and reload rebuilds the rectangle from them.
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Annotations
Imports O2S.Components.PDFView4NET.Graphics
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Dodatkowe_Wypelniacz
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Reload buttons indexed by slot; ResetControls fills only indices 1 to 5, so index 0 stays
    ''' Nothing.
    ''' </summary>
    Private ReadOnly przyciskiReloadFile(5) As DevComponents.DotNetBar.ButtonX


    ''' <summary>
    ''' Runs on Load to bind the designer controls into the slot arrays, so the shared handlers can
    ''' reach them by index. Only labels, page spinners and open buttons have a slot 0 entry;
    ''' cancel, reload, radial menu and rotation items exist for slots 1 to 5 only.
    ''' </summary>
    Private Sub ResetControls(d As Object, e As EventArgs) Handles Me.Load
        Me.Opacity = 0
        _fileNameLabels(0) = lbl_FileName0
        _fileNameLabels(1) = lbl_FileName1
        _fileNameLabels(2) = lbl_FileName2
        _fileNameLabels(3) = lbl_FileName3
        _fileNameLabels(4) = lbl_FileName4
        _fileNameLabels(5) = lbl_FileName5
        _filePageSpinners(0) = nud_Filepage0
        _filePageSpinners(1) = nud_Filepage1
        _filePageSpinners(2) = nud_Filepage2
        _filePageSpinners(3) = nud_Filepage3
        _filePageSpinners(4) = nud_Filepage4
        _filePageSpinners(5) = nud_Filepage5
        _cancelButtons(0) = btn_OpenFile0
        _cancelButtons(1) = btn_OpenFile1
        _cancelButtons(2) = btn_OpenFile2
        _cancelButtons(3) = btn_OpenFile3
        _cancelButtons(4) = btn_OpenFile4
        _cancelButtons(5) = btn_OpenFile5
        _cancelFileButtons(1) = btn_CancelFile1
        _cancelFileButtons(2) = btn_CancelFile2
        _cancelFileButtons(3) = btn_CancelFile3
        _cancelFileButtons(4) = btn_CancelFile4
        _cancelFileButtons(5) = btn_CancelFile5
        przyciskiReloadFile(1) = btn_ReloadFile1
        przyciskiReloadFile(2) = btn_ReloadFile2
        przyciskiReloadFile(3) = btn_ReloadFile3
        przyciskiReloadFile(4) = btn_ReloadFile4
        przyciskiReloadFile(5) = btn_ReloadFile5
        _radialMenus(1) = RadialMenu1
        _radialMenus(2) = RadialMenu2
        _radialMenus(3) = RadialMenu3
        _radialMenus(4) = RadialMenu4
        _radialMenus(5) = RadialMenu5
        _rotate0Items(1) = RadialItem0Of1
        _rotate0Items(2) = RadialItem0Of2
        _rotate0Items(3) = RadialItem0Of3
        ' Slot 4 uses the unsuffixed radial items, while the other slots use the "Of" names.
        _rotate0Items(4) = RadialItem0
        _rotate0Items(5) = RadialItem0Of5
        _rotate90Items(1) = RadialItem90Of1
        _rotate90Items(2) = RadialItem90Of2
        _rotate90Items(3) = RadialItem90Of3
        _rotate90Items(4) = RadialItem90
        _rotate90Items(5) = RadialItem90Of5
        _rotate180Items(1) = RadialItem180Of1
        _rotate180Items(2) = RadialItem180Of2
        _rotate180Items(3) = RadialItem180Of3
        _rotate180Items(4) = RadialItem180
        _rotate180Items(5) = RadialItem180Of5
        _rotate270Items(1) = RadialItem270Of1
        _rotate270Items(2) = RadialItem270Of2
        _rotate270Items(3) = RadialItem270Of3
        _rotate270Items(4) = RadialItem270
        _rotate270Items(5) = RadialItem270Of5

        ' Each overlay slot gets a fixed colour, used for both its name label and its highlight
        ' annotation, so the user can match a rectangle to its file.
        _highlightColors(1) = Color.Orange
        _highlightColors(2) = Color.Tomato
        _highlightColors(3) = Color.MediumSeaGreen
        _highlightColors(4) = Color.CornflowerBlue
        _highlightColors(5) = Color.Silver

        ' The colour scheme is applied after the highlight colours are set and before the loop, so
        ' the loop's label BackColor assignments are made last.
        SettingsExporter.ApplyColorScheme(Me)
        ' Runs for i = 1 through 5 and clears each overlay slot's file name, rotation and button
        ' states; slot 0 is cleared separately below.
        Dim i As Integer = 1
        Do
            _fileNameLabels(i).BackColor = _highlightColors(i)
            _fileNameLabels(i).Text = ""
            _cancelButtons(i).Checked = False
            _cancelFileButtons(i).Checked = False
            przyciskiReloadFile(i).Checked = False
            Nazwa_plikow(i) = ""
            _pageRotations(i) = 0
            _radialMenus(i).Symbol = 0
            i += 1
        Loop While i <= 5

        btn_OpenFile0.Checked = False
        ButtonX_Wykonaj.Enabled = False
        GP_PDF.Enabled = True
        tlp_NakladanePDF.Enabled = False
        GP_RozmiarNettoStrony.Enabled = True
        GP_Powiekszenie.Enabled = True
        GP_PokazRozmiar.Enabled = True
        Viewer.Visible = False
        ' Setting Checked here does not raise Click, so OnRegionToggleChanged does not run and the
        ' button text is not updated by this line.
        RB_RegionNetto.Checked = True

        _fileNameLabels(0).Text = ""
        lblHPDF.Text = ""
        lblVPDF.Text = ""

        Me.Refresh()
    End Sub

    Public Sub RysujCropPDF()
    End Sub

    ''' <summary>
    ''' Lets the viewer compute a fit-to-width zoom, then copies that zoom into nud_Zoom so the
    ''' spinner matches. The copy raises ValueChanged, which writes the same value back to
    ''' Viewer.Zoom.
    ''' </summary>
    Private Sub btn_Szer_Click(d As Object, e As EventArgs) Handles btn_Szer.Click
        Viewer.ZoomMode = PDFZoomMode.FitToWidth
        nud_Zoom.Value = CDec(Viewer.Zoom)
        Viewer.WorkMode = UserInteractiveWorkMode.Zoom
    End Sub

    Private Sub OnZoomMode2Click(d As Object, e As EventArgs) Handles btn_Wys.Click
        Viewer.ZoomMode = PDFZoomMode.FitToHeight
        nud_Zoom.Value = CDec(Viewer.Zoom)
        Viewer.WorkMode = UserInteractiveWorkMode.Zoom
    End Sub

    ''' <summary>
    ''' Every zoom path ends here: the preset buttons and the fit buttons all change nud_Zoom, and
    ''' only this handler pushes the value into the viewer.
    ''' </summary>
    Private Sub OnZoomValueChanged(d As Object, e As EventArgs) Handles nud_Zoom.ValueChanged
        Viewer.Zoom = nud_Zoom.Value
    End Sub

    ''' <summary>
    ''' Handles Click rather than a checked-change event, so only a user click toggles annotation
    ''' visibility. While the rectangles are shown, the caption offers to hide them, and while they
    ''' are hidden it offers to show them.
    ''' </summary>
    Private Sub OnRegionToggleChanged(d As Object, e As EventArgs) Handles RB_RegionNetto.Click
        If RB_RegionNetto.Checked = True Then
            Viewer.ShowAnnotations = True
            RB_RegionNetto.Text = My.Resources.ResourceStrings.txtUkryj
        Else
            Viewer.ShowAnnotations = False
            RB_RegionNetto.Text = My.Resources.ResourceStrings.txtPokaz
        End If
    End Sub

    Private Sub OnHideAnnotations(d As Object, e As EventArgs)
        Viewer.ShowAnnotations = False
    End Sub

    ''' <summary>
    ''' The presets go through nud_Zoom, so the value must lie within that control's range before it
    ''' reaches the viewer.
    ''' </summary>
    Private Sub OnZoom50Click(d As Object, e As EventArgs) Handles btn_50.Click
        nud_Zoom.Value = 50
    End Sub

    Private Sub OnZoom100Click(d As Object, e As EventArgs) Handles btn_100.Click
        nud_Zoom.Value = 100
    End Sub

    Private Sub OnZoom500Click(d As Object, e As EventArgs) Handles btn_500.Click
        nud_Zoom.Value = 500
    End Sub

    Private Sub OnZoom1000Click(d As Object, e As EventArgs) Handles btn_1000.Click
        nud_Zoom.Value = 1000
    End Sub

    ''' <summary>
    ''' Finds which slot owns the moved annotation by reference and stores its new lower-left
    ''' corner. This keeps UpdateAnnotationRect and a later overlay reload at the position the user
    ''' dragged to.
    ''' </summary>
    Private Sub OnAfterAnnotationMove(d As Object, e As AfterAnnotationMoveEventArgs) Handles Viewer.AfterAnnotationMove
        _selectedAnnotation = e.Annotation
        Dim i As Integer = 0
        For i = 0 To 5
            If _selectedAnnotation Is _highlightAnnotations(i) Then
                _annotationX(i) = _selectedAnnotation.PDFRectangle.LLX
                _annotationY(i) = _selectedAnnotation.PDFRectangle.LLY
            End If
        Next
    End Sub

    Private Sub OnZoomMode3Click(d As Object, e As EventArgs) Handles btn_Fit.Click
        Viewer.ZoomMode = PDFZoomMode.FitToPage
        nud_Zoom.Value = CDec(Viewer.Zoom)
        Viewer.WorkMode = UserInteractiveWorkMode.Zoom
    End Sub

    ''' <summary>
    ''' After a resize, the slot's displayed size (_widthTexts/_heightTexts) and corner are updated,
    ''' but _pageWidths/_pageHeights are not, so they keep the overlay's page size for
    ''' UpdateAnnotationRect.
    ''' </summary>
    Private Sub OnAfterAnnotationResize(d As Object, e As AfterAnnotationResizeEventArgs) Handles Viewer.AfterAnnotationResize
        _selectedAnnotation = e.Annotation
        Dim i As Integer = 0
        For i = 0 To 5
            If _selectedAnnotation Is _highlightAnnotations(i) Then
                _widthTexts(i) = _highlightAnnotations(i).PDFRectangle.Width
                _heightTexts(i) = _highlightAnnotations(i).PDFRectangle.Height
                _annotationX(i) = _selectedAnnotation.PDFRectangle.LLX
                _annotationY(i) = _selectedAnnotation.PDFRectangle.LLY
            End If
        Next
    End Sub


    ''' <summary>
    ''' Loads the base document into slot 0. The slot number comes from the last character of the
    ''' sender's Name, so "btn_OpenFile0" gives 0.
    ''' </summary>
    Private Sub LoadPdfFile(d As Object, e As EventArgs) Handles btn_OpenFile0.Click
        Dim Tabela_Nr As Integer = Val(Microsoft.VisualBasic.Right(d.Name, 1))
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Nazwa_plikow(Tabela_Nr) = OpenFileDialog1.FileName
            _filePageSpinners(Tabela_Nr).Value = 1
            ' When the conversion returns an empty string, nothing further happens beyond storing
            ' the file name and resetting the spinner.
            Select Case ImpositionState.ConvertSourceToPdf(Nazwa_plikow(Tabela_Nr), CInt(_filePageSpinners(Tabela_Nr).Value))
                Case ""
                Case Else
                    _fileNameLabels(Tabela_Nr).Text = SettingsExporter.Abbreviate(System.IO.Path.GetFileName(Nazwa_plikow(Tabela_Nr)), 28)
                    _pageWidths(Tabela_Nr) = SettingsExporter.CurrentPage.CropBox.Width
                    _pageHeights(Tabela_Nr) = SettingsExporter.CurrentPage.CropBox.Height
                    ' The page count is a text value assigned to a numeric Maximum, so it is
                    ' converted implicitly and must hold a number.
                    _filePageSpinners(Tabela_Nr).Maximum = ImpositionState.SourcePageCountText
                    _filePageSpinners(Tabela_Nr).Minimum = 1
                    _filePageSpinners(Tabela_Nr).Value = 1
                    _filePageSpinners(Tabela_Nr).Enabled = True
                    Viewer.Visible = False
                    PdfDocument1.Load(Nazwa_plikow(Tabela_Nr))
                    ' The spinner is 1-based while Viewer.PageNumber is 0-based, so spinner value
                    ' 1 shows page index 0.
                    Viewer.PageNumber = _filePageSpinners(Tabela_Nr).Value - 1
                    PdfDocument1.Pages(Viewer.PageNumber).Rotation = PDFPageRotation.Degrees0
                    Viewer.Visible = True
                    btn_Fit.PerformClick()
                    ButtonX_Wykonaj.Enabled = True
                    _cropLeft = SettingsExporter.CurrentPage.MediaBox.Left
                    _cropTop = SettingsExporter.CurrentPage.MediaBox.Top
                    tlp_NakladanePDF.Enabled = True
                    ' Shows the base crop size in display units: the absolute width or height,
                    ' multiplied by ScaleFactor and rounded to one decimal.
                    lblHPDF.Text = Math.Round(Math.Abs(SettingsExporter.CurrentPage.CropBox.Width) * SettingsExporter.ScaleFactor, 1)
                    lblVPDF.Text = Math.Round(Math.Abs(SettingsExporter.CurrentPage.CropBox.Height) * SettingsExporter.ScaleFactor, 1)

                    ' A new base invalidates all overlays. Slots 1 to 5 are cleared, and each
                    ' origin is moved to the base media box's left/top, so the next overlay
                    ' rectangle starts at that corner.
                    Dim i As Integer = 0
                    For i = 1 To 5
                        _widthTexts(i) = 0
                        _heightTexts(i) = 0
                        _pageWidths(i) = 0
                        _pageHeights(i) = 0
                        _annotationX(i) = 0 + _cropLeft
                        _annotationY(i) = 0 + _cropTop
                        _pageRotations(i) = 0
                        _fileNameLabels(i).Text = ""
                        _cancelButtons(i).Checked = False
                        _cancelFileButtons(i).Enabled = False
                        _filePageSpinners(i).Enabled = False
                        przyciskiReloadFile(i).Enabled = False
                        Nazwa_plikow(i) = ""
                        _filePageSpinners(i).Value = 1
                    Next
                    Viewer.Visible = True

            End Select
        End If


        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Loads an overlay into slots 1 to 5. Its page size becomes a highlight rectangle on the base
    ''' page, which the user can then drag and resize.
    ''' </summary>
    Private Sub LoadPdfFileWithRotation(d As Object, e As EventArgs) Handles btn_OpenFile5.Click, btn_OpenFile1.Click, btn_OpenFile4.Click, btn_OpenFile2.Click, btn_OpenFile3.Click
        Dim Tabela_Nr As Integer = Val(Microsoft.VisualBasic.Right(d.Name, 1))
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Nazwa_plikow(Tabela_Nr) = OpenFileDialog1.FileName
            _filePageSpinners(Tabela_Nr).Value = 1
            Select Case ImpositionState.ConvertSourceToPdf(Nazwa_plikow(Tabela_Nr), CInt(_filePageSpinners(Tabela_Nr).Value))
                Case ""
                Case Else
                    _fileNameLabels(Tabela_Nr).Text = SettingsExporter.Abbreviate(System.IO.Path.GetFileName(Nazwa_plikow(Tabela_Nr)), 28)
                    ' For a 90 or 270 degree rotation, width and height are swapped. For example,
                    ' a 595 x 842 crop box at rotation 90 is stored as 842 wide and 595 high.
                    If SettingsExporter.PageRotation = 0 Or SettingsExporter.PageRotation = 180 Then
                        _pageWidths(Tabela_Nr) = SettingsExporter.CurrentPage.CropBox.Width
                        _pageHeights(Tabela_Nr) = SettingsExporter.CurrentPage.CropBox.Height
                    Else
                        _pageWidths(Tabela_Nr) = SettingsExporter.CurrentPage.CropBox.Height
                        _pageHeights(Tabela_Nr) = SettingsExporter.CurrentPage.CropBox.Width
                    End If
                    _filePageSpinners(Tabela_Nr).Maximum = ImpositionState.SourcePageCountText
                    _filePageSpinners(Tabela_Nr).Minimum = 1
                    _filePageSpinners(Tabela_Nr).Value = 1
                    _filePageSpinners(Tabela_Nr).Enabled = True
                    If Tabela_Nr > 0 Then
                        _cancelFileButtons(Tabela_Nr).Enabled = True
                        przyciskiReloadFile(Tabela_Nr).Enabled = True
                        _pageRotations(Tabela_Nr) = SettingsExporter.PageRotation
                        _radialMenus(Tabela_Nr).Symbol = SettingsExporter.PageRotation
                        _widthTexts(Tabela_Nr) = _pageWidths(Tabela_Nr)
                        _heightTexts(Tabela_Nr) = _pageHeights(Tabela_Nr)
                        ' Removes the slot's previous rectangle before adding a new one, so
                        ' reloading a slot does not leave two rectangles. Any exception from the
                        ' removal is ignored, so a slot without an earlier annotation still
                        ' continues.
                        Try
                            PdfDocument1.Pages(Viewer.PageNumber).Annotations.Remove(_highlightAnnotations(Tabela_Nr))
                        Catch ex As Exception
                        End Try
                        _highlightAnnotations(Tabela_Nr) = New PDFHighlightAnnotation With {.Color = New PDFRgbColor(_highlightColors(Tabela_Nr))}
                        ' The rectangle spans from the stored lower-left corner by the page size:
                        ' origin (10, 20) with size 842 x 595 gives corners (10, 20) and (852,
                        ' 615).
                        _highlightAnnotations(Tabela_Nr).PDFRectangle = New PDFRectangle(_annotationX(Tabela_Nr), _annotationY(Tabela_Nr), _annotationX(Tabela_Nr) + _pageWidths(Tabela_Nr), _annotationY(Tabela_Nr) + _pageHeights(Tabela_Nr))
                        ' Size and corner are read back from the rectangle object, so the stored
                        ' values match what the annotation actually holds.
                        _pageWidths(Tabela_Nr) = _highlightAnnotations(Tabela_Nr).PDFRectangle.Width
                        _pageHeights(Tabela_Nr) = _highlightAnnotations(Tabela_Nr).PDFRectangle.Height
                        _annotationX(Tabela_Nr) = _highlightAnnotations(Tabela_Nr).PDFRectangle.LLX
                        _annotationY(Tabela_Nr) = _highlightAnnotations(Tabela_Nr).PDFRectangle.LLY
                        _highlightAnnotations(Tabela_Nr).Color = New PDFRgbColor(_highlightColors(Tabela_Nr))
                        PdfDocument1.Pages(Viewer.PageNumber).Annotations.Add(_highlightAnnotations(Tabela_Nr))
                        Viewer.Visible = True
                        btn_Fit.PerformClick()
                        ButtonX_Wykonaj.Enabled = True
                    End If
            End Select
        End If


        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Clears one slot's file, sizes and spinner and disables its cancel and reload buttons. The
    ''' spinner Value is set to 1 before Maximum, so Value never exceeds the new Maximum.
    ''' </summary>
    Private Sub btn_CancelFile5_Click(d As Object, e As EventArgs) Handles btn_CancelFile1.Click, btn_CancelFile2.Click, btn_CancelFile3.Click, btn_CancelFile4.Click, btn_CancelFile5.Click
        Dim Tabela_Nr As Integer = Val(Microsoft.VisualBasic.Right(d.Name, 1))
        Nazwa_plikow(Tabela_Nr) = ""
        _fileNameLabels(Tabela_Nr).Text = ""
        _pageWidths(Tabela_Nr) = 0
        _pageHeights(Tabela_Nr) = 0
        _cancelFileButtons(Tabela_Nr).Enabled = False
        przyciskiReloadFile(Tabela_Nr).Enabled = False
        _widthTexts(Tabela_Nr) = 0
        _heightTexts(Tabela_Nr) = 0
        _filePageSpinners(Tabela_Nr).Value = 1
        _filePageSpinners(Tabela_Nr).Maximum = 1
        _filePageSpinners(Tabela_Nr).Minimum = 1
        _filePageSpinners(Tabela_Nr).Enabled = False
        ' For slot 0, closing the base document also hides the viewer and disables the execute
        ' button.
        If Tabela_Nr = 0 Then
            PdfDocument1.Close()
            ButtonX_Wykonaj.Enabled = False
            Viewer.Visible = False
        End If

        ' For an overlay slot, its rectangle is taken off the current page. The annotation object
        ' stays in _highlightAnnotations and is removed again before a later load adds a new one.
        If Tabela_Nr > 0 Then
            PdfDocument1.Pages(Viewer.PageNumber).Annotations.Remove(_highlightAnnotations(Tabela_Nr))
        End If
    End Sub

    ''' <summary>
    ''' Restores the slot's rectangle to the overlay's page size at its current position. For
    ''' example, a 595 x 842 overlay that was resized to 300 x 400 and moved to (50, 60) is reset to
    ''' corners (50, 60) and (645, 902).
    ''' </summary>
    Private Sub UpdateAnnotationRect(d As Object, e As EventArgs) Handles btn_ReloadFile5.Click, btn_ReloadFile1.Click, btn_ReloadFile2.Click, btn_ReloadFile3.Click, btn_ReloadFile4.Click
        Dim Tabela_Nr As Integer = Val(Microsoft.VisualBasic.Right(d.Name, 1))
        _highlightAnnotations(Tabela_Nr).PDFRectangle = New PDFRectangle(_annotationX(Tabela_Nr), _annotationY(Tabela_Nr), _annotationX(Tabela_Nr) + _pageWidths(Tabela_Nr), _annotationY(Tabela_Nr) + _pageHeights(Tabela_Nr))
        _widthTexts(Tabela_Nr) = _pageWidths(Tabela_Nr)
        _heightTexts(Tabela_Nr) = _pageHeights(Tabela_Nr)
    End Sub

End Class
End Namespace
