' Draws a vertical dimension marker onto a DynamicPDF page and handles this form's viewer buttons,
' the mark colour choice and the per-scheme numeric settings. Most handlers end by calling
' GenerujPodglad with the page number from nud_Filepage, so colour, dimension, grid, page and
' scheme changes all rebuild the preview. The colour handler exchanges values with Form_Kolor
' through shared ImpositionState fields, which it fills before ShowDialog and reads back after it.
' Scheme spinners write their scaled values into ConfigXml, at the element whose tag equals the
' spinner's name, indexed by the entry selected in ListaSchematow.
Imports System.Drawing.Font
Imports System.IO
Imports ceTe.DynamicPDF
Imports System.Management
Imports System.Globalization.CultureInfo
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Linie zwykle
    ''' </summary>
    Sub RysujWPionowyD(ByVal kw As String, ByVal xstart As Single, ByVal ystart As Single, ByVal dlugosc As Single, ByVal MyPage As Page)
        ' The steps run in this order: the main line of length dlugosc from (xstart, ystart)
        ' toward larger y, a tick 5 units wide at each end, and a dashed line across the trim box
        ' at the far end. Longer spans then get arrowheads and a rotated length label, and shorter
        ' spans get unit ticks.
        Dim KolorLinii As RgbColor = New RgbColor(0, 0, 1)

        MyPage.Elements.Add(New PageElements.Line(xstart, ystart, xstart, ystart + dlugosc, 1, KolorLinii))
        MyPage.Elements.Add(New PageElements.Line(xstart - 2.5 * SettingsExporter.UnitScale, ystart, xstart + 2.5 * SettingsExporter.UnitScale, ystart, 2, KolorLinii))
        MyPage.Elements.Add(New PageElements.Line(xstart - 2.5 * SettingsExporter.UnitScale, ystart + dlugosc, xstart + 2.5 * SettingsExporter.UnitScale, ystart + dlugosc, 2, KolorLinii))
        ' The dashed line starts at PageGapLeft and spans the current page's TrimBox width, so the
        ' far end of the span is marked across the whole page.
        MyPage.Elements.Add(New PageElements.Line(ImpositionState.PageGapLeft, ystart + dlugosc, ImpositionState.PageGapLeft + SettingsExporter.CurrentPage.TrimBox.Width, ystart + dlugosc, 0.5F, KolorLinii, LineStyle.Dash))

        ' Arrowheads use the same threshold of 8 times UnitScale as the label below.
        If dlugosc > 8 * SettingsExporter.UnitScale Then
            ' Each arrowhead is a closed path stroked and filled in KolorLinii. Its tip is at the
            ' line end, and its base lies 2 units inward and 2 units wide (plus or minus 1 unit).
            Dim sciezka = New PageElements.Path(xstart, ystart, KolorLinii, KolorLinii, 0, LineStyle.Solid, True)
            sciezka.SubPaths.Add(New PageElements.LineSubPath(xstart - 1.0F * SettingsExporter.UnitScale, ystart + 2 * SettingsExporter.UnitScale))
            sciezka.SubPaths.Add(New PageElements.LineSubPath(xstart + 1.0F * SettingsExporter.UnitScale, ystart + 2 * SettingsExporter.UnitScale))
            MyPage.Elements.Add(sciezka)

            Dim sciezka2 = New PageElements.Path(xstart, ystart + dlugosc, KolorLinii, KolorLinii, 0, LineStyle.Solid, True)
            sciezka2.SubPaths.Add(New PageElements.LineSubPath(xstart - 1.0F * SettingsExporter.UnitScale, ystart + dlugosc - 2 * SettingsExporter.UnitScale))
            sciezka2.SubPaths.Add(New PageElements.LineSubPath(xstart + 1.0F * SettingsExporter.UnitScale, ystart + dlugosc - 2 * SettingsExporter.UnitScale))
            MyPage.Elements.Add(sciezka2)
        End If

        If dlugosc > 8 * SettingsExporter.UnitScale Then
            Dim wysokosc As Single = 5 * SettingsExporter.UnitScale
            ' The label shows the length converted by ScaleFactor and rounded to one decimal, e.g.
            ' dlugosc 50 with ScaleFactor 0.5 gives 25. The implicit Double-to-String conversion
            ' uses the current culture, so the decimal separator may be a comma.
            Dim tekst As String = Math.Round(dlugosc * SettingsExporter.ScaleFactor, 1)

            Dim etykieta = New PageElements.Label(tekst, xstart - 2.5 * SettingsExporter.UnitScale, ystart + dlugosc, dlugosc, wysokosc, _captionFont, 10, TextAlign.Right, _captionColor)
            ' szerokosc is the text width at size 10. The line below is as thick as the label
            ' height and runs from 1 unit before the text to 1 unit after it, centred on the
            ' span's midpoint. Because it is added before the label, it forms a solid band under
            ' the text.
            Dim szerokosc As Single = _captionFont.GetTextWidth(tekst, 10)
            MyPage.Elements.Add(New PageElements.Line(xstart, ystart + dlugosc / 2 - 1 * SettingsExporter.UnitScale - szerokosc / 2, xstart, ystart + dlugosc / 2 + 1 * SettingsExporter.UnitScale + szerokosc / 2, wysokosc, KolorLinii))
            etykieta.VAlign = VAlign.Bottom
            ' Angle 270 turns the text to run along the vertical line; the label box is sized
            ' dlugosc by wysokosc before rotation.
            etykieta.Angle = 270

            MyPage.Elements.Add(etykieta)
        Else
            ' Short spans get a tick every UnitScale instead of a label. ile starts at
            ' ceil(dlugosc / UnitScale) and drops by one when the next tick would pass the end.
            ' With UnitScale 1, dlugosc 5.5 gives 6 and then 5 ticks at 1 to 5, while dlugosc 5
            ' gives 5 and then 4 ticks at 1 to 4, which leaves the end point to the end tick.
            Dim ile As Integer = CInt(Math.Ceiling(dlugosc / SettingsExporter.UnitScale))
            If (ile + 1) * SettingsExporter.UnitScale > dlugosc Then ile = ile - 1
            For i = 1 To ile
                MyPage.Elements.Add(New PageElements.Line(xstart - 1 * SettingsExporter.UnitScale, ystart + i * SettingsExporter.UnitScale, xstart + 1 * SettingsExporter.UnitScale, ystart + i * SettingsExporter.UnitScale, 0.5F, KolorLinii))
            Next
        End If
    End Sub


#Region "Kolory Znacznikow Prasowania"

    ''' <summary>
    ''' Zmienia kolor za pomoca color dialog
    ''' </summary>
    Private Sub OnChooseColorClick(sender As Object, e As EventArgs) Handles Button_KolorZnacznikaFalcu.Click
        'jeżeli już jest spot color to go wczytuje (ustawiam tint)
        If _lineColor.ToString.ToLower = ("ceTe.DynamicPDF.SpotColor").ToLower Then
            ' The colour type is detected by matching _lineColor.ToString against the class's full
            ' name, ignoring case. For a spot colour, the alternate CMYK comes from the SpotInk
            ' field rather than from the spot colour object, and the tint is copied as a
            ' percentage.
            Dim spot = CType(_lineColor, SpotColor)
            Dim ink = SpotInk
            ' These ImpositionState fields carry the colour to and from Form_Kolor: CyanPercent,
            ' MagentaPercent, YellowPercent and BlackPercent hold C, M, Y and K as percentages, and IsSpotColor
            ' means spot colour. A channel of 0.25 becomes 25.
            ImpositionState.CyanPercent = ink.AlternateColor.C * 100
            ImpositionState.MagentaPercent = ink.AlternateColor.M * 100
            ImpositionState.YellowPercent = ink.AlternateColor.Y * 100
            ImpositionState.BlackPercent = ink.AlternateColor.K * 100
            ImpositionState.IsSpotColor = True
            ImpositionState.SpotColorName = ink.Name
            ImpositionState.SpotTint = spot.Tint * 100
        End If

        ' A CMYK colour copies only the four channels, so SpotColorName and SpotTint keep their
        ' earlier values. If _lineColor is neither type, every ImpositionState field keeps its
        ' earlier value before the dialog opens.
        If _lineColor.ToString.ToLower = ("ceTe.DynamicPDF.CmykColor").ToLower Then
            Dim spot = CType(_lineColor, CmykColor)
            ImpositionState.CyanPercent = spot.C * 100
            ImpositionState.MagentaPercent = spot.M * 100
            ImpositionState.YellowPercent = spot.Y * 100
            ImpositionState.BlackPercent = spot.K * 100
            ImpositionState.IsSpotColor = False
        End If

        ' The dialog is modal, so the code below runs only after it closes and reads whatever it
        ' left in ImpositionState.
        Form_Kolor.ShowDialog()

        ' Exactly one of these two branches runs after the dialog, chosen by IsSpotColor.
        If ImpositionState.IsSpotColor Then
            ' Percentages are scaled back to fractions from 0 to 1. A new ink and a new spot
            ' colour are built each time, and they also replace SpotInk, so the next open of the
            ' dialog reads the new name and alternate.
            Dim yellowFalc = New CmykColor(ImpositionState.CyanPercent / 100, ImpositionState.MagentaPercent / 100, ImpositionState.YellowPercent / 100, ImpositionState.BlackPercent / 100)
            SpotInk = New SpotColorInk(ImpositionState.SpotColorName, yellowFalc)
            _lineColor = New SpotColor(ImpositionState.SpotTint / 100, SpotInk)

            Button_KolorZnacznikaFalcu.Text = My.Resources.ResourceStrings.txtKolor & "" & ImpositionState.SpotColorName & "" & My.Resources.ResourceStrings.txtOdcien & "" & CStr(ImpositionState.SpotTint) & ""

        End If
        If ImpositionState.IsSpotColor = False Then
            _lineColor = New CmykColor(ImpositionState.CyanPercent / 100, ImpositionState.MagentaPercent / 100, ImpositionState.YellowPercent / 100, ImpositionState.BlackPercent / 100)
            Button_KolorZnacznikaFalcu.Text = My.Resources.ResourceStrings.txtKolor & "" & CStr(ImpositionState.CyanPercent) & "" & CStr(ImpositionState.MagentaPercent) & "" & CStr(ImpositionState.YellowPercent) & "" & CStr(ImpositionState.BlackPercent)
        End If

        ' Rebuilds the preview so the new mark colour shows at once.
        GenerujPodglad(Convert.ToInt32(nud_Filepage.Value))
    End Sub

