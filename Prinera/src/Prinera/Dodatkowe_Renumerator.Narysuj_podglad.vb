' Narysuj_podglad rebuilds a one-page PDF preview of the source page chosen in nud_Filepage and
' shows it in Viewer. It measures that page, imports it onto a new page of the same size and
' optionally adds a grid. It then adds at most one rectangle and one page-number label, picked by
' page parity and the mirroring switches. The result is saved to a temporary file and reloaded
' into PdfDocument1. OnColorButtonClick edits the colour of slot _pmIndex through Form_Kolor,
' passing values through ImpositionState, and rebuilds Colors(_pmIndex), which the preview uses
' when Button_PodgladTrue is checked.
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF
Imports SettingsExport
Imports App.Geometry


Namespace Prinera
Partial Public Class Dodatkowe_Renumerator
    Inherits DevComponents.DotNetBar.Office2007Form


    ''' <summary>
    ''' Does nothing unless a source is loaded and preview is enabled; each call replaces the whole
    ''' preview document.
    ''' </summary>
    Public Sub Narysuj_podglad()
        Dim x_aktualna As Integer
        Dim y_aktualna As Integer
        Dim zoom_aktualny As Single
        Dim widoczny_lewy_i_blisko_y_top As Point

        If IsSourceLoaded = True And IsPreviewEnabled = True Then
            ' The scroll position is read before the document is swapped so the same region can be
            ' shown again after the reload.
            widoczny_lewy_i_blisko_y_top = Viewer.ScrollPosition
            x_aktualna = widoczny_lewy_i_blisko_y_top.X
            y_aktualna = widoczny_lewy_i_blisko_y_top.Y
            zoom_aktualny = Viewer.Zoom

            Cursor = Cursors.WaitCursor

            Viewer.Visible = True

            ' The previous preview was loaded from the same temporary file written below, so it is
            ' closed before that file is rewritten.
            PdfDocument1.Close()

            ' A fresh Document on every call keeps elements from earlier previews from piling up.
            pdfFile = New Document()

            ' The page, the imported area and the caption all take the size of the page shown.
            SettingsExporter.TryMeasureFilePage(SourceFilePath, Convert.ToInt32(nud_Filepage.Value), False)

            ' The page matches the crop box with zero margin, so all element coordinates below are
            ' measured from the crop box corner.
            Dim dodatkowa As New Page(SettingsExporter.CurrentPage.CropBox.Width, SettingsExporter.CurrentPage.CropBox.Height, 0)

            ' The caption shows crop width and height times ScaleFactor, rounded to one decimal;
            ' for example, a width of 600 with a factor of 0.35 shows 210.
            gp_Podglad.Text = My.Resources.Resource_OSTATNIE.txtPrev & Math.Round(SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor, 1) & My.Resources.Resource_OSTATNIE.txtPrevWidth & Math.Round(SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor, 1) & " (mm)"

            ' The page is imported at the origin with scale 1, then stretched to the measured crop
            ' box.
            Dim importedPage1 As ImportedPageArea = New ImportedPageArea(SourceFilePath, Convert.ToInt32(nud_Filepage.Value), 0, 0, 1)
            ' option to resize to your document. 
            importedPage1.Width = SettingsExporter.CurrentPage.CropBox.Width
            importedPage1.Height = SettingsExporter.CurrentPage.CropBox.Height
            importedPage1.Angle = 0
            dodatkowa.Elements.Add(importedPage1)

            ' The grid is added after the imported page, so it is drawn over it.
            If btn_SIATKA.Checked = True Then
                Rysuj_Siatke_mm(dodatkowa, SettingsExporter.CurrentPage.CropBox.Width, SettingsExporter.CurrentPage.CropBox.Height)
            End If

            ' On odd pages, rectangle slot 1 is placed at its stored position multiplied by
            ' UnitScale. It draws only when the slot and this page number are both enabled. With
            ' the toggle off it uses RectangleColor; with it on it uses the colour chosen for the
            ' slot.
            If nud_Filepage.Value Mod 2 = 1 Then
                If RectangleEnabled(1) = True Then
                    If PageRectangleEnabled(Convert.ToInt32(nud_Filepage.Value)) = True Then
                        If Button_PodgladTrue.Checked = False Then
                            dodatkowa.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(_pmX(1) * SettingsExporter.UnitScale, _pmY(1) * SettingsExporter.UnitScale, _pmWidth(1) * SettingsExporter.UnitScale, _pmHeight(1) * SettingsExporter.UnitScale, 0, RectangleColor))
                        End If
                        If Button_PodgladTrue.Checked = True Then
                            dodatkowa.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(_pmX(1) * SettingsExporter.UnitScale, _pmY(1) * SettingsExporter.UnitScale, _pmWidth(1) * SettingsExporter.UnitScale, _pmHeight(1) * SettingsExporter.UnitScale, 0, Colors(1)))
                        End If
                    End If
                End If
            End If

            ' Even pages with mirroring on reuse slot 1, reflected across the page. With a crop
            ' width of 600, _pmX 10, _pmWidth 50 and UnitScale 2, x = 600 - 20 - 100 = 480. The
            ' right edge then sits 20 from the page edge, just as the left edge sits 20 in on odd
            ' pages.
            If nud_Filepage.Value Mod 2 = 0 And SB_PMna_parzystej_symetrycznie.Value = True Then
                If RectangleEnabled(1) = True Then
                    If PageRectangleEnabled(Convert.ToInt32(nud_Filepage.Value)) = True Then
                        If Button_PodgladTrue.Checked = False Then
                            dodatkowa.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(SettingsExporter.CurrentPage.CropBox.Width - _pmX(1) * SettingsExporter.UnitScale - _pmWidth(1) * SettingsExporter.UnitScale, _pmY(1) * SettingsExporter.UnitScale, _pmWidth(1) * SettingsExporter.UnitScale, _pmHeight(1) * SettingsExporter.UnitScale, 0, RectangleColor))
                        End If
                        If Button_PodgladTrue.Checked = True Then
                            dodatkowa.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(SettingsExporter.CurrentPage.CropBox.Width - _pmX(1) * SettingsExporter.UnitScale - _pmWidth(1) * SettingsExporter.UnitScale, _pmY(1) * SettingsExporter.UnitScale, _pmWidth(1) * SettingsExporter.UnitScale, _pmHeight(1) * SettingsExporter.UnitScale, 0, Colors(1)))
                        End If
                    End If
                End If
            End If

            ' Even pages with mirroring off use slot 2's own position, enable flag and colour. The
            ' parity and switch tests make the three rectangle branches mutually exclusive.
            If nud_Filepage.Value Mod 2 = 0 And SB_PMna_parzystej_symetrycznie.Value = False Then
                If RectangleEnabled(2) = True Then
                    If PageRectangleEnabled(Convert.ToInt32(nud_Filepage.Value)) = True Then
                        If Button_PodgladTrue.Checked = False Then
                            dodatkowa.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(_pmX(2) * SettingsExporter.UnitScale, _pmY(2) * SettingsExporter.UnitScale, _pmWidth(2) * SettingsExporter.UnitScale, _pmHeight(2) * SettingsExporter.UnitScale, 0, RectangleColor))
                        End If
                        If Button_PodgladTrue.Checked = True Then
                            dodatkowa.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(_pmX(2) * SettingsExporter.UnitScale, _pmY(2) * SettingsExporter.UnitScale, _pmWidth(2) * SettingsExporter.UnitScale, _pmHeight(2) * SettingsExporter.UnitScale, 0, Colors(2)))
                        End If
                    End If
                End If
            End If


            '----RT----RT----RT----RT
            '----RT----RT----RT----RT
            '----RT----RT----RT----RT
            '----RT----RT----RT----RT

            If nud_Filepage.Value Mod 2 = 1 Then
                ' The label text is the page number between _phrasesBefore and _phrasesAfter. X, Y
                ' and Width are scaled by UnitScale, while the box height is three times
                ' _rtHeight, which is also the font size. The stored alignment plus one is cast to
                ' TextAlign.
                If AltSectionEnabled(1) = True Then
                    If LabelEnabledPages(Convert.ToInt32(nud_Filepage.Value)) = True Then
                        ' With the toggle off, the label uses LineColor and gets a guide line
                        ' along its top edge. With it on, it uses the slot's AltColors entry and
                        ' has no line.
                        If Button_PodgladTrue.Checked = False Then
                            Dim Etykietka As New ceTe.DynamicPDF.PageElements.Label(_phrasesBefore(1) & nud_Filepage.Value & _phrasesAfter(1), _rtX(1) * SettingsExporter.UnitScale, _rtY(1) * SettingsExporter.UnitScale, _rtWidth(1) * SettingsExporter.UnitScale, _rtHeight(1) * 3, _fonts(1), _rtHeight(1), CType(_textAlignments(1) + 1, ceTe.DynamicPDF.TextAlign), LineColor)
                            ' Anchoring the text to the top makes the guide line at Etykietka.Y
                            ' mark where the text begins.
                            Etykietka.VAlign = ceTe.DynamicPDF.VAlign.Top
                            dodatkowa.Elements.Add(Etykietka)
                            ' The guide line runs horizontally from the label's left edge to its
                            ' right edge at the label's Y.
                            dodatkowa.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Etykietka.X, Etykietka.Y, Etykietka.X + Etykietka.Width, Etykietka.Y, 1, LineColor))
                        End If
                        If Button_PodgladTrue.Checked = True Then
                            Dim Etykietka As New ceTe.DynamicPDF.PageElements.Label(_phrasesBefore(1) & nud_Filepage.Value & _phrasesAfter(1), _rtX(1) * SettingsExporter.UnitScale, _rtY(1) * SettingsExporter.UnitScale, _rtWidth(1) * SettingsExporter.UnitScale, _rtHeight(1) * 3, _fonts(1), _rtHeight(1), CType(_textAlignments(1) + 1, ceTe.DynamicPDF.TextAlign), AltColors(1))
                            dodatkowa.Elements.Add(Etykietka)
                        End If
                    End If
                End If
            End If

            ' Even pages with label mirroring on reuse slot 1, with X reflected as for the
            ' rectangle and the alignment mirrored.
            If nud_Filepage.Value Mod 2 = 0 And SB_RTna_parzystej_symetrycznie.Value = True Then
                If AltSectionEnabled(1) = True Then
                    If LabelEnabledPages(Convert.ToInt32(nud_Filepage.Value)) = True Then
                        ' Values 0 and 2 swap and 1 stays; any other stored value leaves _Align at
                        ' 0.
                        Dim _Align As Integer
                        If _textAlignments(1) = 0 Then _Align = 2
                        If _textAlignments(1) = 1 Then _Align = 1
                        If _textAlignments(1) = 2 Then _Align = 0
                        If Button_PodgladTrue.Checked = False Then
                            Dim Etykietka As New ceTe.DynamicPDF.PageElements.Label(_phrasesBefore(1) & nud_Filepage.Value & _phrasesAfter(1), SettingsExporter.CurrentPage.CropBox.Width - _rtX(1) * SettingsExporter.UnitScale - _rtWidth(1) * SettingsExporter.UnitScale, _rtY(1) * SettingsExporter.UnitScale, _rtWidth(1) * SettingsExporter.UnitScale, _rtHeight(1) * 3, _fonts(1), _rtHeight(1), CType(_Align + 1, ceTe.DynamicPDF.TextAlign), LineColor)
                            dodatkowa.Elements.Add(Etykietka)
                            dodatkowa.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Etykietka.X, Etykietka.Y, Etykietka.X + Etykietka.Width, Etykietka.Y, 0.1, LineColor))
                        End If
                        If Button_PodgladTrue.Checked = True Then
                            Dim Etykietka As New ceTe.DynamicPDF.PageElements.Label(_phrasesBefore(1) & nud_Filepage.Value & _phrasesAfter(1), SettingsExporter.CurrentPage.CropBox.Width - _rtX(1) * SettingsExporter.UnitScale - _rtWidth(1) * SettingsExporter.UnitScale, _rtY(1) * SettingsExporter.UnitScale, _rtWidth(1) * SettingsExporter.UnitScale, _rtHeight(1) * 3, _fonts(1), _rtHeight(1), CType(_Align + 1, ceTe.DynamicPDF.TextAlign), AltColors(1))
                            dodatkowa.Elements.Add(Etykietka)
                        End If
                    End If
                End If
            End If

            ' Even pages with label mirroring off take text, position, font, alignment and colour
            ' from slot 2.
            If nud_Filepage.Value Mod 2 = 0 And SB_RTna_parzystej_symetrycznie.Value = False Then
                If AltSectionEnabled(2) = True Then
                    If LabelEnabledPages(Convert.ToInt32(nud_Filepage.Value)) = True Then
                        If Button_PodgladTrue.Checked = False Then
                            Dim Etykietka As New ceTe.DynamicPDF.PageElements.Label(_phrasesBefore(2) & nud_Filepage.Value & _phrasesAfter(2), _rtX(2) * SettingsExporter.UnitScale, _rtY(2) * SettingsExporter.UnitScale, _rtWidth(2) * SettingsExporter.UnitScale, _rtHeight(2) * 3, _fonts(2), _rtHeight(2), CType(_textAlignments(2) + 1, ceTe.DynamicPDF.TextAlign), LineColor)
                            dodatkowa.Elements.Add(Etykietka)
                            dodatkowa.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Etykietka.X, Etykietka.Y, Etykietka.X + Etykietka.Width, Etykietka.Y, 0.1, LineColor))
                        End If
                        If Button_PodgladTrue.Checked = True Then
                            Dim Etykietka As New ceTe.DynamicPDF.PageElements.Label(_phrasesBefore(2) & nud_Filepage.Value & _phrasesAfter(2), _rtX(2) * SettingsExporter.UnitScale, _rtY(2) * SettingsExporter.UnitScale, _rtWidth(2) * SettingsExporter.UnitScale, _rtHeight(2) * 3, _fonts(2), _rtHeight(2), CType(_textAlignments(2) + 1, ceTe.DynamicPDF.TextAlign), AltColors(2))
                            dodatkowa.Elements.Add(Etykietka)
                        End If
                    End If
                End If
            End If

            ' The preview document holds just this one page.
            pdfFile.Pages.Add(dodatkowa)

            pdfFile.Producer = SettingsExporter.ProducerName
            pdfFile.Creator = SettingsExporter.CreatorName

            ' The file is written under BasePath with the resource-defined temporary name, then
            ' loaded back so the viewer shows the new page.
            SettingsExporter.SaveDocument(pdfFile, SettingsExporter.BasePath & My.Resources.ResourceStrings.trTemporaryfilename, False)
            PdfDocument1.Load(SettingsExporter.BasePath & My.Resources.ResourceStrings.trTemporaryfilename)

            ' Math.Abs turns a negative stored coordinate into its positive value before it is
            ' written back.
            Viewer.ScrollPosition = New Point(Math.Abs(x_aktualna), Math.Abs(y_aktualna))

            Cursor = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' The colour dialog reads and writes ImpositionState, so slot _pmIndex is copied there before
    ''' it opens and copied back only on OK.
    ''' </summary>
    Private Sub OnColorButtonClick(ByVal d As Object, ByVal e As EventArgs) Handles ButtonX_KolorPM.Click
        ImpositionState.CyanPercent = _pmCyan(_pmIndex)
        ImpositionState.MagentaPercent = _pmMagenta(_pmIndex)
        ImpositionState.YellowPercent = _pmYellow(_pmIndex)
        ImpositionState.BlackPercent = _pmBlack(_pmIndex)
        ImpositionState.IsSpotColor = _pmIsNamedColor(_pmIndex)
        ImpositionState.SpotColorName = _pmColorNames(_pmIndex)
        ImpositionState.SpotTint = SpotTints(_pmIndex)
        My.Forms.Form_Kolor.ShowDialog()
        ' Any result other than OK leaves the slot's arrays, caption and colour unchanged.
        If My.Forms.Form_Kolor.DialogResult = DialogResult.OK Then
            _pmCyan(_pmIndex) = ImpositionState.CyanPercent
            _pmMagenta(_pmIndex) = ImpositionState.MagentaPercent
            _pmYellow(_pmIndex) = ImpositionState.YellowPercent
            _pmBlack(_pmIndex) = ImpositionState.BlackPercent
            _pmIsNamedColor(_pmIndex) = ImpositionState.IsSpotColor
            _pmColorNames(_pmIndex) = ImpositionState.SpotColorName
            SpotTints(_pmIndex) = ImpositionState.SpotTint

            ' The button caption shows either the four CMYK percentages or the spot name with its
            ' tint.
            If _pmIsNamedColor(_pmIndex) = False Then
                ButtonX_KolorPM.Text = My.Resources.ResourceStrings.txtKolor & " " & _pmCyan(_pmIndex) & " " & _pmMagenta(_pmIndex) & " " & _pmYellow(_pmIndex) & " " & _pmBlack(_pmIndex)
            End If
            If _pmIsNamedColor(_pmIndex) = True Then
                ButtonX_KolorPM.Text = My.Resources.ResourceStrings.txtKolor & " " & _pmColorNames(_pmIndex) & " " & My.Resources.ResourceStrings.txtOdcien & " " & SpotTints(_pmIndex) & "%"
            End If
            If _pmIsNamedColor(_pmIndex) = False Then
                ' Percentages are divided by 100 to give the fractions CmykColor takes; 40 becomes
                ' 0.4.
                Colors(_pmIndex) = New CmykColor(_pmCyan(_pmIndex) / 100, _pmMagenta(_pmIndex) / 100, _pmYellow(_pmIndex) / 100, _pmBlack(_pmIndex) / 100)
            End If
            If _pmIsNamedColor(_pmIndex) = True Then
                ' A named colour becomes a spot ink whose alternate is the slot's CMYK mix, with
                ' the tint likewise divided by 100.
                Dim cc1 As New CmykColor(_pmCyan(_pmIndex) / 100, _pmMagenta(_pmIndex) / 100, _pmYellow(_pmIndex) / 100, _pmBlack(_pmIndex) / 100)
                Dim sci As New SpotColorInk(_pmColorNames(_pmIndex), cc1)
                Colors(_pmIndex) = New SpotColor(SpotTints(_pmIndex) / 100, sci)
                ' The name matching txtRegistrationColorDeutsch swaps in
                ' ImpositionState.CutMarkInk in place of the ink built above.
                If _pmColorNames(_pmIndex) = My.Resources.ResourceStrings.txtRegistrationColorDeutsch Then Colors(_pmIndex) = New SpotColor(SpotTints(_pmIndex) / 100, ImpositionState.CutMarkInk)
                If _pmColorNames(_pmIndex) <> My.Resources.ResourceStrings.txtRegistrationColorDeutsch Then
                    ' For other names, the entry is removed before being added again, so FontCache
                    ' ends up holding the latest CMYK string under that name, for example "0 100 0
                    ' 0".
                    SettingsExporter.FontCache.Remove(_pmColorNames(_pmIndex))
                    SettingsExporter.FontCache.Add(_pmColorNames(_pmIndex), _pmCyan(_pmIndex) & " " & _pmMagenta(_pmIndex) & " " & _pmYellow(_pmIndex) & " " & _pmBlack(_pmIndex))
                End If
            End If

        End If

    End Sub


End Class
End Namespace
