' Loads a source document into the Renumerator form's PDF viewer and wires the form's preview,
' zoom and position controls to shared per-part state. OpenPdfFile converts the chosen file, sizes
' the page-flag arrays and sets every slider and numeric limit from the current page's crop box.
' Each position or size value exists twice: a slider that holds tenths and a numeric box that
' holds the value itself. The two handlers for each pair keep them in step and store the value
' into the _pm or _rt arrays at _pmIndex or _rtIndex. Most changes end with a call to
' Narysuj_podglad.
Imports System.IO
Imports O2S.Components.PDFRender4NET
Imports DevComponents.DotNetBar
Imports System.Drawing
Imports O2S.Components.PDFView4NET
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Dodatkowe_Renumerator
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Zmienne"

#End Region

#Region "Wczytaj plik do podglądu"

    ''' <summary>
    ''' Runs only when the dialog returns OK; cancelling clears IsSourceLoaded even if a file was
    ''' loaded before, and Refresh at the end runs on every path.
    ''' </summary>
    Private Sub OpenPdfFile(d As Object, ByVal e As EventArgs) Handles ButtonX_Otworz.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            SourceFilePath = OpenFileDialog1.FileName
            ' The page number has to be 1 before conversion because its value is passed to
            ' ConvertSourceToPdf as the page to use.
            nud_Filepage.Value = 1 'Ustawiam numer pierwszej strony
            ' An empty string from ConvertSourceToPdf is treated as a failed load: the source is
            ' marked not loaded, the zoom panel is disabled and no limits are changed.
            If ImpositionState.ConvertSourceToPdf(SourceFilePath, Convert.ToInt32(nud_Filepage.Value)) = "" Then
                IsSourceLoaded = False
                tlp_ZoomViewer.Enabled = False
            Else
                tlp_ZoomViewer.Enabled = True
                ' The button shows the file name shortened to at most 28 characters, so long names
                ' fit on it.
                ButtonX_Otworz.Text = SettingsExporter.Abbreviate(Path.GetFileName(SourceFilePath), 28)
                'Wyznaczenie obszaru roboczego

                ReDim LabelEnabledPages(ImpositionState.SourcePageCountText)
                ' ReDim without Preserve drops any flags from an earlier file; the upper bound is
                ' the page count, so pages 1 to N have their own slot and slot 0 is left unset by
                ' the loop.
                ReDim PageRectangleEnabled(ImpositionState.SourcePageCountText)

                ' Every page starts enabled for both the label and the rectangle.
                For i As Integer = 1 To ImpositionState.SourcePageCountText
                    LabelEnabledPages(i) = True
                    PageRectangleEnabled(i) = True
                Next

                ' The title shows the crop box size times ScaleFactor, rounded to one decimal,
                ' with the unit on a second line; for example 209.97 by 297.04 is shown as
                ' 210x297.
                gp_Podglad.Text = My.Resources.ResourceStrings.txtWymiaryStrony & " " & Math.Round(CDbl(SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor), 1) & "x" & Math.Round(CDbl(SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor), 1) & vbCrLf & My.Resources.ResourceStrings.txtMM
                Slider_NrPage.Maximum = ImpositionState.SourcePageCountText

                ' Maximum and Minimum are set before Value is set to 1, so the value always falls
                ' inside the allowed range.
                nud_Filepage.Maximum = ImpositionState.SourcePageCountText 'Maksymalna liczba stron podglądu
                nud_Filepage.Minimum = 1
                Slider_NrPage.Value = 1
                nud_Filepage.Value = 1
                nud_Filepage.Enabled = True
                Viewer.Visible = True
                IsSourceLoaded = True
                IsPreviewEnabled = True
                ' Narysuj_podglad is called only after IsSourceLoaded and IsPreviewEnabled are
                ' both True.
                Narysuj_podglad()

                tlp_ZoomViewer.Enabled = True
                ' PerformClick runs ZoomToFitPage, which also resets the hand and magnifier modes
                ' for the new file.
                btn_ViewerFit.PerformClick()
                ButtonX_Wykonaj.Enabled = True

                'Suwak PM
                Slider_Nud_PMX.Maximum = SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor * 10
                ' Slider limits are ten times the page dimension because sliders hold tenths; a
                ' page 210 wide gives a slider maximum of 2100 and a numeric maximum of 210.0.
                Slider_Nud_RTX.Maximum = Slider_Nud_PMX.Maximum
                ' The X limits are shared by the PM and RT controls, and the width and height
                ' limits below follow the same pattern.
                Nud_PMX.Maximum = Slider_Nud_PMX.Maximum / 10
                RtXNumeric.Maximum = Nud_PMX.Maximum

                Slider_Nud_PMY.Maximum = SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor * 10
                Slider_Nud_RTY.Maximum = Slider_Nud_PMY.Maximum
                Nud_PMY.Maximum = Slider_Nud_PMY.Maximum / 10
                RtYNumeric.Maximum = Nud_PMY.Maximum

                Slider_Nud_PMSzer.Maximum = SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor * 10
                Slider_Nud_RTSzer.Maximum = Slider_Nud_PMSzer.Maximum
                Nud_PMSzer.Maximum = Slider_Nud_PMSzer.Maximum / 10
                Nud_RTSzer.Maximum = Nud_PMSzer.Maximum

                Slider_Nud_PMWys.Maximum = SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor * 10
                Nud_PMWys.Maximum = Slider_Nud_PMWys.Maximum / 10
            End If
        Else
            IsSourceLoaded = False
        End If

        ' Refresh runs on every path: after a cancelled dialog, a failed conversion and a
        ' successful load.
        Refresh()
    End Sub

