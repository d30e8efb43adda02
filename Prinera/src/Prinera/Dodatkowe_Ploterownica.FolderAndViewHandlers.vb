' Handles the plotter dialog's folder batch run, the viewer's zoom and cursor buttons, panel
' colouring and the scaling mode switch. The folder run takes every file matching a string-table
' pattern, converts each through ImpositionState page by page, recomputes scaling with
' Oblicz_Skalowanie and calls PrzetworzPlik once per file, while a separate progress form shows
' the position. The magnifier and text-selection buttons exclude each other, and every zoom button
' clears both. Scaling and marker changes end by redrawing with Narysuj_podglad, and the scaling
' handler returns at once while _isUpdating is True.
Imports System.IO
Imports Prinera.Form_Glowna
Imports O2S.Components.PDFRender4NET
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.ExcessContent
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Threading.Thread
Imports ceTe.DynamicPDF.PageElements
Imports O2S.Components.PDFView4NET.Interop
Imports O2S.Components.PDFView4NET
Imports DevComponents.AdvTree
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports Prinera.WinAPIHelper
Imports System.Drawing
Imports App.Geometry
Imports SettingsExport
Namespace Prinera
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Do ploterowania"
    'Zdarzenia dla nowej wersji
    Private Sub ProcessFolder(d As Object, e As EventArgs) Handles btn_WykonajZFolderu.Click
        If (FolderBrowserDialog1.ShowDialog = DialogResult.OK) Then

            ' The search pattern comes from the string table, so which files are picked depends on
            ' that entry; an empty folder gives an empty array and the loop below never runs.
            Dim textFiles() As String = Directory.GetFiles(FolderBrowserDialog1.SelectedPath, StringTable.StringTable.LookupString(38750))

            ' The bar's maximum is the file count, so the percentage below never divides by zero
            ' inside the loop.
            Form_PasekWykonajPloterownica.ProgressBarPlikow.Maximum = textFiles.GetLength(0)
            Form_PasekWykonajPloterownica.LabelX1.Text = ""
            Form_PasekWykonajPloterownica.ProgressBarPlikow.Text = ""
            Form_PasekWykonajPloterownica.ProgressBarPlikow.Value = 0
            Form_PasekWykonajPloterownica.Show()
            For NrBoksu = 0 To textFiles.GetLength(0) - 1
                Form_PasekWykonajPloterownica.ProgressBarPlikow.Value = NrBoksu
                ' Value is the zero-based file index, so with 4 files the label reads 0, 25, 50
                ' and 75 percent, computing CInt(1 / 4 * 100) = 25 for the second file.
                Form_PasekWykonajPloterownica.LabelX1.Text = CInt((Form_PasekWykonajPloterownica.ProgressBarPlikow.Value / Form_PasekWykonajPloterownica.ProgressBarPlikow.Maximum) * 100) & StringTable.StringTable.LookupString(41560)
                Form_PasekWykonajPloterownica.ProgressBarPlikow.Text = My.Resources.ResourceStrings.txtPlik & StringTable.StringTable.LookupString(40474) & Form_PasekWykonajPloterownica.ProgressBarPlikow.Value & StringTable.StringTable.LookupString(53254) & Form_PasekWykonajPloterownica.ProgressBarPlikow.Maximum & StringTable.StringTable.LookupString(43368) & My.Resources.ResourceStrings.txtESC & StringTable.StringTable.LookupString(39978)
                ' Refresh repaints the progress form before the long conversion starts, since this
                ' loop runs on the UI thread.
                Form_PasekWykonajPloterownica.Refresh()

                ' Converting page 1 is a gate: a file whose conversion returns an empty string is
                ' skipped entirely, and SourcePageCount is read only after this call.
                If ImpositionState.ConvertSourceToPdf(textFiles(NrBoksu), 1) <> "" Then
                    For PageNum = 1 To ImpositionState.SourcePageCount
                        ' Each page is converted again, page 1 included, and scaling is recomputed
                        ' from it.
                        If ImpositionState.ConvertSourceToPdf(textFiles(NrBoksu), PageNum) <> "" Then
                            Oblicz_Skalowanie(False)
                            ' PrzetworzPlik runs once per file, right after page 1's conversion
                            ' and scaling; later pages only update the scaling.
                            If PageNum = 1 Then PrzetworzPlik(textFiles(NrBoksu))
                        End If
                    Next
                End If

            Next
            ' The chosen folder is passed to Process.Start once every file is handled, which opens
            ' it in the shell.
            Process.Start(FolderBrowserDialog1.SelectedPath)
            Cursor = Cursors.Default

            Form_PasekWykonajPloterownica.Close()
            Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Rozwiniecie Panelu
    ''' </summary>
    Private Sub SyncMarkerPanelColors(d As Object, e As EventArgs)
        If ExPanelMarker.Expanded = True Then
            ' When expanded, both gradient colours take ChunkColor from Form_Glowna's
            ' CP_FilePDF_i; when collapsed, they copy the title style so the body matches the
            ' header.
            ExPanelMarker.Style.BackColor1.Color = Form_Glowna.CP_FilePDF_i.ChunkColor
            ExPanelMarker.Style.BackColor2.Color = Form_Glowna.CP_FilePDF_i.ChunkColor
        Else
            ExPanelMarker.Style.BackColor1.Color = ExPanelMarker.TitleStyle.BackColor1.Color
            ExPanelMarker.Style.BackColor2.Color = ExPanelMarker.TitleStyle.BackColor2.Color
        End If
    End Sub
    Private Sub SyncMarginsPanelColors(d As Object, e As EventArgs) Handles ExPanelMarginesy.ExpandedChanged
        If ExPanelMarginesy.Expanded = True Then
            ExPanelMarginesy.Style.BackColor1.Color = Form_Glowna.CP_FilePDF_i.ChunkColor
            ExPanelMarginesy.Style.BackColor2.Color = Form_Glowna.CP_FilePDF_i.ChunkColor
        Else
            ExPanelMarginesy.Style.BackColor1.Color = ExPanelMarginesy.TitleStyle.BackColor1.Color
            ExPanelMarginesy.Style.BackColor2.Color = ExPanelMarginesy.TitleStyle.BackColor2.Color


        End If
    End Sub
    Private Sub SyncScalingPanelColors(d As Object, e As EventArgs) Handles ExPanelSkalowanie.ExpandedChanged
        If ExPanelSkalowanie.Expanded = True Then
            ExPanelSkalowanie.Style.BackColor1.Color = Form_Glowna.CP_FilePDF_i.ChunkColor
            ExPanelSkalowanie.Style.BackColor2.Color = Form_Glowna.CP_FilePDF_i.ChunkColor
        Else
            ExPanelSkalowanie.Style.BackColor1.Color = ExPanelSkalowanie.TitleStyle.BackColor1.Color
            ExPanelSkalowanie.Style.BackColor2.Color = ExPanelSkalowanie.TitleStyle.BackColor2.Color
        End If
    End Sub
    Private Sub SyncRotationPanelColors(d As Object, e As EventArgs) Handles ExPanelObroty.ExpandedChanged
        If ExPanelObroty.Expanded = True Then
            ExPanelObroty.Style.BackColor1.Color = Form_Glowna.CP_FilePDF_i.ChunkColor
            ExPanelObroty.Style.BackColor2.Color = Form_Glowna.CP_FilePDF_i.ChunkColor
        Else
            ExPanelObroty.Style.BackColor1.Color = ExPanelObroty.TitleStyle.BackColor1.Color
            ExPanelObroty.Style.BackColor2.Color = ExPanelObroty.TitleStyle.BackColor2.Color


        End If
    End Sub
    ''' <summary>
    ''' Opacity is set once the form is shown, and DecorationsEnabled stays False until FormClosing
    ''' sets it back to True.
    ''' </summary>
    Private Sub RestoreFormOpacity(d As Object, e As EventArgs) Handles Me.Shown
        Opacity = 100
        SettingsExporter.DecorationsEnabled = False
    End Sub
    Private Sub SuspendFormFade(d As Object, e As CancelEventArgs) Handles Me.FormClosing
        SettingsExporter.DecorationsEnabled = True
    End Sub
    '''<summary>
    '''WŁĄCZENIE MARKERU
    '''</summary>
    Private Sub TogglePreview(d As Object, e As EventArgs) Handles Button_PodgladTrue.Click
        ' When checked, the marker colour becomes white and auto-fit is turned off; when
        ' unchecked, it is red with auto-fit on. The preview is then redrawn so the change shows
        ' at once.
        _isInitialized = Button_PodgladTrue.Checked
        If _isInitialized = True Then
            MarkerKolorOB = ceTe.DynamicPDF.CmykColor.White
            _isAutoFit = False
        Else
            MarkerKolorOB = ceTe.DynamicPDF.RgbColor.Red
            _isAutoFit = True
        End If

        Narysuj_podglad()
    End Sub
    Private Sub ScrollbarsToggled(d As Object, e As EventArgs) Handles btn_PaskiPrzewijania.CheckedChanged
        Viewer.ShowHorizontalScrollbar = btn_PaskiPrzewijania.Checked
        Viewer.ShowVerticalScrollbar = btn_PaskiPrzewijania.Checked
    End Sub

    Private Sub ResetViewerCursor(d As Object, e As EventArgs) Handles btn_SIATKA.CheckedChanged
        ' Unchecking both tool buttons fires their own CheckedChanged handlers, which reset
        ' CursorMode to None before the cursor and preview are reset here.
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.Cursor = Cursors.Default
        Narysuj_podglad()
    End Sub
    Private Sub MagnifierToggled(d As Object, e As EventArgs) Handles btn_Lupka.CheckedChanged
        If btn_Lupka.Checked = True Then
            ' Unchecking the work-mode button first runs its handler, which sets CursorMode to
            ' None; the ZoomIn mode is set after it, so it is the one that stays.
            btn_WorkMode.Checked = False
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.ZoomIn
        Else
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.None
        End If
    End Sub
    Private Sub WorkModeToggled(d As Object, e As EventArgs) Handles btn_WorkMode.CheckedChanged
        If btn_WorkMode.Checked = True Then
            ' Same ordering as the magnifier: the other button is cleared first so its handler
            ' cannot overwrite TextSelection.
            btn_Lupka.Checked = False
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.TextSelection

        Else
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.None
        End If
    End Sub

    Private Sub SetZoomFitPage(d As Object, e As EventArgs) Handles btn_ViewerSzerokosc.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.None
        Viewer.ZoomMode = ceTe.DynamicPDF.Viewer.Zoom.FitPage
    End Sub
    Private Sub SetZoomFitWidth(d As Object, e As EventArgs) Handles btn_ViewerWysokosc.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.None
        Viewer.ZoomMode = ceTe.DynamicPDF.Viewer.Zoom.FitWidth
    End Sub
    Private Sub ResetZoomPercent(d As Object, e As EventArgs) Handles btn_Zoom100.Click

        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.None
        ' ZoomPercent here is a factor, so 1 means 100 percent.
        Viewer.ZoomPercent = 1
    End Sub
    Private Sub ZoomIn(d As Object, e As EventArgs) Handles btn_ZoomPlus30.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.None
        Try
            ' Each click multiplies the current factor, so 1.0 becomes 1.3; any exception from the
            ' viewer is discarded and the click has no further effect.
            Viewer.ZoomPercent = Viewer.ZoomPercent * 1.3
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ZoomOut(d As Object, e As EventArgs) Handles btn_ZoomMinus30.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.None
        Try
            ' Shrinking is not the inverse of growing: 1.3 times 0.7 gives 0.91, not 1.0.
            Viewer.ZoomPercent = Viewer.ZoomPercent * 0.7
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SetZoomModeNone(d As Object, e As EventArgs) Handles btn_ViewerFit.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.None
        Viewer.ZoomMode = ceTe.DynamicPDF.Viewer.Zoom.None
    End Sub

