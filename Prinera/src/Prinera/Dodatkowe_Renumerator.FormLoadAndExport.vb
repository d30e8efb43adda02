' Sets up the page-renumbering form and writes a renumbered copy of a PDF. On load, a
' font-name-to-file map is built the first time only, while IsBleedEnabled is still false; the
' load then resets the viewer toggles and fills the controls from saved settings. On export, every
' source page is copied onto a new page, and the page's colour rectangle and number label are
' added. Odd pages use set 1, and even pages use set 1 mirrored or set 2. The handlers share state
' through SettingsExport.SettingsExporter, including CurrentPage, UnitScale and BookmarkMap, and
' through the form's indexed setting arrays.
Imports System.Drawing.Printing, System.ComponentModel
Imports O2S.Components.PDFView4NET, O2S.Components.PDFRender4NET
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Text
Imports System.IO


Namespace Prinera
Partial Public Class Dodatkowe_Renumerator
    Inherits DevComponents.DotNetBar.Office2007Form
    ' Suffix of the renumbered output file: "<name>_Renumerowane.pdf" beside the source.
    Private Const MX7 As String = "_Renumerowane"

    Private Sub OnFormLoad(d As Object, e As EventArgs) Handles Me.Load
        ' The form stays fully transparent while its controls are being filled.
        Me.Opacity = 0
        Me.Cursor = Cursors.WaitCursor
        ' IsBleedEnabled acts as a "fonts already scanned" flag here, because the load sets it to
        ' True further down, so later loads reuse the existing map.
        If Not SettingsExport.SettingsExporter.IsBleedEnabled Then
            ' The per-user Prinera folder under local application data is created if it is missing
            ' and becomes the output folder, which is also scanned for fonts below.
            If Not Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Prinera\") Then
                Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Prinera\")
            End If
            SettingsExport.SettingsExporter.OutputFolderPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Prinera\"
            ' Font names map to file paths, and the sorted dictionary keeps the combo box list in
            ' alphabetical order by name.
            SettingsExport.SettingsExporter.BookmarkMap = New SortedDictionary(Of String, String)
            SettingsExport.SettingsExporter.BookmarkMap.Clear()
            Dim font As OpenTypeFont = Nothing
            ' A file that OpenTypeFont cannot read throws and is skipped. Adding a name that is
            ' already present also throws and is skipped, so the first file with a given name
            ' wins, and the fonts folder has priority over the output folder.
            For Each item As String In Directory.GetFiles(SettingsExport.SettingsExporter.FontsFolderPath, "*.ttf")
                Try
                    'Sprawdz czy to jest font 
                    font = New OpenTypeFont(item)
                    'Jesli jest to dodaj
                    SettingsExport.SettingsExporter.BookmarkMap.Add(font.Name, item)
                Catch ex As Exception
                    'Jesli nie jest fontem pomin
                End Try
            Next
            ' The same scan is repeated for the output folder, and its fonts only fill names not
            ' already taken.
            For Each item As String In Directory.GetFiles(SettingsExport.SettingsExporter.OutputFolderPath, "*.ttf")
                Try
                    'Sprawdz czy to jest font 
                    font = New OpenTypeFont(item)
                    'Jesli jest to dodaj
                    SettingsExport.SettingsExporter.BookmarkMap.Add(font.Name, item)
                Catch ex As Exception
                    'Jesli nie jest fontem pomin
                End Try
            Next
        End If
        Cb_NameFont.DisplayMember = "Name"
        Cb_NameFont.DataSource = New BindingSource(SettingsExport.SettingsExporter.BookmarkMap, Nothing)
        ' At least one font must have been found, because selecting index 0 of an empty list
        ' raises an exception.
        Cb_NameFont.SelectedIndex = 0
        Cb_NameFont.Refresh()
        ' Setting the flag here prevents the font scan from running again on later loads.
        SettingsExport.SettingsExporter.IsBleedEnabled = True
        ' All viewer and zoom toggles start off, and the viewer stays hidden until a source file
        ' is loaded.
        IsSourceLoaded = False
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        btn_ViewerSzerokosc.Checked = False
        btn_ViewerFit.Checked = False
        btn_ViewerWysokosc.Checked = False
        btn_Zoom100.Checked = False
        btn_Zoom30.Checked = False
        btn_ZoomM30.Checked = False
        btn_WorkMode.Checked = False
        btn_SIATKA.Checked = False
        btn_Lupka.Checked = False
        Button_PodgladTrue.Checked = False
        tlp_ZoomViewer.Enabled = False
        Viewer.Visible = False
        ' An empty path makes the export handler do nothing until a file has been opened.
        SourceFilePath = ""
        ButtonX_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
        ' Saved renumerator settings are read from a file whose path joins BasePath with a
        ' string-table entry; this fills the indexed arrays that are used below.
        OdczytajBiezaceUstawienia_Renumerator(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(53200))
        ' The two checks are mutually exclusive. A colour without a name is shown as CMYK
        ' percentages, and a named colour is shown by its name and tint.
        If Not _pmIsNamedColor(_pmIndex) Then
            ButtonX_KolorPM.Text = My.Resources.ResourceStrings.txtKolor + "CMYK: " + CStr(_pmCyan(_pmIndex)) + " %, " + CStr(_pmMagenta(_pmIndex)) + " %, " + CStr(_pmYellow(_pmIndex)) + " %, " + CStr(_pmBlack(_pmIndex))
        End If
        If _pmIsNamedColor(_pmIndex) = True Then
            ButtonX_KolorPM.Text = My.Resources.ResourceStrings.txtKolor + "RGB: " + _pmColorNames(_pmIndex) + ", " + My.Resources.ResourceStrings.txtOdcien + "RGB: " + CStr(SpotTints(_pmIndex)) + " %"
        End If
        If Not _rtIsNamedColor(_rtIndex) Then
            ButtonX_KolorRT.Text = My.Resources.ResourceStrings.txtKolor + "CMYK: " + CStr(_rtCyan(_rtIndex)) + " %, " + CStr(_rtMagenta(_rtIndex)) + " %, " + CStr(_rtYellow(_rtIndex)) + " %, " + CStr(_rtBlack(_rtIndex))
        End If
        If _rtIsNamedColor(_rtIndex) = True Then
            ButtonX_KolorRT.Text = My.Resources.ResourceStrings.txtKolor + "RGB: " + _rtColorNames(_rtIndex) + ", " + My.Resources.ResourceStrings.txtOdcien + "RGB: " + CStr(AltSpotTints(_rtIndex)) + " %"
        End If
        ' Sliders work in tenths of the numeric units, so each numeric maximum is the slider
        ' maximum divided by 10. For example, a slider maximum of 2000 gives 200. The label limits
        ' copy the rectangle limits, and the width limits come from the X limits.
        Slider_Nud_RTX.Maximum = Slider_Nud_PMX.Maximum
        Nud_PMX.Maximum = Slider_Nud_PMX.Maximum / 10
        RtXNumeric.Maximum = Nud_PMX.Maximum
        Slider_Nud_RTY.Maximum = Slider_Nud_PMY.Maximum
        Nud_PMY.Maximum = Slider_Nud_PMY.Maximum / 10
        RtYNumeric.Maximum = Nud_PMY.Maximum
        Slider_Nud_PMSzer.Maximum = Slider_Nud_PMX.Maximum
        Slider_Nud_RTSzer.Maximum = Slider_Nud_PMSzer.Maximum
        Nud_PMSzer.Maximum = Slider_Nud_PMSzer.Maximum / 10
        Nud_RTSzer.Maximum = Nud_PMSzer.Maximum
        Slider_Nud_PMWys.Maximum = Slider_Nud_PMY.Maximum
        Nud_PMWys.Maximum = Slider_Nud_PMWys.Maximum / 10
        ' The switches and numeric boxes for both the rectangle and the label are filled from the
        ' entry at _pmIndex.
        SB_RysujPasek.Value = RectangleEnabled(_pmIndex)
        Nud_PMX.Value = _pmX(_pmIndex)
        Nud_PMY.Value = _pmY(_pmIndex)
        Nud_PMSzer.Value = _pmWidth(_pmIndex)
        Nud_PMWys.Value = _pmHeight(_pmIndex)
        SB_RysujRamke.Value = AltSectionEnabled(_pmIndex)
        RtXNumeric.Value = _rtX(_pmIndex)
        RtYNumeric.Value = _rtY(_pmIndex)
        Nud_RTSzer.Value = _rtWidth(_pmIndex)
        RtHeightNumeric.Value = _rtHeight(_pmIndex)
        Cb_NameFont.Text = _fonts(_pmIndex).Name
        CBox_Wyrownanie.SelectedIndex = _textAlignments(_pmIndex)
        Tb_FrazaPrzed.Text = _phrasesBefore(_pmIndex)
        Tb_FrazaPo.Text = _phrasesAfter(_pmIndex)
        EP_PM.Expanded = False
        EP_RT.Expanded = False
        Button_PodgladTrue.Checked = False
        ' The button was just unchecked, so its symbol is always cleared here.
        If Button_PodgladTrue.Checked = False Then Button_PodgladTrue.Symbol = ""
        ButtonX_Otworz.Focus()
        ButtonX_Otworz.Select()
        nud_Filepage.ForeColor = System.Drawing.Color.White
        ' Even page numbers are shown on green and odd ones on dark red, which matches the
        ' odd/even split used by the export.
        If (nud_Filepage.Value Mod 2) = 0 Then
            nud_Filepage.BackColor = System.Drawing.Color.Green
        Else
            nud_Filepage.BackColor = System.Drawing.Color.DarkRed
        End If
        Me.Cursor = Cursors.Default
        Me.Refresh()
    End Sub

    Private Sub OnExportClick(d As Object, e As EventArgs) Handles ButtonX_Wykonaj.Click
        ' Without a source file, only the final refresh runs.
        If SourceFilePath <> "" Then
            Me.Cursor = Cursors.WaitCursor
            SettingsExport.SettingsExporter.OutputFileSuffix = MX7
            ' The output file sits beside the source and gets the suffix. For example,
            ' C:\a\book.pdf becomes C:\a\book_Renumerowane.pdf.
            Dim NazwaPliku_DodatkoweRenumerowanie As String = IO.Path.GetDirectoryName(SourceFilePath) & "\" & IO.Path.GetFileNameWithoutExtension(SourceFilePath) & SettingsExport.SettingsExporter.OutputFileSuffix & ".pdf"
            ' The maximum of nud_Filepage is used as the page count for both the progress bar and
            ' the export loop.
            My.Forms.Form_PasekWykonajPloterownica.ProgressBarPlikow.Maximum = CInt(nud_Filepage.Maximum)
            My.Forms.Form_PasekWykonajPloterownica.LabelX1.Text = ""
            My.Forms.Form_PasekWykonajPloterownica.ProgressBarPlikow.Text = ""
            My.Forms.Form_PasekWykonajPloterownica.ProgressBarPlikow.Value = 0
            My.Forms.Form_PasekWykonajPloterownica.Show()
            Dim documencik_DodatkowejRenumeracji As New ceTe.DynamicPDF.Document
            Me.Cursor = Cursors.WaitCursor
            Dim CounterPrint As Integer = 0
            ' The loop keeps retrying to prepare the output file until that succeeds or the locked
            ' flag becomes True. It has no other way out.
            While App.Geometry.ImpositionState.TryPrepareOutputFile(NazwaPliku_DodatkoweRenumerowanie) = False
                If App.Geometry.ImpositionState.IsOutputFileLocked = True Then Exit While
            End While
            ' If the output file stays locked, the progress window closes and nothing is written.
            If App.Geometry.ImpositionState.IsOutputFileLocked = True Then
                My.Forms.Form_PasekWykonajPloterownica.Close()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Each source page from 1 to the page count produces exactly one output page.
            For CounterPrint = 1 To CInt(nud_Filepage.Maximum)
                My.Forms.Form_PasekWykonajPloterownica.ProgressBarPlikow.Value = CounterPrint
                ' The percentage is rounded by CInt. For example, page 3 of 12 gives 3 / 12 * 100
                ' = 25, shown as "25%".
                My.Forms.Form_PasekWykonajPloterownica.LabelX1.Text = CInt(My.Forms.Form_PasekWykonajPloterownica.ProgressBarPlikow.Value / My.Forms.Form_PasekWykonajPloterownica.ProgressBarPlikow.Maximum * 100) & "%"
                My.Forms.Form_PasekWykonajPloterownica.ProgressBarPlikow.Text = My.Resources.ResourceStrings.txtStrona & " " & CStr(My.Forms.Form_PasekWykonajPloterownica.ProgressBarPlikow.Value) & " / " & CStr(My.Forms.Form_PasekWykonajPloterownica.ProgressBarPlikow.Maximum) & ", " + My.Resources.ResourceStrings.txtESC & ""
                My.Forms.Form_PasekWykonajPloterownica.Refresh()

                ' The page is sized from CurrentPage as it stands before the measurement on the
                ' next line, so the first page uses whatever measurement earlier code left there.
                Dim Strona_DodatkowejRenumeracji As New ceTe.DynamicPDF.Page(SettingsExport.SettingsExporter.CurrentPage.CropBox.Width, SettingsExport.SettingsExporter.CurrentPage.CropBox.Height, 0)

                ' The measurement is taken from the page selected in nud_Filepage, not from
                ' CounterPrint, so every output page gets that page's crop and trim sizes.
                SettingsExport.SettingsExporter.TryMeasureFilePage(SourceFilePath, CInt(nud_Filepage.Value), False)
                ' The source page CounterPrint is placed at the origin with scale 1 and then
                ' stretched to the measured crop box.
                Dim importedPage As New ImportedPageArea(SourceFilePath, CounterPrint, 0, 0, 1)
                importedPage.Width = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width
                importedPage.Height = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height
                importedPage.Angle = 0
                Strona_DodatkowejRenumeracji.Elements.Add(importedPage)
                ' On odd pages the rectangle from set 1 is drawn at its settings position. Values
                ' are multiplied by UnitScale, but the angle is 0 in every case. Drawing requires
                ' both the global switch and the per-page switch for this page.
                If CounterPrint Mod 2 = 1 AndAlso RectangleEnabled(1) = True AndAlso PageRectangleEnabled(CounterPrint) = True Then
                    Strona_DodatkowejRenumeracji.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(_pmX(1) * SettingsExport.SettingsExporter.UnitScale, _pmY(1) * SettingsExport.SettingsExporter.UnitScale, _pmWidth(1) * SettingsExport.SettingsExporter.UnitScale, _pmHeight(1) * SettingsExport.SettingsExporter.UnitScale, 0, Colors(1)))
                End If
                ' On even pages with mirroring, X is reflected as crop width minus X minus width.
                ' For example, with width 595, X 20, rectangle width 50 and scale 1, the result is
                ' 525, so the rectangle sits 20 from the right edge.
                If CounterPrint Mod 2 = 0 And SB_PMna_parzystej_symetrycznie.Value = True AndAlso RectangleEnabled(1) = True AndAlso PageRectangleEnabled(CounterPrint) = True Then
                    Strona_DodatkowejRenumeracji.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(SettingsExport.SettingsExporter.CurrentPage.CropBox.Width - _pmX(1) * SettingsExport.SettingsExporter.UnitScale - _pmWidth(1) * SettingsExport.SettingsExporter.UnitScale, _pmY(1) * SettingsExport.SettingsExporter.UnitScale, _pmWidth(1) * SettingsExport.SettingsExporter.UnitScale, _pmHeight(1) * SettingsExport.SettingsExporter.UnitScale, 0, Colors(1)))
                End If
                ' On even pages without mirroring, set 2 is used at its own unmirrored position.
                If CounterPrint Mod 2 = 0 And SB_PMna_parzystej_symetrycznie.Value = False AndAlso RectangleEnabled(2) = True AndAlso PageRectangleEnabled(CounterPrint) = True Then
                    Strona_DodatkowejRenumeracji.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(_pmX(2) * SettingsExport.SettingsExporter.UnitScale, _pmY(2) * SettingsExport.SettingsExporter.UnitScale, _pmWidth(2) * SettingsExport.SettingsExporter.UnitScale, _pmHeight(2) * SettingsExport.SettingsExporter.UnitScale, 0, Colors(2)))
                End If
                ' The label text is the "before" phrase, the page number and the "after" phrase.
                ' The box height is three times _rtHeight, and _rtHeight itself is the font size;
                ' neither is scaled. The combo index is increased by one before it is cast to
                ' TextAlign.
                If CounterPrint Mod 2 = 1 AndAlso AltSectionEnabled(1) = True AndAlso LabelEnabledPages(CounterPrint) = True Then
                    Dim labelDodatkowaRenumeracja As New ceTe.DynamicPDF.PageElements.Label(_phrasesBefore(1) & CStr(CounterPrint) & _phrasesAfter(1), _rtX(1) * SettingsExport.SettingsExporter.UnitScale, _rtY(1) * SettingsExport.SettingsExporter.UnitScale, _rtWidth(1) * SettingsExport.SettingsExporter.UnitScale, _rtHeight(1) * 3, _fonts(1), _rtHeight(1), CType(_textAlignments(1) + 1, ceTe.DynamicPDF.TextAlign), AltColors(1))
                    Strona_DodatkowejRenumeracji.Elements.Add(labelDodatkowaRenumeracja)
                End If
                If CounterPrint Mod 2 = 0 And SB_RTna_parzystej_symetrycznie.Value = True AndAlso AltSectionEnabled(1) = True AndAlso LabelEnabledPages(CounterPrint) = True Then
                    ' Mirroring swaps alignment indexes 0 and 2 and keeps 1, so the number hugs
                    ' the opposite side of its mirrored box.
                    Dim WyrownywanieLabel As Integer = 0
                    If CInt(_textAlignments(1)) = 0 Then WyrownywanieLabel = 2
                    If _textAlignments(1) = 1 Then WyrownywanieLabel = 1
                    If _textAlignments(1) = 2 Then WyrownywanieLabel = 0
                    Dim labelDodatkowaRenumeracja As New ceTe.DynamicPDF.PageElements.Label(_phrasesBefore(1) & CStr(CounterPrint) & _phrasesAfter(1), SettingsExport.SettingsExporter.CurrentPage.CropBox.Width - _rtX(1) * SettingsExport.SettingsExporter.UnitScale - _rtWidth(1) * SettingsExport.SettingsExporter.UnitScale, _rtY(1) * SettingsExport.SettingsExporter.UnitScale, _rtWidth(1) * SettingsExport.SettingsExporter.UnitScale, _rtHeight(1) * 3, _fonts(1), _rtHeight(1), CType(WyrownywanieLabel + 1, ceTe.DynamicPDF.TextAlign), AltColors(1))
                    Strona_DodatkowejRenumeracji.Elements.Add(labelDodatkowaRenumeracja)
                End If
                ' On even pages without label mirroring, set 2 is used for the text, font,
                ' alignment and colour.
                If CounterPrint Mod 2 = 0 And SB_RTna_parzystej_symetrycznie.Value = False AndAlso AltSectionEnabled(2) = True AndAlso LabelEnabledPages(CounterPrint) = True Then
                    Dim labelDodatkowaRenumeracja As New ceTe.DynamicPDF.PageElements.Label(_phrasesBefore(2) & CStr(CounterPrint) & _phrasesAfter(2), _rtX(2) * SettingsExport.SettingsExporter.UnitScale, _rtY(2) * SettingsExport.SettingsExporter.UnitScale, _rtWidth(2) * SettingsExport.SettingsExporter.UnitScale, _rtHeight(2) * 3, _fonts(2), _rtHeight(2), CType(_textAlignments(2) + 1, ceTe.DynamicPDF.TextAlign), AltColors(2))
                    Strona_DodatkowejRenumeracji.Elements.Add(labelDodatkowaRenumeracja)
                End If

                ' All margins are zeroed, and the trim box is offset by the imposition gaps. For
                ' example, a left gap of 9 with trim width 595 gives left 9 and right 604, and top
                ' and bottom are computed the same way.
                Dim pageDimensions As PageDimensions = Strona_DodatkowejRenumeracji.Dimensions
                Dim extendedPageDimensions As New ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
                extendedPageDimensions.TopMargin = 0
                extendedPageDimensions.BottomMargin = 0
                extendedPageDimensions.LeftMargin = 0
                extendedPageDimensions.RightMargin = 0
                extendedPageDimensions.TrimBox.Width = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width
                extendedPageDimensions.TrimBox.Height = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                extendedPageDimensions.TrimBox.Top = App.Geometry.ImpositionState.PageGapTop
                extendedPageDimensions.TrimBox.Bottom = extendedPageDimensions.TrimBox.Top + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                extendedPageDimensions.TrimBox.Left = App.Geometry.ImpositionState.PageGapLeft
                extendedPageDimensions.TrimBox.Right = extendedPageDimensions.TrimBox.Left + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width
                Strona_DodatkowejRenumeracji.Dimensions = extendedPageDimensions

                importedPage.Angle = 0
                ' When merging is enabled, the shared settings add their secondary area to each
                ' page before the page is added to the document.
                If SettingsExport.SettingsExporter.IsMergeEnabled Then SettingsExport.SettingsExporter.DecorateWithSecondaryArea(Strona_DodatkowejRenumeracji)
                documencik_DodatkowejRenumeracji.Pages.Add(Strona_DodatkowejRenumeracji)
            Next
            ' The document is written once, after all pages are built, and the optimisation switch
            ' is passed through.
            SettingsExport.SettingsExporter.SaveDocument(documencik_DodatkowejRenumeracji, NazwaPliku_DodatkoweRenumerowanie, ChB_Optymalizacja.Value)
            documencik_DodatkowejRenumeracji = Nothing
            ' Opens the containing folder first and then the new PDF itself. Errors from opening
            ' them are ignored, because the PDF has already been written.
            Try
                Process.Start(IO.Path.GetDirectoryName(NazwaPliku_DodatkoweRenumerowanie))
                Process.Start(NazwaPliku_DodatkoweRenumerowanie)
            Catch ex As Exception
            End Try
            ' The cursor is restored and the progress window is closed only on the path where the
            ' export completed.
            Me.Cursor = Cursors.Default
            My.Forms.Form_PasekWykonajPloterownica.Close()
        End If

        ' The form is refreshed whether or not an export ran.
        Me.Refresh()
    End Sub
End Class
End Namespace