#End Region

#Region "Przycisk do ukrycia prawego panelu edycyjnego"

    ''' <summary>
    ''' The button's symbol depends on its Checked state, and Narysuj_podglad then runs in either
    ''' state.
    ''' </summary>
    Private Sub TogglePreview(d As Object, ByVal e As EventArgs) Handles Button_PodgladTrue.Click
        If Button_PodgladTrue.Checked Then Button_PodgladTrue.Symbol = ChrW(&HBE66)
        If Not Button_PodgladTrue.Checked Then Button_PodgladTrue.Symbol = ChrW(&HC9FC)
        Narysuj_podglad()
    End Sub

#End Region

#Region "Przycisk podglądu okna PDF"

    ''' <summary>
    ''' Each zoom handler first clears the hand and magnifier toggles and returns the viewer to
    ''' Default mode with the default cursor, so a zoom button never leaves pan or snapshot mode
    ''' active.
    ''' </summary>
    Private Sub ZoomToFitWidth(d As Object, ByVal e As EventArgs) Handles btn_ViewerSzerokosc.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.WorkMode = UserInteractiveWorkMode.Default
        Viewer.Cursor = Cursors.Default

        Viewer.ZoomMode = PDFZoomMode.FitPageWidth 'Dopasować szerokość
    End Sub

    Private Sub ZoomToFitPage(d As Object, ByVal e As EventArgs) Handles btn_ViewerFit.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.WorkMode = UserInteractiveWorkMode.Default
        Viewer.Cursor = Cursors.Default

        Viewer.ZoomMode = PDFZoomMode.FitPage 'Dopasować strony
    End Sub

    Private Sub ZoomToFitHeight(d As Object, ByVal e As EventArgs) Handles btn_ViewerWysokosc.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.WorkMode = UserInteractiveWorkMode.Default
        Viewer.Cursor = Cursors.Default

        Viewer.ZoomMode = PDFZoomMode.FitPageHeight 'Dopasować wysokosc
    End Sub

    Private Sub ZoomToActualSize(d As Object, ByVal e As EventArgs) Handles btn_Zoom100.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.WorkMode = UserInteractiveWorkMode.Default
        Viewer.Cursor = Cursors.Default

        Viewer.Zoom = 100
    End Sub

    ''' <summary>
    ''' Each click adds 30 to the current zoom and has no upper limit.
    ''' </summary>
    Private Sub ZoomIn(d As Object, ByVal e As EventArgs) Handles btn_Zoom30.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.WorkMode = UserInteractiveWorkMode.Default
        Viewer.Cursor = Cursors.Default

        Viewer.Zoom += 30
    End Sub

    Private Sub ZoomOut(d As Object, ByVal e As EventArgs) Handles btn_ZoomM30.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.WorkMode = UserInteractiveWorkMode.Default
        Viewer.Cursor = Cursors.Default

        ' The zoom is lowered only when it is above 30, so it stays positive: 50 goes to 20, but
        ' 30 or less is left unchanged.
        If Viewer.Zoom > 30 Then Viewer.Zoom -= 30
    End Sub

    ''' <summary>
    ''' Hand and magnifier are mutually exclusive: turning one on unchecks the other, and turning
    ''' either off returns the viewer to Default mode.
    ''' </summary>
    Private Sub ToggleHandTool(d As Object, ByVal e As EventArgs) Handles btn_WorkMode.Click
        If btn_WorkMode.Checked = True Then
            btn_Lupka.Checked = False
            Viewer.WorkMode = UserInteractiveWorkMode.Pan
            Viewer.Cursor = Cursors.Hand
        Else
            Viewer.WorkMode = UserInteractiveWorkMode.Default
            Viewer.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub ToggleMagnifier(d As Object, ByVal e As EventArgs) Handles btn_Lupka.Click
        If btn_Lupka.Checked = True Then
            btn_WorkMode.Checked = False
            Viewer.WorkMode = UserInteractiveWorkMode.HighResolutionSnapshot
            Viewer.Cursor = Cursors.Cross
        Else
            Viewer.WorkMode = UserInteractiveWorkMode.Default
            Viewer.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub RequestPreviewRedraw(d As Object, ByVal e As EventArgs) Handles btn_SIATKA.Click
        Narysuj_podglad()
    End Sub

