' Loads a chosen page of the base PDF into the viewer and keeps per-slot overlay geometry in
' parallel arrays indexed 0 to 5, where slot 0 is the base file. A radial menu click sets a slot's
' rotation; when it turns the slot between portrait and landscape, the width and height are
' swapped and its highlight rectangle on the viewer page is rebuilt. Changing the base page
' spinner re-measures the page through SettingsExporter and resets slots 1 to 5.
' SettingsExporter.DecorationsEnabled is switched off while the form is shown and back on when it
' closes.
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Graphics
Imports O2S.Components.PDFView4NET.Annotations
Imports System.Drawing.Drawing2D
Imports SettingsExport

Namespace Prinera
Partial Public Class Dodatkowe_Wypelniacz
    Inherits DevComponents.DotNetBar.Office2007Form


#Region "Deklaracja zmiennych"


    'RadialMenu Item Clicked Event. . .
    Private Sub ApplyRotationSelection(ByVal d As Object, ByVal e As System.EventArgs) Handles RadialItem0Of5.Click, RadialItem90Of5.Click, RadialItem180Of5.Click, RadialItem270Of5.Click, RadialItem0Of1.Click, RadialItem90Of1.Click, RadialItem180Of1.Click, RadialItem270Of1.Click, RadialItem0Of2.Click, RadialItem90Of2.Click, RadialItem180Of2.Click, RadialItem270Of2.Click, RadialItem0Of3.Click, RadialItem90Of3.Click, RadialItem180Of3.Click, RadialItem270Of3.Click, RadialItem0.Click, RadialItem90.Click, RadialItem180.Click, RadialItem270.Click
        Dim r As Integer
        ' The slot index is the last character of the clicked item's name, so "RadialItem90Of3"
        ' gives slot 3, and names without "Of", such as "RadialItem270", end in "0" and give slot
        ' 0.
        r = CInt(Val(Strings.Right(CStr(d.Name), 1)))
        ' The previous rotation is kept so it can be compared with the new one to detect an
        ' orientation change.
        Dim one As Integer = CInt(_radialMenus(r).Symbol)
        Dim t As Boolean = False
        If d.Name = RadialItem90Of1.Name Or d.Name = RadialItem90Of2.Name Or d.Name = RadialItem90Of3.Name Or d.Name = RadialItem90.Name Or d.Name = RadialItem90Of5.Name Then
            _radialMenus(r).Symbol = 90
        End If

        If d.Name = RadialItem0Of1.Name Or d.Name = RadialItem0Of2.Name Or d.Name = RadialItem0Of3.Name Or d.Name = RadialItem0.Name Or d.Name = RadialItem0Of5.Name Then
            _radialMenus(r).Symbol = 0
        End If

        If d.Name = RadialItem180Of1.Name Or d.Name = RadialItem180Of2.Name Or d.Name = RadialItem180Of3.Name Or d.Name = RadialItem180.Name Or d.Name = RadialItem180Of5.Name Then
            _radialMenus(r).Symbol = 180
        End If


        If d.Name = RadialItem270Of1.Name Or d.Name = RadialItem270Of2.Name Or d.Name = RadialItem270Of3.Name Or d.Name = RadialItem270.Name Or d.Name = RadialItem270Of5.Name Then
            _radialMenus(r).Symbol = 270
        End If


        ' Nothing more happens when the chosen rotation equals the stored one.
        If _pageRotations(r) <> CDbl(_radialMenus(r).Symbol) Then

            _pageRotations(r) = CSng(_radialMenus(r).Symbol)

            ' A move from 0 or 180 to 90 or 270, or the reverse as tested below, changes
            ' orientation; 0 to 180 does not.
            If (one = 0 Or one = 180) And (CDbl(_radialMenus(r).Symbol) = 90 Or CDbl(_radialMenus(r).Symbol) = 270) Then
                t = True
            End If
            If (one = 90 Or one = 270) And (CDbl(_radialMenus(r).Symbol) = 0 Or CDbl(_radialMenus(r).Symbol) = 180) Then
                t = True
            End If
            If t = True Then
                ' Example: a 200 by 100 slot turned from 0 to 90 becomes 100 by 200, and its
                ' rectangle becomes (x, y, x+100, y+200).
                Dim sw As Single = _pageWidths(r)
                _pageWidths(r) = _pageHeights(r)
                _pageHeights(r) = sw
                ' Any error from removing the old highlight, such as when none has been added yet,
                ' is ignored so the new one can still be built.
                Try
                    PdfDocument1.Pages(Viewer.PageNumber).Annotations.Remove(_highlightAnnotations(r))
                Catch ex As Exception

                End Try
                _highlightAnnotations(r) = New Annotations.PDFHighlightAnnotation
                _highlightAnnotations(r).Color = New PDFRgbColor(_highlightColors(r))
                CType(_highlightAnnotations(r), Annotations.PDFTextMarkupAnnotation).PDFRectangle = New PDFRectangle(_annotationX(r), _annotationY(r), _annotationX(r) + _pageWidths(r), _annotationY(r) + _pageHeights(r))
                ' Size and lower-left corner are read back from the new rectangle, so the stored
                ' values match the annotation actually placed.
                _pageWidths(r) = CType(_highlightAnnotations(r), Annotations.PDFTextMarkupAnnotation).PDFRectangle.Width
                _pageHeights(r) = CType(_highlightAnnotations(r), Annotations.PDFTextMarkupAnnotation).PDFRectangle.Height
                _annotationX(r) = CType(_highlightAnnotations(r), Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLX
                _annotationY(r) = CType(_highlightAnnotations(r), Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLY
                _widthTexts(r) = _pageWidths(r)
                _heightTexts(r) = _pageHeights(r)
                _highlightAnnotations(r).Color = New PDFRgbColor(_highlightColors(r))
                PdfDocument1.Pages(Viewer.PageNumber).Annotations.Add(_highlightAnnotations(r))
            End If
        End If

    End Sub

    'Open PDF
    Private Sub LoadSourcePdf(d As Object, e As EventArgs) Handles nud_Filepage0.ValueChanged
        If Nazwa_plikow(0) <> "" Then


            Viewer.Visible = False
            ' Slot 0 takes its size and rotation from the crop box of the measured page.
            SettingsExporter.TryMeasureFilePage(Nazwa_plikow(0), CInt(_filePageSpinners(0).Value), False)
            _pageWidths(0) = SettingsExporter.CurrentPage.CropBox.Width
            _pageHeights(0) = SettingsExporter.CurrentPage.CropBox.Height
            _pageRotations(0) = SettingsExporter.PageRotation
            ' Annotations are cleared on the page still shown, before the page number changes, so
            ' highlights from the previous page are removed.
            PdfDocument1.Pages(Viewer.PageNumber).Annotations.Clear()
            ' The spinner counts pages from 1 while the viewer counts from 0.
            Viewer.PageNumber = CInt(_filePageSpinners(0).Value - 1)
            ' The displayed page is reset to no rotation; the source rotation stays only in slot
            ' 0.
            PdfDocument1.Pages(Viewer.PageNumber).Rotation = PDFPageRotation.Rotate0
            Viewer.Visible = True

            btn_Fit.PerformClick()
            ButtonX_Wykonaj.Enabled = True

            ' The media box corner becomes the origin that overlay slots start from.
            _cropLeft = SettingsExporter.CurrentPage.MediaBox.Left
            _cropTop = SettingsExporter.CurrentPage.MediaBox.Top
            tlp_NakladanePDF.Enabled = True

            ' Dimensions are shown rounded to one decimal after applying the exporter's scale
            ' factor.
            lblHPDF.Text = Math.Round(Math.Abs(SettingsExporter.CurrentPage.CropBox.Width) * SettingsExporter.ScaleFactor, 1)
            lblVPDF.Text = Math.Round(Math.Abs(SettingsExporter.CurrentPage.CropBox.Height) * SettingsExporter.ScaleFactor, 1)

            ' Loading a new base page clears overlay slots 1 to 5: sizes and rotations are zeroed,
            ' positions return to the origin, and their controls are disabled.
            For ff As Integer = 1 To 5
                _widthTexts(ff) = 0
                _heightTexts(ff) = 0
                _pageWidths(ff) = 0
                _pageHeights(ff) = 0
                _annotationX(ff) = 0 + _cropLeft
                _annotationY(ff) = 0 + _cropTop
                _pageRotations(ff) = 0
                _fileNameLabels(ff).Text = ""
                _cancelButtons(ff).Checked = False
                _cancelFileButtons(ff).Enabled = False
                _filePageSpinners(ff).Enabled = False
                przyciskiReloadFile(ff).Enabled = False
                Nazwa_plikow(ff) = ""
                _filePageSpinners(ff).Value = 1
            Next
            Viewer.Visible = True
        End If

    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs) Handles Me.Shown
        ' WinForms caps Opacity at 1, so this makes the form fully opaque.
        Me.Opacity = 100
        SettingsExporter.DecorationsEnabled = False
    End Sub

    'Zamkniecie okienka Dialogowego
    Private Sub OnFormClosing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' This restores the setting that was switched off when the form was shown.
        SettingsExporter.DecorationsEnabled = True
    End Sub

#End Region


End Class
End Namespace
