' Event handlers for a form that produces variable text and its PDF preview. The two colour
' pickers share the Form_Kolor dialog through ImpositionState: they seed it from this form's
' fields, copy the result back on OK, and then rebuild a DynamicPDF CMYK or spot colour. Another
' handler writes a plain-text list of numbers. The remaining handlers drive the Viewer2 zoom and
' hand tool. Most setting changes end by calling Podglad_kolor, so the preview follows every edit.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Text
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Class Generator_Zmiennej_Tekstowej
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Written only by ApplyNameFont, from the BookmarkMap entry for the selected font name.
    ''' </summary>
    Private _fontFilePath As String

    ''' <summary>
    ''' ImpositionState is shared with Form_Kolor, so the text colour fields are copied into it
    ''' before the dialog opens, which makes the dialog start from the current colour.
    ''' </summary>
    Private Sub PickTextColor(ByVal d As Object, ByVal e As System.EventArgs) Handles ButtonX_KolorTXT.Click
        ImpositionState.CyanPercent = FirstBlockValue1
        ImpositionState.MagentaPercent = FirstBlockValue2
        ImpositionState.YellowPercent = FirstBlockValue3
        ImpositionState.BlackPercent = FirstBlockValue4
        ImpositionState.IsSpotColor = FirstBlockFlag
        ImpositionState.SpotColorName = FirstBlockText
        ImpositionState.SpotTint = FirstBlockAlign
        Form_Kolor.ShowDialog()
        ' On Cancel the fields keep their old values, but _textColor is still rebuilt below from
        ' those unchanged values.
        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            FirstBlockValue1 = ImpositionState.CyanPercent
            FirstBlockValue2 = ImpositionState.MagentaPercent
            FirstBlockValue3 = ImpositionState.YellowPercent
            FirstBlockValue4 = ImpositionState.BlackPercent
            FirstBlockFlag = ImpositionState.IsSpotColor
            FirstBlockText = ImpositionState.SpotColorName
            FirstBlockAlign = ImpositionState.SpotTint
            ' The caption shows either the four CMYK percentages or the spot ink name with its
            ' tint.
            If Not FirstBlockFlag Then
                ButtonX_KolorTXT.Text = My.Resources.ResourceStrings.txtKolor & "C " & FirstBlockValue1 & " M " & FirstBlockValue2 & " Y " & FirstBlockValue3 & " K " & FirstBlockValue4
            End If
            If FirstBlockFlag Then
                ButtonX_KolorTXT.Text = My.Resources.ResourceStrings.txtKolor & "(" & FirstBlockText & " " & My.Resources.ResourceStrings.txtOdcien & " " & FirstBlockAlign & "%)"
            End If
        End If

        ' Percentages from 0 to 100 are scaled to DynamicPDF's 0 to 1 range, e.g. C 100, M 50, Y
        ' 0, K 20 becomes 1.0, 0.5, 0.0, 0.2.
        If Not FirstBlockFlag Then
            _textColor = New ceTe.DynamicPDF.CmykColor(FirstBlockValue1 / 100, FirstBlockValue2 / 100, FirstBlockValue3 / 100, FirstBlockValue4 / 100)
        End If
        If FirstBlockFlag Then
            ' For a spot colour the CMYK values become the ink's alternate colour, and the tint is
            ' scaled the same way, so a 30% tint becomes 0.3.
            Dim TempCMYK As New ceTe.DynamicPDF.CmykColor(FirstBlockValue1 / 100, FirstBlockValue2 / 100, FirstBlockValue3 / 100, FirstBlockValue4 / 100)
            Dim MyInk As New ceTe.DynamicPDF.SpotColorInk(FirstBlockText, TempCMYK)
            _textColor = New ceTe.DynamicPDF.SpotColor(FirstBlockAlign / 100, MyInk)
            ' An ink named "Cięcie" replaces the ink just built with ImpositionState.CutMarkInk,
            ' so that name always uses the shared ink object.
            If FirstBlockText = "Cięcie" Then
                _textColor = New ceTe.DynamicPDF.SpotColor(FirstBlockAlign / 100, ImpositionState.CutMarkInk)
            End If
            If FirstBlockText <> "Cięcie" Then
                ' Removing first means any earlier entry under the same ink name is replaced. The
                ' value is stored as "C;M;Y;K", e.g. "0;100;0;0".
                SettingsExporter.FontCache.Remove(FirstBlockText)
                SettingsExporter.FontCache.Add(FirstBlockText, FirstBlockValue1 & ";" & FirstBlockValue2 & ";" & FirstBlockValue3 & ";" & FirstBlockValue4)
            End If
        End If

        Podglad_kolor()
    End Sub

    ''' <summary>
    ''' The switch value sets whether the background colour button can be used, and the preview is
    ''' redrawn to include or drop the background.
    ''' </summary>
    Private Sub SyncBackgroundButtonEnabled(ByVal d As Object, ByVal e As System.EventArgs) Handles SB_ZTlem.ValueChanged
        ButtonX_KolorTlo.Enabled = SB_ZTlem.Value
        Podglad_kolor()
    End Sub

    ''' <summary>
    ''' Works the same way as PickTextColor but uses the background fields, SecondBlockFlag and
    ''' _backgroundColor. It also rebuilds the colour after Cancel, applies the same "Cięcie"
    ''' substitution and updates the same FontCache.
    ''' </summary>
    Private Sub PickBackgroundColor(ByVal d As Object, ByVal e As System.EventArgs) Handles ButtonX_KolorTlo.Click
        ImpositionState.CyanPercent = _backgroundCyan
        ImpositionState.MagentaPercent = _backgroundMagenta
        ImpositionState.YellowPercent = _backgroundYellow
        ImpositionState.BlackPercent = _backgroundBlack
        ImpositionState.IsSpotColor = SecondBlockFlag
        ImpositionState.SpotColorName = _backgroundSpotInkName
        ImpositionState.SpotTint = _backgroundSpotTint
        Form_Kolor.ShowDialog()
        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            _backgroundCyan = ImpositionState.CyanPercent
            _backgroundMagenta = ImpositionState.MagentaPercent
            _backgroundYellow = ImpositionState.YellowPercent
            _backgroundBlack = ImpositionState.BlackPercent
            SecondBlockFlag = ImpositionState.IsSpotColor
            _backgroundSpotInkName = ImpositionState.SpotColorName
            _backgroundSpotTint = ImpositionState.SpotTint
            If Not SecondBlockFlag Then
                ButtonX_KolorTlo.Text = My.Resources.ResourceStrings.txtKolor & "C " & _backgroundCyan & " M " & _backgroundMagenta & " Y " & _backgroundYellow & " K " & _backgroundBlack
            End If
            If SecondBlockFlag Then
                ButtonX_KolorTlo.Text = My.Resources.ResourceStrings.txtKolor & "(" & _backgroundSpotInkName & " " & My.Resources.ResourceStrings.txtOdcien & " " & _backgroundSpotTint & "%)"
            End If
        End If

        If Not SecondBlockFlag Then
            _backgroundColor = New ceTe.DynamicPDF.CmykColor(_backgroundCyan / 100, _backgroundMagenta / 100, _backgroundYellow / 100, _backgroundBlack / 100)
        End If
        If SecondBlockFlag Then
            Dim TempCMYK As New ceTe.DynamicPDF.CmykColor(_backgroundCyan / 100, _backgroundMagenta / 100, _backgroundYellow / 100, _backgroundBlack / 100)
            Dim MyInk As New ceTe.DynamicPDF.SpotColorInk(_backgroundSpotInkName, TempCMYK)
            _backgroundColor = New ceTe.DynamicPDF.SpotColor(_backgroundSpotTint / 100, MyInk)
            If _backgroundSpotInkName = "Cięcie" Then
                _backgroundColor = New ceTe.DynamicPDF.SpotColor(_backgroundSpotTint / 100, ImpositionState.CutMarkInk)
            End If
            If _backgroundSpotInkName <> "Cięcie" Then
                SettingsExporter.FontCache.Remove(_backgroundSpotInkName)
                SettingsExporter.FontCache.Add(_backgroundSpotInkName, _backgroundCyan & ";" & _backgroundMagenta & ";" & _backgroundYellow & ";" & _backgroundBlack)
            End If
        End If

        Podglad_kolor()
    End Sub

    ''' <summary>
    ''' Counts the lines of the chosen file by reading them one by one and stores the count in
    ''' _lineCount, e.g. a three-line file gives 3 and an empty file gives 0. On Cancel only
    ''' _fontFamilyName is cleared; _lineCount and ButtonX_Wykonaj keep their earlier state.
    ''' </summary>
    Private Sub LoadInputFile(ByVal d As Object, ByVal e As System.EventArgs)
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            _fontFamilyName = OpenFileDialog1.FileName
            ' Uses the fixed legacy file number 1, which is why FileClose(1) must run before any
            ' other code opens file number 1.
            FileOpen(1, _fontFamilyName, OpenMode.Input, OpenAccess.[Default], OpenShare.[Default])
            Dim i As Integer = 0
            Do While Not EOF(1)
                LineInput(1)
                i += 1
            Loop
            FileClose(1)
            _lineCount = i
            ButtonX_Wykonaj.Enabled = True
        Else
            _fontFamilyName = ""
        End If
    End Sub

    ''' <summary>
    ''' The format panel is only editable while the format switch is on. SaveNumberList checks the
    ''' same switch to decide whether to pad numbers.
    ''' </summary>
    Private Sub SyncFormatPanelEnabled(ByVal d As Object, ByVal e As System.EventArgs) Handles sb_Format.ValueChanged
        tlp_Format.Enabled = sb_Format.Value
    End Sub

    ''' <summary>
    ''' Writes one number per line, from nud_OD to nud_DO in steps of nud_SKOK, optionally
    ''' left-padded to nud_CyfrWNumerze digits. The finished file is then opened with its associated
    ''' program.
    ''' </summary>
    Private Sub SaveNumberList(ByVal d As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The padding text is cut to one character, so the count of pad characters added
            ' equals the count of missing digits.
            If Len(TextBox2.Text) > 1 Then
                TextBox2.Text = TextBox2.Text.Substring(0, 1)
            End If
            Dim i As Integer = 0
            Dim Tekst As String = ""
            Dim plik As String = SaveFileDialog2.FileName
            ' Calls TryPrepareOutputFile repeatedly until it succeeds or ImpositionState reports
            ' the file as locked. A locked file skips the writing step entirely.
            Do While Not ImpositionState.TryPrepareOutputFile(plik)
                If ImpositionState.IsOutputFileLocked = True Then
                    Exit Do
                End If
            Loop
            If ImpositionState.IsOutputFileLocked = False Then
                _isRotated = False
                Try
                    Cursor.Current = Cursors.WaitCursor
                    Dim sw As New System.IO.StreamWriter(plik)
                    Dim ii As Integer = 0
                    ' Only one of the two Select blocks runs, because their conditions are
                    ' opposites. This one handles an ascending range, or a single number when both
                    ' ends are equal.
                    Select Case nud_OD.Value <= nud_DO.Value
                        Case True
                            For ii = Convert.ToInt32(nud_OD.Value) To Convert.ToInt32(nud_DO.Value) Step Convert.ToInt32(nud_SKOK.Value)
                                If sb_Format.Value = True Then
                                    ' Padding example: 5 digits, ii = 42 and pad "0" give 5 − 2 =
                                    ' 3 pad characters, so "00042". Numbers that already have
                                    ' enough digits are written unchanged.
                                    If (Len(Val(ii).ToString)) < nud_CyfrWNumerze.Value Then
                                        Tekst = ""
                                        For i = 1 To nud_CyfrWNumerze.Value - (Len(Val(ii).ToString))
                                            Tekst += TextBox2.Text
                                        Next
                                        Tekst += ii.ToString
                                        sw.WriteLine(Tekst)
                                    Else
                                        sw.WriteLine(ii)
                                    End If
                                Else
                                    sw.WriteLine(ii)
                                End If
                            Next
                    End Select
                    Select Case nud_OD.Value > nud_DO.Value
                        Case True
                            ' A descending range uses the negated step, e.g. 10 down to 1 with
                            ' step 3 writes 10, 7, 4, 1.
                            For ii = Convert.ToInt32(nud_OD.Value) To Convert.ToInt32(nud_DO.Value) Step Convert.ToInt32(-nud_SKOK.Value)
                                If sb_Format.Value = True Then
                                    If (Len(Val(ii).ToString)) < nud_CyfrWNumerze.Value Then
                                        Tekst = ""
                                        For i = 1 To nud_CyfrWNumerze.Value - (Len(Val(ii).ToString))
                                            Tekst += TextBox2.Text
                                        Next
                                        Tekst += ii.ToString
                                        sw.WriteLine(Tekst)
                                    Else
                                        sw.WriteLine(ii)
                                    End If
                                Else
                                    sw.WriteLine(ii)
                                End If
                            Next
                    End Select
                    ' The writer is closed before Process.Start so that all lines are flushed when
                    ' the external program opens the file.
                    sw.Close()
                    System.Diagnostics.Process.Start(plik)
                    Cursor.Current = Cursors.Default
                Catch ex As Exception
                    ' Any exception while writing or launching shows the message with the file
                    ' path and restores the normal cursor.
                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_utworzyc_pliku & " " & plik, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "!"c, False)
                    Cursor.Current = Cursors.Default
                End Try
                Me.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the test string and redraws the preview without it.
    ''' </summary>
    Private Sub ClearTestText(ByVal d As Object, ByVal e As System.EventArgs)
        txtCiagTestowy.Text = ""
        Podglad_kolor()
    End Sub

    Private Sub ApplyNameFont(ByVal d As Object, ByVal e As System.EventArgs) Handles cb_NameFont.SelectedIndexChanged
        ' The font change takes effect only while SettingsExporter.IsBleedEnabled is true.
        ' BookmarkMap turns the font name shown in the combo box into a font file path.
        If SettingsExporter.IsBleedEnabled Then
            _fontFilePath = SettingsExporter.BookmarkMap(cb_NameFont.Text)
            _embeddedFont = New OpenTypeFont(SettingsExporter.BookmarkMap(cb_NameFont.Text))
            ' Embed makes the font part of the generated PDF rather than only referenced by it.
            _embeddedFont.Embed = True
            Podglad_kolor()
        End If
    End Sub

    ''' <summary>
    ''' Each zoom handler unchecks btn_WorkMode and also resets the mode and cursor directly,
    ''' because unchecking an already unchecked button raises no CheckedChanged event.
    ''' </summary>
    Private Sub ViewerZoomFitWidth(ByVal d As Object, ByVal e As System.EventArgs) Handles btn_ViewerSzerokosc.Click
        btn_WorkMode.Checked = False
        Viewer2.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.DefaultInteractiveMode
        Viewer2.Cursor = Cursors.Default
        Viewer2.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitWidth
    End Sub

    Private Sub ViewerZoomFitHeight(ByVal d As Object, ByVal e As System.EventArgs) Handles btn_ViewerWysokosc.Click
        btn_WorkMode.Checked = False
        Viewer2.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.DefaultInteractiveMode
        Viewer2.Cursor = Cursors.Default
        Viewer2.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitHeight
    End Sub

    Private Sub ViewerZoomFitVisible(ByVal d As Object, ByVal e As System.EventArgs) Handles btn_ViewerFit.Click
        btn_WorkMode.Checked = False
        Viewer2.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.DefaultInteractiveMode
        Viewer2.Cursor = Cursors.Default
        Viewer2.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitVisible
        ' After switching to FitVisible, Zoom is lowered by 2 from the value the viewer reports.
        Viewer2.Zoom = Viewer2.Zoom - 2
    End Sub

    Private Sub ZoomViewerActualSize(ByVal d As Object, ByVal e As System.EventArgs) Handles btn_Zoom100.Click
        btn_WorkMode.Checked = False
        Viewer2.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.DefaultInteractiveMode
        Viewer2.Cursor = Cursors.Default
        Viewer2.Zoom = 100
    End Sub

    Private Sub ZoomViewerIn(ByVal d As Object, ByVal e As System.EventArgs) Handles btn_Zoom200.Click
        btn_WorkMode.Checked = False
        Viewer2.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.DefaultInteractiveMode
        Viewer2.Cursor = Cursors.Default
        ' Each click adds 30 to the zoom, and this handler sets no upper limit.
        Viewer2.Zoom = Viewer2.Zoom + 30
    End Sub

    Private Sub ZoomViewerOut(ByVal d As Object, ByVal e As System.EventArgs) Handles btn_Zoom500.Click
        btn_WorkMode.Checked = False
        Viewer2.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.DefaultInteractiveMode
        Viewer2.Cursor = Cursors.Default
        ' Zoom is reduced only while it is above 30, e.g. 45 becomes 15 and later clicks leave 15
        ' unchanged, so Zoom never becomes zero or negative.
        If (Viewer2.Zoom > 30) Then
            Viewer2.Zoom = Viewer2.Zoom - 30
        End If
    End Sub

    ''' <summary>
    ''' While checked, Viewer2 pans with the hand cursor; unchecking returns it to the default mode.
    ''' The zoom buttons uncheck it before changing the zoom.
    ''' </summary>
    Private Sub ToggleHandTool(ByVal d As Object, ByVal e As System.EventArgs) Handles btn_WorkMode.CheckedChanged
        If btn_WorkMode.Checked = True Then
            Viewer2.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.HandInteractiveMode
            Viewer2.Cursor = Cursors.Hand
        Else
            Viewer2.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.DefaultInteractiveMode
            Viewer2.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Changes to the range, step, digit count and pad character all redraw the preview, so it
    ''' always shows the current numbering settings.
    ''' </summary>
    Private Sub OnStartNumberChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_OD.ValueChanged
        Podglad_kolor()
    End Sub

    Private Sub OnEndNumberChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_DO.ValueChanged
        Podglad_kolor()
    End Sub

    Private Sub OnStepChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_SKOK.ValueChanged
        Podglad_kolor()
    End Sub

    Private Sub OnDigitsChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_CyfrWNumerze.ValueChanged
        Podglad_kolor()
    End Sub

    Private Sub OnFormatChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Podglad_kolor()
    End Sub

    ''' <summary>
    ''' Expanding the panel moves focus to the start number, the first field of the range.
    ''' </summary>
    Private Sub FocusStartNumberOnExpand(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExP.ExpandedChanged
        If ExP.Expanded = True Then
            nud_OD.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The border switch sets whether its settings panel is editable, and the preview is redrawn
    ''' with or without the border.
    ''' </summary>
    Private Sub SyncBorderEnabled(ByVal d As Object, ByVal e As System.EventArgs) Handles SB_Kontur.ValueChanged
        Tlp_Kontur.Enabled = SB_Kontur.Value
        Podglad_kolor()
    End Sub
End Class
End Namespace
