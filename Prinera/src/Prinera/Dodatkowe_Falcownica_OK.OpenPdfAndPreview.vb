' Loads a user-chosen source as a PDF, reads a page's box geometry and renders a one-page preview
' overlaid with fold marks for the fold-machine scheme selected in ListaSchematow. OpenPdfFile
' converts the file and then calls GenerujPodglad for page 1. OdczytajRozmiarStronyFalcownica
' fills SettingsExporter.CurrentPage and the four ImpositionState page gaps from a page's crop and
' trim boxes. GenerujPodglad reads those shared sizes and gaps, together with _currentFilePath and
' _isDirty, so they must describe the page being previewed before it runs. Mark positions and
' stroke widths come from config XML elements picked by the selected scheme's index.
Imports System.Globalization
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub OpenPdfFile(d As Object, e As EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            _currentFilePath = ""
            nud_Filepage.Value = 1
            nud_Filepage.Enabled = True
            ' The converted PDF path becomes the form's working file. An empty result is handled
            ' as a failure below, and GenerujPodglad then renders nothing because it needs a
            ' non-empty path.
            _currentFilePath = ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            ' The page-count text is implicitly converted to the spinner's Decimal maximum, so the
            ' user cannot select a page beyond the source.
            nud_Filepage.Maximum = ImpositionState.SourcePageCountText
            If _currentFilePath <> "" Then
                Button_Otworz.Text = SettingsExporter.Abbreviate(_currentFilePath, 48)
                ' The caption adds the page count and the crop box size, each side multiplied by
                ' ScaleFactor and rounded to one decimal place.
                GP_PDF.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & " " & My.Resources.ResourceStrings.txtStron.ToLower & " " & ImpositionState.SourcePageCountText & " " & "Wymiar [mm]: " & Math.Round(SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor, 1) & " x " & Math.Round(SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor, 1)
                Button_Falcuj.Enabled = True
            Else
                Button_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
            End If
            ' The spinner was reset above, so this always previews page 1. It renders only when
            ' _isDirty is also set.
            GenerujPodglad(nud_Filepage.Value)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the crop width and height end up positive. It returns False without
    ''' checking sizes when even the fallback read throws.
    ''' </summary>
    Public Function OdczytajRozmiarStronyFalcownica(ByVal Plik_pdf As ceTe.DynamicPDF.Merger.PdfDocument, ByVal nr_strony As Integer, ByVal komunikat As Boolean) As Boolean
        Cursor.Current = Cursors.WaitCursor
        Try
            SourcePage = New ceTe.DynamicPDF.Merger.ImportedPage(Plik_pdf.GetPage(nr_strony))
            PageRotation = SourcePage.Rotate
            SourceDimensions = SourcePage.Dimensions
            ' Copies the source page's five boxes into a dimensions object with zero margins, so
            ' the box values below are read without any margin offset.
            ExtendedDimensions = New ceTe.DynamicPDF.ExtendedPageDimensions(SourceDimensions.MediaBox, SourceDimensions.CropBox, SourceDimensions.BleedBox, SourceDimensions.TrimBox, SourceDimensions.ArtBox) With {
            .TopMargin = 0,
            .BottomMargin = 0,
            .LeftMargin = 0,
            .RightMargin = 0
            }
            SettingsExporter.CurrentPage.CropBox.Width = ExtendedDimensions.CropBox.Width
            SettingsExporter.CurrentPage.CropBox.Height = ExtendedDimensions.CropBox.Height
            SettingsExporter.CurrentPage.TrimBox.Width = ExtendedDimensions.TrimBox.Width
            SettingsExporter.CurrentPage.TrimBox.Height = ExtendedDimensions.TrimBox.Height
            SettingsExporter.CurrentPage.MediaBox.Left = ExtendedDimensions.MediaBox.Left
            SettingsExporter.CurrentPage.MediaBox.Top = ExtendedDimensions.MediaBox.Top
            ' A trim box with a zero or negative side is treated as absent. VB's And evaluates
            ' both sides.
            If ExtendedDimensions.TrimBox.Width > 0 And ExtendedDimensions.TrimBox.Height > 0 Then
                ' The gaps between crop and trim box, e.g. crop 612 wide at left 0 and trim 595
                ' wide at left 8.5 give PageGapLeft 8.5 and PageGapRight 612 - 595 -
                ' 8.5 = 8.5.
                ImpositionState.PageGapLeft = ExtendedDimensions.TrimBox.Left - ExtendedDimensions.CropBox.Left
                ImpositionState.PageGapRight = ExtendedDimensions.CropBox.Width - SettingsExporter.CurrentPage.TrimBox.Width - ImpositionState.PageGapLeft
                ' Same split vertically: PageGapTop is whatever height is left after the trim
                ' height and PageGapBottom.
                ImpositionState.PageGapBottom = ExtendedDimensions.CropBox.Bottom - ExtendedDimensions.TrimBox.Bottom
                ' For example, a crop height of 842, a trim height of 800 and a PageGapBottom of
                ' 20 give a PageGapTop of 22.
                ImpositionState.PageGapTop = ExtendedDimensions.CropBox.Height - SettingsExporter.CurrentPage.TrimBox.Height - ImpositionState.PageGapBottom
            Else
                ' Fallback: the page's whole area becomes both crop and trim box, and all gaps are
                ' zero, so marks are measured from the page edge.
                SettingsExporter.CurrentPage.CropBox.Width = CType(SourcePage.Dimensions, ceTe.DynamicPDF.AreaDimensions).Width
                SettingsExporter.CurrentPage.CropBox.Height = CType(SourcePage.Dimensions, ceTe.DynamicPDF.AreaDimensions).Height
                SettingsExporter.CurrentPage.TrimBox.Width = SettingsExporter.CurrentPage.CropBox.Width
                SettingsExporter.CurrentPage.TrimBox.Height = SettingsExporter.CurrentPage.CropBox.Height

                ' Writing the sizes back keeps ExtendedDimensions' trim box in step with
                ' CurrentPage.
                ExtendedDimensions.TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                ExtendedDimensions.TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                SettingsExporter.CurrentPage.MediaBox.Left = 0
                SettingsExporter.CurrentPage.MediaBox.Top = 0
                ImpositionState.PageGapLeft = 0
                ImpositionState.PageGapRight = 0
                ImpositionState.PageGapBottom = 0
                ImpositionState.PageGapTop = 0
            End If

        Catch ex As Exception
            ' If any step above throws, the page is read again and the same no-trim fallback is
            ' applied. This overwrites whatever the failed attempt had partly written.
            Try
                Dim importedPage As New ceTe.DynamicPDF.Merger.ImportedPage(Plik_pdf.GetPage(nr_strony))
                Dim GiveRotate As Integer = importedPage.Rotate
                SettingsExporter.CurrentPage.CropBox.Width = CType(importedPage.Dimensions, ceTe.DynamicPDF.AreaDimensions).Width
                SettingsExporter.CurrentPage.CropBox.Height = CType(importedPage.Dimensions, ceTe.DynamicPDF.AreaDimensions).Height
                SettingsExporter.CurrentPage.TrimBox.Width = SettingsExporter.CurrentPage.CropBox.Width
                SettingsExporter.CurrentPage.TrimBox.Height = SettingsExporter.CurrentPage.CropBox.Height
                SettingsExporter.CurrentPage.MediaBox.Left = 0
                SettingsExporter.CurrentPage.MediaBox.Top = 0
                ImpositionState.PageGapLeft = 0
                ImpositionState.PageGapRight = 0
                ImpositionState.PageGapBottom = 0
                ImpositionState.PageGapTop = 0
            Catch
                Return False
            End Try
        End Try
        ' A zero-area crop, for example 0 x 842, reports failure even though no exception
        ' occurred.
        If SettingsExporter.CurrentPage.CropBox.Width > 0 And SettingsExporter.CurrentPage.CropBox.Height > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds a one-page PDF in memory and opens it in Viewer. The page holds the source page, an
    ''' optional grid, an optional trim frame and, for matching sides, fold marks with optional
    ''' dimension lines.
    ''' </summary>
    Public Sub GenerujPodglad(ByVal numerstrony As Integer)
        If _currentFilePath <> "" And _isDirty Then
            Cursor.Current = Cursors.WaitCursor
            ' The current view is saved so that the new document can be reopened at the same
            ' position after Viewer.Open.
            CurrentView = Viewer.GetCurrentView
            Try
                Dim docCrop As New ceTe.DynamicPDF.Document()
                Dim mInputDocument As New ceTe.DynamicPDF.Merger.PdfDocument(_currentFilePath)
                SettingsExporter.TryMeasureDocumentPage(mInputDocument, numerstrony, True)
                ' The page is sized to the crop box with zero margin. The source page is placed at
                ' the origin at scale 1, so page coordinates match the source one to one.
                Dim CropPage As New ceTe.DynamicPDF.Page(SettingsExporter.CurrentPage.CropBox.Width, SettingsExporter.CurrentPage.CropBox.Height, 0)
                Dim pdfPage As ceTe.DynamicPDF.Merger.PdfPage = mInputDocument.GetPage(numerstrony)
                Dim importedPage As New ceTe.DynamicPDF.Merger.ImportedPageArea(pdfPage, 0, 0, 1)
                CropPage.Elements.Add(importedPage)

                Dim newDimensions As ceTe.DynamicPDF.ExtendedPageDimensions

                Dim pageDimensions = CropPage.Dimensions
                newDimensions = New ceTe.DynamicPDF.ExtendedPageDimensions _
                (pageDimensions.Edge, pageDimensions.Body) With {.TopMargin = 0,
                                                                  .BottomMargin = 0,
                                                                  .LeftMargin = 0,
                .RightMargin = 0}


                ' Positions the trim box at the gaps. For example, a PageGapLeft of 8.5 and a trim
                ' width of 595 give Left 8.5 and Right 603.5. Vertically, the box runs from
                ' PageGapTop down by the trim height.
                With newDimensions
                    .TrimBox.Width = SettingsExporter.CurrentPage.CropBox.Width
                    .TrimBox.Height = SettingsExporter.CurrentPage.CropBox.Height
                    .TrimBox.Top = ImpositionState.PageGapTop
                    .TrimBox.Bottom = .TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
                    .TrimBox.Left = ImpositionState.PageGapLeft
                    .TrimBox.Right = .TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width
                End With
                CropPage.Dimensions = newDimensions
                CropPage.Rotate = 0
                If btn_SIATKA_I.Checked Then
                    Rysuj_Siatke_mm(CropPage)
                End If
                ' The frame traces the trim box with a 0.01 stroke in _frameColor and no fill.
                If btn_PreviewTrue.Checked Then CropPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(newDimensions.TrimBox.Left, newDimensions.TrimBox.Top, newDimensions.TrimBox.Width, newDimensions.TrimBox.Height, _frameColor, Nothing, 0.01F, ceTe.DynamicPDF.LineStyle.Solid))

                Dim prawe_strony_spec As Boolean = False

                ' The Nth "Strona" element belongs to the Nth scheme in the list. "Prawa
                ' bezstronicowa" marks every page. "Prawa stronicowa" marks odd pages only, so
                ' page 3 is marked and page 4 is not. "Lewa stronicowa" marks even pages only.
                If ConfigXml.GetElementsByTagName("Strona")(ListaSchematow.SelectedIndex).InnerText = "Prawa bezstronicowa" Then prawe_strony_spec = True
                If ConfigXml.GetElementsByTagName("Strona")(ListaSchematow.SelectedIndex).InnerText = "Prawa stronicowa" And numerstrony Mod 2 = 1 Then prawe_strony_spec = True
                If ConfigXml.GetElementsByTagName("Strona")(ListaSchematow.SelectedIndex).InnerText = "Lewa stronicowa" And numerstrony Mod 2 = 0 Then prawe_strony_spec = True

                If prawe_strony_spec Then

                    Dim opusk_od_brzegu_dzielenie As Integer = 10
                    ' Reads six wing slots, M1 to M6, for horizontal positions. Commas are
                    ' replaced before invariant parsing, so "12,5" and "12.5" both give 12.5.
                    ' Non-positive slots draw nothing.
                    For itpaddr As Integer = 0 To 5
                        Dim Skrzydelo As Single = Single.Parse(ConfigXml.GetElementsByTagName("Skrzydlo_Wielkosc_M" & (itpaddr + 1).ToString)(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                        Dim Wielkosc_Kreski As Single = Single.Parse(ConfigXml.GetElementsByTagName("Text_falcowania_M_txt")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                        Dim Wielkosc_Kreski_Gora As Single = Single.Parse(ConfigXml.GetElementsByTagName("Gora_Wielkosc_M")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                        If Skrzydelo > 0 Then
                            If btn_Wymiarowanie.Checked Then RysujWPoziomyD("Szerokosc", ImpositionState.PageGapLeft, ImpositionState.PageGapTop + (opusk_od_brzegu_dzielenie * SettingsExporter.UnitScale), Skrzydelo, CropPage)
                            ' Each wing value is a distance from the trim's left edge, not from
                            ' the previous wing. The top mark runs from the page edge to
                            ' PageGapTop plus the Gora length.
                            CropPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Skrzydelo + ImpositionState.PageGapLeft, 0, Skrzydelo + ImpositionState.PageGapLeft, ImpositionState.PageGapTop + Wielkosc_Kreski_Gora, Wielkosc_Kreski, _lineColor))
                            ' The bottom mark starts at the page edge and stops PageGapBottom plus
                            ' the Gora length short of it.
                            CropPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Skrzydelo + ImpositionState.PageGapLeft, pageDimensions.Edge.Height, Skrzydelo + ImpositionState.PageGapLeft, pageDimensions.Edge.Height - ImpositionState.PageGapBottom - Wielkosc_Kreski_Gora, Wielkosc_Kreski, _lineColor))
                            ' The offset advances only for drawn wings, so successive dimension
                            ' lines stack at 10, 20, 30 times UnitScale with no gaps for skipped
                            ' slots.
                            opusk_od_brzegu_dzielenie += 10
                        End If
                    Next
                    ' The reset makes the vertical-wing dimension lines start at the same first
                    ' offset as the horizontal ones.
                    opusk_od_brzegu_dzielenie = 10
                    For itpaddr As Integer = 0 To 5
                        Dim Skrzydelo As Single = Single.Parse(ConfigXml.GetElementsByTagName("Skrzydlo_Wysokosc_M" & (itpaddr + 1).ToString)(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                        Dim Wielkosc_Kreski As Single = Single.Parse(ConfigXml.GetElementsByTagName("Text_falcowania_M_txt")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                        Dim Wielkosc_Kreski_Gora As Single = Single.Parse(ConfigXml.GetElementsByTagName("Gora_Wielkosc_M")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                        If Skrzydelo > 0 Then
                            If btn_Wymiarowanie.Checked Then RysujWPionowyD("Szerokosc", ImpositionState.PageGapLeft + (opusk_od_brzegu_dzielenie * SettingsExporter.UnitScale), ImpositionState.PageGapTop, Skrzydelo, CropPage)
                            ' The left mark is horizontal, at y = wing + PageGapTop, running from
                            ' x 0 to PageGapLeft plus the Gora length. A wing of 100 with a
                            ' PageGapTop of 8.5 puts it at y 108.5. The same
                            ' "Text_falcowania_M_txt" value is used as the stroke width.
                            CropPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, Skrzydelo + ImpositionState.PageGapTop, ImpositionState.PageGapLeft + Wielkosc_Kreski_Gora, Skrzydelo + ImpositionState.PageGapTop, Wielkosc_Kreski, _lineColor))
                            ' The right-hand mark is measured back from the page's right edge by
                            ' PageGapRight plus the Gora length.
                            CropPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(pageDimensions.Edge.Width - ImpositionState.PageGapRight - Wielkosc_Kreski_Gora, Skrzydelo + ImpositionState.PageGapTop, pageDimensions.Edge.Width, Skrzydelo + ImpositionState.PageGapTop, Wielkosc_Kreski, _lineColor))
                            opusk_od_brzegu_dzielenie += 10
                        End If
                    Next

                End If


                docCrop.Pages.Add(CropPage)
                ' The rendered PDF is kept in _previewStream. Draw leaves the stream position at
                ' the end, so it is rewound for the viewer to read from the start.
                _previewStream = New System.IO.MemoryStream
                docCrop.Draw(_previewStream)
                _previewStream.Seek(0, IO.SeekOrigin.Begin)
                Dim mDoc As New ceTe.DynamicPDF.Viewer.PdfDocument(_previewStream)
                Viewer.Open(mDoc)
                ' A failure to restore the previous view is ignored, so the preview still appears.
                Try
                    Viewer.Navigate(CurrentView, 0, 0)
                Catch ExViewer As Exception
                End Try

                Viewer.Visible = True
            Catch EX_Viewer As Exception
                ' Any failure while building or opening the preview shows a warning naming the
                ' page, hides the viewer, sets _cancelRequested and leaves the method at once.
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtStrona & " " & numerstrony & " " & My.Resources.ResourceStrings.txtNieDostepna & ", " & My.Resources.ResourceStrings.txtBladNaStronie, My.Resources.ResourceStrings.txtOstrzezenie, Application.StartupPath & My.Resources.ResourceStrings.ImgWarningMsg, "", "", "!"c, False)
                Viewer.Visible = False
                _cancelRequested = True
                Exit Sub
            End Try
            Cursor.Current = Cursors.Default
        End If

    End Sub

End Class
End Namespace
