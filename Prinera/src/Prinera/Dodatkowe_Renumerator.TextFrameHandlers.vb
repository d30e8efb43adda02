' Saves the settings of two mask rectangles and two text frames to a comma-separated text file,
' and keeps their values up to date as the user edits the form. Each value sits in an array with
' slots 1 and 2. `_rtIndex` picks the slot that the text-frame controls edit. Almost every handler
' writes the new value into its array and then calls `Narysuj_podglad` to redraw the preview from
' those arrays. Colours go out to `Form_Kolor` and come back through the shared `ImpositionState`
' fields.
Imports ceTe.DynamicPDF.Text

Namespace Prinera
Partial Public Class Dodatkowe_Renumerator
    Inherits DevComponents.DotNetBar.Office2007Form





    ''' <summary>
    ''' Writes one value group per line in a fixed order: a header, the version as "major,minor",
    ''' then mask 1 and 2, then text frame 1 and 2, then fonts, alignments and phrases. Line order
    ''' and field counts make up the file layout, so moving or adding a field changes the format.
    ''' </summary>
    Private Sub SaveSettings2(sender As Object, e As EventArgs) Handles Button_Zapisz.Click
        Dim filePath As String

        ' The file name is looked up from the string table and appended straight onto the
        ' exporter's base path.
        filePath = SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(53200)

        Dim sw As System.IO.StreamWriter = Nothing

        Try
            sw = New System.IO.StreamWriter(filePath)
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

            sw.WriteLine(StringTable.StringTable.LookupString(53046))
            sw.WriteLine(StringTable.StringTable.LookupString(53328) & My.Application.Info.Version.Major & "," & My.Application.Info.Version.Minor)

            sw.WriteLine(SB_PMna_parzystej_symetrycznie.Value)

            ' Numbers use the invariant culture so the decimal separator is always a period and
            ' never the comma that splits the fields. Only mask 1's line adds the two slider
            ' maximums, so it has seven fields and mask 2's line has five.
            sw.WriteLine(RectangleEnabled(1) & "," & _pmX(1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _pmWidth(1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _pmY(1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _pmHeight(1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Me.Slider_Nud_PMX.Maximum & "," & Me.Slider_Nud_PMY.Maximum)

            ' Commas in the colour name become periods so the name stays one field.
            sw.WriteLine(_pmIsNamedColor(1) & "," & _pmCyan(1) & "," & _pmBlack(1) & "," & _pmMagenta(1) & "," & _pmYellow(1) & "," & _pmColorNames(1).Replace(",", ".") & "," & SpotTints(1))
            sw.WriteLine(RectangleEnabled(2) & "," & _pmX(2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _pmWidth(2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _pmY(2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _pmHeight(2).ToString(System.Globalization.CultureInfo.InvariantCulture))

            sw.WriteLine(_pmIsNamedColor(2) & "," & _pmCyan(2) & "," & _pmBlack(2) & "," & _pmMagenta(2) & "," & _pmYellow(2) & "," & _pmColorNames(2).Replace(",", ".") & "," & SpotTints(2))


            sw.WriteLine(SB_RTna_parzystej_symetrycznie.Value)

            sw.WriteLine(AltSectionEnabled(1) & "," & _rtX(1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _rtWidth(1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _rtY(1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _rtHeight(1).ToString(System.Globalization.CultureInfo.InvariantCulture))

            sw.WriteLine(_rtIsNamedColor(1) & "," & _rtCyan(1) & "," & _rtBlack(1) & "," & _rtMagenta(1) & "," & _rtYellow(1) & "," & _rtColorNames(1).Replace(",", ".") & "," & AltSpotTints(1))

            sw.WriteLine(AltSectionEnabled(2) & "," & _rtX(2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _rtWidth(2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _rtY(2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _rtHeight(2).ToString(System.Globalization.CultureInfo.InvariantCulture))

            sw.WriteLine(_rtIsNamedColor(2) & "," & _rtCyan(2) & "," & _rtBlack(2) & "," & _rtMagenta(2) & "," & _rtYellow(2) & "," & _rtColorNames(2).Replace(",", ".") & "," & AltSpotTints(2))

            ' Only the font file names are stored, not the full paths.
            sw.WriteLine(System.IO.Path.GetFileName(FontFilePaths(1)) & "," & System.IO.Path.GetFileName(FontFilePaths(2)))

            sw.WriteLine(_textAlignments(1) & "," & _textAlignments(2))

            ' Phrases are written raw, one per line, after the comma-separated lines.
            sw.WriteLine(_phrasesBefore(1))
            sw.WriteLine(_phrasesBefore(2))

            sw.WriteLine(_phrasesAfter(1))
            sw.WriteLine(_phrasesAfter(2))

            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        Catch ex As Exception
            SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(53338), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try
        ' Closing after the Try block releases the file whether or not a write failed.
        If sw IsNot Nothing Then sw.Close()

    End Sub

    ''' <summary>
    ''' Stores the text under the current text-frame slot, so switching `_rtIndex` keeps each
    ''' frame's phrase separate.
    ''' </summary>
    Private Sub OnPhraseBeforeChanged(sender As Object, e As EventArgs) Handles Tb_FrazaPrzed.TextChanged

        _phrasesBefore(_rtIndex) = Tb_FrazaPrzed.Text

        Narysuj_podglad()
    End Sub

    Private Sub OnPhraseAfterChanged(sender As Object, e As EventArgs) Handles Tb_FrazaPo.TextChanged
        _phrasesAfter(_rtIndex) = Tb_FrazaPo.Text
        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' The combo box's index itself is the stored alignment value.
    ''' </summary>
    Private Sub OnAlignmentChanged(sender As Object, e As EventArgs) Handles CBox_Wyrownanie.SelectedIndexChanged

        _textAlignments(_rtIndex) = CBox_Wyrownanie.SelectedIndex

        Narysuj_podglad()

    End Sub

    ''' <summary>
    ''' Gives the current text frame the X, Y and width of the mask with the same index, while the
    ''' frame's own height stays as it was.
    ''' </summary>
    Private Sub CopyMaskToTextFrame(sender As Object, e As EventArgs) Handles ButtonX_KopiujDoRamkiTekstowej.Click

        _rtX(_rtIndex) = _pmX(_rtIndex)
        _rtY(_rtIndex) = _pmY(_rtIndex)
        _rtWidth(_rtIndex) = _pmWidth(_rtIndex)
        Narysuj_podglad()
    End Sub

    Private Sub OnColorButtonClick2(sender As Object, e As EventArgs) Handles ButtonX_KolorRT.Click

        ' The colour dialog reads and writes these shared fields. Cyan goes through CyanPercent,
        ' magenta through MagentaPercent, yellow through YellowPercent, black through BlackPercent and the spot
        ' flag through IsSpotColor. The read-back below must use the same mapping.
        App.Geometry.ImpositionState.CyanPercent = _rtCyan(_rtIndex)
        App.Geometry.ImpositionState.MagentaPercent = _rtMagenta(_rtIndex)
        App.Geometry.ImpositionState.YellowPercent = _rtYellow(_rtIndex)
        App.Geometry.ImpositionState.BlackPercent = _rtBlack(_rtIndex)
        App.Geometry.ImpositionState.IsSpotColor = _rtIsNamedColor(_rtIndex)
        App.Geometry.ImpositionState.SpotColorName = _rtColorNames(_rtIndex)
        App.Geometry.ImpositionState.SpotTint = AltSpotTints(_rtIndex)

        Form_Kolor.ShowDialog()

        ' Values are copied back only on OK, so Cancel leaves the frame's colour as it was.
        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then

            _rtCyan(_rtIndex) = App.Geometry.ImpositionState.CyanPercent
            _rtMagenta(_rtIndex) = App.Geometry.ImpositionState.MagentaPercent
            _rtYellow(_rtIndex) = App.Geometry.ImpositionState.YellowPercent
            _rtBlack(_rtIndex) = App.Geometry.ImpositionState.BlackPercent
            _rtIsNamedColor(_rtIndex) = App.Geometry.ImpositionState.IsSpotColor
            _rtColorNames(_rtIndex) = App.Geometry.ImpositionState.SpotColorName
            AltSpotTints(_rtIndex) = App.Geometry.ImpositionState.SpotTint

            ' The caption shows either the four CMYK percentages or the spot name with its tint.
            If _rtIsNamedColor(_rtIndex) = False Then
                ButtonX_KolorRT.Text = My.Resources.ResourceStrings.txtKolor & " C:" & _rtCyan(_rtIndex) & " M:" & _rtMagenta(_rtIndex) & " Y:" & _rtYellow(_rtIndex) & " K:" & _rtBlack(_rtIndex)
            End If

            If _rtIsNamedColor(_rtIndex) = True Then
                ButtonX_KolorRT.Text = My.Resources.ResourceStrings.txtKolor & " " & _rtColorNames(_rtIndex) & StringTable.StringTable.LookupString(43368) & My.Resources.ResourceStrings.txtOdcien & " " & AltSpotTints(_rtIndex) & "%"
            End If


            If _rtIsNamedColor(_rtIndex) = False Then
                ' Percentages become 0–1 fractions. `/` in VB always yields a Double, so for
                ' example cyan 50 becomes 0.5.
                AltColors(_rtIndex) = New ceTe.DynamicPDF.CmykColor(_rtCyan(_rtIndex) / 100, _rtMagenta(_rtIndex) / 100, _rtYellow(_rtIndex) / 100, _rtBlack(_rtIndex) / 100)
            End If

            If _rtIsNamedColor(_rtIndex) = True Then

                ' For a spot colour, the CMYK values serve as the ink's alternate colour and the
                ' tint is scaled the same way, for example 30 becomes 0.3.
                Dim cmy As New ceTe.DynamicPDF.CmykColor((_rtCyan(_rtIndex) / 100), (_rtMagenta(_rtIndex) / 100), (_rtYellow(_rtIndex) / 100), (_rtBlack(_rtIndex) / 100))

                Dim spotColorInk1 As New ceTe.DynamicPDF.SpotColorInk(_rtColorNames(_rtIndex), cmy)
                AltColors(_rtIndex) = New ceTe.DynamicPDF.SpotColor((AltSpotTints(_rtIndex) / 100), spotColorInk1)


                ' The name "WHITE" swaps in `CutMarkInk` in place of the ink built above.
                If _rtColorNames(_rtIndex) = "WHITE" Then AltColors(_rtIndex) = New ceTe.DynamicPDF.SpotColor((AltSpotTints(_rtIndex) / 100), App.Geometry.ImpositionState.CutMarkInk)

                If _rtColorNames(_rtIndex) <> "WHITE" Then
                    ' Removing the entry before adding it means the same colour name can be saved
                    ' again with new values. The stored text joins the four percentages with a
                    ' separator from the string table.
                    SettingsExport.SettingsExporter.FontCache.Remove(_rtColorNames(_rtIndex))
                    SettingsExport.SettingsExporter.FontCache.Add(_rtColorNames(_rtIndex), "" & _rtCyan(_rtIndex) & StringTable.StringTable.LookupString(40490) & _rtMagenta(_rtIndex) & StringTable.StringTable.LookupString(40490) & _rtYellow(_rtIndex) & StringTable.StringTable.LookupString(40490) & _rtBlack(_rtIndex))
                End If


            End If

            Narysuj_podglad()

        End If
    End Sub

    ''' <summary>
    ''' Acts only when `IsBleedEnabled` is set. It always writes slot 1, whatever `_rtIndex` is. The
    ''' chosen name is mapped to a font file path, and the font is set to be embedded in the PDF.
    ''' </summary>
    Private Sub OnFontNameChanged(sender As Object, e As EventArgs) Handles Cb_NameFont.SelectedIndexChanged
        If SettingsExport.SettingsExporter.IsBleedEnabled Then

            FontFilePaths(1) = SettingsExport.SettingsExporter.BookmarkMap(Cb_NameFont.Text)
            _fonts(1) = New ceTe.DynamicPDF.Text.OpenTypeFont(SettingsExport.SettingsExporter.BookmarkMap(Cb_NameFont.Text))
            _fonts(1).Embed = True

            Narysuj_podglad()
        End If
    End Sub

    ''' <summary>
    ''' The flag is stored under `_pmIndex`, and the same value enables or disables the `TLP_RTNP`
    ''' panel.
    ''' </summary>
    Private Sub OnDrawBorderChanged(sender As Object, e As EventArgs) Handles SB_RysujRamke.ValueChanged
        AltSectionEnabled(_pmIndex) = SB_RysujRamke.Value
        TLP_RTNP.Enabled = SB_RysujRamke.Value
        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' The flag is kept per page, indexed by the page number in `nud_Filepage`. Any exception, such
    ''' as a page outside the array, is swallowed and the preview is not redrawn.
    ''' </summary>
    Private Sub OnPmTabScrolled(sender As Object, e As EventArgs) Handles SB_tabPM.ValueChanged
        Try
            PageRectangleEnabled(Convert.ToInt32(nud_Filepage.Value)) = SB_tabPM.Value
            Narysuj_podglad()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same per-page pattern as the mask flag, stored in `LabelEnabledPages`.
    ''' </summary>
    Private Sub OnRtTabScrolled(sender As Object, e As EventArgs) Handles SB_tabRT.ValueChanged
        Try
            LabelEnabledPages(Convert.ToInt32(nud_Filepage.Value)) = SB_tabRT.Value
            Narysuj_podglad()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The reverse copy gives the mask with the current index the frame's X, Y and width, while the
    ''' mask's height stays unchanged.
    ''' </summary>
    Private Sub CopyTextFrameToMask(sender As Object, e As EventArgs) Handles ButtonX_KopiujDoPaskaMaskujacego.Click
        _pmX(_rtIndex) = _rtX(_rtIndex)
        _pmY(_rtIndex) = _rtY(_rtIndex)
        _pmWidth(_rtIndex) = _rtWidth(_rtIndex)
        Narysuj_podglad()
    End Sub


End Class
End Namespace
