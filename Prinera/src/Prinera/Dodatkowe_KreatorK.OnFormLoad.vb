' Sets up the calendar-wizard form, shows its PDF preview and saves its settings to a text file.
' On load the form first fills 1-based lookup tables of its controls. It then builds a sorted
' font-name-to-file map from two folders, binds that map to the font combo box and reads the saved
' settings. Next it sizes the per-day and per-month arrays and picks the default selections
' through simulated clicks. Only after all that is the preview flag raised and page 1 rendered.
' The zoom handlers only change the viewer's zoom, and the save handler writes the colour, font,
' text-style and sheet values as separator-joined lines in a fixed order.
Imports System.Management
Imports ceTe.DynamicPDF ' biblioteka do tworzenia plików PDF
Imports ceTe.DynamicPDF.Text
Imports O2S.Components.PDFView4NET ' biblioteka do wyswietlania plikow PDF
Imports O2S.Components.PDFRender4NET ' biblioteka do wyswietlania plikow PDF - mag do tej biblioteki
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports App.Geometry

Namespace Prinera
Partial Public Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is wired up elsewhere; when the file under
    ''' BasePath is absent nothing happens.
    ''' </summary>
    Private Sub DeleteSettingsFile(sender As Object, e As EventArgs)

        If System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(56778)) Then System.IO.File.Delete(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(56778))

    End Sub

    ''' <summary>
    ''' 1-based number of the selected text element; it is appended to a fixed prefix to form the
    ''' key of the matching entry in btn_ElementTekstowy.SubItems.
    ''' </summary>
    Private _textElementIndex As Integer

    ' tablice zawierające miesiące, id=1 to Styczen

    ' tablice zawierające przyciski wyrównań

    Private ReadOnly IsNamedColor() As Boolean

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles Me.Load
        ' _isPreviewReady stays False through all the setup below and is set True only just before
        ' the first Narysuj_podglad call. Resetting _fontsLoaded means the font scan block always
        ' runs on load.
        _isPreviewReady = False
        _fontsLoaded = False

        ' Slot 0 is left unused so that each table index equals the month number, and the parallel
        ' name table keeps each button's Name at that same index.
        Tabela_Miesiecy(1) = ScaleButton1
        Tabela_Miesiecy(2) = ScaleButton2
        Tabela_Miesiecy(3) = ScaleButton3
        Tabela_Miesiecy(4) = ScaleButton4
        Tabela_Miesiecy(5) = ScaleButton5
        Tabela_Miesiecy(6) = ScaleButton6
        Tabela_Miesiecy(7) = ScaleButton7
        Tabela_Miesiecy(8) = ScaleButton8
        Tabela_Miesiecy(9) = ScaleButton9
        Tabela_Miesiecy(10) = ScaleButton10
        Tabela_Miesiecy(11) = ScaleButton11
        Tabela_Miesiecy(12) = ScaleButton12

        Tabela_Miesiecy_nazwy(1) = ScaleButton1.Name
        Tabela_Miesiecy_nazwy(2) = ScaleButton2.Name
        Tabela_Miesiecy_nazwy(3) = ScaleButton3.Name
        Tabela_Miesiecy_nazwy(4) = ScaleButton4.Name
        Tabela_Miesiecy_nazwy(5) = ScaleButton5.Name
        Tabela_Miesiecy_nazwy(6) = ScaleButton6.Name
        Tabela_Miesiecy_nazwy(7) = ScaleButton7.Name
        Tabela_Miesiecy_nazwy(8) = ScaleButton8.Name
        Tabela_Miesiecy_nazwy(9) = ScaleButton9.Name
        Tabela_Miesiecy_nazwy(10) = ScaleButton10.Name
        Tabela_Miesiecy_nazwy(11) = ScaleButton11.Name
        Tabela_Miesiecy_nazwy(12) = ScaleButton12.Name

        ' Index 1, 2 and 3 mean left, centre and right here, and top, centre and bottom in the
        ' vertical tables below.
        Tabela_WyrownanH(1) = btn_Left
        Tabela_WyrownanH(2) = btn_CenterH
        Tabela_WyrownanH(3) = btn_Right
        Tabela_WyrownanH_nazwy(1) = btn_Left.Name
        Tabela_WyrownanH_nazwy(2) = btn_CenterH.Name
        Tabela_WyrownanH_nazwy(3) = btn_Right.Name

        Tabela_WyrownanV(1) = btn_Top
        Tabela_WyrownanV(2) = btn_CenterV
        Tabela_WyrownanV(3) = btn_Bottom
        Tabela_WyrownanV_nazwy(1) = btn_Top.Name
        Tabela_WyrownanV_nazwy(2) = btn_CenterV.Name
        Tabela_WyrownanV_nazwy(3) = btn_Bottom.Name

        ' Fifteen colour entries in index order; slots 11, 12, 14 and 15 are preset items, while
        ' the others are edit items.
        ColorItems(1) = EditItem1
        ColorItems(2) = EditItem2
        ColorItems(3) = EditItem3
        ColorItems(4) = EditItem4
        ColorItems(5) = EditItem5
        ColorItems(6) = EditItem6
        ColorItems(7) = EditItem7
        ColorItems(8) = EditItem8
        ColorItems(9) = EditItem9
        ColorItems(10) = EditItem10
        ColorItems(11) = PresetItem11
        ColorItems(12) = PresetItem12
        ColorItems(13) = EditItem13
        ColorItems(14) = PresetItem14
        ColorItems(15) = PresetItem15

        Cursor.Current = Cursors.WaitCursor

        If Not _fontsLoaded Then
            ' GetFiles at the second font scan would throw on a missing folder, so the user folder
            ' is created first.
            If Not System.IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & StringTable.StringTable.LookupString(53134)) Then
                System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & StringTable.StringTable.LookupString(53134))
            End If
            SettingsExport.SettingsExporter.OutputFolderPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & StringTable.StringTable.LookupString(53134)

            ' The map is keyed by font name and valued by file path; SortedDictionary keeps the
            ' keys in alphabetical order, and that is the order the combo box lists them in.
            SettingsExport.SettingsExporter.BookmarkMap = New SortedDictionary(Of String, String)
            SettingsExport.SettingsExporter.BookmarkMap.Clear()

            Dim font As OpenTypeFont = Nothing
            ' Application fonts are scanned before user fonts. Add throws on a duplicate key and
            ' the Catch swallows it, so the first file registering a name wins: if both folders
            ' hold a font with the same name, the user's copy is dropped. Files that fail to load
            ' as OpenTypeFont are skipped the same way.
            For Each fontFile As String In System.IO.Directory.GetFiles(SettingsExport.SettingsExporter.FontsFolderPath, StringTable.StringTable.LookupString(53186))
                Try
                    font = New OpenTypeFont(fontFile)
                    SettingsExport.SettingsExporter.BookmarkMap.Add(font.Name, fontFile)
                Catch ex As Exception
                End Try
            Next

            For Each userFontFile As String In System.IO.Directory.GetFiles(SettingsExport.SettingsExporter.OutputFolderPath, StringTable.StringTable.LookupString(53186))
                Try
                    font = New OpenTypeFont(userFontFile)
                    SettingsExport.SettingsExporter.BookmarkMap.Add(font.Name, userFontFile)
                Catch ex As Exception
                End Try
            Next
        End If

        ' Each bound item is a KeyValuePair of name and path, and DisplayMember chooses which
        ' property is shown. If no font was found the map is empty and setting SelectedIndex to 0
        ' throws.
        cb_NameFont.DisplayMember = StringTable.StringTable.LookupString(41542)
        cb_NameFont.DataSource = New BindingSource(SettingsExport.SettingsExporter.BookmarkMap, Nothing)
        cb_NameFont.SelectedIndex = 0
        cb_NameFont.Refresh()
        _fontsLoaded = True

        SettingsExport.SettingsExporter.ApplyColorScheme(Me)

        OdczytajBiezaceUstawienia_KreatorK(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(56826))

        ' ReDim without Preserve discards any contents. The sizes below give upper bounds of 7,
        ' 366 and 12, so indexes 1 to 7, 1 to 366 (a leap-year day 366 included) and 1 to 12 are
        ' all valid.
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

        ' Runs the first colour item's click handler as if the user had picked it, so its side
        ' effects happen before the labels below are built.
        EditItem1.RaiseClick()

        _textElementIndex = 1
        ' With _textElementIndex = 1 the key is the prefix followed by "1", and the button takes
        ' that sub-item's caption.
        btn_ElementTekstowy.Text = btn_ElementTekstowy.SubItems(StringTable.StringTable.LookupString(56874) & CStr(_textElementIndex)).Text

        ' Slot 17 of the colour arrays belongs to the frame colour. Exactly one of the two
        ' branches runs: a False flag shows the numeric components including alpha, and a True
        ' flag shows the colour name and its shade level.
        If Not ab_Kolorowe_Tlo(17) Then
            btn_KolorRamki.Text = StringTable.StringTable.LookupString(6182) & CStr(FirstColorComponent(17)) & StringTable.StringTable.LookupString(43306) & CStr(GreenValues(17)) & StringTable.StringTable.LookupString(43318) & CStr(BlueValues(17)) & StringTable.StringTable.LookupString(43330) & CStr(AlphaValues(17))
        End If
        If ab_Kolorowe_Tlo(17) Then
            btn_KolorRamki.Text = ColorNames(17) & StringTable.StringTable.LookupString(43368) & My.Resources.ResourceStrings.txtOdcien & StringTable.StringTable.LookupString(41552) & CStr(ShadeLevels(17)) & StringTable.StringTable.LookupString(44466)
        End If

        ' The fill-colour label uses the same two forms as the frame colour, prefixed with the
        ' caption of the sub-item for slot 1.
        _fillColorIndex = 1
        If Not ab_Kolorowe_Tlo(_fillColorIndex) Then
            btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems(StringTable.StringTable.LookupString(56882) & CStr(_fillColorIndex)).Text & StringTable.StringTable.LookupString(56890) & CStr(FirstColorComponent(_fillColorIndex)) & StringTable.StringTable.LookupString(43306) & CStr(GreenValues(_fillColorIndex)) & StringTable.StringTable.LookupString(43318) & CStr(BlueValues(_fillColorIndex)) & StringTable.StringTable.LookupString(43330) & CStr(AlphaValues(_fillColorIndex))
        End If
        If ab_Kolorowe_Tlo(_fillColorIndex) Then
            btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems(StringTable.StringTable.LookupString(56882) & CStr(_fillColorIndex)).Text & StringTable.StringTable.LookupString(46014) & ColorNames(_fillColorIndex) & StringTable.StringTable.LookupString(43368) & My.Resources.ResourceStrings.txtOdcien & StringTable.StringTable.LookupString(41552) & CStr(ShadeLevels(_fillColorIndex)) & StringTable.StringTable.LookupString(44466)
        End If

        ' All four file slots start empty, so on load the "no selection" branch below is the one
        ' that sets the caption; the file-name branch applies once a path is stored.
        _selectedFilePaths(1) = ""
        _selectedFilePaths(2) = ""
        _selectedFilePaths(3) = ""
        _selectedFilePaths(4) = ""

        _selectedFileIndex = 1
        If _selectedFilePaths(_selectedFileIndex) = "" Then
            ButtonX_Otworz.Text = ButtonX_Otworz.SubItems(StringTable.StringTable.LookupString(56900) & CStr(_selectedFileIndex)).Text & StringTable.StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtBrak_wyboru
        End If
        If _selectedFilePaths(_selectedFileIndex) <> "" Then
            ButtonX_Otworz.Text = ButtonX_Otworz.SubItems(StringTable.StringTable.LookupString(56900) & CStr(_selectedFileIndex)).Text & StringTable.StringTable.LookupString(46014) & System.IO.Path.GetFileName(_selectedFilePaths(_selectedFileIndex))
        End If

        ' The year is selected before the first month, and both go through their click handlers
        ' rather than setting state directly.
        YearItem2020.RaiseClick()
        ScaleButton1.PerformClick()

        ButtonX_Wykonaj.Enabled = True

        ' No zoom button starts checked, and the viewer stays hidden until a preview exists.
        btn_Szer.Checked = False
        btn_Fit.Checked = False
        btn_Wys.Checked = False
        btn_100.Checked = False
        btn_200.Checked = False
        btn_300.Checked = False
        btn_400.Checked = False
        btn_500.Checked = False
        btn_Plus30.Checked = False
        btn_Minus30.Checked = False
        btn_PodgladDniRoku.Checked = False

        GP_Powiekszenie.Enabled = True
        Viewer.Visible = False
        _isPreviewReady = False

        ExpandablePanel1.Expanded = False
        ExpandablePanel2.Expanded = False
        ExpandablePanel3.Expanded = False
        ExpandablePanel4.Expanded = False
        ExpandablePanel5.Expanded = False

        ' The bleed settings panel is usable only while the add-bleed switch is on.
        tlp_Spad.Enabled = sb_DodajSpad.Value

        _isPreviewReady = True
        Narysuj_podglad(False, 1)
        ' FitPage is applied after page 1 has been rendered.
        Viewer.ZoomMode = PDFZoomMode.FitPage

        Me.Refresh()
    End Sub

    Private Sub SetZoomFitWidth(sender As Object, e As EventArgs) Handles btn_Szer.Click
        Viewer.ZoomMode = PDFZoomMode.FitWidth
    End Sub

    Private Sub SetZoomFitHeight(sender As Object, e As EventArgs) Handles btn_Wys.Click
        Viewer.ZoomMode = PDFZoomMode.FitHeight
    End Sub

    ''' <summary>
    ''' These handlers set a fixed percentage through Zoom, while the Fit handlers set ZoomMode
    ''' instead.
    ''' </summary>
    Private Sub SetZoom100(sender As Object, e As EventArgs) Handles btn_100.Click
        Viewer.Zoom = 100
    End Sub

    Private Sub SetZoom200(sender As Object, e As EventArgs) Handles btn_200.Click
        Viewer.Zoom = 200
    End Sub

    Private Sub SetZoom300(sender As Object, e As EventArgs) Handles btn_300.Click
        Viewer.Zoom = 300
    End Sub

    Private Sub SetZoom400(sender As Object, e As EventArgs) Handles btn_400.Click
        Viewer.Zoom = 400
    End Sub

    Private Sub SetZoom500(sender As Object, e As EventArgs) Handles btn_500.Click
        Viewer.Zoom = 500
    End Sub

    Private Sub SetZoomFitPage(sender As Object, e As EventArgs) Handles btn_Fit.Click
        Viewer.ZoomMode = PDFZoomMode.FitPage
    End Sub

    Private Sub RefreshPreviewForTop(sender As Object, e As EventArgs) Handles nud_Top.ValueChanged
        ' The spinner is disabled for the length of the synchronous redraw of the current preview
        ' page and is re-enabled afterwards.
        nud_Top.Enabled = False
        Narysuj_podglad(False, _previewPage)
        nud_Top.Enabled = True
    End Sub

    Private Sub SaveSettingsToFile(sender As Object, e As EventArgs) Handles ButtonX_Zapisz.Click
        ' A previously used path pre-fills the dialog's folder and name; otherwise the name is
        ' cleared.
        If _currentFilePath <> "" Then
            SaveFileDialog_GK.InitialDirectory = System.IO.Path.GetDirectoryName(_currentFilePath)
            SaveFileDialog_GK.FileName = System.IO.Path.GetFileName(_currentFilePath)
        Else
            SaveFileDialog_GK.FileName = ""
        End If

        If SaveFileDialog_GK.ShowDialog() = DialogResult.OK Then
            ' The path is remembered as soon as the dialog is accepted, even if the write that
            ' follows fails.
            _currentFilePath = SaveFileDialog_GK.FileName
            Dim writer As New System.IO.StreamWriter(_currentFilePath)
            Try
                Cursor.Current = Cursors.WaitCursor

                ' First line holds the application's major and minor version; the same lookup
                ' string joins the fields on every line written here.
                writer.WriteLine(StringTable.StringTable.LookupString(56908) & CStr(My.Application.Info.Version.Major) & StringTable.StringTable.LookupString(40474) & CStr(My.Application.Info.Version.Minor))

                Dim hAlign As String = ""
                Dim vAlign As String = ""

                ' The shared ImpositionState.OutputPageCount field is the loop counter, so after
                ' this save it holds 16. There are 17 colour lines with fields in the order flag,
                ' first component, alpha, green, blue, name and shade. Any separator inside the
                ' colour name is replaced, so the line still splits into seven fields.
                For ImpositionState.OutputPageCount = 1 To 17
                    writer.WriteLine(CStr(ab_Kolorowe_Tlo(ImpositionState.OutputPageCount)) & StringTable.StringTable.LookupString(40474) & CStr(FirstColorComponent(ImpositionState.OutputPageCount)) & StringTable.StringTable.LookupString(40474) & CStr(AlphaValues(ImpositionState.OutputPageCount)) & StringTable.StringTable.LookupString(40474) & CStr(GreenValues(ImpositionState.OutputPageCount)) & StringTable.StringTable.LookupString(40474) & CStr(BlueValues(ImpositionState.OutputPageCount)) & StringTable.StringTable.LookupString(40474) & ColorNames(ImpositionState.OutputPageCount).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)) & StringTable.StringTable.LookupString(40474) & CStr(ShadeLevels(ImpositionState.OutputPageCount)))
                Next

                For ImpositionState.OutputPageCount = 1 To 15
                    ' Only the file name of each of the 15 fonts is written, not its folder.
                    writer.WriteLine(System.IO.Path.GetFileName(_fontNames(ImpositionState.OutputPageCount)))
                Next

                For ImpositionState.OutputPageCount = 1 To 15
                    ' hAlign and vAlign are declared outside the loop, so a value matching none of
                    ' the three cases reuses the previous line's token, or an empty string on the
                    ' first line. Vertical alignment is also held as TextAlign Left/Center/Right,
                    ' each mapped to its own token.
                    If HorizontalAlignments(ImpositionState.OutputPageCount) = TextAlign.Left Then hAlign = StringTable.StringTable.LookupString(6296)
                    If HorizontalAlignments(ImpositionState.OutputPageCount) = TextAlign.Center Then hAlign = StringTable.StringTable.LookupString(6182)
                    If HorizontalAlignments(ImpositionState.OutputPageCount) = TextAlign.Right Then hAlign = StringTable.StringTable.LookupString(56918)

                    If VerticalAlignments(ImpositionState.OutputPageCount) = TextAlign.Left Then vAlign = StringTable.StringTable.LookupString(56924)
                    If VerticalAlignments(ImpositionState.OutputPageCount) = TextAlign.Center Then vAlign = StringTable.StringTable.LookupString(6182)
                    If VerticalAlignments(ImpositionState.OutputPageCount) = TextAlign.Right Then vAlign = StringTable.StringTable.LookupString(56930)

                    ' InvariantCulture fixes the decimal point regardless of regional settings;
                    ' for example 12.5 is written as "12.5" on any machine.
                    writer.WriteLine(_fontSizes(ImpositionState.OutputPageCount).ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & _lineSpacings(ImpositionState.OutputPageCount).ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & CellVerticalOffsets(ImpositionState.OutputPageCount).ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & hAlign & StringTable.StringTable.LookupString(40474) & vAlign)
                Next

                ' One line of sheet width and height, the two margin-like values nud_Boczek and
                ' nud_Glowka, then the top, left, bottom and right values.
                writer.WriteLine(nud_SzerArkusz.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & nud_WysArkusz.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & nud_Boczek.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & nud_Glowka.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & nud_Top.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & nud_Left.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & nud_Bottom.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & nud_Right.Value.ToString(System.Globalization.CultureInfo.InvariantCulture))
                writer.WriteLine(CStr(sb_RysujTabele.Value) & StringTable.StringTable.LookupString(40474) & nud_GruboscKreski.Value.ToString(System.Globalization.CultureInfo.InvariantCulture))
                ' nud_Spad is written with InvariantCulture, like the values above.
                writer.WriteLine(CStr(sb_GlowkaPodKolumnami.Value) & StringTable.StringTable.LookupString(40474) & CStr(sb_DniTygodniaKolorKolumn.Value) & StringTable.StringTable.LookupString(40474) & CStr(sb_ImieninyKolorDnia.Value) & StringTable.StringTable.LookupString(40474) & nud_Spad.Value.ToString(System.Globalization.CultureInfo.InvariantCulture))

                ' The window title shows the saved file's name only when every line was written
                ' without an exception.
                Me.Text = My.Resources.ResourceStrings.txtKreator_kalendarzy & StringTable.StringTable.LookupString(56936) & System.IO.Path.GetFileName(_currentFilePath)
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' On failure the message includes the chosen path, and any lines already written
                ' remain in the file.
                SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(40474) & SaveFileDialog_GK.FileName, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
            ' Reached both after a successful write and after a caught exception, so the writer is
            ' closed in both cases.
            writer.Close()
        End If

        Me.Refresh()
    End Sub

End Class
End Namespace
