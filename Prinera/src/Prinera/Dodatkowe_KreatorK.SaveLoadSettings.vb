' Saves and restores this form's settings as a plain text file with one record per line.
' SaveSettings writes a header line followed by 50 records in a fixed order: 17 colour records, 15
' font file names, 15 text-layout records, then the sheet size and margins, the table options, and
' three switches with the bleed value. LoadSettings reads the same layout back purely by position,
' so both methods must change together whenever a record is added or moved. Loading fills the
' shared colour, font and layout arrays and the form controls, relabels the colour buttons, and
' then redraws the preview.
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Text
Imports System.Globalization

Namespace Prinera
Partial Public Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    Private ReadOnly NamedColorFlags As Boolean()

    '------------ ZAPISYWANIE, WCZYTYWANIE

    Private Sub SaveSettings(ByVal d As System.Object, ByVal e As System.EventArgs) Handles btn_SaveDefault.Click
        ' Saving always targets one fixed file under SettingsExporter.BasePath and overwrites it.
        ' No dialog is shown, unlike loading, which lets the user pick the file.
        Dim fff As String = SettingsExport.SettingsExporter.BasePath + StringTable.StringTable.LookupString(56826)
        Dim StrmWr As New StreamWriter(fff)

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Header line. LoadSettings uses only the first whitespace-separated token of this
            ' line, as the count of lines that follow.
            StrmWr.WriteLine(StringTable.StringTable.LookupString(56908) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)

            Dim tt0 As String = ""
            Dim tt2 As String = ""

            ' The loop counter is App.Geometry.ImpositionState.OutputPageCount itself, so each
            ' loop here leaves that member one past its bound: 18 after this loop and 16 after the
            ' later ones. Each colour record has seven fields in the order the loader reads them:
            ' flag, first component, alpha, green, blue, name and shade.
            For App.Geometry.ImpositionState.OutputPageCount = 1 To 17
                ' Any separator inside a colour name is replaced by another token so that the name
                ' stays one field. LoadSettings reverses the replacement.
                StrmWr.WriteLine(ab_Kolorowe_Tlo(App.Geometry.ImpositionState.OutputPageCount) & StringTable.StringTable.LookupString(40474) & FirstColorComponent(App.Geometry.ImpositionState.OutputPageCount) & StringTable.StringTable.LookupString(40474) & AlphaValues(App.Geometry.ImpositionState.OutputPageCount) & StringTable.StringTable.LookupString(40474) & GreenValues(App.Geometry.ImpositionState.OutputPageCount) & StringTable.StringTable.LookupString(40474) & BlueValues(App.Geometry.ImpositionState.OutputPageCount) & StringTable.StringTable.LookupString(40474) & ColorNames(App.Geometry.ImpositionState.OutputPageCount).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)) & StringTable.StringTable.LookupString(40474) & ShadeLevels(App.Geometry.ImpositionState.OutputPageCount))
            Next

            For App.Geometry.ImpositionState.OutputPageCount = 1 To 15
                ' Only the file name is stored. The loader rebuilds the full path under
                ' SettingsExporter.FontsFolderPath, so a font is always looked for in that folder
                ' on load.
                StrmWr.WriteLine(System.IO.Path.GetFileName(_fontNames(App.Geometry.ImpositionState.OutputPageCount)))
            Next


            For App.Geometry.ImpositionState.OutputPageCount = 1 To 15
                ' Alignments are stored as text tokens. The vertical alignment reuses TextAlign
                ' values, and its Left and Right get tokens of their own while Center shares one
                ' token with the horizontal case. If no case matches, tt0 or tt2 keeps the value
                ' from the previous slot.
                If HorizontalAlignments(App.Geometry.ImpositionState.OutputPageCount) = TextAlign.Left Then tt0 = StringTable.StringTable.LookupString(6296)
                If HorizontalAlignments(App.Geometry.ImpositionState.OutputPageCount) = TextAlign.Center Then tt0 = StringTable.StringTable.LookupString(6182)
                If HorizontalAlignments(App.Geometry.ImpositionState.OutputPageCount) = TextAlign.Right Then tt0 = StringTable.StringTable.LookupString(56918)


                If VerticalAlignments(App.Geometry.ImpositionState.OutputPageCount) = TextAlign.Left Then tt2 = StringTable.StringTable.LookupString(56924)
                If VerticalAlignments(App.Geometry.ImpositionState.OutputPageCount) = TextAlign.Center Then tt2 = StringTable.StringTable.LookupString(6182)
                If VerticalAlignments(App.Geometry.ImpositionState.OutputPageCount) = TextAlign.Right Then tt2 = StringTable.StringTable.LookupString(56930)

                ' Numbers use the invariant culture so that a file written under one regional
                ' setting parses under another.
                StrmWr.WriteLine(_fontSizes(App.Geometry.ImpositionState.OutputPageCount).ToString(CultureInfo.InvariantCulture) + StringTable.StringTable.LookupString(40474) + _lineSpacings(App.Geometry.ImpositionState.OutputPageCount).ToString(CultureInfo.InvariantCulture) + StringTable.StringTable.LookupString(40474) + CellVerticalOffsets(App.Geometry.ImpositionState.OutputPageCount).ToString(CultureInfo.InvariantCulture) + StringTable.StringTable.LookupString(40474) + tt0 + StringTable.StringTable.LookupString(40474) + tt2)
            Next


            ' Eight sheet values, in the order the loader reads them: width, height, nud_Boczek,
            ' nud_Glowka, then the top, left, bottom and right margins.
            StrmWr.WriteLine(nud_SzerArkusz.Value.ToString(CultureInfo.InvariantCulture) + StringTable.StringTable.LookupString(40474) + nud_WysArkusz.Value.ToString(CultureInfo.InvariantCulture) + StringTable.StringTable.LookupString(40474) + nud_Boczek.Value.ToString(CultureInfo.InvariantCulture) + StringTable.StringTable.LookupString(40474) + nud_Glowka.Value.ToString(CultureInfo.InvariantCulture) + StringTable.StringTable.LookupString(40474) + nud_Top.Value.ToString(CultureInfo.InvariantCulture) + StringTable.StringTable.LookupString(40474) + nud_Left.Value.ToString(CultureInfo.InvariantCulture) + StringTable.StringTable.LookupString(40474) + nud_Bottom.Value.ToString(CultureInfo.InvariantCulture) + StringTable.StringTable.LookupString(40474) + nud_Right.Value.ToString(CultureInfo.InvariantCulture))
            StrmWr.WriteLine(sb_RysujTabele.Value & StringTable.StringTable.LookupString(40474) & nud_GruboscKreski.Value.ToString(CultureInfo.InvariantCulture))

            ' nud_Spad is written and read with the invariant culture, like the numbers above.
            StrmWr.WriteLine(sb_GlowkaPodKolumnami.Value & StringTable.StringTable.LookupString(40474) & sb_DniTygodniaKolorKolumn.Value & StringTable.StringTable.LookupString(40474) & sb_ImieninyKolorDnia.Value & StringTable.StringTable.LookupString(40474) & nud_Spad.Value.ToString(CultureInfo.InvariantCulture))


            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Any failure while writing shows one generic message, and the exception text is not
            ' shown.
            SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku + StringTable.StringTable.LookupString(57000), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try

            ' Closing flushes the buffered lines. It sits after the Try, so it runs both on
            ' success and after a caught failure.
            StrmWr.Close()
    End Sub

    Private Sub LoadSettings(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Wczytaj.Click

        ' Cancelling the dialog skips all loading and only refreshes the form. _currentFilePath
        ' then keeps its previous value.
        If OpenFileDialog_GK.ShowDialog = System.Windows.Forms.DialogResult.OK Then Me._currentFilePath = Me.OpenFileDialog_GK.FileName Else GoTo wwww

        ' _isPreviewReady stays False while the arrays and controls change. It is set back to True
        ' after the Try, even when loading failed.
        Me._isPreviewReady = False
        Dim StrmWr As New StreamReader(Me._currentFilePath)

        Try
            Dim i As Integer = 1
            ' The first token of the header gives the line count. For a file from SaveSettings it
            ' must be at least 50, because records 1 to 50 are read by index below. A smaller
            ' count makes a later index fail, and the Catch reports it.
            Dim ile As Integer = StrmWr.ReadLine.Split()(0)
            ' The array is sized ile, so valid indices run from 0 to ile. Index 0 stays unused,
            ' and tabTxt(i) holds file line i after the header; for example, ile = 50 fills
            ' tabTxt(1) to tabTxt(50).
            Dim tabTxt(ile) As String
            For i = 1 To ile
                tabTxt(i) = StrmWr.ReadLine
            Next
            ' Records 1 to 17 are the colours. CInt and CByte throw on non-numeric fields, which
            ' ends the load at that record with the earlier records already applied.
            For i = 1 To 17
                Dim t() As String = tabTxt(i).Split()
                ab_Kolorowe_Tlo(i) = t(0)
                FirstColorComponent(i) = CInt(t(1))
                AlphaValues(i) = CInt(t(2))
                GreenValues(i) = CInt(t(3))
                BlueValues(i) = CInt(t(4))
                ColorNames(i) = t(5).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
                ' One specific stored colour name is mapped to a different name after loading.
                If ColorNames(i) = StringTable.StringTable.LookupString(53070) Then ColorNames(i) = StringTable.StringTable.LookupString(41502)
                ShadeLevels(i) = CByte(t(6))
            Next

            Dim sadas As Boolean = True

            ' Records 18 to 32 fill font slots 1 to 15 through i - 17. A missing file falls back
            ' to one fixed font in the fonts folder, and _fontNames for that slot keeps its
            ' previous value.
            For i = 18 To 32
                Dim ggg As String = tabTxt(i)
                ggg = System.IO.Path.Combine(SettingsExport.SettingsExporter.FontsFolderPath, ggg)

                If System.IO.File.Exists(ggg) Then
                    _fontNames(i - 17) = ggg
                    _openTypeFonts(i - 17) = New OpenTypeFont(ggg)
                    _openTypeFonts(i - 17).Embed = True
                Else
                    _openTypeFonts(i - 17) = New OpenTypeFont(System.IO.Path.Combine(SettingsExport.SettingsExporter.FontsFolderPath, StringTable.StringTable.LookupString(53112)))
                    _openTypeFonts(i - 17).Embed = True
                    sadas = False
                End If

            Next

            ' One message covers every missing font, however many slots fell back.
            If False = sadas Then SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKK_blad_fonty, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

            ' Records 33 to 47 fill text slots 1 to 15 through i - 32; for example, record 33 goes
            ' to slot 1.
            For i = 33 To 47

                Dim t() As String = tabTxt(i).Split()
                ' Each number has one token replaced by another before it is parsed with the
                ' invariant culture.
                _fontSizes(i - 32) = Decimal.Parse(t(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                _lineSpacings(i - 32) = Decimal.Parse(t(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                CellVerticalOffsets(i - 32) = Decimal.Parse(t(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)

                ' A token that matches none of the three cases leaves that alignment unchanged.
                If t(3) = StringTable.StringTable.LookupString(6296) Then HorizontalAlignments(i - 32) = TextAlign.Left
                If t(3) = StringTable.StringTable.LookupString(6182) Then HorizontalAlignments(i - 32) = TextAlign.Center
                If t(3) = StringTable.StringTable.LookupString(56918) Then HorizontalAlignments(i - 32) = TextAlign.Right

                If t(4) = StringTable.StringTable.LookupString(56924) Then VerticalAlignments(i - 32) = TextAlign.Left
                If t(4) = StringTable.StringTable.LookupString(6182) Then VerticalAlignments(i - 32) = TextAlign.Center
                If t(4) = StringTable.StringTable.LookupString(56930) Then VerticalAlignments(i - 32) = TextAlign.Right
            Next

            ' Record 48 holds the sheet size and margins. The first four fields are required. Each
            ' margin has its own Try with a default (top 13, left 10, bottom 7, right 10), so a
            ' record with only four fields still loads. A value outside a control's range also
            ' throws and falls back to the default.
            Dim tt() As String = tabTxt(48).Split()

            nud_SzerArkusz.Value = Decimal.Parse(tt(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            nud_WysArkusz.Value = Decimal.Parse(tt(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            nud_Boczek.Value = Decimal.Parse(tt(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            nud_Glowka.Value = Decimal.Parse(tt(3).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Try
                nud_Top.Value = Decimal.Parse(tt(4).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Catch ex As Exception
                nud_Top.Value = 13
            End Try
            Try
                nud_Left.Value = Decimal.Parse(tt(5).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Catch ex As Exception
                nud_Left.Value = 10
            End Try
            Try
                nud_Bottom.Value = Decimal.Parse(tt(6).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Catch ex As Exception
                nud_Bottom.Value = 7
            End Try
            Try
                nud_Right.Value = Decimal.Parse(tt(7).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Catch ex As Exception
                nud_Right.Value = 10
            End Try


            ' Record 49 holds the table switch and the line thickness. CBool needs text it can
            ' convert, such as True or False.
            tt = tabTxt(49).Split()
            sb_RysujTabele.Value = CBool(tt(0))
            nud_GruboscKreski.Value = Decimal.Parse(tt(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)


            ' Record 50 holds three switches and the bleed value, in the same order SaveSettings
            ' writes them.
            tt = tabTxt(50).Split()
            sb_GlowkaPodKolumnami.Value = CBool(tt(0))
            sb_DniTygodniaKolorKolumn.Value = CBool(tt(1))
            sb_ImieninyKolorDnia.Value = CBool(tt(2))
            nud_Spad.Value = Decimal.Parse(tt(3).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)


            ' The reader is closed here on success and in the Catch on failure.
            StrmWr.Close()
            Me.Text = My.Resources.ResourceStrings.txtKreator_kalendarzy + StringTable.StringTable.LookupString(56936) + System.IO.Path.GetFileName(Me._currentFilePath)

            ' Raises EditItem1's click as if the user had pressed it, once all values are in
            ' place.
            Me.EditItem1.RaiseClick()



            ' Colour entry 17 is shown on btn_KolorRamki. Its components are shown when the flag
            ' is False, and its name and shade when the flag is True.
            If (ab_Kolorowe_Tlo(17) = False) Then
                btn_KolorRamki.Text = StringTable.StringTable.LookupString(6182) & FirstColorComponent(17) & StringTable.StringTable.LookupString(43306) & GreenValues(17) & StringTable.StringTable.LookupString(43318) & BlueValues(17) & StringTable.StringTable.LookupString(43330) & AlphaValues(17)
            End If

            If (ab_Kolorowe_Tlo(17) = True) Then
                btn_KolorRamki.Text = ColorNames(17) & StringTable.StringTable.LookupString(43368) + My.Resources.ResourceStrings.txtOdcien & StringTable.StringTable.LookupString(41552) & ShadeLevels(17) & StringTable.StringTable.LookupString(44466)
            End If


            ' _fillColorIndex is reset to 1, so btn_KolorWypelnienia shows colour entry 1. The
            ' label is prefixed with the text of the sub item whose key ends in that index.
            _fillColorIndex = 1
            If (ab_Kolorowe_Tlo(_fillColorIndex) = False) Then
                btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems(StringTable.StringTable.LookupString(56882) & _fillColorIndex).Text + StringTable.StringTable.LookupString(56890) & FirstColorComponent(_fillColorIndex) & StringTable.StringTable.LookupString(43306) & GreenValues(_fillColorIndex) & StringTable.StringTable.LookupString(43318) & BlueValues(_fillColorIndex) & StringTable.StringTable.LookupString(43330) & AlphaValues(_fillColorIndex)
            End If

            If (ab_Kolorowe_Tlo(_fillColorIndex) = True) Then
                btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems(StringTable.StringTable.LookupString(56882) & _fillColorIndex).Text + StringTable.StringTable.LookupString(46014) & ColorNames(_fillColorIndex) + StringTable.StringTable.LookupString(43368) + My.Resources.ResourceStrings.txtOdcien + StringTable.StringTable.LookupString(41552) & ShadeLevels(_fillColorIndex) & StringTable.StringTable.LookupString(44466)
            End If

        Catch ex As Exception

            StrmWr.Close()
            ' The exception text is shown. Values applied before the failure are kept, since
            ' nothing is rolled back.
            SettingsExport.SettingsExporter.ShowMessageDialog(ex.Message, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

        End Try
        Me._isPreviewReady = True
        ' Redraws the page held in _previewPage. This runs after both a successful load and a
        ' caught failure.
        Me.Narysuj_podglad(False, Me._previewPage)
' The cancel path joins here, so only the form refresh runs.
wwww:
        Me.Refresh()
    End Sub
End Class
End Namespace
