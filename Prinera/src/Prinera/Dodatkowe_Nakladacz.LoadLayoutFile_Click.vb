' Loads a saved overlay layout from a text file into the form, replacing the base PDF settings and
' the eight overlay items' per-item arrays. The file opens with a fixed header line and a version
' line, both checked first. A count line follows, then that many record lines, read by fixed
' position. Stored file paths are then checked on disk, with a fallback to the layout file's own
' folder. The method selects the saved active item, updates the item symbols and panel states, and
' finally calls UpdatePageCount and RebuildPreview, with IsInitialized held False while the fields
' are being filled.
Imports DevComponents.DotNetBar
Imports System.Globalization
Imports System.IO
Namespace Prinera
Partial Public Class Dodatkowe_Nakladacz
    Inherits Office2007Form

    ''' <summary>
    ''' Runs only when the open dialog returns OK; on cancel it goes straight to Me.Refresh. Any
    ''' exception inside the Try, such as too few record lines or a field that does not parse, shows
    ''' the same "not an overlay file" warning as a bad header. After that the method still runs the
    ''' same IsInitialized reset, recalculation and preview rebuild as a successful load.
    ''' </summary>
    Private Sub LoadLayoutFile_Click(ByVal d As Object, ByVal e As System.EventArgs) _
            Handles ButtonX_Wczytaj.Click
        If OpenFileDialog_GK.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' SelectedFilePath is replaced before the header is checked, so it keeps the chosen
            ' path even when the file is then rejected.
            SelectedFilePath = OpenFileDialog_GK.FileName
            Dim sR As New StreamReader(SelectedFilePath)
            Try
                ' Cleared while controls and arrays are being filled. Each exit path shown sets it
                ' back to True: both early exits and the common tail after the Try.
                IsInitialized = False

                Dim i As Integer = 1
                Dim Odczyt As String
                Odczyt = sR.ReadLine()
                ' The first line must match one string-table header exactly. Otherwise the user is
                ' warned with the file name and the method returns before any field or control is
                ' changed.
                If Odczyt <> StringTable.StringTable.LookupString(50132) Then
                    SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik_nie_Nakladacz, My.Resources.ResourceStrings.txtOstrzezenie & StringTable.StringTable.LookupString(40474) & Path.GetFileName(SelectedFilePath), StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                    sR.Close()
                    IsInitialized = True
                    Exit Sub
                End If

                Odczyt = sR.ReadLine()

                ' Each version string has every occurrence of the same string-table text removed
                ' and is then read as one integer. A file whose number is larger than the running
                ' application's is refused with an update prompt, and nothing is loaded.
                If CInt(Odczyt.Replace(StringTable.StringTable.LookupString(40496), "")) > CInt(My.Application.Info.Version.ToString.Replace(StringTable.StringTable.LookupString(40496), "")) Then
                    SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik_z_nowszej_wersji & StringTable.StringTable.LookupString(43368) & Odczyt & StringTable.StringTable.LookupString(50168) & My.Resources.ResourceStrings.txtUaktualnij_program, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                    sR.Close()
                    IsInitialized = True
                    Exit Sub
                End If

                ' The third line gives how many record lines follow. The array is declared with
                ' upper bound ilosc, so it has ilosc+1 slots. Slot 0 stays unused and records are
                ' addressed 1 to ilosc. Records 1 to 31 are read below, so a count under 31 throws
                ' on indexing and ends in the catch warning. Lines past 31 are read and ignored.
                Dim ilosc As Integer = CInt(sR.ReadLine())

                Dim LinieLokalne(ilosc) As String

                For i = 1 To ilosc
                    LinieLokalne(i) = sR.ReadLine()
                Next
                'Umieszczenie odczytanych danych

                SB_RozmiarStronyDefiniowany.Value = CBool(LinieLokalne(1))


                ' Split with no arguments splits on whitespace. The fields are width, height,
                ' bleed and page count, in that order.
                Dim WartoscRozmiaru_NK() As String = LinieLokalne(2).Split
                ' Every decimal field in this method goes through the same string-table
                ' substitution, then Decimal.Parse with the invariant culture, so parsing does not
                ' depend on the machine's regional settings.
                NUD_szerokosc_strony_NK.Value = Decimal.Parse(WartoscRozmiaru_NK(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                NUD_wysokosc_strony_NK.Value = Decimal.Parse(WartoscRozmiaru_NK(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                nud_Spad.Value = Decimal.Parse(WartoscRozmiaru_NK(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                II_IloscStronDefiniowany.Value = Decimal.Parse(WartoscRozmiaru_NK(3).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)

                ' Record 3 is the full base PDF path. Slot 0 of _fileNames and FilePaths holds the
                ' base file, while slots 1 to 8 hold the overlay items.
                BasePdfPath = LinieLokalne(3)
                _fileNames(0) = Path.GetFileName(BasePdfPath)
                FilePaths(0) = BasePdfPath
                lbl_PdfBazowyNazwa.Text = _fileNames(0)
                ' Record 4 holds the base document's from page, to page and multiplier. CDec
                ' converts them with the current culture, unlike the invariant parsing used for
                ' the page size.
                Dim LinieLokalneStronBazowych() As String = LinieLokalne(4).Split
                II_OdStronyBazowy.Value = CDec(LinieLokalneStronBazowych(0))
                II_DoStronyBazowy.Value = CDec(LinieLokalneStronBazowych(1))
                II_MnoznikBazowy.Value = CDec(LinieLokalneStronBazowych(2))
                SB_Polacz.Value = CBool(LinieLokalne(5))

                ' Item names (records 6 to 13) and item paths (records 14 to 21) are stored on
                ' separate lines. The name is needed later to rebuild a path when the stored one
                ' no longer exists.
                _fileNames(1) = LinieLokalne(6)
                _fileNames(2) = LinieLokalne(7)
                _fileNames(3) = LinieLokalne(8)
                _fileNames(4) = LinieLokalne(9)
                _fileNames(5) = LinieLokalne(10)
                _fileNames(6) = LinieLokalne(11)
                _fileNames(7) = LinieLokalne(12)
                _fileNames(8) = LinieLokalne(13)
                FilePaths(1) = LinieLokalne(14)
                FilePaths(2) = LinieLokalne(15)
                FilePaths(3) = LinieLokalne(16)
                FilePaths(4) = LinieLokalne(17)
                FilePaths(5) = LinieLokalne(18)
                FilePaths(6) = LinieLokalne(19)
                FilePaths(7) = LinieLokalne(20)
                FilePaths(8) = LinieLokalne(21)
                ' Records 22 to 28 each hold eight space-separated values, one per item 1 to 8, in
                ' item order. Because Split() with no arguments does not drop empty entries, two
                ' spaces in a row shift every later value by one position.
                Dim LinieLokalneRzY() As String = LinieLokalne(22).Split
                FileGroups(1) = CInt(LinieLokalneRzY(0))
                FileGroups(2) = CInt(LinieLokalneRzY(1))
                FileGroups(3) = CInt(LinieLokalneRzY(2))
                FileGroups(4) = CInt(LinieLokalneRzY(3))
                FileGroups(5) = CInt(LinieLokalneRzY(4))
                FileGroups(6) = CInt(LinieLokalneRzY(5))
                FileGroups(7) = CInt(LinieLokalneRzY(6))
                FileGroups(8) = CInt(LinieLokalneRzY(7))
                Dim LinieLokalneRzX() As String = LinieLokalne(23).Split
                ItemToPages(1) = CInt(LinieLokalneRzX(0))
                ItemToPages(2) = CInt(LinieLokalneRzX(1))
                ItemToPages(3) = CInt(LinieLokalneRzX(2))
                ItemToPages(4) = CInt(LinieLokalneRzX(3))
                ItemToPages(5) = CInt(LinieLokalneRzX(4))
                ItemToPages(6) = CInt(LinieLokalneRzX(5))
                ItemToPages(7) = CInt(LinieLokalneRzX(6))
                ItemToPages(8) = CInt(LinieLokalneRzX(7))
                Dim LinieLokalnePssX() As String = LinieLokalne(24).Split
                ItemFromPages(1) = CInt(LinieLokalnePssX(0))
                ItemFromPages(2) = CInt(LinieLokalnePssX(1))
                ItemFromPages(3) = CInt(LinieLokalnePssX(2))
                ItemFromPages(4) = CInt(LinieLokalnePssX(3))
                ItemFromPages(5) = CInt(LinieLokalnePssX(4))
                ItemFromPages(6) = CInt(LinieLokalnePssX(5))
                ItemFromPages(7) = CInt(LinieLokalnePssX(6))
                ItemFromPages(8) = CInt(LinieLokalnePssX(7))
                Dim LinieLokalneDxW() As String = LinieLokalne(25).Split
                ItemCopyCounts(1) = CInt(LinieLokalneDxW(0))
                ItemCopyCounts(2) = CInt(LinieLokalneDxW(1))
                ItemCopyCounts(3) = CInt(LinieLokalneDxW(2))
                ItemCopyCounts(4) = CInt(LinieLokalneDxW(3))
                ItemCopyCounts(5) = CInt(LinieLokalneDxW(4))
                ItemCopyCounts(6) = CInt(LinieLokalneDxW(5))
                ItemCopyCounts(7) = CInt(LinieLokalneDxW(6))
                ItemCopyCounts(8) = CInt(LinieLokalneDxW(7))

                Dim LinieLokalneObrot() As String = LinieLokalne(26).Split
                IsFixedPage(1) = CBool(LinieLokalneObrot(0))
                IsFixedPage(2) = CBool(LinieLokalneObrot(1))
                IsFixedPage(3) = CBool(LinieLokalneObrot(2))
                IsFixedPage(4) = CBool(LinieLokalneObrot(3))
                IsFixedPage(5) = CBool(LinieLokalneObrot(4))
                IsFixedPage(6) = CBool(LinieLokalneObrot(5))
                IsFixedPage(7) = CBool(LinieLokalneObrot(6))
                IsFixedPage(8) = CBool(LinieLokalneObrot(7))

                ' The offsets are parsed as Decimal and then narrowed to Single to match the
                ' arrays' element type.
                Dim LinieLokalneObrot_pion() As String = LinieLokalne(27).Split
                _verticalOffsets(1) = CSng(Decimal.Parse(LinieLokalneObrot_pion(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _verticalOffsets(2) = CSng(Decimal.Parse(LinieLokalneObrot_pion(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _verticalOffsets(3) = CSng(Decimal.Parse(LinieLokalneObrot_pion(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _verticalOffsets(4) = CSng(Decimal.Parse(LinieLokalneObrot_pion(3).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _verticalOffsets(5) = CSng(Decimal.Parse(LinieLokalneObrot_pion(4).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _verticalOffsets(6) = CSng(Decimal.Parse(LinieLokalneObrot_pion(5).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _verticalOffsets(7) = CSng(Decimal.Parse(LinieLokalneObrot_pion(6).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _verticalOffsets(8) = CSng(Decimal.Parse(LinieLokalneObrot_pion(7).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))

                Dim LinieLokalneObrot_poziom() As String = LinieLokalne(28).Split
                _horizontalOffsets(1) = CSng(Decimal.Parse(LinieLokalneObrot_poziom(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _horizontalOffsets(2) = CSng(Decimal.Parse(LinieLokalneObrot_poziom(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _horizontalOffsets(3) = CSng(Decimal.Parse(LinieLokalneObrot_poziom(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _horizontalOffsets(4) = CSng(Decimal.Parse(LinieLokalneObrot_poziom(3).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _horizontalOffsets(5) = CSng(Decimal.Parse(LinieLokalneObrot_poziom(4).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _horizontalOffsets(6) = CSng(Decimal.Parse(LinieLokalneObrot_poziom(5).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _horizontalOffsets(7) = CSng(Decimal.Parse(LinieLokalneObrot_poziom(6).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))
                _horizontalOffsets(8) = CSng(Decimal.Parse(LinieLokalneObrot_poziom(7).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture))

                ' Alignment values are kept as raw text, one token per item, so a single alignment
                ' value cannot contain whitespace.
                Dim LinieLokalneWyrownaniePoziom() As String = LinieLokalne(29).Split
                _horizontalAlignments(1) = LinieLokalneWyrownaniePoziom(0)
                _horizontalAlignments(2) = LinieLokalneWyrownaniePoziom(1)
                _horizontalAlignments(3) = LinieLokalneWyrownaniePoziom(2)
                _horizontalAlignments(4) = LinieLokalneWyrownaniePoziom(3)
                _horizontalAlignments(5) = LinieLokalneWyrownaniePoziom(4)
                _horizontalAlignments(6) = LinieLokalneWyrownaniePoziom(5)
                _horizontalAlignments(7) = LinieLokalneWyrownaniePoziom(6)
                _horizontalAlignments(8) = LinieLokalneWyrownaniePoziom(7)

                Dim LinieLokalneWyrownaniePion() As String = LinieLokalne(30).Split
                _verticalAlignments(1) = LinieLokalneWyrownaniePion(0)
                _verticalAlignments(2) = LinieLokalneWyrownaniePion(1)
                _verticalAlignments(3) = LinieLokalneWyrownaniePion(2)
                _verticalAlignments(4) = LinieLokalneWyrownaniePion(3)
                _verticalAlignments(5) = LinieLokalneWyrownaniePion(4)
                _verticalAlignments(6) = LinieLokalneWyrownaniePion(5)
                _verticalAlignments(7) = LinieLokalneWyrownaniePion(6)
                _verticalAlignments(8) = LinieLokalneWyrownaniePion(7)

                ' Reset here so the warning at the end reflects only paths that fail in this load.
                AnyFileMissing = False
                Dim pathOk As String = ""

                'Sprawdzenie poprawności zapisanych ścieżek

                For indeks As Integer = 1 To 8
                    If FilePaths(indeks) <> "" Then
                        pathOk = FilePaths(indeks)
                        If File.Exists(pathOk) = True Then
                            FilePaths(indeks) = pathOk
                        End If

                        If File.Exists(pathOk) = False Then
                            pathOk = Path.Combine(Path.GetDirectoryName(SelectedFilePath), _fileNames(indeks))
                            If File.Exists(pathOk) = True Then
                                FilePaths(indeks) = pathOk
                            Else
                                FilePaths(indeks) = ""
                                _fileNames(indeks) = ""
                                AnyFileMissing = True
                            End If
                        End If
                    End If
                Next


                ' Each item gets one of two string-table symbols, depending on whether its path
                ' survived the resolution above.
                If FilePaths(1) <> "" Then
                    item1.Symbol = StringTable.StringTable.LookupString(49896)
                Else
                    item1.Symbol = StringTable.StringTable.LookupString(49008)
                End If

                If FilePaths(2) <> "" Then
                    item2.Symbol = StringTable.StringTable.LookupString(49904)
                Else
                    item2.Symbol = StringTable.StringTable.LookupString(49028)
                End If

                If FilePaths(3) <> "" Then
                    item3.Symbol = StringTable.StringTable.LookupString(49912)
                Else
                    item3.Symbol = StringTable.StringTable.LookupString(49048)
                End If

                If FilePaths(4) <> "" Then
                    item4.Symbol = StringTable.StringTable.LookupString(49920)
                Else
                    item4.Symbol = StringTable.StringTable.LookupString(49068)
                End If

                If FilePaths(5) <> "" Then
                    item5.Symbol = StringTable.StringTable.LookupString(49928)
                Else
                    item5.Symbol = StringTable.StringTable.LookupString(49088)
                End If

                If FilePaths(6) <> "" Then
                    item6.Symbol = StringTable.StringTable.LookupString(49936)
                Else
                    item6.Symbol = StringTable.StringTable.LookupString(49108)
                End If

                If FilePaths(7) <> "" Then
                    item7.Symbol = StringTable.StringTable.LookupString(49944)
                Else
                    item7.Symbol = StringTable.StringTable.LookupString(49128)
                End If

                If FilePaths(8) <> "" Then
                    item8.Symbol = StringTable.StringTable.LookupString(49952)
                Else
                    item8.Symbol = StringTable.StringTable.LookupString(49148)
                End If

                ' Record 31 is the active item. Only values 1 to 8 raise a click on an item. Any
                ' other value leaves the item selection as the controls already show it.
                ActiveItemIndex = CInt(LinieLokalne(31))

                If ActiveItemIndex = 1 Then item1.RaiseClick()
                If ActiveItemIndex = 2 Then item2.RaiseClick()
                If ActiveItemIndex = 3 Then item3.RaiseClick()
                If ActiveItemIndex = 4 Then item4.RaiseClick()
                If ActiveItemIndex = 5 Then item5.RaiseClick()
                If ActiveItemIndex = 6 Then item6.RaiseClick()
                If ActiveItemIndex = 7 Then item7.RaiseClick()
                If ActiveItemIndex = 8 Then item8.RaiseClick()


                ' The label shows the active item's name after resolution, so it is empty if that
                ' item's file could not be found.
                Label_S0.Text = _fileNames(ActiveItemIndex)

                ' The rmPlik button takes the same symbol as the active item, so it also reflects
                ' whether that file was found.
                If ActiveItemIndex = 1 Then rmPlik.Symbol = item1.Symbol
                If ActiveItemIndex = 2 Then rmPlik.Symbol = item2.Symbol
                If ActiveItemIndex = 3 Then rmPlik.Symbol = item3.Symbol
                If ActiveItemIndex = 4 Then rmPlik.Symbol = item4.Symbol
                If ActiveItemIndex = 5 Then rmPlik.Symbol = item5.Symbol
                If ActiveItemIndex = 6 Then rmPlik.Symbol = item6.Symbol
                If ActiveItemIndex = 7 Then rmPlik.Symbol = item7.Symbol
                If ActiveItemIndex = 8 Then rmPlik.Symbol = item8.Symbol


                ' The base PDF is resolved the same way as the items, but only after the item
                ' symbols and the active item are set.
                If FilePaths(0) <> "" Then
                    pathOk = FilePaths(0)
                    If File.Exists(pathOk) = True Then
                        FilePaths(0) = pathOk
                    End If

                    If File.Exists(pathOk) = False Then
                        pathOk = Path.Combine(Path.GetDirectoryName(SelectedFilePath), _fileNames(0))
                        If File.Exists(pathOk) = True Then
                            FilePaths(0) = pathOk
                        Else
                            FilePaths(0) = ""
                            _fileNames(0) = ""
                            AnyFileMissing = True

                            ' When the base PDF cannot be found, the page-size switch is forced
                            ' on, so the form uses the page size entered by hand.
                            If SB_RozmiarStronyDefiniowany.Value = False Then
                                SB_RozmiarStronyDefiniowany.Value = True
                            End If
                        End If
                    End If
                End If

                ' The four editing panels follow the active item's label. They are enabled only
                ' when that item still has a file name after resolution.
                If Label_S0.Text <> "" Then
                    tlp_Wezel.Enabled = True
                    NodeCoordinatesLayoutPanel.Enabled = True
                    tlp_ZakresStron.Enabled = True
                    OptionsLayoutPanel.Enabled = True
                Else
                    tlp_Wezel.Enabled = False
                    NodeCoordinatesLayoutPanel.Enabled = False
                    tlp_ZakresStron.Enabled = False
                    OptionsLayoutPanel.Enabled = False
                End If


                ' Copies the alignment and offset values now shown in the controls back into the
                ' active item's slots. This replaces, for that item only, the values read from
                ' records 27 to 30.
                _horizontalAlignments(ActiveItemIndex) = HorizontalAlignCombo.Text
                _verticalAlignments(ActiveItemIndex) = VerticalAlignCombo.Text

                _horizontalOffsets(ActiveItemIndex) = CSng(DI_poziom_0.Value)
                _verticalOffsets(ActiveItemIndex) = CSng(DI_pion_0.Value)

                ' The reader is closed explicitly on both the normal path and the catch path,
                ' because no Using block or Finally owns it.
                sR.Close()
            Catch ex As Exception
                sR.Close()
                SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik_nie_Nakladacz, My.Resources.ResourceStrings.txtOstrzezenie & StringTable.StringTable.LookupString(40474) & Path.GetFileName(SelectedFilePath), StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try

            IsInitialized = True

            IsInitialized = True

            ' Both recalculations run after IsInitialized is True again. They also run after a
            ' failed parse, so they work from whatever values were set before the failure.
            UpdatePageCount()
            RebuildPreview()

            ' The missing-file warning comes after the preview is rebuilt. It appears once, no
            ' matter how many of the nine paths could not be resolved.
            If AnyFileMissing = True Then
                SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtBrakPlikuNakladacz, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End If

        End If
        ' Runs on every path, including a cancelled dialog and the reload after a rejected file.
        Me.Refresh()
    End Sub
End Class
End Namespace
