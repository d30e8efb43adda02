' Holds the calendar-wizard form's handlers for starting a new design, exporting it, changing
' fonts, zoom, bleed and window lifetime. New resets the settings arrays, captions and file slots,
' then redraws the preview through Narysuj_podglad. Save runs the same routine twelve times in
' export mode, once per page, each with its own output name in _defaultFileName, then restores the
' on-screen page. Most handlers end by calling Narysuj_podglad(False, _previewPage), so
' _previewPage and _textElementIndex are state that all of them share. DecorationsEnabled on
' SettingsExporter is switched off while the form is shown and back on when it closes.
Imports System.ComponentModel
Imports System.IO
Imports DevComponents.DotNetBar
Imports O2S.Components.PDFView4NET
Imports ceTe.DynamicPDF.Text


Namespace Prinera
Partial Public Class Dodatkowe_KreatorK
    Inherits Office2007Form


    Private ReadOnly _isNamedColor() As Boolean

    Private Sub OnNewClick(ByVal d As Object, ByVal e As EventArgs) Handles ButtonX_Nowy.Click
        Me.Text = My.Resources.ResourceStrings.txtKreator_kalendarzy
        ' Reloads the stored wizard settings from a file under the exporter's base path before the
        ' arrays and captions below are reset.
        OdczytajBiezaceUstawienia_KreatorK(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(56826))
        ' ReDim without Preserve gives each array new empty storage, so nothing from the previous
        ' calendar survives. The second set of bounds (7 headers, 366 days, 12 months) leaves room
        ' for every day of a leap year.
        ReDim ColumnHeaders(0)
        ReDim RowHeaders(0)
        ReDim YearDayLabels(0)
        ReDim YearDayColors(0)
        ReDim NameDayTexts(0)
        ReDim MonthLabels(0)
        ReDim MonthNotes(0)
        ReDim ColumnHeaders(7)
        ReDim RowHeaders(7)
        ReDim YearDayLabels(366)
        ReDim YearDayColors(366)
        ReDim NameDayTexts(366)
        ReDim MonthLabels(12)
        ReDim MonthNotes(12)
        EditItem1.RaiseClick()
        ' Element 1 becomes the selected text element. Its caption is the sub-item keyed by the
        ' looked-up prefix plus the index, then a separator and the element's font name.
        _textElementIndex = 1
        btn_ElementTekstowy.Text = btn_ElementTekstowy.SubItems(StringTable.StringTable.LookupString(56874) & _textElementIndex).Text & StringTable.StringTable.LookupString(46014) & _openTypeFonts(_textElementIndex).Name
        ' Slot 17 holds the frame colour. The two Ifs test one Boolean, so exactly one caption is
        ' built: four numeric components when the flag is False, or the colour name and shade
        ' level when it is True.
        If ab_Kolorowe_Tlo(17) = False Then btn_KolorRamki.Text = StringTable.StringTable.LookupString(6182) & FirstColorComponent(17) & StringTable.StringTable.LookupString(43306) & GreenValues(17) & StringTable.StringTable.LookupString(43318) & BlueValues(17) & StringTable.StringTable.LookupString(43330) & AlphaValues(17)
        If ab_Kolorowe_Tlo(17) = True Then btn_KolorRamki.Text = ColorNames(17) & StringTable.StringTable.LookupString(43368) & My.Resources.ResourceStrings.txtOdcien & StringTable.StringTable.LookupString(41552) & ShadeLevels(17) & StringTable.StringTable.LookupString(44466)
        ' Fill colour selection goes back to slot 1, and its caption is built the same two ways as
        ' the frame's, prefixed by the slot's sub-item text.
        _fillColorIndex = 1
        If ab_Kolorowe_Tlo(_fillColorIndex) = False Then btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems(StringTable.StringTable.LookupString(56882) & _fillColorIndex).Text & StringTable.StringTable.LookupString(56890) & FirstColorComponent(_fillColorIndex) & StringTable.StringTable.LookupString(43306) & GreenValues(_fillColorIndex) & StringTable.StringTable.LookupString(43318) & BlueValues(_fillColorIndex) & StringTable.StringTable.LookupString(43330) & AlphaValues(_fillColorIndex)
        If ab_Kolorowe_Tlo(_fillColorIndex) = True Then btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems(StringTable.StringTable.LookupString(56882) & _fillColorIndex).Text & StringTable.StringTable.LookupString(46014) & ColorNames(_fillColorIndex) & StringTable.StringTable.LookupString(43368) & My.Resources.ResourceStrings.txtOdcien & StringTable.StringTable.LookupString(41552) & ShadeLevels(_fillColorIndex) & StringTable.StringTable.LookupString(44466)

        ' All four file slots are emptied, so with slot 1 selected the first branch below always
        ' fires and shows the "no selection" text.
        _selectedFilePaths(1) = ""
        _selectedFilePaths(2) = ""
        _selectedFilePaths(3) = ""
        _selectedFilePaths(4) = ""
        _selectedFileIndex = 1
        If _selectedFilePaths(_selectedFileIndex) = "" Then ButtonX_Otworz.Text = ButtonX_Otworz.SubItems(StringTable.StringTable.LookupString(56900) & _selectedFileIndex).Text & StringTable.StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtBrak_wyboru
        If _selectedFilePaths(_selectedFileIndex) <> "" Then ButtonX_Otworz.Text = ButtonX_Otworz.SubItems(StringTable.StringTable.LookupString(56900) & _selectedFileIndex).Text & StringTable.StringTable.LookupString(46014) & System.IO.Path.GetFileName(_selectedFilePaths(_selectedFileIndex))

        ' Raises the click handlers of the year item and the first scale button, just as if the
        ' user had picked them.
        YearItem2015.RaiseClick()
        ScaleButton1.PerformClick()
        ButtonX_Wykonaj.Enabled = True
        GP_Powiekszenie.Enabled = True
        Viewer.Visible = False
        ' The flag stays False while the panels collapse and turns True only just before the
        ' explicit redraw, so any code reading it during the collapse sees the form as not ready.
        _isPreviewReady = False
        ExpandablePanel1.Expanded = False
        ExpandablePanel2.Expanded = False
        ExpandablePanel3.Expanded = False
        ExpandablePanel4.Expanded = False
        ExpandablePanel5.Expanded = False
        _isPreviewReady = True
        Narysuj_podglad(False, _previewPage)
        Viewer.ZoomMode = 3
        Refresh()
    End Sub

    ''' <summary>
    ''' Redraws only the page on screen when this slider's value changes.
    ''' </summary>
    Private Sub OnPreviewRefresh2(ByVal d As Object, ByVal e As EventArgs) Handles sb_DniTygodniaKolorKolumn.ValueChanged
        Narysuj_podglad(False, _previewPage)
    End Sub

    Private Sub OnSaveClick(ByVal d As Object, ByVal e As EventArgs) Handles ButtonX_Wykonaj.Click
        ' The page on screen is remembered so it can be shown again after the twelve export
        ' passes.
        Dim Kk As Integer = _previewPage
        Dim NazwaPliku As String = ""
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Cursor = Cursors.WaitCursor
            NazwaPliku = SaveFileDialog1.FileName
            ' Each output name is the chosen directory, a looked-up separator, the chosen base
            ' name and a per-page suffix. It is set before the matching Narysuj_podglad(True, n)
            ' call, so each name and its call must stay paired.
            _defaultFileName = Path.GetDirectoryName(NazwaPliku) & StringTable.StringTable.LookupString(43462) & Path.GetFileNameWithoutExtension(NazwaPliku) & StringTable.StringTable.LookupString(57032)
            Narysuj_podglad(True, 1)
            _defaultFileName = Path.GetDirectoryName(NazwaPliku) & StringTable.StringTable.LookupString(43462) & Path.GetFileNameWithoutExtension(NazwaPliku) & StringTable.StringTable.LookupString(57052)
            Narysuj_podglad(True, 2)
            _defaultFileName = Path.GetDirectoryName(NazwaPliku) & StringTable.StringTable.LookupString(43462) & Path.GetFileNameWithoutExtension(NazwaPliku) & StringTable.StringTable.LookupString(57072)
            Narysuj_podglad(True, 3)
            _defaultFileName = Path.GetDirectoryName(NazwaPliku) & StringTable.StringTable.LookupString(43462) & Path.GetFileNameWithoutExtension(NazwaPliku) & StringTable.StringTable.LookupString(57092)
            Narysuj_podglad(True, 4)
            _defaultFileName = Path.GetDirectoryName(NazwaPliku) & StringTable.StringTable.LookupString(43462) & Path.GetFileNameWithoutExtension(NazwaPliku) & StringTable.StringTable.LookupString(57112)
            Narysuj_podglad(True, 5)
            _defaultFileName = Path.GetDirectoryName(NazwaPliku) & StringTable.StringTable.LookupString(43462) & Path.GetFileNameWithoutExtension(NazwaPliku) & StringTable.StringTable.LookupString(57132)
            Narysuj_podglad(True, 6)
            _defaultFileName = Path.GetDirectoryName(NazwaPliku) & StringTable.StringTable.LookupString(43462) & Path.GetFileNameWithoutExtension(NazwaPliku) & StringTable.StringTable.LookupString(57152)
            Narysuj_podglad(True, 7)
            _defaultFileName = Path.GetDirectoryName(NazwaPliku) & StringTable.StringTable.LookupString(43462) & Path.GetFileNameWithoutExtension(NazwaPliku) & StringTable.StringTable.LookupString(57172)
            Narysuj_podglad(True, 8)
            _defaultFileName = Path.GetDirectoryName(NazwaPliku) & StringTable.StringTable.LookupString(43462) & Path.GetFileNameWithoutExtension(NazwaPliku) & StringTable.StringTable.LookupString(57192)
            Narysuj_podglad(True, 9)
            _defaultFileName = Path.GetDirectoryName(NazwaPliku) & StringTable.StringTable.LookupString(43462) & Path.GetFileNameWithoutExtension(NazwaPliku) & StringTable.StringTable.LookupString(57212)
            Narysuj_podglad(True, 10)
            _defaultFileName = Path.GetDirectoryName(NazwaPliku) & StringTable.StringTable.LookupString(43462) & Path.GetFileNameWithoutExtension(NazwaPliku) & StringTable.StringTable.LookupString(57232)
            Narysuj_podglad(True, 11)
            _defaultFileName = Path.GetDirectoryName(NazwaPliku) & StringTable.StringTable.LookupString(43462) & Path.GetFileNameWithoutExtension(NazwaPliku) & StringTable.StringTable.LookupString(57252)
            Narysuj_podglad(True, 12)
            ' _previewPage is restored from Kk, and the redraw in non-export mode puts the
            ' on-screen preview back where the user left it.
            _previewPage = Kk
            Narysuj_podglad(False, _previewPage)
            ' The last month's name is used only for its folder, which all twelve files share.
            Process.Start(System.IO.Path.GetDirectoryName(_defaultFileName))
            Viewer.Visible = True
            Cursor = Cursors.Default
        End If
        ' Also runs when the dialog is cancelled, so the viewer is shown again and the cursor
        ' reset either way.
        Viewer.Visible = True
        Refresh()
        Cursor = Cursors.Default
    End Sub

    Private Sub OnHelpClick(ByVal d As Object, ByVal e As EventArgs) Handles ButtonItem2.Click
        ' Hands a looked-up string to the shell, which opens it with whatever it is registered to.
        System.Diagnostics.Process.Start(StringTable.StringTable.LookupString(57272))
    End Sub


    Private Overloads Sub OnFontChanged(ByVal d As Object, ByVal e As EventArgs) Handles cb_NameFont.SelectedIndexChanged
        ' The guard ignores selection changes until the font list is loaded, so filling the combo
        ' box triggers no font creation or redraw.
        If _fontsLoaded Then
            ' BookmarkMap turns the displayed font name into the value stored for the element and
            ' given to OpenTypeFont.
            _fontNames(_textElementIndex) = SettingsExport.SettingsExporter.BookmarkMap(cb_NameFont.Text)
            _openTypeFonts(_textElementIndex) = New OpenTypeFont(SettingsExport.SettingsExporter.BookmarkMap(cb_NameFont.Text))
            ' Elements 7, 10 and 13 each lead a group of three. Changing the leader also gives the
            ' next two elements (8–9, 11–12, 14–15) fresh font objects made from the same name.
            If _textElementIndex = 7 Then
                _openTypeFonts(8) = New OpenTypeFont(SettingsExport.SettingsExporter.BookmarkMap(cb_NameFont.Text))
                _openTypeFonts(9) = New OpenTypeFont(SettingsExport.SettingsExporter.BookmarkMap(cb_NameFont.Text))
            End If
            If _textElementIndex = 10 Then
                _openTypeFonts(11) = New OpenTypeFont(SettingsExport.SettingsExporter.BookmarkMap(cb_NameFont.Text))
                _openTypeFonts(12) = New OpenTypeFont(SettingsExport.SettingsExporter.BookmarkMap(cb_NameFont.Text))
            End If

            If _textElementIndex = 13 Then
                _openTypeFonts(14) = New OpenTypeFont(SettingsExport.SettingsExporter.BookmarkMap(cb_NameFont.Text))
                _openTypeFonts(15) = New OpenTypeFont(SettingsExport.SettingsExporter.BookmarkMap(cb_NameFont.Text))
            End If

            ' Embedding is switched on for the selected element's font object before the preview
            ' is redrawn with it.
            _openTypeFonts(_textElementIndex).Embed = True
            Narysuj_podglad(False, _previewPage)
        End If
    End Sub

    Private Sub OnBleedToggled(ByVal d As Object, ByVal e As EventArgs) Handles sb_DodajSpad.ValueChanged
        ' The bleed settings panel is usable only while the bleed switch is on.
        tlp_Spad.Enabled = sb_DodajSpad.Value
    End Sub

    Private Sub OnZoomIn(ByVal d As Object, ByVal e As EventArgs) Handles btn_Plus30.Click
        ' Each click adds 30 with no upper limit here.
        Viewer.Zoom = Viewer.Zoom + 30
    End Sub

    Private Sub OnZoomOut(ByVal d As Object, ByVal e As EventArgs) Handles btn_Minus30.Click
        ' The guard keeps zoom above zero: from 50 it drops to 20, and at 30 or less the click
        ' does nothing.
        If Viewer.Zoom > 30 Then Viewer.Zoom = Viewer.Zoom - 30
    End Sub

    Private Sub OnFormShown(ByVal d As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Form opacity runs from 0 to 1, and a value above 1.0 is taken as fully opaque.
        Opacity = 100
        ' Decorations stay off while this form is open. The closing handler turns them back on.
        SettingsExport.SettingsExporter.DecorationsEnabled = False
    End Sub

    Private Overloads Sub OnFormClosing(ByVal d As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        SettingsExport.SettingsExporter.DecorationsEnabled = True
    End Sub

End Class
End Namespace