#End Region

#Region "3. Podgląd Góra"

    Private Sub ToggleWaitPanel(sender As Object, e As EventArgs) Handles CP.VisibleChanged
        ' While CP is visible, the main layout is hidden, TLP fills the form, Escape no longer
        ' triggers BTB_Anuluj and the wait cursor shows. Hiding CP reverses each of these steps.
        If CP.Visible Then
            Me.CancelButton = Nothing
            TableLayoutPanel13.Visible = False
            TableLayoutPanel13.Dock = DockStyle.None
            TLP.Dock = DockStyle.Fill
            Cursor.Current = Cursors.WaitCursor
        Else
            Me.CancelButton = BTB_Anuluj
            TLP.Dock = DockStyle.None
            TableLayoutPanel13.Dock = DockStyle.Fill
            TableLayoutPanel13.Visible = True
            Cursor.Current = Cursors.Default
        End If
        ' Refresh repaints at once, so the panel swap shows even if the UI thread then stays busy.
        Me.Refresh()
    End Sub

    Private Sub OnPreviewToggled(sender As Object, e As EventArgs) Handles btn_PreviewTrue.CheckedChanged
        GenerujPodglad(Convert.ToInt32(nud_Filepage.Value))
    End Sub

    Private Sub OnDimensionsToggled(sender As Object, e As EventArgs) Handles btn_Wymiarowanie.CheckedChanged
        GenerujPodglad(Convert.ToInt32(nud_Filepage.Value))
    End Sub

    Private Sub OnScrollbarsToggled(sender As Object, e As EventArgs) Handles btn_PaskiPrzewijania.CheckedChanged
        ' Both scrollbars follow the one toggle.
        Viewer.ShowHorizontalScrollbar = btn_PaskiPrzewijania.Checked
        Viewer.ShowVerticalScrollbar = btn_PaskiPrzewijania.Checked
    End Sub

    Private Sub OnGridToggled(sender As Object, e As EventArgs) Handles btn_SIATKA_I.CheckedChanged
        'wyłączam pozostałe kursory zaznaczam tylko przesuwanie
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.Cursor = Cursors.Default
        ' Unchecking the two buttons above fires their CheckedChanged handlers whenever their
        ' state actually changes, and those handlers set CursorMode to Drag. The preview is then
        ' rebuilt so the grid toggle takes effect.
        GenerujPodglad(Convert.ToInt32(nud_Filepage.Value))
    End Sub

    Private Sub OnMagnifierToggled(sender As Object, e As EventArgs) Handles btn_Lupka.CheckedChanged
        ' Magnifier and work mode exclude each other. Unchecking btn_WorkMode first runs its
        ' handler, which sets Drag, so CursorMode must be set after that or Magnify would be
        ' overwritten.
        If btn_Lupka.Checked Then
            btn_WorkMode.Checked = False
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.Magnify
        Else
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.Drag
        End If
    End Sub
    Private Sub OnWorkModeToggled(sender As Object, e As EventArgs) Handles btn_WorkMode.CheckedChanged
        ' Mirrors the magnifier handler: the other toggle is cleared first and Select is set
        ' afterwards, so the Drag set by that handler does not win.
        If btn_WorkMode.Checked Then
            btn_Lupka.Checked = False
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.Select
        Else
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.Drag
        End If
    End Sub
    Private Sub OnZoomModeFitWidthClick(sender As Object, e As EventArgs) Handles btn_ViewerSzerokosc.Click
        'ustawiam że przesuwanie
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = Viewer.CursorMode.Drag
        Viewer.ZoomMode = ceTe.DynamicPDF.Viewer.Zoom.FitWidth
    End Sub

    Private Sub OnZoomModeFitHeightClick(sender As Object, e As EventArgs) Handles btn_ViewerWysokosc.Click
        'ustawiam że przesuwanie
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = Viewer.CursorMode.Drag
        Viewer.ZoomMode = ceTe.DynamicPDF.Viewer.Zoom.FitHeight
    End Sub

    Private Sub OnZoomResetClick(sender As Object, e As EventArgs) Handles btn_Zoom100.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = Viewer.CursorMode.Drag
        ' Each zoom button first clears both cursor toggles and returns to drag mode before the
        ' zoom changes.
        Viewer.ZoomPercent = 1
    End Sub

    Private Sub OnZoomInClick(sender As Object, e As EventArgs) Handles btn_ZoomPlus30.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = Viewer.CursorMode.Drag

        Try
            ' Zoom steps multiply, so they do not cancel: 1 becomes 1.3, and one step out then
            ' gives 0.91 rather than 1. Any exception from the setter is caught and dropped
            ' without a message.
            Viewer.ZoomPercent = Viewer.ZoomPercent * 1.3
        Catch ex As Exception

        End Try

    End Sub

    Private Sub OnZoomOutClick(sender As Object, e As EventArgs) Handles btn_ZoomMinus30.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = Viewer.CursorMode.Drag
        Try
            Viewer.ZoomPercent = Viewer.ZoomPercent * 0.7
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnZoomModeFitPageClick(sender As Object, e As EventArgs) Handles btn_ViewerFit.Click
        'ustawiam że przesuwanie
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.Drag
        Viewer.ZoomMode = ceTe.DynamicPDF.Viewer.Zoom.FitPage
    End Sub

    Private Sub OnFilePageChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_Filepage.ValueChanged

        ' Changing the page number rebuilds the preview for that page.
        GenerujPodglad(Convert.ToInt32(nud_Filepage.Value))

    End Sub