#Region "RAMKA MARGINESY"
    Private Sub UpdateScalingControls(d As Object, e As EventArgs) Handles sb_Procentowo.ValueChanged
        ' While _isUpdating is True the change comes from code filling the controls, so the XML
        ' write and the redraw are skipped.
        If _isUpdating = True Then Exit Sub

        ' d.Value is read late-bound on the sender, and the first OkreslWielkoscWydruku element
        ' keeps the switch state as text for later reads.
        xmlInterface.GetElementsByTagName("OkreslWielkoscWydruku")(0).InnerText = CStr(d.Value)

        ' Exactly one input group is enabled: absolute width and height when the switch is False,
        ' percentage fields when True.
        If (sb_Procentowo.Value = False) Then
            nud_ProcentSzerokosc.Enabled = False
            nud_ProcentWysokosc.Enabled = False
            LabelFive.Enabled = False
            LabelSix.Enabled = False
            nud_SzerokoscWartosc.Enabled = True
            nud_WysokoscWartosc.Enabled = True
            sb_PropSzerokosc.Enabled = True
            sb_PropWysokosc.Enabled = True
            LabelThree.Enabled = True
            LabelFour.Enabled = True
        Else
            nud_SzerokoscWartosc.Enabled = False
            nud_WysokoscWartosc.Enabled = False
            sb_PropSzerokosc.Enabled = False
            sb_PropWysokosc.Enabled = False
            LabelThree.Enabled = False
            LabelFour.Enabled = False
            nud_ProcentSzerokosc.Enabled = True
            nud_ProcentWysokosc.Enabled = True
            LabelFive.Enabled = True
            LabelSix.Enabled = True
        End If

        ' A proportional switch overrides the group above and disables its own absolute field,
        ' whose value is then derived; with absolute mode on and the width switch True, only the
        ' height field stays editable.
        If (sb_PropSzerokosc.Value = True) Then
            nud_SzerokoscWartosc.Enabled = False
            LabelThree.Enabled = False
        End If

        If (sb_PropWysokosc.Value = True) Then
            nud_WysokoscWartosc.Enabled = False
            LabelFour.Enabled = False
        End If

        ' Scaling is recomputed before the panel description and the preview, so both show the new
        ' values.
        Oblicz_Skalowanie(False)
        DodajOpisExPanelSkalowanie()
        Narysuj_podglad()
    End Sub

#End Region

#End Region

End Class
End Namespace
