' Restores saved settings from a text file into controls on Form_Glowna, Form_LaczeniePlikow and
' Form_PrzesuniecieLP_na_plycie, with named paper and plate sizes checked against the grids on
' Form_Opcje. LoadSettingsFile first looks for a marker line, then reads a header giving the
' number of lines that follow and a format version. It buffers those lines into a 1-based array
' and applies them one stored line at a time, with version checks choosing how the fields of a
' line are laid out. If the marker is not found, the file is optionally deleted,
' WriteAllSettings(False) is called, and the file is reopened and searched again. Fields added in
' later formats are read inside Try blocks whose Catch assigns defaults, so shorter, older files
' still load.
Imports App.Geometry

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' filePath must name a readable text file, and deleteFile only matters when the marker is
    ''' missing. The result is the new state of the form controls and of PageHeightIndex and
    ''' PrinterName, which are not locals.
    ''' </summary>
    Public Sub LoadSettingsFile(ByVal filePath As String, ByVal deleteFile As Boolean)


        ' This flag is held True for the whole load and set back to False when the load ends,
        ' whether or not every line is applied.
        ImpositionState.IsSplitPages = True
        ' The reader opened here is closed and replaced by a new one when the marker search
        ' reaches the end of the file.
        Dim reader As New IO.StreamReader(filePath)
        Try
        Dim line As String = ""
        Dim lineCount As Integer
        Dim lineIndex As Integer
        Dim reachedEnd As Boolean = False
        ' Reads forward until a line equals the marker string from the string table; the line
        ' after the marker is the header.
        Do While line <> StringTable.StringTable.LookupString(157162)

            line = reader.ReadLine
            ' EndOfStream is tested after each read, so this branch is taken when the marker is
            ' absent and also when it is the file's last line. On this first pass, at least one
            ' line must follow the marker for it to be accepted.
            If reader.EndOfStream = True Then
                reachedEnd = True
                reader.Close()
                ' The delete happens only after the reader is closed, and only when the caller
                ' passed deleteFile True.
                If IO.File.Exists(filePath) And deleteFile = True Then
                    IO.File.Delete(filePath)
                End If

                ' WriteAllSettings(False) runs before the reopen below, so the second search reads
                ' whatever that call leaves at filePath.
                WriteAllSettings(False)

                Exit Do
            End If
        Loop
        If reachedEnd = True Then
            ' The reopened file is scanned for the marker again, so the header is the line after
            ' it.
            reader = New IO.StreamReader(filePath)
            ' An empty file returns here; the Finally block still runs, resets the flag and closes
            ' this reader.
            If reader.EndOfStream = True Then
                reader.Close()
                Return
            End If
            line = ""
            ' This search also stops at end of stream. If the marker is still missing, ReadLine
            ' below returns Nothing and the Split throws, leaving the method through the Finally
            ' block.
            Do Until line = StringTable.StringTable.LookupString(157162) OrElse reader.EndOfStream
                line = reader.ReadLine
            Loop

        End If
        ' Header fields are separated by whitespace: a line count, then two parts joined into the
        ' version. For the header "26 3 7", lineCount is 26 and version is CInt("37") = 37.
        Dim header As String() = reader.ReadLine.Split
        lineCount = CInt(header(0))

        Dim version As Integer
        Try
            version = CInt(header(1) & header(2))

        Catch ex As Exception
            ' A header with fewer than three fields or with non-numeric parts makes the indexing
            ' or CInt throw, and the file is treated as version 33, the oldest layout handled
            ' below.
            version = 33

        End Try


        ' The array has lineCount + 1 slots and slot 0 stays empty, so lines(n) is the n-th line
        ' after the header. If the file ends early, ReadLine stores Nothing. Indexes above
        ' lineCount throw IndexOutOfRangeException, which the later Try blocks turn into defaults.
        Dim lines(lineCount) As String
        For lineIndex = 1 To lineCount
            lines(lineIndex) = reader.ReadLine
        Next
        Dim tmp() As String

        tmp = lines(1).Split

        'FORMULARZ GLÓWNY
        My.Forms.Form_Glowna.RB_TrybOffsetowy.Value = CBool(tmp(0))
        ' Before version 36, lines(2) holds one Boolean per page-height choice. The checks run in
        ' order and a later True overwrites an earlier one, so with tmp(0) and tmp(3) True the
        ' result is 3. With none True, PageHeightIndex keeps its earlier value, and only 1, 2, 3,
        ' 4, 9 and 11 can come from this layout.
        If version < 36 Then

            tmp = lines(2).Split
            If CBool(tmp(0)) = True Then PageHeightIndex = 1
            If CBool(tmp(1)) = True Then PageHeightIndex = 2
            If CBool(tmp(2)) = True Then PageHeightIndex = 9
            If CBool(tmp(3)) = True Then PageHeightIndex = 3
            If CBool(tmp(4)) = True Then PageHeightIndex = 4
            ' Every decimal field goes through the same Replace of one table string by another and
            ' then Decimal.Parse with InvariantCulture, so parsing does not depend on the
            ' machine's culture. Convert.ToInt32 then rounds to the nearest integer, ties to even,
            ' to give a list index.
            My.Forms.Form_Glowna.NUD_KorektaRozmiaruPlyty.SelectedIndex = Convert.ToInt32(Decimal.Parse(tmp(5).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture))
            If CBool(tmp(6)) = True Then PageHeightIndex = 11
            ' A stored template index past the end of the list falls back to 0. With 3 items and a
            ' stored 3, Count 3 < 4, so the first template is chosen.
            If My.Forms.Form_Glowna.CB_template_I.Items.Count < CInt(tmp(7)) + 1 Then
                My.Forms.Form_Glowna.CB_template_I.SelectedIndex = 0
            Else
                My.Forms.Form_Glowna.CB_template_I.SelectedIndex = CInt(tmp(7))
            End If

        End If
        ' From version 36, lines(2) stores PageHeightIndex directly, followed by the size
        ' correction and the template index, in that order.
        If version >= 36 Then

            tmp = lines(2).Split
            PageHeightIndex = CInt(tmp(0))

            My.Forms.Form_Glowna.NUD_KorektaRozmiaruPlyty.SelectedIndex = Convert.ToInt32(Decimal.Parse(tmp(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture))

            If My.Forms.Form_Glowna.CB_template_I.Items.Count < CInt(tmp(2)) + 1 Then
                My.Forms.Form_Glowna.CB_template_I.SelectedIndex = 0

            Else
                My.Forms.Form_Glowna.CB_template_I.SelectedIndex = CInt(tmp(2))
            End If
        End If

        '=======================================================================================================================

        Select Case PageHeightIndex
            ' Each odd value picks a size button with its paired _ZMB switch False, and the next
            ' even value picks the same button with the switch True. The button is clicked before
            ' its switch is set. Values outside 1 to 12 change nothing here.
            Case 1
                My.Forms.Form_Glowna.sb_PoleZadruku.PerformClick()
                My.Forms.Form_Glowna.sb_PoleZadruku_ZMB.Value = False
            Case 2
                My.Forms.Form_Glowna.sb_PoleZadruku.PerformClick()
                My.Forms.Form_Glowna.sb_PoleZadruku_ZMB.Value = True
            Case 3
                My.Forms.Form_Glowna.sb_PoleZadrukuChwyt.PerformClick()
                My.Forms.Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = False
            Case 4
                My.Forms.Form_Glowna.sb_PoleZadrukuChwyt.PerformClick()
                My.Forms.Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True
            Case 5
                My.Forms.Form_Glowna.sb_RozmiarPapieru.PerformClick()
                My.Forms.Form_Glowna.sb_RozmiarPapieru_ZMB.Value = False
            Case 6
                My.Forms.Form_Glowna.sb_RozmiarPapieru.PerformClick()
                My.Forms.Form_Glowna.sb_RozmiarPapieru_ZMB.Value = True
            Case 7
                My.Forms.Form_Glowna.sb_RozmiarPapieruChwyt.PerformClick()
                My.Forms.Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = False
            Case 8
                My.Forms.Form_Glowna.sb_RozmiarPapieruChwyt.PerformClick()
                My.Forms.Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = True
            Case 9
                My.Forms.Form_Glowna.sb_RozmiarPlyty.PerformClick()
                My.Forms.Form_Glowna.sb_RozmiarPlyty_ZMB.Value = False
            Case 10
                My.Forms.Form_Glowna.sb_RozmiarPlyty.PerformClick()
                My.Forms.Form_Glowna.sb_RozmiarPlyty_ZMB.Value = True
            Case 11
                My.Forms.Form_Glowna.sb_RozmiarMakiety.PerformClick()
                My.Forms.Form_Glowna.sb_RozmiarMakiety_ZMB.Value = False
            Case 12
                My.Forms.Form_Glowna.sb_RozmiarMakiety.PerformClick()
                My.Forms.Form_Glowna.sb_RozmiarMakiety_ZMB.Value = True
        End Select


        '=======================================================================================================================

        Dim Paper As String
        Dim WidthP As String
        Dim HeightP As String
        Dim correct As Boolean


        ' lines(3) holds the offset paper as name, width and height. The name txtTymczasowy marks
        ' a free-size entry that is applied as stored. Any other name must match a row of
        ' DGWX_RozmiaryPapierow by name, both sizes and a True fourth column.
        tmp = lines(3).Split


        Paper = tmp(0)

        WidthP = tmp(1)
        HeightP = tmp(2)
        correct = False

        If Paper = My.Resources.ResourceStrings.txtTymczasowy Then
            My.Forms.Form_Glowna.CB_papier_I.SelectedItem = Paper
            My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value = WidthP
            My.Forms.Form_Glowna.NUD_RPapieru_Wys_I.Value = HeightP
            correct = True

        End If
        If Paper <> My.Resources.ResourceStrings.txtTymczasowy Then
            For n = 0 To My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.RowCount - 1
                ' Sizes are compared as CInt of the stored text. On a match, the combo text is
                ' rebuilt as width, separator, height, a second separator and name, so CB_papier_I
                ' must contain the entry in exactly that form.
                If My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item(0, n).Value.ToString = Paper And My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item(1, n).Value = CInt(WidthP) And My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item(2, n).Value = CInt(HeightP) And My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item(3, n).Value = True Then
                    correct = True
                    My.Forms.Form_Glowna.CB_papier_I.SelectedItem = WidthP & StringTable.StringTable.LookupString(43408) & HeightP & StringTable.StringTable.LookupString(81314) & Paper
                    My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value = WidthP
                    My.Forms.Form_Glowna.NUD_RPapieru_Wys_I.Value = HeightP
                    Exit For
                Else
                    correct = False

                End If
            Next
        End If
        ' When no row matched, the paper falls back to the free-size entry but keeps the stored
        ' width and height, so an unknown named size still loads its dimensions. A stored
        ' free-size entry also passes through this block and receives the same values again.
        If correct = False Then Paper = My.Resources.ResourceStrings.txtTymczasowy
        If Paper = My.Resources.ResourceStrings.txtTymczasowy Then

            My.Forms.Form_Glowna.CB_papier_I.SelectedItem = Paper
            My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value = WidthP
            My.Forms.Form_Glowna.NUD_RPapieru_Wys_I.Value = HeightP

        End If

        Dim StrNazwaPlyty As String
        Dim StrPlytaSzerokosc As String
        Dim StrPlytaWysokosc As String
        Dim StrMarginesDolny As String
        Dim StrLapki As String
        Dim correct_Plate As Boolean
        ' lines(4) holds the plate as name, width, height, bottom margin and StrLapki. It follows
        ' the paper pattern: a free-size name is applied directly, otherwise a row of
        ' DGWX_RozmiaryPlyt must match.
        tmp = lines(4).Split
        StrNazwaPlyty = tmp(0)
        StrPlytaSzerokosc = tmp(1)
        StrPlytaWysokosc = tmp(2)
        StrMarginesDolny = tmp(3)
        StrLapki = tmp(4)
        correct_Plate = False
        If StrNazwaPlyty = My.Resources.ResourceStrings.txtTymczasowy Then
            My.Forms.Form_Glowna.CB_plyty_I.SelectedItem = StrNazwaPlyty
            My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value = StrPlytaSzerokosc
            My.Forms.Form_Glowna.NUD_RPlyty_Wys_I.Value = StrPlytaWysokosc

            My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value = Decimal.Parse(StrMarginesDolny.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)),
         System.Globalization.CultureInfo.InvariantCulture)

            My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value = Decimal.Parse(StrMarginesDolny.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)),
         System.Globalization.CultureInfo.InvariantCulture)

            My.Forms.Form_Glowna.NUD_Lapki_I.Value = Decimal.Parse(StrLapki.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)),
         System.Globalization.CultureInfo.InvariantCulture)
            correct_Plate = True


        End If
        If StrNazwaPlyty <> My.Resources.ResourceStrings.txtTymczasowy Then
            For n = 0 To My.Forms.Form_Opcje.DGWX_RozmiaryPlyt.RowCount - 1
                ' Here the margin and StrLapki columns are compared with the separator-replaced
                ' text rather than a number, and no flag column is checked. The combo text appends
                ' margin and StrLapki after the name, with width and height passed through CInt
                ' and back to text.
                If My.Forms.Form_Opcje.DGWX_RozmiaryPlyt.Item(0, n).Value.ToString = StrNazwaPlyty And My.Forms.Form_Opcje.DGWX_RozmiaryPlyt.Item(1, n).Value = CInt(StrPlytaSzerokosc) And My.Forms.Form_Opcje.DGWX_RozmiaryPlyt.Item(2, n).Value = CInt(StrPlytaWysokosc) And My.Forms.Form_Opcje.DGWX_RozmiaryPlyt.Item(3, n).Value = StrMarginesDolny.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)) And My.Forms.Form_Opcje.DGWX_RozmiaryPlyt.Item(4, n).Value = StrLapki.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)) Then
                    correct_Plate = True
                    My.Forms.Form_Glowna.CB_plyty_I.SelectedItem = CStr(CInt(StrPlytaSzerokosc)) & StringTable.StringTable.LookupString(43408) & CStr(CInt(StrPlytaWysokosc)) & StringTable.StringTable.LookupString(81314) & StrNazwaPlyty & StringTable.StringTable.LookupString(81314) & StrMarginesDolny.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)) & StringTable.StringTable.LookupString(81314) & StrLapki.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496))
                    My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value = StrPlytaSzerokosc
                    My.Forms.Form_Glowna.NUD_RPlyty_Wys_I.Value = StrPlytaWysokosc

                    My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value = Decimal.Parse(StrMarginesDolny.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)

                    My.Forms.Form_Glowna.NUD_Lapki_I.Value = Decimal.Parse(StrLapki.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)

                    Exit For
                Else
                    correct_Plate = False
                End If
            Next
        End If
        ' An unmatched plate becomes the free-size entry with all four stored values.
        If correct_Plate = False Then StrNazwaPlyty = My.Resources.ResourceStrings.txtTymczasowy
        If StrNazwaPlyty = My.Resources.ResourceStrings.txtTymczasowy Then
            My.Forms.Form_Glowna.CB_plyty_I.SelectedItem = StrNazwaPlyty
            My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value = StrPlytaSzerokosc
            My.Forms.Form_Glowna.NUD_RPlyty_Wys_I.Value = StrPlytaWysokosc
            My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value = Decimal.Parse(StrMarginesDolny.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)

            My.Forms.Form_Glowna.NUD_Lapki_I.Value = Decimal.Parse(StrLapki.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)

        End If
        ' lines(5) holds centring and the control-strip switch. The strip caption depends on
        ' ImpositionState.HasUnsavedChanges: when it is True, TopOuterMargin and BottomOuterMargin
        ' are multiplied by ScaleFactor and rounded to one decimal, so a product of 3.46 is shown
        ' as 3.5.
        tmp = lines(5).Split
        My.Forms.Form_Glowna.ChB_CentrujOsPozioma_I.Value = CBool(tmp(0))
        My.Forms.Form_Glowna.ChB_PasekKontrolnyPlyty_I.Value = CBool(tmp(1))
        If ImpositionState.HasUnsavedChanges = False Then
            My.Forms.Form_Glowna.ChB_PasekKontrolnyPlyty_I.Text = My.Resources.ResourceStrings.txtDodaj_poziomy_pasek_kontrolny_brak
        Else
            My.Forms.Form_Glowna.ChB_PasekKontrolnyPlyty_I.Text = My.Resources.ResourceStrings.txtDodaj_poziomy_pasek_kontrolny & StringTable.StringTable.LookupString(41552) & Math.Round(ImpositionState.TopOuterMargin * ScaleFactor, 1) & StringTable.StringTable.LookupString(43408) & Math.Round(ImpositionState.BottomOuterMargin * ScaleFactor, 1) & StringTable.StringTable.LookupString(43414)
        End If
        tmp = lines(6).Split
        My.Forms.Form_Glowna.SB_PZ_CyfraPapier.Value = CBool(tmp(0))
        My.Forms.Form_Glowna.ChB_Cyfra_DodajParzysta.Value = CBool(tmp(1))
        ' The third field of lines(6) is optional; a missing or non-Boolean value throws and the
        ' summary switch becomes False.
        Try
            My.Forms.Form_Glowna.sb_DodajSummary.Value = CBool(tmp(2))

        Catch ex As Exception
            My.Forms.Form_Glowna.sb_DodajSummary.Value = False

        End Try
        Dim NazwaPlytyC As String
        Dim PapierSzerokoscC As String
        Dim PapierWysokoscC As String
        ' lines(7) holds the digital paper as name, width and height. A row of
        ' DGWX_RozmiaryPapierow is considered only when its name matches and its fifth column is
        ' True.
        tmp = lines(7).Split
        NazwaPlytyC = tmp(0)
        PapierSzerokoscC = tmp(1)
        PapierWysokoscC = tmp(2)

        Dim correct_CP As Boolean = False

        If NazwaPlytyC = My.Resources.ResourceStrings.txtTymczasowy Then
            My.Forms.Form_Glowna.CB_papier_cyfra.SelectedItem = NazwaPlytyC
            My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = PapierSzerokoscC
            My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = PapierWysokoscC
            correct_CP = True
        End If
        If NazwaPlytyC <> My.Resources.ResourceStrings.txtTymczasowy Then
            For n = 0 To My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.RowCount - 1
                If My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item(0, n).Value.ToString = NazwaPlytyC And My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item(4, n).Value = True Then
                    ' Sizes are compared with Val, which reads the leading number of the text. A
                    ' row is accepted in either orientation: for a row of 320 by 450 and stored
                    ' values 450 320, the first test fails and the second passes.
                    If My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item(1, n).Value = Val(PapierSzerokoscC) And
              My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item(2, n).Value = Val(PapierWysokoscC) Then
                        My.Forms.Form_Glowna.CB_papier_cyfra.SelectedItem = PapierSzerokoscC & StringTable.StringTable.LookupString(43408) & PapierWysokoscC & StringTable.StringTable.LookupString(81314) & NazwaPlytyC
                        My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = PapierSzerokoscC
                        My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = PapierWysokoscC
                        correct_CP = True
                        Exit For
                    End If
                    If My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item(1, n).Value = Val(PapierWysokoscC) And
             My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item(2, n).Value = Val(PapierSzerokoscC) Then
                        ' In the swapped case the combo text follows the row's order, height
                        ' first, while the numeric fields still receive the stored width and
                        ' height unchanged.
                        My.Forms.Form_Glowna.CB_papier_cyfra.SelectedItem = PapierWysokoscC & StringTable.StringTable.LookupString(43408) & PapierSzerokoscC & StringTable.StringTable.LookupString(81314) & NazwaPlytyC
                        My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = PapierSzerokoscC
                        My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = PapierWysokoscC
                        correct_CP = True
                        Exit For
                    End If


                End If

            Next
        End If
        If correct_CP = False Then NazwaPlytyC = My.Resources.ResourceStrings.txtTymczasowy
        ' The correct_CP test stops a stored free-size entry, already applied above, from being
        ' applied again. If selecting the free-size item throws, the combo's first item is
        ' selected instead.
        If NazwaPlytyC = My.Resources.ResourceStrings.txtTymczasowy And correct_CP = False Then
            Try
                My.Forms.Form_Glowna.CB_papier_cyfra.SelectedItem = NazwaPlytyC

            Catch ex As Exception
                My.Forms.Form_Glowna.CB_papier_cyfra.SelectedIndex = 0

            End Try
            My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = PapierSzerokoscC
            My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = PapierWysokoscC

        End If

        ' lines(8) keeps the odd-page X and Y offsets at tmp(1) and tmp(2) in every version;
        ' tmp(0) is read only from version 35, for sb_OstatniaScinka.
        tmp = lines(8).Split
        If version < 35 Then
            My.Forms.Form_Glowna.DI_X_Nieparzysta.Value = Decimal.Parse(tmp(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value = Decimal.Parse(tmp(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)

        End If
        If version >= 35 Then
            My.Forms.Form_Glowna.sb_OstatniaScinka.Value = CBool(tmp(0))
            My.Forms.Form_Glowna.DI_X_Nieparzysta.Value = Decimal.Parse(tmp(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value = Decimal.Parse(tmp(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
        End If
        tmp = lines(9).Split
        ' Before version 35, the fields of lines(9) sit at tmp(2) to tmp(4), sb_OsiePapieru is
        ' forced off and the left item is chosen. A non-zero even-page offset then shows the
        ' txtKomunikatParzysta warning.
        If version < 35 Then
            My.Forms.Form_Glowna.sb_ParzystaNiezaleznie.Value = CBool(tmp(2))
            My.Forms.Form_Glowna.DI_X_Parzysta.Value = Decimal.Parse(tmp(3).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.DI_Y_Parzysta.Value = Decimal.Parse(tmp(4).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.sb_OsiePapieru.Value = False
            My.Forms.Form_Glowna.itemLeft.RaiseClick()

            If My.Forms.Form_Glowna.DI_X_Parzysta.Value <> 0 Or My.Forms.Form_Glowna.DI_Y_Parzysta.Value <> 0 Then
                ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatParzysta, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End If

        Else

            My.Forms.Form_Glowna.sb_ParzystaNiezaleznie.Value = CBool(tmp(0))
            My.Forms.Form_Glowna.sb_OsiePapieru.Value = CBool(tmp(1))
            My.Forms.Form_Glowna.DI_X_Parzysta.Value = Decimal.Parse(tmp(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.DI_Y_Parzysta.Value = Decimal.Parse(tmp(3).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)


            Try
                ' From version 35, the fifth field is stored in PrinterName and compared with four
                ' table strings, which click the left, right, top or bottom item. Text that
                ' matches none clicks nothing; only a missing field, whose index throws, falls
                ' back to the left item.
                PrinterName = tmp(4)

                If tmp(4) = StringTable.StringTable.LookupString(124170) Then My.Forms.Form_Glowna.itemLeft.RaiseClick()
                If tmp(4) = StringTable.StringTable.LookupString(124124) Then My.Forms.Form_Glowna.itemRight.RaiseClick()
                If tmp(4) = StringTable.StringTable.LookupString(124106) Then My.Forms.Form_Glowna.itemTop.RaiseClick()
                If tmp(4) = StringTable.StringTable.LookupString(124146) Then My.Forms.Form_Glowna.itemBottom.RaiseClick()


            Catch ex As Exception

                My.Forms.Form_Glowna.itemLeft.RaiseClick()
            End Try


        End If
        tmp = lines(10).Split

        tmp = lines(11).Split
        ' tmp(2) of lines(11) is not read, and ChB_Optymalizacja is always set False. The ChB_1
        ' value set here is overwritten if lines(25) loads. A missing tmp(4) copies the
        ' open-last-file choice into the open-last-folder switch.
        My.Forms.Form_Glowna.SB_Perfector.Value = CBool(tmp(0))
        My.Forms.Form_LaczeniePlikow.ChB_1.Checked = CBool(tmp(1))
        My.Forms.Form_Glowna.ChB_Optymalizacja.Value = False
        My.Forms.Form_Glowna.ChB_OtworzOstatniPlik.Value = CBool(tmp(3))
        Try
            My.Forms.Form_Glowna.ChB_OtworzOstatniFolder.Value = CBool(tmp(4))

        Catch ex As Exception
            My.Forms.Form_Glowna.ChB_OtworzOstatniFolder.Value = My.Forms.Form_Glowna.ChB_OtworzOstatniPlik.Value

        End Try

        tmp = lines(12).Split
        ' This overwrites the sb_RozmiarPlyty_ZMB value set by the Select Case for 9 or 10, so
        ' lines(12) has the final say.
        My.Forms.Form_Glowna.sb_RozmiarPlyty_ZMB.Value = CBool(tmp(0))

        tmp = lines(13).Split
        My.Forms.Form_Glowna.RB_MakietaNajwyzej.Value = CBool(tmp(0))
        My.Forms.Form_Glowna.RB_MakietaCyfraNajwyzej.Value = CBool(tmp(1))

        tmp = lines(14).Split
        My.Forms.Form_Glowna.SB_DodajMakieteCyfra.Value = CBool(tmp(0))
        ' The same fallback to index 0 as for CB_template_I applies when the stored index is past
        ' the end of the list.
        If My.Forms.Form_Glowna.CB_template_cyfra.Items.Count < CInt(tmp(1)) + 1 Then
            My.Forms.Form_Glowna.CB_template_cyfra.SelectedIndex = 0

        Else
            My.Forms.Form_Glowna.CB_template_cyfra.SelectedIndex = CInt(tmp(1))

        End If
        '===========================================
        Try
            My.Forms.Form_Glowna.ChB_GenerujPrevJpg.Value = CBool(tmp(2))

        Catch ex As Exception
            My.Forms.Form_Glowna.ChB_GenerujPrevJpg.Value = False

        End Try
        '===========================================
        If version >= 35 Then
            ' From version 35, the trim-box and sheet switches are whole lines, lines(15) and
            ' lines(16). These reads sit outside a Try, so such a file must declare at least 16
            ' lines; otherwise the exception leaves the method through the Finally block.
            Dim tmp13 As String
            tmp13 = lines(15)
            My.Forms.Form_Glowna.SB_DodajTrimBox.Value = CBool(tmp13)

            Dim tmp14 As String
            tmp14 = lines(16)
            My.Forms.Form_Glowna.sb_PokazujArkusz.Value = CBool(tmp14)
        End If

        ' Only version 34 reaches this. Its trim-box flag is in lines(18), and a missing line
        ' falls back to False.
        If version > 33 And version < 35 Then
            Try
                Dim tmp15 As String
                tmp15 = lines(18)
                My.Forms.Form_Glowna.SB_DodajTrimBox.Value = CBool(tmp15)

            Catch ex As Exception
                My.Forms.Form_Glowna.SB_DodajTrimBox.Value = False

            End Try

            My.Forms.Form_Glowna.sb_PokazujArkusz.Value = False
        End If


        If version >= 36 Then
            Try
                Dim tmp19 As String
                tmp19 = lines(19)
                My.Forms.Form_Glowna.sb_PrzetworzPloterownica.Value = CBool(tmp19)
            Catch ex As Exception
                My.Forms.Form_Glowna.sb_PrzetworzPloterownica.Value = False
            End Try

        End If


        ' For versions below 35, the first token of lines(15) only triggers the txtKomunikatUchida
        ' warning and is not applied to any control.
        If version < 35 Then

            If CBool(lines(15).Split()(0)) = True Then
                ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatUchida, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End If
        End If

        ' The selected texts of the three size combos are copied into fields on Form_Glowna. Each
        ' combo must have a selection by now, since ToString is called on SelectedItem directly.
        My.Forms.Form_Glowna.CB_papier_cyfra_text = My.Forms.Form_Glowna.CB_papier_cyfra.SelectedItem.ToString
        My.Forms.Form_Glowna.CB_papier_offset_text = My.Forms.Form_Glowna.CB_papier_I.SelectedItem.ToString
        My.Forms.Form_Glowna.CB_plates_text = My.Forms.Form_Glowna.CB_plyty_I.SelectedItem.ToString

        If version >= 35 Then
            Try
                Dim tmp16 As String
                tmp16 = lines(16)
                My.Forms.Form_Glowna.sb_PokazujArkusz.Value = CBool(tmp16)

            Catch ex As Exception
                My.Forms.Form_Glowna.sb_PokazujArkusz.Value = False

            End Try

            ' lines(17) holds the equal-bleed check box and four bleed values. If any field fails,
            ' the Catch resets all five controls, including those already set, to equal bleeds of
            ' 2.
            Try
                tmp = lines(17).Split

                My.Forms.Form_Glowna.ChB_SpadyRowne_i.Checked = CBool(tmp(0))
                My.Forms.Form_Glowna.NUD_Sl_i.Value = Decimal.Parse(tmp(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
                My.Forms.Form_Glowna.NUD_Sp_i.Value = Decimal.Parse(tmp(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
                My.Forms.Form_Glowna.NUD_Sg_i.Value = Decimal.Parse(tmp(3).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
                My.Forms.Form_Glowna.NUD_Sd_i.Value = Decimal.Parse(tmp(4).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)

            Catch ex As Exception
                My.Forms.Form_Glowna.ChB_SpadyRowne_i.Checked = True
                My.Forms.Form_Glowna.NUD_Sl_i.Value = 2
                My.Forms.Form_Glowna.NUD_Sp_i.Value = 2
                My.Forms.Form_Glowna.NUD_Sg_i.Value = 2
                My.Forms.Form_Glowna.NUD_Sd_i.Value = 2

            End Try

            ' lines(18) uses the same layout for the _m controls, but its defaults set NUD_Sw_m to
            ' 0.
            Try
                tmp = lines(18).Split
                My.Forms.Form_Glowna.ChB_SpadyRowne_m.Checked = CBool(tmp(0))
                My.Forms.Form_Glowna.NUD_Sz_m.Value = Decimal.Parse(tmp(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
                My.Forms.Form_Glowna.NUD_Sw_m.Value = Decimal.Parse(tmp(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
                My.Forms.Form_Glowna.NUD_Sg_m.Value = Decimal.Parse(tmp(3).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
                My.Forms.Form_Glowna.NUD_Sd_m.Value = Decimal.Parse(tmp(4).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            Catch ex As Exception
                My.Forms.Form_Glowna.ChB_SpadyRowne_m.Checked = True
                My.Forms.Form_Glowna.NUD_Sz_m.Value = 2
                My.Forms.Form_Glowna.NUD_Sw_m.Value = 0
                My.Forms.Form_Glowna.NUD_Sg_m.Value = 2
                My.Forms.Form_Glowna.NUD_Sd_m.Value = 2

            End Try
        End If

        ' Version 37 adds lines(20), with page width and height and three switches, and lines(21),
        ' holding a path that is kept only if that file exists at load time. Any failure resets
        ' all six controls.
        If version >= 37 Then
            Try
                tmp = lines(20).Split
                My.Forms.Form_Glowna.PageWidthNumeric.Value = Decimal.Parse(tmp(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
                My.Forms.Form_Glowna.PageHeightNumeric.Value = Decimal.Parse(tmp(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
                My.Forms.Form_Glowna.sb_PrzesuniecieWierszy.Value = CBool(tmp(2))
                My.Forms.Form_Glowna.sb_PrzesuniecieOnOff.Value = CBool(tmp(3))
                My.Forms.Form_Glowna.sb_PominKrancowe.Value = CBool(tmp(4))
                Dim tmp20 As String
                tmp20 = lines(21)
                If IO.File.Exists(tmp20) Then
                    My.Forms.Form_Glowna.DieCutText.Text = tmp20
                Else
                    My.Forms.Form_Glowna.DieCutText.Text = ""
                End If
            Catch ex As Exception
                My.Forms.Form_Glowna.PageWidthNumeric.Value = 0
                My.Forms.Form_Glowna.PageHeightNumeric.Value = 0
                My.Forms.Form_Glowna.sb_PrzesuniecieWierszy.Value = False
                My.Forms.Form_Glowna.sb_PrzesuniecieOnOff.Value = False
                My.Forms.Form_Glowna.sb_PominKrancowe.Value = False
                My.Forms.Form_Glowna.DieCutText.Text = ""

            End Try

        End If

        ' lines(22) to lines(26) are read for every version. A file whose header declares fewer
        ' lines hits IndexOutOfRangeException, and each Catch applies that line's defaults.
        Try
            Dim tmp22 As String
            tmp22 = lines(22)
            My.Forms.Form_Glowna.cb_GenerujPrevPpi.Text = tmp22

        Catch ex As Exception
            My.Forms.Form_Glowna.cb_GenerujPrevPpi.Text = StringTable.StringTable.LookupString(157722)

        End Try

        Try
            tmp = lines(23).Split

            My.Forms.Form_Glowna.rb_Centruj.Checked = CBool(tmp(0))
            My.Forms.Form_Glowna.rb_Przesun.Checked = CBool(tmp(1))
            My.Forms.Form_Glowna.nud_Centrowanie.Value = Decimal.Parse(tmp(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)

        Catch ex As Exception
            ' Without lines(23), centring is selected with an offset of 0.
            My.Forms.Form_Glowna.rb_Centruj.Checked = True
            My.Forms.Form_Glowna.rb_Przesun.Checked = False
            My.Forms.Form_Glowna.nud_Centrowanie.Value = 0

        End Try
        '----------------------------------------------------
        Try
            tmp = lines(24).Split
            My.Forms.Form_PrzesuniecieLP_na_plycie.nud_PNP.Value = Decimal.Parse(tmp(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_PrzesuniecieLP_na_plycie.nud_PP.Value = Decimal.Parse(tmp(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_PrzesuniecieLP_na_plycie.sb_ParzystaNiezaleznieOD.Value = CBool(tmp(2))

        Catch ex As Exception
            My.Forms.Form_PrzesuniecieLP_na_plycie.nud_PNP.Value = 0
            My.Forms.Form_PrzesuniecieLP_na_plycie.nud_PP.Value = 0
            My.Forms.Form_PrzesuniecieLP_na_plycie.sb_ParzystaNiezaleznieOD.Value = False

        End Try

        Try
            ' lines(25) holds seven Booleans for the join options in a fixed order; missing or bad
            ' data leaves ChB_1 as the only one checked.
            tmp = lines(25).Split
            My.Forms.Form_LaczeniePlikow.ChB_1.Checked = CBool(tmp(0))
            My.Forms.Form_LaczeniePlikow.ChB_1O.Checked = CBool(tmp(1))
            My.Forms.Form_LaczeniePlikow.ChB_1A.Checked = CBool(tmp(2))
            My.Forms.Form_LaczeniePlikow.ChB_A.Checked = CBool(tmp(3))
            My.Forms.Form_LaczeniePlikow.ChB_AO.Checked = CBool(tmp(4))
            My.Forms.Form_LaczeniePlikow.ChB_1AO.Checked = CBool(tmp(5))
            My.Forms.Form_LaczeniePlikow.ChB_O.Checked = CBool(tmp(6))

        Catch ex As Exception
            My.Forms.Form_LaczeniePlikow.ChB_1.Checked = True
            My.Forms.Form_LaczeniePlikow.ChB_1O.Checked = False
            My.Forms.Form_LaczeniePlikow.ChB_1A.Checked = False
            My.Forms.Form_LaczeniePlikow.ChB_A.Checked = False
            My.Forms.Form_LaczeniePlikow.ChB_AO.Checked = False
            My.Forms.Form_LaczeniePlikow.ChB_1AO.Checked = False
            My.Forms.Form_LaczeniePlikow.ChB_O.Checked = False

        End Try

        ' At least one join option always ends up checked. ChB_1 is the fallback.
        If My.Forms.Form_LaczeniePlikow.ChB_1.Checked = False And My.Forms.Form_LaczeniePlikow.ChB_1O.Checked = False And My.Forms.Form_LaczeniePlikow.ChB_1A.Checked = False And My.Forms.Form_LaczeniePlikow.ChB_A.Checked = False And My.Forms.Form_LaczeniePlikow.ChB_AO.Checked = False And My.Forms.Form_LaczeniePlikow.ChB_1AO.Checked = False And My.Forms.Form_LaczeniePlikow.ChB_O.Checked = False Then
            My.Forms.Form_LaczeniePlikow.ChB_1.Checked = True
        End If

        ' Without lines(26), the name prompt is turned on and the range prompt off.
        Try
            tmp = lines(26).Split
            My.Forms.Form_Glowna.SB_PytajONazwe2.Value = CBool(tmp(0))
            My.Forms.Form_Glowna.SB_PytajZakres2.Value = CBool(tmp(1))

        Catch ex As Exception
            My.Forms.Form_Glowna.SB_PytajONazwe2.Value = True
            My.Forms.Form_Glowna.SB_PytajZakres2.Value = False

        End Try

        Finally
        ImpositionState.IsSplitPages = False

        ' The reader is closed here on every path, including when a step above fails.
        reader.Close()
        End Try


    End Sub

End Module
End Namespace