#End Region

#Region "Dane dla Falcownicy Plotery i Plotery 3D"

    Private Sub OnSchematicValueChanged(sender As Object, e As EventArgs) Handles ZnacznikiFalcOdleglosc.ValueChanged
        ' When _isDirty is False the change is ignored: nothing is written and the preview is not
        ' rebuilt.
        If _isDirty Then
            ' The target is the element whose tag equals the control's Name, at the index selected
            ' in ListaSchematow, so a selection must exist and that tag must occur at least
            ' SelectedIndex + 1 times. The value is multiplied by UnitScale, rounded to one
            ' decimal and written in the invariant culture, e.g. 3 with UnitScale 2.5 is stored as
            ' "7.5". sender is late-bound, so it must expose name and value at run time.
            ConfigXml.GetElementsByTagName(CStr(sender.name))(ListaSchematow.SelectedIndex).InnerText = CDbl(Math.Round(sender.value * SettingsExporter.UnitScale, 1)).ToString(InvariantCulture)
            GenerujPodglad(Convert.ToInt32(nud_Filepage.Value))
        End If

    End Sub

    Private Sub OnSchemeThicknessChanged(sender As Object, e As EventArgs) Handles ZnacznikiFalcGrubosc.ValueChanged
        If _isDirty Then
            ' Unlike the other scheme handlers, thickness is not rounded: it is converted to
            ' Single and written in full, e.g. 0.3 with UnitScale 2.5 is stored as "0.75".
            ConfigXml.GetElementsByTagName(CStr(sender.name))(ListaSchematow.SelectedIndex).InnerText = CSng(sender.value * SettingsExporter.UnitScale).ToString(InvariantCulture)
            GenerujPodglad(Convert.ToInt32(nud_Filepage.Value))
        End If
    End Sub

    Private Sub OnSchematicRoundedScaleChanged(sender As Object, e As EventArgs) Handles PageSpinner1.ValueChanged, PageSpinner2.ValueChanged, PageSpinner3.ValueChanged, PageSpinner4.ValueChanged, PageSpinner5.ValueChanged, PageSpinner6.ValueChanged
        If _isDirty Then
            ' Same rounded write as the distance handler, shared by the six PageSpinner controls,
            ' with each spinner's Name selecting its own XML tag.
            ConfigXml.GetElementsByTagName(CStr(sender.name))(ListaSchematow.SelectedIndex).InnerText = CDbl(Math.Round(sender.value * SettingsExporter.UnitScale, 1)).ToString(InvariantCulture)
            GenerujPodglad(Convert.ToInt32(nud_Filepage.Value))
        End If
    End Sub

    Private Sub OnSchematicRoundedScaleChangedAlt(sender As Object, e As EventArgs) Handles FoldRowSpinner1.ValueChanged, FoldRowSpinner2.ValueChanged, FoldRowSpinner3.ValueChanged, FoldRowSpinner4.ValueChanged, FoldRowSpinner5.ValueChanged, PI6.ValueChanged
        If _isDirty Then
            ' Same rounded write for the FoldRowSpinner controls and PI6. Because the tag names
            ' follow the control names, renaming one of these controls breaks its link to
            ' ConfigXml.
            ConfigXml.GetElementsByTagName(CStr(sender.name))(ListaSchematow.SelectedIndex).InnerText = CDbl(Math.Round(sender.value * SettingsExporter.UnitScale, 1)).ToString(InvariantCulture)
            GenerujPodglad(Convert.ToInt32(nud_Filepage.Value))
        End If
    End Sub

#End Region

End Class
End Namespace