#End Region

#Region "Opcje zaawansowane"


    ''' <summary>
    ''' The warning appears only when the option is switched on and the main form's flag still
    ''' allows it. Whatever button the dialog returns, ticking its don't-show checkbox clears that
    ''' flag, so the warning is not shown again.
    ''' </summary>
    Private Sub ShowOptimizationWarning(d As Object, ByVal e As EventArgs) Handles ChB_Optymalizacja.ValueChanged

        If ChB_Optymalizacja.Value AndAlso My.Forms.Form_Glowna.Komunikat_sb_Optymalizacja Then
            Select Case SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, My.Resources.ResourceStrings.txtOstrzezenie, "", "", "", "?"c, True)
                Case 2
                    If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked Then My.Forms.Form_Glowna.Komunikat_sb_Optymalizacja = False
                Case Else
                    If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked Then My.Forms.Form_Glowna.Komunikat_sb_Optymalizacja = False
            End Select
        End If
    End Sub

#End Region

#Region "Wyświetlanie panelu zarządzania przesunięciem parzystej strony"

    ''' <summary>
    ''' The PM and RT panels act as an accordion: expanding one collapses the other. The expanded
    ''' title turns bold, and its background shows the parity of the current page number (green for
    ''' even, dark red for odd). A collapsed panel copies its title colours back into its body
    ''' style.
    ''' </summary>
    Private Sub OnPmPanelExpandedChanged(d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles EP_PM.ExpandedChanged
        If EP_PM.Expanded Then

            EP_RT.Expanded = False

        End If

        If EP_PM.Expanded Then
            EP_PM.TitleStyle.Font = New Font("Calibri", 9.0!, FontStyle.Bold)
        Else
            EP_PM.TitleStyle.Font = New Font("Calibri", 9.0!, FontStyle.Regular)
        End If

        If EP_PM.Expanded Then
            ' Parity is read from nud_Filepage when the panel expands, so the colour does not
            ' change if the page changes while the panel stays open.
            If nud_Filepage.Value Mod 2 = 0 Then
                EP_PM.Style.BackColor1.Color = System.Drawing.Color.Green
                EP_PM.Style.BackColor2.Color = System.Drawing.Color.Green
            Else
                EP_PM.Style.BackColor1.Color = System.Drawing.Color.DarkRed
                EP_PM.Style.BackColor2.Color = System.Drawing.Color.DarkRed
            End If
        Else
            EP_PM.Style.BackColor1.Color = EP_PM.TitleStyle.BackColor1.Color
            EP_PM.Style.BackColor2.Color = EP_PM.TitleStyle.BackColor2.Color
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the PM handler: it collapses PM, sets the bold or regular title and applies the same
    ''' green or dark red colour by page parity.
    ''' </summary>
    Private Sub OnRtPanelExpandedChanged(d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles EP_RT.ExpandedChanged
        If EP_RT.Expanded Then

            EP_PM.Expanded = False

        End If


        If EP_RT.Expanded Then
            EP_RT.TitleStyle.Font = New Font("Calibri", 9.0!, FontStyle.Bold)
        Else
            EP_RT.TitleStyle.Font = New Font("Calibri", 9.0!, FontStyle.Regular)
        End If

        If EP_RT.Expanded Then
            If nud_Filepage.Value Mod 2 = 0 Then
                EP_RT.Style.BackColor1.Color = System.Drawing.Color.Green
                EP_RT.Style.BackColor2.Color = System.Drawing.Color.Green
            Else
                EP_RT.Style.BackColor1.Color = System.Drawing.Color.DarkRed
                EP_RT.Style.BackColor2.Color = System.Drawing.Color.DarkRed
            End If
        Else
            EP_RT.Style.BackColor1.Color = EP_RT.TitleStyle.BackColor1.Color
            EP_RT.Style.BackColor2.Color = EP_RT.TitleStyle.BackColor2.Color
        End If
    End Sub
#End Region

#Region "Zarządzanie parzysta strona - PM"
    ''' <summary>
    ''' Stores the switch state for the current PM part in RectangleEnabled and enables or disables
    ''' the TLP_PMNP panel to match.
    ''' </summary>
    Private Sub OnDrawBarChanged(d As Object, ByVal e As EventArgs) Handles SB_RysujPasek.ValueChanged
        RectangleEnabled(_pmIndex) = SB_RysujPasek.Value
        TLP_PMNP.Enabled = SB_RysujPasek.Value
        Narysuj_podglad()


    End Sub
    ''' <summary>
    ''' Slider handlers divide by 10 to turn tenths into the numeric value; a slider value of 125
    ''' sets the box to 12.5.
    ''' </summary>
    Private Sub SyncPmYFromSlider(d As Object, ByVal e As EventArgs) Handles Slider_Nud_PMY.ValueChanged
        Nud_PMY.Value = Slider_Nud_PMY.Value / 10
    End Sub

    Private Sub SyncPmXFromSlider(d As Object, ByVal e As EventArgs) Handles Slider_Nud_PMX.ValueChanged
        Nud_PMX.Value = Slider_Nud_PMX.Value / 10
    End Sub

    Private Sub SyncPmWidthFromSlider(d As Object, ByVal e As EventArgs) Handles Slider_Nud_PMSzer.ValueChanged
        Nud_PMSzer.Value = Slider_Nud_PMSzer.Value / 10
    End Sub

    Private Sub SyncPmHeightFromSlider(d As Object, ByVal e As EventArgs) Handles Slider_Nud_PMWys.ValueChanged
        Nud_PMWys.Value = Slider_Nud_PMWys.Value / 10
    End Sub
#End Region

#Region "Zarządzanie nieparzysta strona - RT"
    Private Sub SyncRtYFromSlider(d As Object, ByVal e As EventArgs) Handles Slider_Nud_RTY.ValueChanged
        RtYNumeric.Value = Slider_Nud_RTY.Value / 10
    End Sub

    Private Sub SyncRtXFromSlider(d As Object, ByVal e As EventArgs) Handles Slider_Nud_RTX.ValueChanged
        RtXNumeric.Value = Slider_Nud_RTX.Value / 10
    End Sub

    Private Sub SyncRtWidthFromSlider(d As Object, ByVal e As EventArgs) Handles Slider_Nud_RTSzer.ValueChanged
        Nud_RTSzer.Value = Slider_Nud_RTSzer.Value / 10
    End Sub

    Private Sub SyncRtHeightFromSlider(d As Object, ByVal e As EventArgs) Handles Slider_Nud_RTWys.ValueChanged
        RtHeightNumeric.Value = Slider_Nud_RTWys.Value / 10
    End Sub
#End Region

#Region "Zmiana zmiennych w panelu"
    ''' <summary>
    ''' Numeric handlers do the reverse: they multiply by 10 for the slider and store the value
    ''' itself for the current part, so the arrays hold values in the same units as the numeric
    ''' boxes.
    ''' </summary>
    Private Sub OnPmYValueChanged(d As Object, ByVal e As EventArgs) Handles Nud_PMY.ValueChanged
        Slider_Nud_PMY.Value = Nud_PMY.Value * 10
        _pmY(_pmIndex) = Nud_PMY.Value
        Narysuj_podglad()
    End Sub

    Private Sub OnPmWidthValueChanged(d As Object, ByVal e As EventArgs) Handles Nud_PMSzer.ValueChanged
        Slider_Nud_PMSzer.Value = Nud_PMSzer.Value * 10
        _pmWidth(_pmIndex) = Nud_PMSzer.Value
        Narysuj_podglad()
    End Sub

    Private Sub OnPmHeightValueChanged(d As Object, ByVal e As EventArgs) Handles Nud_PMWys.ValueChanged
        Slider_Nud_PMWys.Value = Nud_PMWys.Value * 10
        _pmHeight(_pmIndex) = Nud_PMWys.Value
        Narysuj_podglad()
    End Sub

    Private Sub OnPmXValueChanged(d As Object, ByVal e As EventArgs) Handles Nud_PMX.ValueChanged
        Slider_Nud_PMX.Value = Nud_PMX.Value * 10
        _pmX(_pmIndex) = Nud_PMX.Value
        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' RT values go into the _rt arrays at _rtIndex, which is separate from the PM index.
    ''' </summary>
    Private Sub OnRtYValueChanged(d As Object, ByVal e As EventArgs) Handles RtYNumeric.ValueChanged
        Slider_Nud_RTY.Value = RtYNumeric.Value * 10
        _rtY(_rtIndex) = RtYNumeric.Value
        Narysuj_podglad()
    End Sub

    Private Sub OnRtWidthValueChanged(d As Object, ByVal e As EventArgs) Handles Nud_RTSzer.ValueChanged
        Slider_Nud_RTSzer.Value = Nud_RTSzer.Value * 10
        _rtWidth(_rtIndex) = Nud_RTSzer.Value
        Narysuj_podglad()
    End Sub

    Private Sub OnRtHeightValueChanged(d As Object, ByVal e As EventArgs) Handles RtHeightNumeric.ValueChanged
        Slider_Nud_RTWys.Value = RtHeightNumeric.Value * 10
        _rtHeight(_rtIndex) = RtHeightNumeric.Value
        Narysuj_podglad()
    End Sub

    Private Sub OnRtXValueChanged(d As Object, ByVal e As EventArgs) Handles RtXNumeric.ValueChanged
        Slider_Nud_RTX.Value = RtXNumeric.Value * 10
        _rtX(_rtIndex) = RtXNumeric.Value
        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' Copying the slider into nud_Filepage keeps the two page selectors equal; OpenPdfFile gives
    ''' both the same maximum.
    ''' </summary>
    Private Sub OnPageSliderChanged(d As Object, ByVal e As EventArgs) Handles Slider_NrPage.ValueChanged
        nud_Filepage.Value = Slider_NrPage.Value
    End Sub



    ''' <summary>
    ''' Fills the PM controls from the arrays at _pmIndex. Each assignment raises the matching
    ''' numeric handler, which syncs the slider, writes the same value back into its array and calls
    ''' Narysuj_podglad. IsPreviewEnabled is cleared for the loading and set again before one final
    ''' Narysuj_podglad call.
    ''' </summary>
    Private Sub LoadPartColorSettings(ByVal d As System.Object, ByVal e As System.EventArgs)

        IsPreviewEnabled = False

        Nud_PMX.Value = _pmX(_pmIndex)
        Nud_PMY.Value = _pmY(_pmIndex)
        Nud_PMX.Value = _pmX(_pmIndex)
        Nud_PMSzer.Value = _pmWidth(_pmIndex)
        Nud_PMWys.Value = _pmHeight(_pmIndex)
        SB_RysujPasek.Value = RectangleEnabled(_pmIndex)

        ' For a part that is not a named colour, the button lists its four colour components in
        ' order.
        If Not (_pmIsNamedColor(_pmIndex)) Then ButtonX_KolorPM.Text = My.Resources.ResourceStrings.txtKolor & " RGB: " & _pmCyan(_pmIndex) & "," & _pmMagenta(_pmIndex) & "," & _pmYellow(_pmIndex) & "," & _pmBlack(_pmIndex)

        ' A named colour is shown by its name and its tint percentage from SpotTints.
        If _pmIsNamedColor(_pmIndex) Then ButtonX_KolorPM.Text = My.Resources.ResourceStrings.txtKolor & " " & _pmColorNames(_pmIndex) & " " & My.Resources.ResourceStrings.txtOdcien & " " & SpotTints(_pmIndex) & "%"
        IsPreviewEnabled = True
        Narysuj_podglad()
    End Sub

#End Region

#Region "Zmiana pozycji na START"
    Private Sub OnIgnoredEventA(d As Object, ByVal e As EventArgs)

    End Sub
#End Region

#Region "Numerowanie"
    ''' <summary>
    ''' Changing this switch only calls Narysuj_podglad; no state is stored here.
    ''' </summary>
    Private Sub OnRedrawRequested(d As Object, ByVal e As EventArgs) Handles SB_PMna_parzystej_symetrycznie.ValueChanged
        Narysuj_podglad()
    End Sub

    Private Sub OnIgnoredEventB(d As Object, ByVal e As EventArgs) Handles SB_RTna_parzystej_symetrycznie.ValueChanged
    End Sub




#End Region
End Class
End Namespace
