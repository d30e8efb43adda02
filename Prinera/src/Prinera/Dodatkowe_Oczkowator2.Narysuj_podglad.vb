' Rebuilds the preview shown in Viewer from one page of the PDF at _footerText. The page is
' enlarged by the added bleed, and the bleed is filled either with a solid colour or with strips
' copied from near the page edges. Guides, eye markers placed through DrawEye, frames, side
' captions, and cut lines with tile labels are then layered on top. Colours come from form fields
' read as percentages, and lengths come from the form's numeric controls scaled by
' SettingsExporter.UnitScale; the eye spacings go back into the GP_Viewer caption after conversion
' with SettingsExporter.ScaleFactor. The page is saved over BasePath\podglad.pdf, so Viewer is
' closed before the old file is deleted, reopened afterwards, and returned to the view captured at
' the start. Elements are added in drawing order, so later ones sit over earlier ones.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Merger
Imports System.IO
Imports ceTe.DynamicPDF.Text
Imports SettingsExport

Namespace Prinera
Partial Public Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Funkcja rysowania oczek PDFView4NET - podgląd"
    ''' <summary>
    ''' Takes no arguments and returns nothing; it reads only the form's controls and fields. Its
    ''' outputs are the rewritten podglad.pdf, the Viewer reload, the GP_Viewer caption and the
    ''' fields _currentView, _pageWidth, _pageHeight and _labelGrid. It can be called repeatedly,
    ''' because each call starts from a new Document and deletes the previous preview file first.
    ''' </summary>
    Public Sub Narysuj_podglad()

        ' Nothing is drawn and the cursor is left unchanged unless _isPreviewEnabled is set.
        If _isPreviewEnabled = True Then

            ' The wait cursor set here is put back only by the last line of the block, so an
            ' exception anywhere in between leaves it showing.
            Me.Cursor = Cursors.WaitCursor
            ' The current view is captured before Viewer.Close so that Navigate at the end can
            ' return to it once the rebuilt file is open.
            _currentView = Viewer.GetCurrentView()

            ' Spacings between neighbouring eyes on the top, bottom, left and right edges, in the
            ' units the caption shows after ScaleFactor. They stay 0 when sb_RysujOczka is off,
            ' and the caption then shows 0 x 0 for both pairs.
            Dim pron As Integer = 0
            Dim pond As Integer = 0
            Dim polew As Integer = 0
            Dim pold As Integer = 0


            Dim ob As Color = Nothing
            ' ob fills the bleed in the solid-fill branch. Colour fields are percentages divided
            ' by 100, so 50 becomes 0.5. With _isSpotColor set, the CMYK values become the alternate
            ' colour of a spot ink named _colorName, with its tint taken from _spotTint.
            If _isSpotColor = False Then ob = New CmykColor(_colorCyan / 100, _colorMagenta / 100, _colorYellow / 100, _colorBlack / 100)
            ' The two If tests cover both values of _isSpotColor, so ob is always assigned before
            ' the bleed rectangle can use it.
            If _isSpotColor = True Then 'dla speciali oczek

                Dim ESpotSymulowany As CmykColor = New CmykColor(_colorCyan / 100, _colorMagenta / 100, _colorYellow / 100, _colorBlack / 100)

                Dim Spot_S As SpotColorInk = New SpotColorInk(_colorName, ESpotSymulowany)
                ob = New SpotColor(_spotTint / 100, Spot_S)

                ' A colour name of exactly "All" throws away the ink just built and uses
                ' App.Geometry.ImpositionState.CutMarkInk instead, with 100 passed as given rather
                ' than a field divided by 100.
                If _colorName = "All" Then 'Rejestration
                    ob = New SpotColor(100, App.Geometry.ImpositionState.CutMarkInk)
                End If

            End If


            ' obrysColor is the first colour handed to DrawEye, the stroke of the net and gross
            ' frames and the colour of the two side captions. The four _contour fields are passed
            ' to CmykColor in cyan, magenta, yellow, black order, each divided by 100.
            Dim obrysColor As Color = Nothing
            If _contourShade = False Then obrysColor = New CmykColor(_contourRed / 100, _contourGreen / 100, _contourBlue / 100, _contourAlpha / 100)

            ' Same spot-ink construction as for ob, driven by _contourShade, _contourColorName and
            ' _contourTint, including the substitution for the name "All".
            If _contourShade = True Then

                Dim ESpotSymulowany As CmykColor = New CmykColor(_contourRed / 100, _contourGreen / 100, _contourBlue / 100, _contourAlpha / 100)

                Dim Spot_S As SpotColorInk = New SpotColorInk(_contourColorName, ESpotSymulowany)
                obrysColor = New SpotColor(_contourTint / 100, Spot_S)

                If _contourColorName = "All" Then 'Rejestration
                    obrysColor = New SpotColor(100, App.Geometry.ImpositionState.CutMarkInk)
                End If

            End If


            ' obwodColor is the second colour passed to DrawEye, built the same way. Its spot tint
            ' comes from _eyeSpotTint.
            Dim obwodColor As Color = Nothing
            If _eyeIsSpot = False Then obwodColor = New CmykColor(_eyeCyan / 100, _eyeMagenta / 100, _eyeYellow / 100, _eyeBlack / 100)


            If _eyeIsSpot = True Then
                Dim ESpotSymulowany As CmykColor = New CmykColor(_eyeCyan / 100, _eyeMagenta / 100, _eyeYellow / 100, _eyeBlack / 100)

                Dim Spot_S As SpotColorInk = New SpotColorInk(_eyeColorName, ESpotSymulowany)
                obwodColor = New SpotColor(_eyeSpotTint / 100, Spot_S)

                If _eyeColorName = "All" Then 'Rejestration
                    obwodColor = New SpotColor(100, App.Geometry.ImpositionState.CutMarkInk)
                End If

            End If

            ' This switch overrides every eye-colour setting above: when it is off, DrawEye
            ' receives Nothing as its second colour even if _eyeIsSpot or the _eye CMYK values are
            ' set.
            If Not sb_KolorOczka.Value Then obwodColor = Nothing

            ' Marker thickness in page units, converted with UnitScale like every other length
            ' taken from the form in this method.
            Dim gruboscmarkera As Single = nud_GruboscMarkera.Value * SettingsExporter.UnitScale
            ' Half the diameter control, so this is a radius. Every DrawEye call passes this
            ' radius less half the thickness, so a diameter of 8 and a thickness of 2 (before
            ' scaling) give 4 − 1 = 3.
            Dim srednicaoczka As Single = nud_SrednicaMarkera.Value / 2 * SettingsExporter.UnitScale
            ' _footerText is the path of the source PDF opened below. Unless a custom description
            ' is chosen, it is also where the file name printed on the side captions comes from.
            Dim plik As String = _footerText
            ' Selects which page of the source file is imported; only that one page appears in the
            ' preview.
            Dim nrStrony As Integer = nud_Filepage.Value

            ' The viewer is closed before the preview file is deleted and rewritten below, and it
            ' is reopened only after SaveDocument, so it is not showing the file while the file is
            ' replaced.
            Viewer.Close()
            ' pdfFile is a form-level Document that collects the single preview page; it is set
            ' back to Nothing right after saving.
            pdfFile = New Document
            If File.Exists(SettingsExporter.BasePath & "\podglad.pdf") Then File.Delete(SettingsExporter.BasePath & "\podglad.pdf")
            ' The source PDF is opened anew on every call, and its page is only read through
            ' ImportedPageArea.
            Dim doc1 As New PdfDocument(plik)

            ' _pageWidth holds the output page width and _pageHeight its height: the crop box
            ' plus bleed on both sides. A 500-wide crop box with 10 units of scaled bleed gives a
            ' 520-wide page. All later positions measure from these two values.
            _pageWidth = SettingsExporter.CurrentPage.CropBox.Width + (2 * nud_SpadDodany.Value * SettingsExporter.UnitScale)
            _pageHeight = SettingsExporter.CurrentPage.CropBox.Height + (2 * nud_SpadDodany.Value * SettingsExporter.UnitScale)

            ' The new page is exactly the crop box plus bleed with zero margin, so every
            ' coordinate below is measured from the page's top-left corner.
            Dim strona As New Page(_pageWidth, _pageHeight, 0)

            ' Both the full artwork and every bleed strip import this same PdfPage.
            Dim stronaPdf As PdfPage = doc1.GetPage(nrStrony)

            ' The full source page, drawn at scale 1 and shifted by the bleed on both axes, so
            ' that an equal bleed margin surrounds it on every side.
            Dim pagearea As New ImportedPageArea(stronaPdf, nud_SpadDodany.Value * SettingsExporter.UnitScale, nud_SpadDodany.Value * SettingsExporter.UnitScale, 1)


            ' Solid fill is used only when there is bleed and the slice-fill switch is off. Every
            ' other case, including zero bleed, takes the Else branch and builds eight clipped
            ' copies of the source page.
            If nud_SpadDodany.Value > 0 And Not sb_WypelnienieWycinkiem.Value Then
                ' One rectangle in ob covering the whole page; the artwork drawn later leaves only
                ' its bleed margin visible.
                strona.Elements.Add(New Rectangle(0, 0, _pageWidth, _pageHeight, 0, ob))
            Else
                '5.)
                Dim pagearea5 As New ImportedPageArea(stronaPdf, 0, nud_SpadDodany.Value * SettingsExporter.UnitScale, 1)
                ' Left side strip, placed at the left page edge and level with the artwork. The
                ' clips remove NUD_OWL from the source page's left edge and everything beyond
                ' NUD_OWL + NUD_SWL, leaving a band NUD_SWL wide. With NUD_OWL 5, NUD_SWL 10 and
                ' bleed 3 (all times UnitScale), the kept band runs from 5 to 15 in from the edge
                ' and the area is 18 wide.
                pagearea5.Contents.ClipLeft = NUD_OWL.Value * SettingsExporter.UnitScale
                pagearea5.Contents.ClipRight = SettingsExporter.CurrentPage.CropBox.Width - ((NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale)
                pagearea5.Contents.ClipTop = 0
                pagearea5.Contents.ClipBottom = 0
                pagearea5.Width = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale
                ' Side strips take the crop-box height to match the artwork beside them; only
                ' their size across the edge includes the bleed.
                pagearea5.Height = SettingsExporter.CurrentPage.CropBox.Height

                '6.)
                Dim pagearea6 As New ImportedPageArea(stronaPdf, _pageWidth - ((NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale), nud_SpadDodany.Value * SettingsExporter.UnitScale, 1)
                ' Right-edge counterpart of strip 5. The clips swap so the kept band is NUD_SWL
                ' wide and ends NUD_OWL in from the source page's right edge. The area starts the
                ' same total width in from the right page edge.
                pagearea6.Contents.ClipLeft = SettingsExporter.CurrentPage.CropBox.Width - ((NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale)
                pagearea6.Contents.ClipRight = NUD_OWL.Value * SettingsExporter.UnitScale
                pagearea6.Contents.ClipTop = 0
                pagearea6.Contents.ClipBottom = 0
                pagearea6.Width = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale
                pagearea6.Height = SettingsExporter.CurrentPage.CropBox.Height

                '7.)
                Dim pagearea7 As New ImportedPageArea(stronaPdf, nud_SpadDodany.Value * SettingsExporter.UnitScale, 0, 1)
                pagearea7.Contents.ClipLeft = 0
                pagearea7.Contents.ClipRight = 0
                ' Top strip: here the clips act on the vertical axis, keeping a band NUD_SWL high
                ' that starts NUD_OWL below the source page's top. It is placed at the top page
                ' edge and shifted right by the bleed to line up with the artwork.
                pagearea7.Contents.ClipTop = NUD_OWL.Value * SettingsExporter.UnitScale
                pagearea7.Contents.ClipBottom = SettingsExporter.CurrentPage.CropBox.Height - ((NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale)
                pagearea7.Width = SettingsExporter.CurrentPage.CropBox.Width
                pagearea7.Height = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale
                '8.)

                Dim pagearea8 As New ImportedPageArea(stronaPdf, nud_SpadDodany.Value * SettingsExporter.UnitScale, _pageHeight - ((NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale), 1)
                pagearea8.Contents.ClipLeft = 0
                pagearea8.Contents.ClipRight = 0
                ' Bottom counterpart of strip 7. It keeps the band that ends NUD_OWL above the
                ' source page's bottom and places the area flush with the bottom page edge.
                pagearea8.Contents.ClipTop = SettingsExporter.CurrentPage.CropBox.Height - ((NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale)
                pagearea8.Contents.ClipBottom = NUD_OWL.Value * SettingsExporter.UnitScale
                pagearea8.Width = SettingsExporter.CurrentPage.CropBox.Width
                pagearea8.Height = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale


                '1.)
                Dim pagearea1 As New ImportedPageArea(stronaPdf, 0, 0, 1)
                ' Corner pieces 1 to 4 clip on both axes at once. Each keeps a square NUD_SWL on a
                ' side, taken NUD_OWL in from the matching source corner, and fills a square
                ' NUD_OWL + NUD_SWL + bleed on a side at the page corner. Piece 1 is top-left, 2
                ' top-right, 3 bottom-left and 4 bottom-right.
                pagearea1.Contents.ClipLeft = NUD_OWL.Value * SettingsExporter.UnitScale
                pagearea1.Contents.ClipRight = SettingsExporter.CurrentPage.CropBox.Width - ((NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale)
                pagearea1.Contents.ClipTop = NUD_OWL.Value * SettingsExporter.UnitScale
                pagearea1.Contents.ClipBottom = SettingsExporter.CurrentPage.CropBox.Height - ((NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale)
                pagearea1.Width = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale
                pagearea1.Height = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale

                '2.)
                Dim pagearea2 As New ImportedPageArea(stronaPdf, _pageWidth - ((NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale), 0, 1)
                pagearea2.Contents.ClipLeft = SettingsExporter.CurrentPage.CropBox.Width - ((NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale)
                pagearea2.Contents.ClipRight = NUD_OWL.Value * SettingsExporter.UnitScale
                pagearea2.Contents.ClipTop = NUD_OWL.Value * SettingsExporter.UnitScale
                pagearea2.Contents.ClipBottom = SettingsExporter.CurrentPage.CropBox.Height - ((NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale)
                pagearea2.Width = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale
                pagearea2.Height = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale

                '3.)
                Dim pagearea3 As New ImportedPageArea(stronaPdf, 0, _pageHeight - ((NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale), 1)
                pagearea3.Contents.ClipLeft = NUD_OWL.Value * SettingsExporter.UnitScale
                pagearea3.Contents.ClipRight = SettingsExporter.CurrentPage.CropBox.Width - ((NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale)
                pagearea3.Contents.ClipTop = SettingsExporter.CurrentPage.CropBox.Height - ((NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale)
                pagearea3.Contents.ClipBottom = NUD_OWL.Value * SettingsExporter.UnitScale
                pagearea3.Width = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale
                pagearea3.Height = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale

                '4.)
                Dim pagearea4 As New ImportedPageArea(stronaPdf, _pageWidth - ((NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale), _pageHeight - ((NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale), 1)
                pagearea4.Contents.ClipLeft = SettingsExporter.CurrentPage.CropBox.Width - ((NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale)
                pagearea4.Contents.ClipRight = NUD_OWL.Value * SettingsExporter.UnitScale
                pagearea4.Contents.ClipTop = SettingsExporter.CurrentPage.CropBox.Height - ((NUD_OWL.Value + NUD_SWL.Value) * SettingsExporter.UnitScale)
                pagearea4.Contents.ClipBottom = NUD_OWL.Value * SettingsExporter.UnitScale
                pagearea4.Width = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale
                pagearea4.Height = (NUD_OWL.Value + NUD_SWL.Value + nud_SpadDodany.Value) * SettingsExporter.UnitScale

                ' The side strips go in first and the corners after them, so the corner pieces are
                ' drawn on top wherever the two overlap near a corner.
                strona.Elements.Add(pagearea5)
                strona.Elements.Add(pagearea6)
                strona.Elements.Add(pagearea7)
                strona.Elements.Add(pagearea8)
                strona.Elements.Add(pagearea1)
                strona.Elements.Add(pagearea2)
                strona.Elements.Add(pagearea3)
                strona.Elements.Add(pagearea4)
            End If


            ' Added after either bleed treatment, so the unclipped artwork lies over the fill or
            ' the strips everywhere inside the bleed margin.
            strona.Elements.Add(pagearea)

            ' Dashed cyan guides are inset by 2 × _totalBleed and by _totalBleed. The net
            ' frame further down uses the same inset as the second guide.
            strona.Elements.Add(New Rectangle(_totalBleed * 2 * SettingsExporter.UnitScale, _totalBleed * 2 * SettingsExporter.UnitScale, _pageWidth - (_totalBleed * 4 * SettingsExporter.UnitScale), _pageHeight - (_totalBleed * 4 * SettingsExporter.UnitScale), _cyanColor, 1, LineStyle.Dash))
            strona.Elements.Add(New Rectangle(_totalBleed / 1 * SettingsExporter.UnitScale, _totalBleed / 1 * SettingsExporter.UnitScale, _pageWidth - (_totalBleed * 2 * SettingsExporter.UnitScale), _pageHeight - (_totalBleed * 2 * SettingsExporter.UnitScale), _cyanColor, 1, LineStyle.Dash))


            ' All eye drawing and all four spacing values depend on this switch. Each checked
            ' placement radio button runs its own block below, and each block repeats the same
            ' corner, double-eye and intermediate-eye steps with its own corner coordinates.
            If sb_RysujOczka.Value Then
                Dim odstep As Single = nud_OdstepSrodkow.Value * SettingsExporter.UnitScale
                ' With single eyes, the pair spacing is forced to 0. That also removes it from
                ' every spacing formula below, which then give the plain distance between eye
                ' centres.
                If Not sb_Podwojne.Value Then odstep = 0


                ' Back-frame mode: the eyes sit out in the bleed band, half a _totalBleed from the
                ' page edge, with dashed lines marking the corners.
                If rb_OczkaNaRamceBack.Checked Then

                    'linie pomocnicze rys
                    strona.Elements.Add(New Line(0, _totalBleed * 2 * SettingsExporter.UnitScale, _totalBleed * 2 * SettingsExporter.UnitScale, 0, 1, _cyanColor, LineStyle.DashLarge)) 'gora lewa pozioma
                    strona.Elements.Add(New Line(0, _pageHeight - (_totalBleed * 2 * SettingsExporter.UnitScale), _totalBleed * 2 * SettingsExporter.UnitScale, _pageHeight, 1, _cyanColor, LineStyle.DashLarge)) 'dol pozioma lewa
                    strona.Elements.Add(New Line(_pageWidth - (_totalBleed * 2 * SettingsExporter.UnitScale), 0, _pageWidth, _totalBleed * 2 * SettingsExporter.UnitScale, 1, _cyanColor, LineStyle.DashLarge)) 'gora prawa pozioma
                    strona.Elements.Add(New Line(_pageWidth - (_totalBleed * 2 * SettingsExporter.UnitScale), _pageHeight, _pageWidth, _pageHeight - (_totalBleed * 2 * SettingsExporter.UnitScale), 1, _cyanColor, LineStyle.DashLarge)) 'dol prawa pozioma

                    'oczko rys
                    Dim lewy As Single = _totalBleed / 2 * 3 * SettingsExporter.UnitScale
                    ' Back-frame corners sit 1.5 × _totalBleed in from each edge. Each eye
                    ' below is then moved _totalBleed outward on one axis, so every corner gets
                    ' two eyes, one per adjacent edge, each 0.5 × _totalBleed from that edge.
                    ' With _totalBleed at 20 after scaling, the top-left pair lands at (30, 10)
                    ' and (10, 30).
                    Dim up As Single = _totalBleed / 2 * 3 * SettingsExporter.UnitScale
                    Dim prawy As Single = _pageWidth - (_totalBleed / 2 * 3 * SettingsExporter.UnitScale)
                    Dim down As Single = _pageHeight - (_totalBleed / 2 * 3 * SettingsExporter.UnitScale)

                    'lewy gorny
                    DrawEye(lewy, up - _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    'prawy gorny
                    DrawEye(prawy, up - _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    'lewy dolny
                    DrawEye(lewy, down + _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    'prawy dolny
                    DrawEye(prawy, down + _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)

                    ' Double mode adds a second eye next to each of the four top and bottom corner
                    ' eyes. It sits odstep further along that edge, toward the middle.
                    If sb_Podwojne.Value Then
                        'lewy gorny
                        DrawEye(lewy + odstep, up - _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'prawy gorny
                        DrawEye(prawy - odstep, up - _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'lewy dolny
                        DrawEye(lewy + odstep, down + _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'prawy dolny
                        DrawEye(prawy - odstep, down + _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    End If

                    'lewy gorny
                    DrawEye(lewy - _totalBleed * SettingsExporter.UnitScale, up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    'prawy gorny
                    DrawEye(prawy + _totalBleed * SettingsExporter.UnitScale, up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    'lewy dolny
                    DrawEye(lewy - _totalBleed * SettingsExporter.UnitScale, down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    'prawy dolny
                    DrawEye(prawy + _totalBleed * SettingsExporter.UnitScale, down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)

                    ' Second eyes for the side rows move odstep along the side toward the middle:
                    ' down from the top corners and up from the bottom ones.
                    If sb_Podwojne.Value Then
                        'lewy gorny
                        DrawEye(lewy - _totalBleed * SettingsExporter.UnitScale, up + odstep, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'prawy gorny
                        DrawEye(prawy + _totalBleed * SettingsExporter.UnitScale, up + odstep, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'lewy dolny
                        DrawEye(lewy - _totalBleed * SettingsExporter.UnitScale, down - odstep, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'prawy dolny
                        DrawEye(prawy + _totalBleed * SettingsExporter.UnitScale, down - odstep, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    End If


                    ' Starting spacing for the top and bottom rows while they hold only corner
                    ' eyes. It is the span between corner centres minus the pair spacing,
                    ' converted with ScaleFactor and rounded to a whole number. For example, a
                    ' span of 400 with odstep 0 and ScaleFactor 0.5 gives 200.
                    pron = Math.Round((prawy - lewy - odstep) * SettingsExporter.ScaleFactor, 0)
                    pond = Math.Round((prawy - lewy - odstep) * SettingsExporter.ScaleFactor, 0)


                    'linie pomocnicze
                    If nud_Top.Value > 2 Then
                        ' nud_Top counts every eye position on the top edge, both corners
                        ' included. The loop therefore places nud_Top − 2 intermediate positions
                        ' and divides the corner-to-corner span into nud_Top − 1 equal gaps. With
                        ' nud_Top 5, lewy 30 and prawy 430, the gap is 100 and the positions fall
                        ' at 130, 230 and 330. Values of 2 or less leave only the corners.
                        For i As Integer = 1 To nud_Top.Value - 2
                            Dim odstepek As Single = (i * ((prawy - lewy) / (nud_Top.Value - 2 + 1))) + lewy


                            If Not sb_Podwojne.Value Then DrawEye(odstepek, up - _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)

                            ' In double mode each intermediate position becomes a pair straddling
                            ' it, half of odstep to each side, so the pair keeps its centre on the
                            ' even grid.
                            If sb_Podwojne.Value Then
                                'lewy gorny
                                DrawEye(odstepek - (odstep / 2), up - _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                                'prawy gorny
                                DrawEye(odstepek + (odstep / 2), up - _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            End If


                        Next
                        ' Once intermediates exist, the reported top spacing becomes the span less
                        ' odstep, divided by the number of gaps. With the numbers above, odstep 0
                        ' and ScaleFactor 0.5, this is 400 / 4 × 0.5 = 50.
                        pron = Math.Round((prawy - lewy - odstep) / (nud_Top.Value - 2 + 1) * SettingsExporter.ScaleFactor, 0)
                    End If

                    If nud_Bottom.Value > 2 Then
                        ' The bottom row repeats the top-row rule with nud_Bottom and the same x
                        ' positions, but at down + _totalBleed, level with the bottom corner eyes.
                        For i As Integer = 1 To nud_Bottom.Value - 2
                            Dim odstepek As Single = (i * ((prawy - lewy) / (nud_Bottom.Value - 2 + 1))) + lewy


                            If Not sb_Podwojne.Value Then DrawEye(odstepek, down + _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            If sb_Podwojne.Value Then
                                'lewy gorny
                                DrawEye(odstepek - (odstep / 2), down + _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                                'prawy gorny
                                DrawEye(odstepek + (odstep / 2), down + _totalBleed * SettingsExporter.UnitScale, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            End If

                        Next
                        pond = Math.Round((prawy - lewy - odstep) / (nud_Bottom.Value - 2 + 1) * SettingsExporter.ScaleFactor, 0)
                    End If


                    ' Side spacings start from the vertical corner-to-corner span less odstep,
                    ' rounded to whole units. They are replaced only when the left or right count
                    ' exceeds 2.
                    polew = Math.Round((down - up - odstep) * SettingsExporter.ScaleFactor, 0)
                    pold = Math.Round((down - up - odstep) * SettingsExporter.ScaleFactor, 0)
                    If nud_Left.Value > 2 Then

                        ' Left and right rows spread their intermediates between up and down in
                        ' the same way, using nud_Left and nud_Right, at the x of the
                        ' outward-shifted side eyes.
                        For i As Integer = 1 To nud_Left.Value - 2
                            Dim odstepek As Single = (i * ((down - up) / (nud_Left.Value - 2 + 1))) + up

                            If Not sb_Podwojne.Value Then DrawEye(lewy - _totalBleed * SettingsExporter.UnitScale, odstepek, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            If sb_Podwojne.Value Then
                                DrawEye(lewy - _totalBleed * SettingsExporter.UnitScale, odstepek - (odstep / 2), srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                                DrawEye(lewy - _totalBleed * SettingsExporter.UnitScale, odstepek + (odstep / 2), srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            End If

                        Next
                        polew = Math.Round((down - up - odstep) / (nud_Left.Value - 2 + 1) * SettingsExporter.ScaleFactor, 0)
                    End If

                    If nud_Right.Value > 2 Then

                        For i As Integer = 1 To nud_Right.Value - 2
                            Dim odstepek As Single = (i * ((down - up) / (nud_Right.Value - 2 + 1))) + up

                            If Not sb_Podwojne.Value Then DrawEye(prawy + _totalBleed * SettingsExporter.UnitScale, odstepek, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            If sb_Podwojne.Value Then
                                DrawEye(prawy + _totalBleed * SettingsExporter.UnitScale, odstepek - (odstep / 2), srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                                DrawEye(prawy + _totalBleed * SettingsExporter.UnitScale, odstepek + (odstep / 2), srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            End If
                        Next
                        pold = Math.Round((down - up - odstep) / (nud_Right.Value - 2 + 1) * SettingsExporter.ScaleFactor, 0)

                    End If

                End If


                ' Front-frame eyes sit on the 1.5 × _totalBleed corner points themselves, one
                ' per corner with no outward shift.
                If rb_OczkaNaRamceFront.Checked Then
                    'oczko rys
                    Dim lewy As Single = _totalBleed / 2 * 3 * SettingsExporter.UnitScale
                    Dim up As Single = _totalBleed / 2 * 3 * SettingsExporter.UnitScale
                    Dim prawy As Single = _pageWidth - (_totalBleed / 2 * 3 * SettingsExporter.UnitScale)
                    Dim down As Single = _pageHeight - (_totalBleed / 2 * 3 * SettingsExporter.UnitScale)


                    'lewy gorny
                    DrawEye(lewy, up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    'prawy gorny
                    DrawEye(prawy, up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    'lewy dolny
                    DrawEye(lewy, down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    'prawy dolny
                    DrawEye(prawy, down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)

                    pron = Math.Round((prawy - lewy - odstep) * SettingsExporter.ScaleFactor, 0)
                    pond = Math.Round((prawy - lewy - odstep) * SettingsExporter.ScaleFactor, 0)

                    ' Double mode here gives every corner two extra eyes, one odstep along each
                    ' adjacent edge toward the middle, so each corner ends with a cluster of
                    ' three. The top-left corner, for instance, gains eyes at (lewy + odstep, up)
                    ' and (lewy, up + odstep).
                    If sb_Podwojne.Value Then
                        'lewy gorny
                        DrawEye(lewy + odstep, up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'prawy gorny
                        DrawEye(prawy - odstep, up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'lewy dolny
                        DrawEye(lewy, up + odstep, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'prawy dolny
                        DrawEye(prawy, up + odstep, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)

                        'lewy gorny
                        DrawEye(lewy + odstep, down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'prawy gorny
                        DrawEye(prawy - odstep, down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'lewy dolny
                        DrawEye(lewy, down - odstep, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'prawy dolny
                        DrawEye(prawy, down - odstep, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    End If


                    'linie pomocnicze
                    If nud_Top.Value > 2 Then
                        ' Front-mode intermediates follow the same even-gap rule as the back mode.
                        ' They lie on the corner rows themselves rather than being shifted into
                        ' the bleed.
                        For i As Integer = 1 To nud_Top.Value - 2
                            Dim odstepek As Single = (i * ((prawy - lewy) / (nud_Top.Value - 2 + 1))) + lewy

                            If Not sb_Podwojne.Value Then DrawEye(odstepek, up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            If sb_Podwojne.Value Then
                                'lewy gorny
                                DrawEye(odstepek - (odstep / 2), up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                                'prawy gorny
                                DrawEye(odstepek + (odstep / 2), up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            End If
                        Next
                        pron = Math.Round((prawy - lewy - odstep) / (nud_Top.Value - 2 + 1) * SettingsExporter.ScaleFactor, 0)
                    End If

                    If nud_Bottom.Value > 2 Then
                        For i As Integer = 1 To nud_Bottom.Value - 2
                            Dim odstepek As Single = (i * ((prawy - lewy) / (nud_Bottom.Value - 2 + 1))) + lewy
                            If Not sb_Podwojne.Value Then DrawEye(odstepek, down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            If sb_Podwojne.Value Then
                                'lewy gorny
                                DrawEye(odstepek - (odstep / 2), down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                                'prawy gorny
                                DrawEye(odstepek + (odstep / 2), down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            End If
                        Next
                        pond = Math.Round((prawy - lewy - odstep) / (nud_Bottom.Value - 2 + 1) * SettingsExporter.ScaleFactor, 0)
                    End If

                    ' Here the starting side spacing neither subtracts odstep nor rounds to whole
                    ' units. The one-decimal result is then converted to Integer on assignment,
                    ' which rounds it to a whole number.
                    polew = Math.Round((down - up) * SettingsExporter.ScaleFactor, 1)
                    pold = Math.Round((down - up) * SettingsExporter.ScaleFactor, 1)

                    If nud_Left.Value > 2 Then
                        ' Side intermediates use nud_Left and nud_Right between up and down, just
                        ' as the top and bottom rows use the horizontal span.
                        For i As Integer = 1 To nud_Left.Value - 2
                            Dim odstepek As Single = (i * ((down - up) / (nud_Left.Value - 2 + 1))) + up
                            If Not sb_Podwojne.Value Then DrawEye(lewy, odstepek, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            If sb_Podwojne.Value Then
                                DrawEye(lewy, odstepek - (odstep / 2), srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                                DrawEye(lewy, odstepek + (odstep / 2), srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            End If
                        Next
                        polew = Math.Round((down - up - odstep) / (nud_Left.Value - 2 + 1) * SettingsExporter.ScaleFactor, 0)
                    End If

                    If nud_Right.Value > 2 Then

                        For i As Integer = 1 To nud_Right.Value - 2
                            Dim odstepek As Single = (i * ((down - up) / (nud_Right.Value - 2 + 1))) + up
                            If Not sb_Podwojne.Value Then DrawEye(prawy, odstepek, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            If sb_Podwojne.Value Then
                                DrawEye(prawy, odstepek - (odstep / 2), srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                                DrawEye(prawy, odstepek + (odstep / 2), srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            End If
                        Next
                        pold = Math.Round((down - up - odstep) / (nud_Right.Value - 2 + 1) * SettingsExporter.ScaleFactor, 0)
                    End If
                End If


                ' Custom placement insets the corners by nud_Odsuniecie plus _totalBleed. The
                ' intermediate-eye and double-eye rules are the same as in the front mode.
                If rb_OczkaUser.Checked Then

                    'OFFSET added
                    Dim lewy As Single = (nud_Odsuniecie.Value + _totalBleed) * SettingsExporter.UnitScale
                    Dim up As Single = (nud_Odsuniecie.Value + _totalBleed) * SettingsExporter.UnitScale
                    Dim prawy As Single = _pageWidth - ((nud_Odsuniecie.Value + _totalBleed) * SettingsExporter.UnitScale)
                    Dim down As Single = _pageHeight - ((nud_Odsuniecie.Value + _totalBleed) * SettingsExporter.UnitScale)

                    'lewy gorny
                    DrawEye(lewy, up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    'prawy gorny
                    DrawEye(prawy, up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    'lewy dolny
                    DrawEye(lewy, down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    'prawy dolny
                    DrawEye(prawy, down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)

                    If sb_Podwojne.Value Then
                        'lewy gorny
                        DrawEye(lewy + odstep, up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'prawy gorny
                        DrawEye(prawy - odstep, up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'lewy dolny
                        DrawEye(lewy, up + odstep, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'prawy dolny
                        DrawEye(prawy, up + odstep, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)

                        'lewy gorny
                        DrawEye(lewy + odstep, down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'prawy gorny
                        DrawEye(prawy - odstep, down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'lewy dolny
                        DrawEye(lewy, down - odstep, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                        'prawy dolny
                        DrawEye(prawy, down - odstep, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                    End If


                    pron = Math.Round((prawy - lewy - odstep) * SettingsExporter.ScaleFactor, 0)
                    pond = Math.Round((prawy - lewy - odstep) * SettingsExporter.ScaleFactor, 0)


                    ' Top-row intermediates are spread between the corners set by nud_Odsuniecie,
                    ' so a larger offset shrinks the span and with it every gap.
                    If nud_Top.Value > 2 Then
                        For i As Integer = 1 To nud_Top.Value - 2
                            Dim odstepek As Single = (i * ((prawy - lewy) / (nud_Top.Value - 2 + 1))) + lewy
                            If Not sb_Podwojne.Value Then DrawEye(odstepek, up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            If sb_Podwojne.Value Then
                                'lewy gorny
                                DrawEye(odstepek - (odstep / 2), up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                                'prawy gorny
                                DrawEye(odstepek + (odstep / 2), up, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            End If

                        Next
                        pron = Math.Round((prawy - lewy - odstep) / (nud_Top.Value - 2 + 1) * SettingsExporter.ScaleFactor, 0)
                    End If

                    If nud_Bottom.Value > 2 Then
                        For i As Integer = 1 To nud_Bottom.Value - 2
                            Dim odstepek As Single = (i * ((prawy - lewy) / (nud_Bottom.Value - 2 + 1))) + lewy

                            If Not sb_Podwojne.Value Then DrawEye(odstepek, down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            If sb_Podwojne.Value Then
                                'lewy gorny
                                DrawEye(odstepek - (odstep / 2), down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                                'prawy gorny
                                DrawEye(odstepek + (odstep / 2), down, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            End If

                        Next
                        pond = Math.Round((prawy - lewy - odstep) / (nud_Bottom.Value - 2 + 1) * SettingsExporter.ScaleFactor, 0)
                    End If

                    ' This starting side spacing omits odstep but rounds to whole units. With no
                    ' side intermediates, the caption therefore reports the full distance between
                    ' corner centres, whether or not eyes are doubled.
                    polew = Math.Round((down - up) * SettingsExporter.ScaleFactor, 0)
                    pold = Math.Round((down - up) * SettingsExporter.ScaleFactor, 0)

                    If nud_Left.Value > 2 Then
                        For i As Integer = 1 To nud_Left.Value - 2
                            Dim odstepek As Single = (i * ((down - up) / (nud_Left.Value - 2 + 1))) + up
                            If Not sb_Podwojne.Value Then DrawEye(lewy, odstepek, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            If sb_Podwojne.Value Then
                                DrawEye(lewy, odstepek - (odstep / 2), srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                                DrawEye(lewy, odstepek + (odstep / 2), srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            End If

                        Next
                        polew = Math.Round((down - up - odstep) / (nud_Left.Value - 2 + 1) * SettingsExporter.ScaleFactor, 0)
                    End If

                    If nud_Right.Value > 2 Then
                        For i As Integer = 1 To nud_Right.Value - 2
                            Dim odstepek As Single = (i * ((down - up) / (nud_Right.Value - 2 + 1))) + up
                            If Not sb_Podwojne.Value Then DrawEye(prawy, odstepek, srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            If sb_Podwojne.Value Then
                                DrawEye(prawy, odstepek - (odstep / 2), srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                                DrawEye(prawy, odstepek + (odstep / 2), srednicaoczka - (gruboscmarkera / 2), obrysColor, obwodColor, gruboscmarkera, strona)
                            End If
                        Next
                        pold = Math.Round((down - up - odstep) / (nud_Right.Value - 2 + 1) * SettingsExporter.ScaleFactor, 0)
                    End If

                End If

            End If

            ' In the caption, + binds tighter than &, so each rounded crop-box size is added to
            ' twice nud_SpadDodany before it is joined as text. A crop box of 297.0 with 3 of
            ' added bleed shows 303. The bleed control is added without UnitScale or ScaleFactor.
            ' Math.Abs keeps the size positive even if a crop box dimension is negative. The
            ' spacings follow as top x bottom, then left x right.
            If Not _isSizeCaptionSwapped Then
                GP_Viewer.Text = My.Resources.ResourceStrings.txtRozmiary_wynikowego_PDF & " " &
                                            Math.Round(Math.Abs(SettingsExporter.CurrentPage.CropBox.Width) * SettingsExporter.ScaleFactor, 1) + nud_SpadDodany.Value * 2 & " x " &
                                            Math.Round(Math.Abs(SettingsExporter.CurrentPage.CropBox.Height) * SettingsExporter.ScaleFactor, 1) + nud_SpadDodany.Value * 2 &
                                            " mm  " & My.Resources.ResourceStrings.txtodstępyGD & " " & pron & " x " & pond &
                                            "    " & My.Resources.ResourceStrings.txtodstępyLP & " " & polew & " x " & pold &
                                            StringTable.StringTable.LookupString(43414)
            End If

            ' With _isSizeCaptionSwapped the caption lists height before width. Only the text is swapped; the
            ' page keeps its orientation.
            If _isSizeCaptionSwapped Then
                GP_Viewer.Text = My.Resources.ResourceStrings.txtRozmiary_wynikowego_PDF & " " &
                                            Math.Round(Math.Abs(SettingsExporter.CurrentPage.CropBox.Height) * SettingsExporter.ScaleFactor, 1) + nud_SpadDodany.Value * 2 & " x " &
                                            Math.Round(Math.Abs(SettingsExporter.CurrentPage.CropBox.Width) * SettingsExporter.ScaleFactor, 1) + nud_SpadDodany.Value * 2 &
                                            " mm      " & My.Resources.ResourceStrings.txtodstępyGD & " " & pron & " x " & pond &
                                            "    " & My.Resources.ResourceStrings.txtodstępyLP & " " & polew & " x " & pold &
                                            StringTable.StringTable.LookupString(43414)
            End If

            ' The net frame traces the same inset as the second dashed guide, but as a solid line
            ' in obrysColor whose width is scaled by UnitScale, where the guides use a fixed width
            ' of 1.
            If sb_RamkaNetto.Value Then
                strona.Elements.Add(New Rectangle(_totalBleed / 1 * SettingsExporter.UnitScale, _totalBleed / 1 * SettingsExporter.UnitScale,
                                   _pageWidth - (_totalBleed * 2 * SettingsExporter.UnitScale), _pageHeight - (_totalBleed * 2 * SettingsExporter.UnitScale),
                                   obrysColor, 1 * SettingsExporter.UnitScale, LineStyle.Solid))
            End If

            If sb_RamkaBrutto.Value Then
                ' The gross frame starts one marker thickness in from the top-left corner, and its
                ' width and height are reduced by two thicknesses, one for each side.
                strona.Elements.Add(New Rectangle(nud_GruboscMarkera.Value / 1 * SettingsExporter.UnitScale, nud_GruboscMarkera.Value / 1 * SettingsExporter.UnitScale,
                                   _pageWidth - (nud_GruboscMarkera.Value * 2 * SettingsExporter.UnitScale), _pageHeight - (nud_GruboscMarkera.Value * 2 * SettingsExporter.UnitScale),
                                   obrysColor, 1 * SettingsExporter.UnitScale, LineStyle.Solid))
            End If

            ' The printed text is either the bare file name of the source PDF or the user's own
            ' text from tb_Opis, chosen by sb_OpisWlasny.
            Dim nazwapliku As String = ""
            If Not sb_OpisWlasny.Value Then nazwapliku = System.IO.Path.GetFileName(_footerText)
            If sb_OpisWlasny.Value Then nazwapliku = tb_Opis.Text


            Dim opisowytext As OpenTypeFont = Nothing
            ' The font is loaded from fixed Windows font paths. Any failure, including a missing
            ' bold file, falls back to regular Arial. If that file cannot be loaded either, the
            ' exception leaves the method with the wait cursor still set and the viewer closed.
            Try
                If sb_Bold.Value Then opisowytext = New OpenTypeFont("C:\Windows\Fonts\arialbd.ttf") 'bold
                If Not sb_Bold.Value Then opisowytext = New OpenTypeFont("C:\Windows\Fonts\arial.ttf")
            Catch ex As Exception
                opisowytext = New OpenTypeFont("C:\Windows\Fonts\arial.ttf")
            End Try

            ' Embedding writes the font into podglad.pdf, so the side captions and tile labels
            ' carry it with them.
            opisowytext.Embed = True

            ' Both side captions share the same text, font, nud_StopienPisma size and obrysColor.
            ' This one is anchored at the top-right page corner, with a box pageHeight long and
            ' pageWidth deep, rotated 90 degrees, right-aligned and vertically centred in its box.
            Dim podpisy1 As Label = New Label(nazwapliku, _pageWidth, 0, _pageHeight, _pageWidth, opisowytext, nud_StopienPisma.Value, obrysColor)
            podpisy1.Angle = 90
            podpisy1.Align = TextAlign.Right
            podpisy1.VAlign = VAlign.Center
            strona.Elements.Add(podpisy1)

            ' The second caption is anchored at the bottom-left page corner, with a box pageHeight
            ' long on both sides, rotated 270 degrees with the same alignment.
            Dim podpisy2 As Label = New Label(nazwapliku, 0, _pageHeight, _pageHeight, _pageHeight, opisowytext, nud_StopienPisma.Value, obrysColor)
            podpisy2.Angle = 270
            podpisy2.Align = TextAlign.Right
            podpisy2.VAlign = VAlign.Center
            strona.Elements.Add(podpisy2)

            ' Cut lines and tile labels appear only when at least one vertical or horizontal cut
            ' count is positive. The two position arrays are read from index 1 for the lines and
            ' from index 0 for the tile origins, so they must already hold page-unit positions for
            ' every cut.
            If nud_CiecPI.Value > 0 Or nud_CiecPZ.Value > 0 Then
                If nud_CiecPI.Value > 0 Then
                    ' Each vertical cut is a 2-wide solid magenta line over the full page height.
                    ' When nud_ZakladkaLP is positive, a thinner dashed line marks the overlap: to
                    ' the right of the cut if sb_ZzPrawej is on, otherwise to the left. A cut at
                    ' 300 with an overlap of 10 after scaling gets its dashed line at 310 or 290.
                    For i As Integer = 1 To CInt(nud_CiecPI.Value)
                        strona.Elements.Add(New PageElements.Line(_verticalCutPositions(i), 0, _verticalCutPositions(i), _pageHeight, 2, _magentaColor, LineStyle.Solid))
                        If sb_ZzPrawej.Value And nud_ZakladkaLP.Value > 0 Then strona.Elements.Add(New PageElements.Line(_verticalCutPositions(i) + nud_ZakladkaLP.Value * SettingsExporter.UnitScale, 0, _verticalCutPositions(i) + nud_ZakladkaLP.Value * SettingsExporter.UnitScale, _pageHeight, 1, _magentaColor, LineStyle.DashLarge))
                        If Not sb_ZzPrawej.Value And nud_ZakladkaLP.Value > 0 Then strona.Elements.Add(New PageElements.Line(_verticalCutPositions(i) - nud_ZakladkaLP.Value * SettingsExporter.UnitScale, 0, _verticalCutPositions(i) - nud_ZakladkaLP.Value * SettingsExporter.UnitScale, _pageHeight, 1, _magentaColor, LineStyle.DashLarge))
                    Next
                End If

                If nud_CiecPZ.Value > 0 Then
                    ' Horizontal cuts follow the same pattern with nud_ZakladkaGD, the dashed
                    ' overlap line going below the cut when sb_ZDolu is on and above it otherwise.
                    For i As Integer = 1 To CInt(nud_CiecPZ.Value)
                        strona.Elements.Add(New PageElements.Line(0, _horizontalCutPositions(i), _pageWidth, _horizontalCutPositions(i), 2, _magentaColor, LineStyle.Solid))
                        If sb_ZDolu.Value And nud_ZakladkaGD.Value > 0 Then strona.Elements.Add(New PageElements.Line(0, _horizontalCutPositions(i) + nud_ZakladkaGD.Value * SettingsExporter.UnitScale, _pageWidth, _horizontalCutPositions(i) + nud_ZakladkaGD.Value * SettingsExporter.UnitScale, 1, _magentaColor, LineStyle.DashLarge))
                        If Not sb_ZDolu.Value And nud_ZakladkaGD.Value > 0 Then strona.Elements.Add(New PageElements.Line(0, _horizontalCutPositions(i) - nud_ZakladkaGD.Value * SettingsExporter.UnitScale, _pageWidth, _horizontalCutPositions(i) - nud_ZakladkaGD.Value * SettingsExporter.UnitScale, 1, _magentaColor, LineStyle.DashLarge))
                    Next
                End If

                ' One label per tile: j runs over the nud_CiecPI + 1 columns and k over the
                ' nud_CiecPZ + 1 rows. For example, 2 vertical cuts and 1 horizontal cut give 3 ×
                ' 2 = 6 labels.
                For j As Integer = 0 To CInt(nud_CiecPI.Value)
                    For k As Integer = 0 To CInt(nud_CiecPZ.Value)
                        Try
                            Dim x As Single = _verticalCutPositions(j)
                            Dim y As Single = _horizontalCutPositions(k)
                            Dim szerokosc As Single = 0
                            If nud_CiecPI.Value > 0 Then
                                ' A tile's width runs to the next cut, or to the page edge for the
                                ' last column, and with no vertical cuts it is the whole page
                                ' width. With positions 0, 300 and 600 on a 900-wide page, the
                                ' three columns are each 300 wide.
                                If j < nud_CiecPI.Value Then szerokosc = _verticalCutPositions(j + 1) - _verticalCutPositions(j)
                                If j = nud_CiecPI.Value Then szerokosc = _pageWidth - _verticalCutPositions(j)
                            End If
                            If nud_CiecPI.Value = 0 Then szerokosc = _pageWidth

                            Dim wysokosc As Single = 0
                            If nud_CiecPZ.Value > 0 Then
                                ' Heights are derived the same way from _horizontalCutPositions
                                ' and _pageHeight.
                                If k < nud_CiecPZ.Value Then wysokosc = _horizontalCutPositions(k + 1) - _horizontalCutPositions(k)
                                If k = nud_CiecPZ.Value Then wysokosc = _pageHeight - _horizontalCutPositions(k)
                            End If
                            If nud_CiecPZ.Value = 0 Then wysokosc = _pageHeight

                            ' The text is the column prefix from the resources followed by j + 1,
                            ' then the row prefix followed by k + 1. Numbering therefore starts at
                            ' 1 even though both loops start at 0.
                            Dim format As String = My.Resources.ResourceStrings.txt_SkrotKolumna & (j + 1) & My.Resources.ResourceStrings.txt_skrotWiersz & (k + 1)

                            ' Each label spans its tile at size 144 in magenta, aligned
                            ' bottom-right, and is kept in _labelGrid at (j, k). Any exception for
                            ' a tile, such as an index beyond _labelGrid or either position array,
                            ' is swallowed, and only that tile's label is lost.
                            _labelGrid(j, k) = New Label(format, x, y, szerokosc, wysokosc, opisowytext, 144, _magentaColor)
                            _labelGrid(j, k).Angle = 0
                            _labelGrid(j, k).Align = TextAlign.Right
                            _labelGrid(j, k).VAlign = VAlign.Bottom
                            strona.Elements.Add(_labelGrid(j, k))
                        Catch ex As Exception
                        End Try
                    Next
                Next

            End If

            ' The finished page is the document's only page. SettingsExporter.SaveDocument writes
            ' it to the same path that was deleted above and is opened next.
            pdfFile.Pages.Add(strona)
            SettingsExporter.SaveDocument(pdfFile, SettingsExporter.BasePath & "\podglad.pdf", False)

            ' The Document is released once it is saved; the next call builds a new one.
            pdfFile = Nothing
            Viewer.Open(SettingsExporter.BasePath & "\podglad.pdf")
            Try
                ' Any exception from restoring the captured view is ignored, leaving the file at
                ' whatever position Open showed.
                Viewer.Navigate(_currentView, 0, 0)
            Catch ex As Exception

            End Try

            ' Reached only when nothing above threw; it restores the cursor changed at the start.
            Me.Cursor = Cursors.Default
        End If

    End Sub
#End Region

End Class
End Namespace
