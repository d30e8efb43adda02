' Turns each page of a source PDF into a sheet with a bleed border, eyes, optional frames and
' captions, saves each sheet as its own PDF, and can then slice that saved sheet into overlapping
' tiles. The click handler first builds three colours from form fields, asks for confirmation
' through a save dialog, and then loops over the pages up to nud_Filepage.Maximum while updating a
' shared progress form. For each page it sizes the sheet into the _pageWidth and _pageHeight
' fields and fills the bleed. It then places eyes through DrawEye in one of three layouts and adds
' frames and captions. After writing the file, it can re-import that file and write tiles from the
' _verticalCutPositions and _horizontalCutPositions tables. A locked output file or a failed save
' closes the progress form and ends the whole run, leaving the files already written on disk.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Merger
Imports DevComponents.DotNetBar
Imports System.Drawing.Drawing2D
Imports ceTe.DynamicPDF.PageElements.Barcoding
Imports ceTe.DynamicPDF.Text
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Dodatkowe_Oczkowator2
    Inherits Office2007Form
#Region "Buttons"
    ''' <summary>
    ''' Runs the whole export on one click. Layout values from the form are multiplied by
    ''' SettingsExporter.UnitScale, so coordinates below are in output units. Percentage colour
    ''' fields are divided by 100 to give the 0–1 fractions that CmykColor and SpotColor take.
    ''' </summary>
    Private Sub ButtonX_Wykonaj_Click(sender As Object, e As EventArgs) Handles ButtonX_Wykonaj.Click
        ' Colour for the bleed fill. The four percentages become CMYK fractions; for example, cyan
        ' 40 gives 0.4. When _isSpotColor is True, this value is replaced just below.
        Dim kolorOczekaNiebieski As Color = Nothing
        If _isSpotColor = False Then kolorOczekaNiebieski = New CmykColor(_colorCyan / 100, _colorMagenta / 100, _colorYellow / 100, _colorBlack / 100)

        ' In the spot branch, the CMYK built from the same fields is the alternate colour of an
        ' ink named _colorName, and _spotTint / 100 is the tint.
        If _isSpotColor = True Then
            Dim kc As New CmykColor(_colorCyan / 100, _colorMagenta / 100, _colorYellow / 100, _colorBlack / 100)
            Dim si As New SpotColorInk(_colorName, kc)
            kolorOczekaNiebieski = New SpotColor(_spotTint / 100, si)
            ' When the name equals the fixed text compared here, the shared
            ' ImpositionState.CutMarkInk replaces the spot colour built on the line above.
            If _colorName = "Kolor dodatkowy o zmiennej nazwie" Then kolorOczekaNiebieski = New SpotColor(100, ImpositionState.CutMarkInk)
        End If

        ' Colour passed first to DrawEye and used for both frames and both captions. It follows
        ' the same process-or-spot rule, built from the _contour fields.
        Dim kolorOczekaZielony As Color = Nothing
        If _contourShade = False Then kolorOczekaZielony = New CmykColor(_contourRed / 100, _contourGreen / 100, _contourBlue / 100, _contourAlpha / 100)

        If _contourShade = True Then
            Dim km As New CmykColor(_contourRed / 100, _contourGreen / 100, _contourBlue / 100, _contourAlpha / 100)
            Dim si As New SpotColorInk(_contourColorName, km)
            kolorOczekaZielony = New SpotColor(_contourTint / 100, si)
            ' The same fixed-name check as for the bleed colour, here switching the outline colour
            ' to ImpositionState.CutMarkInk.
            If _contourColorName = "Kolor dodatkowy o zmiennej nazwie" Then kolorOczekaZielony = New SpotColor(100, ImpositionState.CutMarkInk)
        End If

        ' Colour passed second to DrawEye, built from the _eye fields under the same
        ' process-or-spot rule. It may be cleared to Nothing inside the page loop.
        Dim kolorOczekaCz As Color = Nothing
        If _eyeIsSpot = False Then kolorOczekaCz = New CmykColor(_eyeCyan / 100, _eyeMagenta / 100, _eyeYellow / 100, _eyeBlack / 100)

        If _eyeIsSpot = True Then
            Dim kk As New CmykColor(_eyeCyan / 100, _eyeMagenta / 100, _eyeYellow / 100, _eyeBlack / 100)
            Dim si As New SpotColorInk(_eyeColorName, kk)
            kolorOczekaCz = New SpotColor(_eyeSpotTint / 100, si)
            ' The same fixed-name override, applied to the second eye colour.
            If _eyeColorName = "Kolor dodatkowy o zmiennej nazwie" Then kolorOczekaCz = New SpotColor(100, ImpositionState.CutMarkInk)
        End If

        ' Nothing is produced unless _isPreviewEnabled is True and the save dialog returns OK.
        If _isPreviewEnabled = True Then
            ' The dialog opens in _footerText's folder with its file name. Every path written
            ' below is built from _footerText, so here the dialog only acts as the go-ahead.
            SaveFileDialog1.FileName = System.IO.Path.GetFileName(_footerText)
            SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(_footerText)
            ' The dialog does not ask about overwriting; existing output files are handled later
            ' through ImpositionState.TryPrepareOutputFile.
            SaveFileDialog1.OverwritePrompt = False
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                Cursor = Cursors.WaitCursor
                ' The bar counts source pages. Its maximum equals the loop's upper bound, so the
                ' last converted page reaches 100%.
                Form_PasekWykonajPloterownica.ProgressBarPlikow.Maximum = Convert.ToInt32(nud_Filepage.Maximum)
                ' Clears any label and bar text left from an earlier run before the progress form
                ' is shown.
                Form_PasekWykonajPloterownica.LabelX1.Text = ""
                Form_PasekWykonajPloterownica.ProgressBarPlikow.Text = ""
                Form_PasekWykonajPloterownica.ProgressBarPlikow.Value = 0
                ' Show is modeless, so the page loop keeps running while the progress form is
                ' open.
                Form_PasekWykonajPloterownica.Show()
                ' Pages are numbered from 1. Each pass builds and saves one sheet, so a stop
                ' partway leaves the earlier pages' files in place.
                For strona = 1 To Convert.ToInt32(nud_Filepage.Maximum)
                    ' An empty result skips the page entirely: there is no progress update, no
                    ' sheet and no tiles for it.
                    Dim pdfplik As String = ImpositionState.ConvertSourceToPdf(_footerText, strona)
                    If pdfplik <> "" Then
                        Form_PasekWykonajPloterownica.ProgressBarPlikow.Value = strona
                        ' The percentage is value over maximum, rounded by CInt. Page 3 of 12
                        ' gives 25%. Page 1 of 8 gives 12.5, which CInt rounds to the even 12.
                        Form_PasekWykonajPloterownica.LabelX1.Text = CInt(Form_PasekWykonajPloterownica.ProgressBarPlikow.Value / Form_PasekWykonajPloterownica.ProgressBarPlikow.Maximum * 100) & "%"
                        ' The text is the page resource word, the page number, the literal " z ",
                        ' the total, and then the txtESC resource.
                        Form_PasekWykonajPloterownica.ProgressBarPlikow.Text = My.Resources.ResourceStrings.txtStrona & " " & Form_PasekWykonajPloterownica.ProgressBarPlikow.Value & " z " & Form_PasekWykonajPloterownica.ProgressBarPlikow.Maximum & My.Resources.ResourceStrings.txtESC
                        ' Refresh repaints the progress form at once, because the loop keeps the
                        ' UI thread busy until the run ends.
                        Form_PasekWykonajPloterownica.Refresh()
                        ' With sb_KolorOczka off, the second eye colour is cleared. It is not
                        ' rebuilt inside the loop, so it stays Nothing for all later pages as
                        ' well.
                        If sb_KolorOczka.Value = False Then
                            kolorOczekaCz = Nothing
                        End If

                        'OSTATECZNE PARAMETRY ZMIENNE
                        Dim gruboscOczka As Single = nud_GruboscMarkera.Value * SettingsExporter.UnitScale
                        Dim sr As Single = (nud_SrednicaMarkera.Value / 2) * SettingsExporter.UnitScale
                        ' Every imported area on this sheet reads page strona from the source path
                        ' _footerText.
                        Dim plikpdf As String = _footerText

                        ' A fresh Document is made for each page, because each page is saved as
                        ' its own file. It is assigned to the pdfFile field, not to a local.
                        pdfFile = New Document
                        ' _pageWidth and _pageHeight hold the output sheet width and height: the
                        ' crop box plus bleed on both sides. Example: crop width 500 and a scaled
                        ' bleed of 10 give 520. The frames, captions and tiling below all read
                        ' these two fields, so they must be set first.
                        _pageWidth = SettingsExporter.CurrentPage.CropBox.Width + 2 * nud_SpadDodany.Value * SettingsExporter.UnitScale
                        _pageHeight = SettingsExporter.CurrentPage.CropBox.Height + 2 * nud_SpadDodany.Value * SettingsExporter.UnitScale
                        ' The sheet has a zero margin, so element coordinates are measured from
                        ' its top-left corner.
                        Dim pagekliszy1 As New Page(_pageWidth, _pageHeight, 0)
                        ' The primary decoration is added before any artwork, and the secondary
                        ' one after the captions, so all page content falls between the two in
                        ' element order.
                        If SettingsExporter.IsMergeEnabled = True Then
                            SettingsExporter.DecorateWithPrimaryArea(pagekliszy1)
                        End If

                        ' The page itself is offset by the scaled bleed on both axes, so its crop
                        ' box is centred with an equal border all round. It is added after the
                        ' border fill in both branches, so it covers whatever lies under the crop
                        ' area.
                        Dim oldpage1 = New ImportedPageArea(plikpdf, strona, nud_SpadDodany.Value * SettingsExporter.UnitScale, nud_SpadDodany.Value * SettingsExporter.UnitScale, 1)
                        ' With added bleed and the fill-from-content switch off, the border is a
                        ' flat colour. In every other case, including an added bleed of 0, the
                        ' border is built from copies of the page's edge bands.
                        If nud_SpadDodany.Value > 0 And sb_WypelnienieWycinkiem.Value = False Then
                            ' A rectangle in the bleed colour covers the whole sheet. Then a
                            ' rectangle in CMYK 0,0,0,0 covers exactly the crop area, so the
                            ' colour stays visible only in the border.
                            pagekliszy1.Elements.Add(New Rectangle(0, 0, _pageWidth, _pageHeight, 0, kolorOczekaNiebieski))
                            pagekliszy1.Elements.Add(New Rectangle(nud_SpadDodany.Value * SettingsExporter.UnitScale, nud_SpadDodany.Value * SettingsExporter.UnitScale, SettingsExporter.CurrentPage.CropBox.Width, SettingsExporter.CurrentPage.CropBox.Height, 0, New CmykColor(0, 0, 0, 0)))
                        Else
                            ' Left edge strip. Clipping NUD_OWL from the left and CropBox.Width −
                            ' (NUD_OWL + NUD_SWL) from the right keeps the source band from
                            ' NUD_OWL to NUD_OWL + NUD_SWL. For example, width 500 with NUD_OWL 2
                            ' and NUD_SWL 8 at scale 1 keeps 2 to 10. The area is NUD_OWL +
                            ' NUD_SWL + bleed wide and sits at x 0, y = bleed.
                            Dim oldpage2 = New ImportedPageArea(plikpdf, strona, 0, nud_SpadDodany.Value * SettingsExporter.UnitScale, 1)
                            oldpage2.Contents.ClipLeft = NUD_OWL.Value * SettingsExporter.UnitScale
                            oldpage2.Contents.ClipRight = SettingsExporter.CurrentPage.CropBox.Width - (NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale
                            oldpage2.Contents.ClipTop = 0
                            oldpage2.Contents.ClipBottom = 0
                            oldpage2.Width = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale
                            ' The side strips are as tall as the crop box and start at y = bleed,
                            ' so they line up with the centred page.
                            oldpage2.Height = SettingsExporter.CurrentPage.CropBox.Height

                            ' The right-side copies start at _pageWidth minus the band plus
                            ' bleed, so they end at the sheet's right edge. The lower copies use
                            ' _pageHeight the same way.
                            Dim oldpage3 = New ImportedPageArea(plikpdf, strona, _pageWidth - (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale, nud_SpadDodany.Value * SettingsExporter.UnitScale, 1)
                            ' The right strip mirrors the left one with the two clips swapped. It
                            ' keeps the band that ends NUD_OWL in from the right edge; for width
                            ' 500 that is 490 to 498.
                            oldpage3.Contents.ClipLeft = SettingsExporter.CurrentPage.CropBox.Width - (NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale
                            oldpage3.Contents.ClipRight = NUD_OWL.Value * SettingsExporter.UnitScale
                            oldpage3.Contents.ClipTop = 0
                            oldpage3.Contents.ClipBottom = 0
                            oldpage3.Width = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale
                            oldpage3.Height = SettingsExporter.CurrentPage.CropBox.Height

                            ' The top strip does the same on the vertical axis. It spans the full
                            ' crop width, sits at x = bleed and y 0, and keeps the band from
                            ' NUD_OWL to NUD_OWL + NUD_SWL below the page's top.
                            Dim oldpage4 = New ImportedPageArea(plikpdf, strona, nud_SpadDodany.Value * SettingsExporter.UnitScale, 0, 1)
                            oldpage4.Contents.ClipLeft = 0
                            oldpage4.Contents.ClipRight = 0
                            oldpage4.Contents.ClipTop = NUD_OWL.Value * SettingsExporter.UnitScale
                            oldpage4.Contents.ClipBottom = SettingsExporter.CurrentPage.CropBox.Height - (NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale
                            oldpage4.Width = SettingsExporter.CurrentPage.CropBox.Width
                            oldpage4.Height = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale

                            ' The bottom strip ends at the sheet's bottom edge and keeps the band
                            ' that ends NUD_OWL above the page's bottom.
                            Dim oldpage5 = New ImportedPageArea(plikpdf, strona, nud_SpadDodany.Value * SettingsExporter.UnitScale, _pageHeight - (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale, 1)
                            oldpage5.Contents.ClipLeft = 0
                            oldpage5.Contents.ClipRight = 0
                            oldpage5.Contents.ClipTop = SettingsExporter.CurrentPage.CropBox.Height - (NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale
                            oldpage5.Contents.ClipBottom = NUD_OWL.Value * SettingsExporter.UnitScale
                            oldpage5.Width = SettingsExporter.CurrentPage.CropBox.Width
                            oldpage5.Height = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale

                            ' Each corner piece clips on both axes at once to take the matching
                            ' corner band of the page. Each is square, NUD_OWL + NUD_SWL + bleed
                            ' on a side, and the top-left one sits at the sheet origin.
                            Dim oldpage6 = New ImportedPageArea(plikpdf, strona, 0, 0, 1)
                            oldpage6.Contents.ClipLeft = NUD_OWL.Value * SettingsExporter.UnitScale
                            oldpage6.Contents.ClipRight = SettingsExporter.CurrentPage.CropBox.Width - (NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale
                            oldpage6.Contents.ClipTop = NUD_OWL.Value * SettingsExporter.UnitScale
                            oldpage6.Contents.ClipBottom = SettingsExporter.CurrentPage.CropBox.Height - (NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale
                            oldpage6.Width = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale
                            oldpage6.Height = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale

                            ' The top-right corner piece takes the right-edge clips on x and the
                            ' top-edge clips on y.
                            Dim oldpage7 = New ImportedPageArea(plikpdf, strona, _pageWidth - (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale, 0, 1)
                            oldpage7.Contents.ClipLeft = SettingsExporter.CurrentPage.CropBox.Width - (NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale
                            oldpage7.Contents.ClipRight = NUD_OWL.Value * SettingsExporter.UnitScale
                            oldpage7.Contents.ClipTop = NUD_OWL.Value * SettingsExporter.UnitScale
                            oldpage7.Contents.ClipBottom = SettingsExporter.CurrentPage.CropBox.Height - (NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale
                            oldpage7.Width = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale
                            oldpage7.Height = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale

                            ' The bottom-left corner piece takes the left-edge clips on x and the
                            ' bottom-edge clips on y.
                            Dim oldpage8 = New ImportedPageArea(plikpdf, strona, 0, _pageHeight - (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale, 1)
                            oldpage8.Contents.ClipLeft = NUD_OWL.Value * SettingsExporter.UnitScale
                            oldpage8.Contents.ClipRight = SettingsExporter.CurrentPage.CropBox.Width - (NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale
                            oldpage8.Contents.ClipTop = SettingsExporter.CurrentPage.CropBox.Height - (NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale
                            oldpage8.Contents.ClipBottom = NUD_OWL.Value * SettingsExporter.UnitScale
                            oldpage8.Width = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale
                            oldpage8.Height = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale

                            ' The bottom-right corner piece has both coordinates measured back
                            ' from the sheet's far edges, so it ends exactly in the sheet's
                            ' corner.
                            Dim oldpage9 = New ImportedPageArea(plikpdf, strona, _pageWidth - (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale, _pageHeight - (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale, 1)
                            oldpage9.Contents.ClipLeft = SettingsExporter.CurrentPage.CropBox.Width - (NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale
                            oldpage9.Contents.ClipRight = NUD_OWL.Value * SettingsExporter.UnitScale
                            oldpage9.Contents.ClipTop = SettingsExporter.CurrentPage.CropBox.Height - (NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale
                            oldpage9.Contents.ClipBottom = NUD_OWL.Value * SettingsExporter.UnitScale
                            oldpage9.Width = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale
                            oldpage9.Height = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale

                            ' The edge strips are added before the corners, and all of them before
                            ' the page. Where pieces meet, the element added later is painted over
                            ' the earlier one.
                            pagekliszy1.Elements.Add(oldpage2)
                            pagekliszy1.Elements.Add(oldpage3)
                            pagekliszy1.Elements.Add(oldpage4)
                            pagekliszy1.Elements.Add(oldpage5)
                            pagekliszy1.Elements.Add(oldpage6)
                            pagekliszy1.Elements.Add(oldpage7)
                            pagekliszy1.Elements.Add(oldpage8)
                            pagekliszy1.Elements.Add(oldpage9)
                        End If
                        pagekliszy1.Elements.Add(oldpage1)

                        ' Centre spacing for a doubled pair of eyes, in output units. It is 0 when
                        ' doubling is off.
                        Dim odstkldow As Single = nud_OdstepSrodkow.Value * SettingsExporter.UnitScale
                        If sb_Podwojne.Value = False Then odstkldow = 0
                        ' Each of the three layouts is tested in its own If. With none checked, no
                        ' eyes are drawn, but the frames and captions below are still added.
                        If rb_OczkaNaRamceBack.Checked = True Then
                            ' In back mode the corner point sits 1.5 × _totalBleed in from each
                            ' edge; for example, _totalBleed 10 gives 15. The top and bottom
                            ' rows are then shifted _totalBleed outward, to 0.5 ×
                            ' _totalBleed from the edge. The left and right columns are shifted
                            ' the same way sideways. So each corner gets two eyes, e.g. at (15, 5)
                            ' and (5, 15).
                            Dim lewyX As Single = _totalBleed / 2 * 3 * SettingsExporter.UnitScale
                            Dim gornyY As Single = _totalBleed / 2 * 3 * SettingsExporter.UnitScale
                            Dim prawyX As Single = _pageWidth - _totalBleed / 2 * 3 * SettingsExporter.UnitScale
                            Dim dolnyY As Single = _pageHeight - _totalBleed / 2 * 3 * SettingsExporter.UnitScale
                            Call DrawEye(lewyX, gornyY - _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            Call DrawEye(prawyX, gornyY - _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            Call DrawEye(lewyX, dolnyY + _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            Call DrawEye(prawyX, dolnyY + _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            ' When doubling is on, back mode adds one eye per row corner, moved
                            ' odstkldow toward the centre along x only; for example, 15 + 6 gives
                            ' 21 on the left.
                            If sb_Podwojne.Value = True Then
                                Call DrawEye(lewyX + odstkldow, gornyY - _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(prawyX - odstkldow, gornyY - _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(lewyX + odstkldow, dolnyY + _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(prawyX - odstkldow, dolnyY + _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            End If

                            ' These are the column counterparts of the four corner eyes above: the
                            ' same corners, moved _totalBleed outward along x instead of y.
                            Call DrawEye(lewyX - _totalBleed * SettingsExporter.UnitScale, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            Call DrawEye(prawyX + _totalBleed * SettingsExporter.UnitScale, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            Call DrawEye(lewyX - _totalBleed * SettingsExporter.UnitScale, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            Call DrawEye(prawyX + _totalBleed * SettingsExporter.UnitScale, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            ' The column-corner partners move odstkldow inward along y. With
                            ' doubling on, each corner therefore carries four eyes in back mode.
                            If sb_Podwojne.Value = True Then
                                Call DrawEye(lewyX - _totalBleed * SettingsExporter.UnitScale, gornyY + odstkldow, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(prawyX + _totalBleed * SettingsExporter.UnitScale, gornyY + odstkldow, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(lewyX - _totalBleed * SettingsExporter.UnitScale, dolnyY - odstkldow, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(prawyX + _totalBleed * SettingsExporter.UnitScale, dolnyY - odstkldow, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            End If

                            'Oczka poziomo górne
                            If nud_Top.Value > 2 Then
                                ' nud_Top counts the whole top row including its two corner eyes,
                                ' so nud_Top − 2 inner eyes are added. A value of 2 or less leaves
                                ' only the corners.
                                For a = 1 To Convert.ToInt32(nud_Top.Value - 2)
                                    ' The inner eyes split the corner-to-corner span into nud_Top
                                    ' − 1 equal gaps. For example, lewyX 15, prawyX 505 and
                                    ' nud_Top 5 give a step of 490 / 4 = 122.5, with eyes at
                                    ' 137.5, 260 and 382.5.
                                    Dim oczkolistax = a * ((prawyX - lewyX) / (nud_Top.Value - 2 + 1)) + lewyX
                                    If sb_Podwojne.Value = False Then
                                        Call DrawEye(oczkolistax, gornyY - _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                    ' A doubled inner eye becomes a pair centred on the computed
                                    ' point, odstkldow / 2 to each side. The pair's spacing
                                    ' therefore equals that of the corner pairs.
                                    If sb_Podwojne.Value = True Then
                                        Call DrawEye(oczkolistax - odstkldow / 2, gornyY - _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                        Call DrawEye(oczkolistax + odstkldow / 2, gornyY - _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                Next
                            End If

                            'Oczka poziomo dolne
                            If nud_Bottom.Value > 2 Then
                                ' The bottom row uses nud_Bottom under the same counting rule, on
                                ' the bottom line moved _totalBleed downward.
                                For a = 1 To Convert.ToInt32(nud_Bottom.Value - 2)
                                    Dim oczkolistax = a * ((prawyX - lewyX) / (nud_Bottom.Value - 2 + 1)) + lewyX
                                    If sb_Podwojne.Value = False Then
                                        Call DrawEye(oczkolistax, dolnyY + _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                    If sb_Podwojne.Value = True Then
                                        Call DrawEye(oczkolistax - odstkldow / 2, dolnyY + _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                        Call DrawEye(oczkolistax + odstkldow / 2, dolnyY + _totalBleed * SettingsExporter.UnitScale, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                Next
                            End If

                            'Oczka pionowo z lewej
                            If nud_Left.Value > 2 Then
                                ' nud_Left counts the eyes from the top corner to the bottom
                                ' corner. The inner ones are spread between gornyY and dolnyY on
                                ' the column moved _totalBleed to the left.
                                For a = 1 To Convert.ToInt32(nud_Left.Value - 2)
                                    ' For example, gornyY 15, dolnyY 785 and nud_Left 4 give a
                                    ' step of 770 / 3, placing inner eyes at about 271.7 and
                                    ' 528.3.
                                    Dim oczkolistaz = a * ((dolnyY - gornyY) / (nud_Left.Value - 2 + 1)) + gornyY
                                    If sb_Podwojne.Value = False Then
                                        Call DrawEye(lewyX - _totalBleed * SettingsExporter.UnitScale, oczkolistaz, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                    If sb_Podwojne.Value = True Then
                                        ' Here the pair straddles the point along y instead of
                                        ' along x.
                                        Call DrawEye(lewyX - _totalBleed * SettingsExporter.UnitScale, oczkolistaz - odstkldow / 2, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                        Call DrawEye(lewyX - _totalBleed * SettingsExporter.UnitScale, oczkolistaz + odstkldow / 2, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                Next
                            End If

                            'Oczka pionowo z prawej
                            If nud_Right.Value > 2 Then
                                ' The right column mirrors the left one, using nud_Right and the
                                ' column moved _totalBleed to the right.
                                For a = 1 To Convert.ToInt32(nud_Right.Value - 2)
                                    Dim oczkolistaz = a * ((dolnyY - gornyY) / (nud_Right.Value - 2 + 1)) + gornyY
                                    If sb_Podwojne.Value = False Then
                                        Call DrawEye(prawyX + _totalBleed * SettingsExporter.UnitScale, oczkolistaz, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                    If sb_Podwojne.Value = True Then
                                        Call DrawEye(prawyX + _totalBleed * SettingsExporter.UnitScale, oczkolistaz - odstkldow / 2, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                        Call DrawEye(prawyX + _totalBleed * SettingsExporter.UnitScale, oczkolistaz + odstkldow / 2, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                Next
                            End If
                        End If

                        If rb_OczkaNaRamceFront.Checked = True Then
                            ' Front mode uses the same 1.5 × _totalBleed corner points as back
                            ' mode, but keeps every eye on that rectangle with no outward shift.
                            Dim lewyX As Single = _totalBleed / 2 * 3 * SettingsExporter.UnitScale
                            Dim gornyY As Single = _totalBleed / 2 * 3 * SettingsExporter.UnitScale
                            Dim prawyX As Single = _pageWidth - _totalBleed / 2 * 3 * SettingsExporter.UnitScale
                            Dim dolnyY As Single = _pageHeight - _totalBleed / 2 * 3 * SettingsExporter.UnitScale
                            Call DrawEye(lewyX, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            Call DrawEye(prawyX, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            Call DrawEye(lewyX, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            Call DrawEye(prawyX, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            ' When doubling is on, each front-mode corner gets two partners, one
                            ' moved inward along x and one along y, for eight extra eyes in all.
                            If sb_Podwojne.Value = True Then
                                Call DrawEye(lewyX + odstkldow, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(prawyX - odstkldow, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(lewyX, gornyY + odstkldow, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(prawyX, gornyY + odstkldow, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(lewyX + odstkldow, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(prawyX - odstkldow, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(lewyX, dolnyY - odstkldow, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(prawyX, dolnyY - odstkldow, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            End If

                            'Oczka poziomo górne
                            If nud_Top.Value > 2 Then
                                ' Row and column fill follow the same counting and spacing rules
                                ' as in back mode, but on the unshifted lines gornyY, dolnyY,
                                ' lewyX and prawyX.
                                For a = 1 To Convert.ToInt32(nud_Top.Value - 2)
                                    Dim oczkolistax = a * ((prawyX - lewyX) / (nud_Top.Value - 2 + 1)) + lewyX
                                    If sb_Podwojne.Value = False Then
                                        Call DrawEye(oczkolistax, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                    If sb_Podwojne.Value = True Then
                                        Call DrawEye(oczkolistax - odstkldow / 2, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                        Call DrawEye(oczkolistax + odstkldow / 2, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                Next
                            End If

                            'Oczka poziomo dolne
                            If nud_Bottom.Value > 2 Then
                                ' The bottom row lies on dolnyY and holds nud_Bottom − 2 inner
                                ' eyes.
                                For a = 1 To Convert.ToInt32(nud_Bottom.Value - 2)
                                    Dim oczkolistax = a * ((prawyX - lewyX) / (nud_Bottom.Value - 2 + 1)) + lewyX
                                    If sb_Podwojne.Value = False Then
                                        Call DrawEye(oczkolistax, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                    If sb_Podwojne.Value = True Then
                                        Call DrawEye(oczkolistax - odstkldow / 2, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                        Call DrawEye(oczkolistax + odstkldow / 2, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                Next
                            End If

                            'Oczka pionowo z lewej
                            If nud_Left.Value > 2 Then
                                ' The left column lies on lewyX itself, spaced between gornyY and
                                ' dolnyY.
                                For a = 1 To Convert.ToInt32(nud_Left.Value - 2)
                                    Dim oczkolistaz = a * ((dolnyY - gornyY) / (nud_Left.Value - 2 + 1)) + gornyY
                                    If sb_Podwojne.Value = False Then
                                        Call DrawEye(lewyX, oczkolistaz, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                    If sb_Podwojne.Value = True Then
                                        Call DrawEye(lewyX, oczkolistaz - odstkldow / 2, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                        Call DrawEye(lewyX, oczkolistaz + odstkldow / 2, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                Next
                            End If

                            'Oczka pionowo z prawej
                            If nud_Right.Value > 2 Then
                                ' The right column lies on prawyX, counted by nud_Right.
                                For a = 1 To Convert.ToInt32(nud_Right.Value - 2)
                                    Dim oczkolistaz = a * ((dolnyY - gornyY) / (nud_Right.Value - 2 + 1)) + gornyY
                                    If sb_Podwojne.Value = False Then
                                        Call DrawEye(prawyX, oczkolistaz, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                    If sb_Podwojne.Value = True Then
                                        Call DrawEye(prawyX, oczkolistaz - odstkldow / 2, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                        Call DrawEye(prawyX, oczkolistaz + odstkldow / 2, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                Next
                            End If

                        End If

                        If rb_OczkaUser.Checked = True Then
                            ' User mode places corners nud_Odsuniecie + _totalBleed in from
                            ' each edge. Example: 5 + 10 gives 15. Rows and columns are then
                            ' filled as in front mode.
                            Dim lewyX As Single = (nud_Odsuniecie.Value + _totalBleed) * SettingsExporter.UnitScale
                            Dim gornyY As Single = (nud_Odsuniecie.Value + _totalBleed) * SettingsExporter.UnitScale
                            Dim prawyX As Single = _pageWidth - (nud_Odsuniecie.Value + _totalBleed) * SettingsExporter.UnitScale
                            Dim dolnyY As Single = _pageHeight - (nud_Odsuniecie.Value + _totalBleed) * SettingsExporter.UnitScale
                            ' From here on, the corner, doubling and fill steps are the same calls
                            ' as in front mode; only the four lines computed above differ.
                            Call DrawEye(lewyX, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            Call DrawEye(prawyX, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            Call DrawEye(lewyX, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            Call DrawEye(prawyX, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)

                            ' As in front mode, doubling adds an x partner and a y partner at each
                            ' corner.
                            If sb_Podwojne.Value = True Then
                                Call DrawEye(lewyX + odstkldow, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(prawyX - odstkldow, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(lewyX, gornyY + odstkldow, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(prawyX, gornyY + odstkldow, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(lewyX + odstkldow, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(prawyX - odstkldow, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(lewyX, dolnyY - odstkldow, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                Call DrawEye(prawyX, dolnyY - odstkldow, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                            End If

                            'Oczka poziomo górne
                            If nud_Top.Value > 2 Then
                                ' For example, nud_Odsuniecie 5 and _totalBleed 10 give a span
                                ' from 15 to _pageWidth − 15, so nud_Top 3 places one inner eye
                                ' exactly at the centre.
                                For a = 1 To Convert.ToInt32(nud_Top.Value - 2)
                                    Dim oczkolistax = a * ((prawyX - lewyX) / (nud_Top.Value - 2 + 1)) + lewyX
                                    If sb_Podwojne.Value = False Then
                                        Call DrawEye(oczkolistax, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                    If sb_Podwojne.Value = True Then
                                        Call DrawEye(oczkolistax - odstkldow / 2, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                        Call DrawEye(oczkolistax + odstkldow / 2, gornyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                Next
                            End If

                            'Oczka poziomo dolne
                            If nud_Bottom.Value > 2 Then
                                ' The bottom row on dolnyY follows the same rule, using
                                ' nud_Bottom.
                                For a = 1 To Convert.ToInt32(nud_Bottom.Value - 2)
                                    Dim oczkolistax = a * ((prawyX - lewyX) / (nud_Bottom.Value - 2 + 1)) + lewyX
                                    If sb_Podwojne.Value = False Then
                                        Call DrawEye(oczkolistax, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                    If sb_Podwojne.Value = True Then
                                        Call DrawEye(oczkolistax - odstkldow / 2, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                        Call DrawEye(oczkolistax + odstkldow / 2, dolnyY, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                Next
                            End If

                            'Oczka pionowo z lewej
                            If nud_Left.Value > 2 Then
                                ' The left column on lewyX follows the same rule, using nud_Left.
                                For a = 1 To Convert.ToInt32(nud_Left.Value - 2)
                                    Dim oczkolistaz = a * ((dolnyY - gornyY) / (nud_Left.Value - 2 + 1)) + gornyY
                                    If sb_Podwojne.Value = False Then
                                        Call DrawEye(lewyX, oczkolistaz, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                    If sb_Podwojne.Value = True Then
                                        Call DrawEye(lewyX, oczkolistaz - odstkldow / 2, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                        Call DrawEye(lewyX, oczkolistaz + odstkldow / 2, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                Next
                            End If

                            'Oczka pionowo z prawej
                            If nud_Right.Value > 2 Then
                                ' The right column on prawyX follows the same rule, using
                                ' nud_Right.
                                For a = 1 To Convert.ToInt32(nud_Right.Value - 2)
                                    Dim oczkolistaz = a * ((dolnyY - gornyY) / (nud_Right.Value - 2 + 1)) + gornyY
                                    If sb_Podwojne.Value = False Then
                                        Call DrawEye(prawyX, oczkolistaz, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                    If sb_Podwojne.Value = True Then
                                        Call DrawEye(prawyX, oczkolistaz - odstkldow / 2, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                        Call DrawEye(prawyX, oczkolistaz + odstkldow / 2, sr - gruboscOczka / 2, kolorOczekaZielony, kolorOczekaCz, gruboscOczka, pagekliszy1)
                                    End If
                                Next
                            End If

                        End If

                        ' The net frame is inset _totalBleed from every edge, so its size is
                        ' the sheet less 2 × _totalBleed on each axis.
                        If sb_RamkaNetto.Value = True Then
                            ' For example, _totalBleed 10 on a 520 × 720 sheet gives a frame at
                            ' (10, 10) measuring 500 × 700. It is stroked 1 × UnitScale wide in
                            ' the outline colour.
                            pagekliszy1.Elements.Add(New Rectangle(_totalBleed / 1 * SettingsExporter.UnitScale, _totalBleed / 1 * SettingsExporter.UnitScale, _pageWidth - _totalBleed * 2 * SettingsExporter.UnitScale, _pageHeight - _totalBleed * 2 * SettingsExporter.UnitScale, kolorOczekaZielony, 1 * SettingsExporter.UnitScale, LineStyle.Solid))
                        End If

                        ' The gross frame is inset by the nud_GruboscMarkera value rather than by
                        ' _totalBleed.
                        If sb_RamkaBrutto.Value = True Then
                            ' For example, a marker thickness of 2 on the same sheet gives a frame
                            ' at (2, 2) measuring 516 × 716.
                            pagekliszy1.Elements.Add(New Rectangle(nud_GruboscMarkera.Value / 1 * SettingsExporter.UnitScale, nud_GruboscMarkera.Value / 1 * SettingsExporter.UnitScale, _pageWidth - nud_GruboscMarkera.Value * 2 * SettingsExporter.UnitScale, _pageHeight - nud_GruboscMarkera.Value * 2 * SettingsExporter.UnitScale, kolorOczekaZielony, 1 * SettingsExporter.UnitScale, LineStyle.Solid))
                        End If

                        'Dodanie opisu
                        Dim opiskliszy As String = ""
                        ' The default caption is the source file name, "-str.", the page number,
                        ' the current OutputFileSuffix and Format_plikow_PDF. It matches the
                        ' sheet's file name when the suffix is empty.
                        If sb_OpisWlasny.Value = False Then opiskliszy = System.IO.Path.GetFileNameWithoutExtension(_footerText) & "-str." & strona & SettingsExporter.OutputFileSuffix & Format_plikow_PDF
                        If sb_OpisWlasny.Value = True Then
                            ' The custom caption comes from tb_Opis and is the same on every page.
                            opiskliszy = tb_Opis.Text
                        End If
                        Dim fontopis As OpenTypeFont = Nothing
                        ' Loads bold or regular Arial from the fixed Windows font folder. If
                        ' loading throws, the Catch loads regular Arial instead.
                        Try
                            If sb_Bold.Value = True Then fontopis = New OpenTypeFont("C:\WINDOWS\Fonts\arialbd.ttf")
                            If sb_Bold.Value = False Then fontopis = New OpenTypeFont("C:\WINDOWS\Fonts\arial.ttf")
                        Catch ex As Exception
                            fontopis = New OpenTypeFont("C:\WINDOWS\Fonts\arial.ttf")
                        End Try

                        ' Embedding writes the font data into the PDF, so the captions do not
                        ' depend on fonts installed where the file is opened.
                        fontopis.Embed = True

                        ' This caption is anchored at the sheet's top-right corner and rotated
                        ' 90°. Its box is _pageHeight long, so the text can run along the whole
                        ' side; it is right-aligned, centred across the box, set at
                        ' nud_StopienPisma in the outline colour.
                        Dim labelopisgora = New Label(opiskliszy, _pageWidth, 0, _pageHeight, _pageWidth, fontopis, nud_StopienPisma.Value, kolorOczekaZielony) With {.Angle = 90, .Align = TextAlign.Right, .VAlign = VAlign.Center}

                        pagekliszy1.Elements.Add(labelopisgora)
                        ' The second copy is anchored at the bottom-left corner and rotated 270°,
                        ' so the two captions face in opposite directions.
                        Dim labelopisdol = New Label(opiskliszy, 0, _pageHeight, _pageHeight, _pageHeight, fontopis, nud_StopienPisma.Value, kolorOczekaZielony) With {.Angle = 270, .Align = TextAlign.Right, .VAlign = VAlign.Center}

                        pagekliszy1.Elements.Add(labelopisdol)

                        ' The secondary decoration is added last, after the eyes, frames and
                        ' captions.
                        If SettingsExporter.IsMergeEnabled = True Then
                            SettingsExporter.DecorateWithSecondaryArea(pagekliszy1)
                        End If

                        ' The sheet is complete at this point; from here on the document is only
                        ' saved.
                        pdfFile.Pages.Add(pagekliszy1)

                        'Zapis zwykly

                        SettingsExporter.OutputFileSuffix = ""

                        ' The sheet path is the source folder and name, "-str." and the page
                        ' number, then the now empty suffix and Format_plikow_PDF. For example,
                        ' jobs\card.pdf page 2 gives jobs\card-str.2 followed by
                        ' Format_plikow_PDF. The caption above was built before the suffix was
                        ' cleared.
                        _headerText = System.IO.Path.GetDirectoryName(_footerText) & OsobnikD.Backslash & System.IO.Path.GetFileNameWithoutExtension(_footerText) & "-str." & strona & SettingsExporter.OutputFileSuffix & Format_plikow_PDF

                        ' Retries until TryPrepareOutputFile returns True. If IsOutputFileLocked
                        ' turns True meanwhile, the whole run stops: the cursor is reset and the
                        ' progress form is closed.
                        Do Until ImpositionState.TryPrepareOutputFile(_headerText) = True
                            If ImpositionState.IsOutputFileLocked = True Then
                                Cursor = Cursors.Default
                                Form_PasekWykonajPloterownica.Close()
                                Exit Sub
                            End If
                        Loop

                        ' Repeats the check after the loop, so a lock flag set by a call that also
                        ' returned True still stops the run.
                        If ImpositionState.IsOutputFileLocked = True Then
                            Cursor = Cursors.Default
                            Form_PasekWykonajPloterownica.Close()
                            Exit Sub
                        End If

                        Try
                            ' Any save exception shows a warning whose first text depends on
                            ' sb_WypelnienieWycinkiem, and then ends the run. Pages already saved
                            ' stay on disk.
                            SettingsExporter.SaveDocument(pdfFile, _headerText, False)
                        Catch ex As Exception
                            If sb_WypelnienieWycinkiem.Value = True Then
                                Call SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtOczkowator1, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                            Else
                                Call SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtOczkowator2, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                            End If
                            Cursor = Cursors.Default
                            ' Makes the form visible again before the progress form is closed.
                            Me.Visible = True
                            Form_PasekWykonajPloterownica.Close()
                            Exit Sub
                        End Try

                        'Zapis ciecia
                        If nud_CiecPI.Value > 0 Or nud_CiecPZ.Value > 0 Then
                            ' The overlaps are in output units: zakladkaLP widens tiles across
                            ' vertical cuts and zakladkaGD across horizontal cuts. A single
                            ' ImportedPageArea of the saved sheet is reused for every tile. Each
                            ' pass resets the clips that its branches set and adds the area at (0,
                            ' 0) on a new page.
                            Dim zakladkaLP = nud_ZakladkaLP.Value * SettingsExporter.UnitScale
                            Dim zakladkaGD = nud_ZakladkaGD.Value * SettingsExporter.UnitScale
                            'LP
                            Dim miara As New ImportedPageArea(_headerText, 1, 0, 0, 1)

                            ' Tiles run c = 0 to nud_CiecPI and d = 0 to nud_CiecPZ, so n cuts
                            ' give n + 1 tiles along that axis. _verticalCutPositions and _horizontalCutPositions
                            ' hold the start of each column and row, in the same units as
                            ' _pageWidth and _pageHeight. They need at least nud_CiecPI + 1 and
                            ' nud_CiecPZ + 1 entries. An index past the end throws inside the Try
                            ' below, and that tile is skipped without any message.
                            For c = 0 To Convert.ToInt32(nud_CiecPI.Value)
                                ' Columns form the outer loop and rows the inner one, so all tiles
                                ' of the first column are written before the second column starts.
                                For d = 0 To Convert.ToInt32(nud_CiecPZ.Value)
                                    Try
                                        ' The tile start positions are used only for the label
                                        ' built at the end of the pass.
                                        Dim pozx As Single = _verticalCutPositions(c)
                                        Dim pozy As Single = _horizontalCutPositions(d)
                                        Dim szerokosc As Single = 0
                                        ' Sizing for columns when vertical cuts exist. With
                                        ' sb_ZzPrawej on, every tile except the last carries the
                                        ' overlap on its right. With it off, every tile except the
                                        ' first carries it on its left.
                                        If nud_CiecPI.Value > 0 Then
                                            ' Take cuts at 0, 200 and 400 on a 520-wide sheet with
                                            ' overlap 5. The first column is 205 wide with
                                            ' ClipRight 315 when overlapping right, or 200 wide
                                            ' with ClipRight 320 otherwise.
                                            If c = 0 Then
                                                If sb_ZzPrawej.Value = True Then
                                                    ' The visible strip is ClipLeft to _pageWidth −
                                                    ' ClipRight, so szerokosc must equal that span.
                                                    ' Otherwise the tile page is wider or narrower than
                                                    ' its content.
                                                    szerokosc = _verticalCutPositions(c + 1) - _verticalCutPositions(c) + zakladkaLP
                                                    miara.Contents.ClipLeft = _verticalCutPositions(c)
                                                    miara.Contents.ClipRight = _pageWidth - _verticalCutPositions(c + 1) - zakladkaLP
                                                Else
                                                    szerokosc = _verticalCutPositions(c + 1) - _verticalCutPositions(c)
                                                    miara.Contents.ClipLeft = _verticalCutPositions(c)
                                                    miara.Contents.ClipRight = _pageWidth - _verticalCutPositions(c + 1)
                                                End If
                                            End If
                                            ' Middle columns always gain the overlap in width;
                                            ' only the widened side depends on sb_ZzPrawej. In the
                                            ' same example, c = 1 in right mode clips 200 on the
                                            ' left and 115 on the right, and in left mode clips
                                            ' 195 and 120, giving a width of 205 either way.
                                            If c < nud_CiecPI.Value And c > 0 Then
                                                szerokosc = _verticalCutPositions(c + 1) - _verticalCutPositions(c) + zakladkaLP
                                                If sb_ZzPrawej.Value = True Then
                                                    miara.Contents.ClipLeft = _verticalCutPositions(c)
                                                    miara.Contents.ClipRight = _pageWidth - _verticalCutPositions(c + 1) - zakladkaLP
                                                Else
                                                    miara.Contents.ClipLeft = _verticalCutPositions(c) - zakladkaLP
                                                    miara.Contents.ClipRight = _pageWidth - _verticalCutPositions(c + 1)
                                                End If
                                            End If
                                            ' The last column runs to the sheet's right edge with
                                            ' ClipRight 0. In the example it is 120 wide starting
                                            ' at 400 in right mode, or 125 wide starting at 395 in
                                            ' left mode.
                                            If c = nud_CiecPI.Value Then
                                                If sb_ZzPrawej.Value = True Then
                                                    szerokosc = _pageWidth - _verticalCutPositions(c)
                                                    miara.Contents.ClipLeft = _verticalCutPositions(c)
                                                    miara.Contents.ClipRight = 0
                                                Else
                                                    szerokosc = _pageWidth - _verticalCutPositions(c) + zakladkaLP
                                                    miara.Contents.ClipLeft = _verticalCutPositions(c) - zakladkaLP
                                                    miara.Contents.ClipRight = 0
                                                End If
                                            End If
                                        End If

                                        ' With no vertical cuts, the tile takes the full sheet
                                        ' width and the horizontal clips are left untouched.
                                        If nud_CiecPI.Value = 0 Then
                                            szerokosc = _pageWidth
                                        End If

                                        'LG
                                        Dim wysokosc As Single = 0
                                        ' Rows follow the same rules with _horizontalCutPositions,
                                        ' zakladkaGD and sb_ZDolu. With sb_ZDolu on, the overlap
                                        ' goes below every row except the last; with it off, above
                                        ' every row except the first.
                                        If nud_CiecPZ.Value > 0 Then
                                            ' Take a single cut at 360 on a 720-tall sheet with
                                            ' overlap 5. The first row is 365 tall with ClipBottom
                                            ' 355 when overlapping downward, or 360 tall with
                                            ' ClipBottom 360 otherwise.
                                            If d = 0 Then
                                                If sb_ZDolu.Value = True Then
                                                    wysokosc = _horizontalCutPositions(d + 1) - _horizontalCutPositions(d) + zakladkaGD
                                                    miara.Contents.ClipTop = _horizontalCutPositions(d)
                                                    miara.Contents.ClipBottom = _pageHeight - _horizontalCutPositions(d + 1) - zakladkaGD
                                                Else
                                                    wysokosc = _horizontalCutPositions(d + 1) - _horizontalCutPositions(d)
                                                    miara.Contents.ClipTop = _horizontalCutPositions(d)
                                                    miara.Contents.ClipBottom = _pageHeight - _horizontalCutPositions(d + 1)
                                                End If
                                            End If
                                            If d < nud_CiecPZ.Value And d > 0 Then
                                                wysokosc = _horizontalCutPositions(d + 1) - _horizontalCutPositions(d) + zakladkaGD
                                                If sb_ZDolu.Value = True Then
                                                    miara.Contents.ClipTop = _horizontalCutPositions(d)
                                                    miara.Contents.ClipBottom = _pageHeight - _horizontalCutPositions(d + 1) - zakladkaGD
                                                Else
                                                    miara.Contents.ClipTop = _horizontalCutPositions(d) - zakladkaGD
                                                    miara.Contents.ClipBottom = _pageHeight - _horizontalCutPositions(d + 1)
                                                End If
                                            End If
                                            ' The last row reaches the bottom edge. With the cut
                                            ' at 360, it is 360 tall starting at 360, or 365 tall
                                            ' starting at 355.
                                            If d = nud_CiecPZ.Value Then
                                                If sb_ZDolu.Value = True Then
                                                    wysokosc = _pageHeight - _horizontalCutPositions(d)
                                                    miara.Contents.ClipTop = _horizontalCutPositions(d)
                                                    miara.Contents.ClipBottom = 0
                                                Else
                                                    wysokosc = _pageHeight - _horizontalCutPositions(d) + zakladkaGD
                                                    miara.Contents.ClipTop = _horizontalCutPositions(d) - zakladkaGD
                                                    miara.Contents.ClipBottom = 0
                                                End If
                                            End If
                                        End If

                                        ' With no horizontal cuts, the tile takes the full sheet
                                        ' height.
                                        If nud_CiecPZ.Value = 0 Then
                                            wysokosc = _pageHeight
                                        End If

                                        ' The tile tag is the column resource text with c + 1,
                                        ' then the row resource text with d + 1, so the first tile
                                        ' is column 1, row 1.
                                        Dim skrotKol As String = My.Resources.ResourceStrings.txt_SkrotKolumna & (c + 1) & My.Resources.ResourceStrings.txt_skrotWiersz & (d + 1)
                                        Dim plikpdfout = New Document
                                        ' Each tile is its own one-page document, sized to the
                                        ' strip left visible by the clips.
                                        Dim pagepdfout = New Page(szerokosc, wysokosc, 0)
                                        pagepdfout.Elements.Add(miara)
                                        ' Of the two decorations, only the secondary one is added
                                        ' to tiles.
                                        If SettingsExporter.IsMergeEnabled = True Then
                                            SettingsExporter.DecorateWithSecondaryArea(pagepdfout)
                                        End If
                                        plikpdfout.Pages.Add(pagepdfout)

                                        ' The tile path is the sheet's folder and name,
                                        ' OutputFileSuffix, the tile tag and Format_plikow_PDF.
                                        ' The same lock handling as for the sheet applies, and a
                                        ' lock here ends the whole run, not just this tile.
                                        Do Until ImpositionState.TryPrepareOutputFile(System.IO.Path.GetDirectoryName(_headerText) & OsobnikD.Backslash & System.IO.Path.GetFileNameWithoutExtension(_headerText) & SettingsExporter.OutputFileSuffix & skrotKol & Format_plikow_PDF) = True
                                            If ImpositionState.IsOutputFileLocked = True Then
                                                Cursor = Cursors.Default
                                                Me.Visible = True
                                                Form_PasekWykonajPloterownica.Close()
                                                Exit Sub
                                            End If
                                        Loop

                                        If ImpositionState.IsOutputFileLocked = True Then
                                            Cursor = Cursors.Default
                                            Me.Visible = True
                                            Form_PasekWykonajPloterownica.Close()
                                            Exit Sub
                                        End If

                                        ' A failed tile save is reported like a failed sheet save
                                        ' and ends the run. Other exceptions inside a tile are
                                        ' absorbed by the surrounding Catch.
                                        Try
                                            SettingsExporter.SaveDocument(plikpdfout, System.IO.Path.GetDirectoryName(_headerText) & OsobnikD.Backslash & System.IO.Path.GetFileNameWithoutExtension(_headerText) & SettingsExporter.OutputFileSuffix & skrotKol & Format_plikow_PDF, False)
                                            plikpdfout = Nothing
                                        Catch ex As Exception
                                            If sb_WypelnienieWycinkiem.Value = True Then
                                                Call SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtOczkowator1, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                                            Else
                                                Call SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtOczkowator2, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                                            End If
                                            plikpdfout = Nothing
                                            Cursor = Cursors.Default
                                            Me.Visible = True
                                            Form_PasekWykonajPloterownica.Close()
                                            Exit Sub
                                        End Try

                                        ' Builds a label holding the tile tag, at the tile's start
                                        ' position and size, in 144-point type and _magentaColor.
                                        ' It is stored in _labelGrid at (c, d) rather than added
                                        ' to any page in this method. _labelGrid therefore needs
                                        ' at least (nud_CiecPI + 1) × (nud_CiecPZ + 1) slots.
                                        Dim opisKL As New Label(skrotKol, pozx, pozy, szerokosc, wysokosc, fontopis, 144, _magentaColor) With {.Angle = 0.0F, .Align = TextAlign.Right, .VAlign = VAlign.Bottom}
                                        _labelGrid(c, d) = opisKL
                                    Catch ex As Exception
                                    End Try
                                Next
                            Next
                        End If

                    End If
                Next
                ' After all pages, closes the progress form and opens the last saved sheet and its
                ' folder through their default handlers. Exceptions from either launch are
                ' ignored.
                Form_PasekWykonajPloterownica.Close()
                Try
                    Process.Start(_headerText)
                    Process.Start(System.IO.Path.GetDirectoryName(_headerText))
                Catch ex As Exception
                End Try
                ' Repaints and restores the cursor. The form itself stays open for another run.
                Refresh()
                Cursor = Cursors.Default
            End If
        End If
    End Sub
#End Region
End Class
End Namespace
