' Builds the data behind a yearly calendar preview whenever the user picks a year, month or text
' alignment. HandleYearChanged does most of the work, and only when the year actually changes. It
' derives month lengths and day-of-year offsets, lays every day of the year into a grid of weeks,
' and cuts that grid into five-row blocks per month in _calendarCells. It also pads January and
' December with neighbouring-year days and can load per-day labels and colours from a
' '#'-separated file. Every handler ends by calling Narysuj_podglad with the current _previewPage,
' so all of them share that redraw path.
Imports App.Geometry

Namespace Prinera
Partial Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Deklaracje"

    ''' <summary>
    ''' Number of days in the selected year, 365 or 366, set by HandleYearChanged and used to size
    ''' the per-day arrays.
    ''' </summary>
    Private received_pagetotal As Integer
    ''' <summary>
    ''' Index into HorizontalAlignments and VerticalAlignments that the alignment handlers write to.
    ''' </summary>
    Private received_index As Integer

    ''' <summary>
    ''' Day-of-year count at the end of each month: index 0 is 0 and index 12 is the year length, so
    ''' month m covers days Tabela_dni_miesiecy(m-1)+1 to Tabela_dni_miesiecy(m).
    ''' </summary>
    Private ReadOnly Tabela_dni_miesiecy(12) As Integer

#End Region

#Region "ladowanie formularza"
    ''' <summary>
    ''' Runs for both the year items and the ScaleItem entries. The year is read from the sender's
    ''' property, named by the string table, via CallByName, so any sender needs that property.
    ''' </summary>
    Private Sub HandleYearChanged(ByVal d As Object, ByVal e As EventArgs) Handles _
        YearItem2015.Click, YearItem2016.Click, YearItem2017.Click, YearItem2018.Click, YearItem2019.Click,
        YearItem2020.Click, YearItem2021.Click, ScaleItem1.Click, ScaleItem2.Click, ScaleItem3.Click,
        ScaleItem4.Click, ScaleItem5.Click, ScaleItem6.Click, ScaleItem7.Click, ScaleItem8.Click,
        ScaleItem9.Click

        ' The old year is kept so the heavy rebuild below is skipped when the same year is clicked
        ' again.
        Dim poprzedni_rok As Integer = _borderWidth
        ' The letter "r" is removed before Val parses the number. Text Val cannot parse gives 0,
        ' which then counts as a changed year.
        _borderWidth = Val(CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get).ToString.Replace("r", ""))

        ' The button caption is refreshed even when the year has not changed.
        btn_ROK.Text = "Kalendarz roczny - " & My.Resources.ResourceStrings.txtRok & " " & CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get).ToString.Replace("r", "") & " " & "(Kliknij by zmienić)"

        If poprzedni_rok <> _borderWidth Then

            Me.Cursor = Cursors.WaitCursor

            Tabela_dni_miesiecy(0) = 0
            Tabela_dni_miesiecy(1) = 31
            ' Only these four years get a 29-day February. For 2016, index 2 becomes 31+29=60, so
            ' March ends at 91 and index 12 at 366.
            If _borderWidth = 2016 Or _borderWidth = 2020 Or _borderWidth = 2024 Or _borderWidth = 2028 Then
                Tabela_dni_miesiecy(2) = 60
            Else
                Tabela_dni_miesiecy(2) = 59
            End If
            Tabela_dni_miesiecy(3) = Tabela_dni_miesiecy(2) + 31
            Tabela_dni_miesiecy(4) = Tabela_dni_miesiecy(3) + 30
            Tabela_dni_miesiecy(5) = Tabela_dni_miesiecy(4) + 31
            Tabela_dni_miesiecy(6) = Tabela_dni_miesiecy(5) + 30
            Tabela_dni_miesiecy(7) = Tabela_dni_miesiecy(6) + 31
            Tabela_dni_miesiecy(8) = Tabela_dni_miesiecy(7) + 31
            Tabela_dni_miesiecy(9) = Tabela_dni_miesiecy(8) + 30
            Tabela_dni_miesiecy(10) = Tabela_dni_miesiecy(9) + 31
            Tabela_dni_miesiecy(11) = Tabela_dni_miesiecy(10) + 30
            Tabela_dni_miesiecy(12) = Tabela_dni_miesiecy(11) + 31

            ' Plain month lengths, used to number the days within each month. Index 0 is unused.
            Dim Table_LiczbaDni_Miesiacy_Wartosci(12) As Integer

            Table_LiczbaDni_Miesiacy_Wartosci(1) = 31
            If _borderWidth = 2016 Or _borderWidth = 2020 Or _borderWidth = 2024 Or _borderWidth = 2028 Then
                Table_LiczbaDni_Miesiacy_Wartosci(2) = 29
            Else
                Table_LiczbaDni_Miesiacy_Wartosci(2) = 28
            End If
            Table_LiczbaDni_Miesiacy_Wartosci(3) = 31
            Table_LiczbaDni_Miesiacy_Wartosci(4) = 30
            Table_LiczbaDni_Miesiacy_Wartosci(5) = 31
            Table_LiczbaDni_Miesiacy_Wartosci(6) = 30
            Table_LiczbaDni_Miesiacy_Wartosci(7) = 31
            Table_LiczbaDni_Miesiacy_Wartosci(8) = 31
            Table_LiczbaDni_Miesiacy_Wartosci(9) = 30
            Table_LiczbaDni_Miesiacy_Wartosci(10) = 31
            Table_LiczbaDni_Miesiacy_Wartosci(11) = 30
            Table_LiczbaDni_Miesiacy_Wartosci(12) = 31

            received_pagetotal = Tabela_dni_miesiecy(12)

            ' ReDim without Preserve drops the old labels. Slots 1 to received_pagetotal then hold
            ' the day-of-month for each day of the year, for example slot 32 = 1 (February 1st).
            ReDim _dayLabels(0)
            ReDim _dayLabels(received_pagetotal)

            Dim COUNT As Integer = 0

            ' The loop counters are fields of ImpositionState, so these loops overwrite whatever
            ' those fields held before.
            For ImpositionState.OutputPageCount = 1 To 12
                For ImpositionState.ImposedPageCount = 1 To Table_LiczbaDni_Miesiacy_Wartosci(ImpositionState.OutputPageCount)
                    COUNT = COUNT + 1
                    _dayLabels(COUNT) = ImpositionState.ImposedPageCount
                Next
            Next

            ' Sets the grid column (1 to 7) of January 1st for each supported year, for example 1
            ' for 2018. For a year not listed, the previous year's value stays in _currentIndex.
            If _borderWidth = 2015 Then
                _currentIndex = 4
            End If

            If _borderWidth = 2016 Then
                _currentIndex = 5
            End If

            If _borderWidth = 2017 Then
                _currentIndex = 7
            End If


            If _borderWidth = 2018 Then
                _currentIndex = 1
            End If
            If _borderWidth = 2019 Then
                _currentIndex = 2
            End If
            If _borderWidth = 2020 Then
                _currentIndex = 3
            End If
            If _borderWidth = 2021 Then
                _currentIndex = 5
            End If
            If _borderWidth = 2022 Then
                _currentIndex = 6
            End If
            If _borderWidth = 2023 Then
                _currentIndex = 7
            End If
            If _borderWidth = 2024 Then
                _currentIndex = 1
            End If
            If _borderWidth = 2025 Then
                _currentIndex = 3
            End If
            If _borderWidth = 2026 Then
                _currentIndex = 4
            End If
            If _borderWidth = 2027 Then
                _currentIndex = 5
            End If
            If _borderWidth = 2028 Then
                _currentIndex = 6
            End If
            If _borderWidth = 2029 Then
                _currentIndex = 1
            End If
            If _borderWidth = 2030 Then
                _currentIndex = 2
            End If

            Dim tablica_kalendarza(7, 7) As Integer

            ' Row count is the number of weeks plus one spare. "/" gives a floating result that is
            ' rounded to Integer, for example 2018: (365+1-1)/7+1 = 53.14, giving 53 rows.
            ReDim tablica_kalendarza(((received_pagetotal + _currentIndex - 1) / 7) + 1, 7)

            Dim tydz As Integer = 1
            ' Starting one column before _currentIndex means day 1 lands in column _currentIndex
            ' of week 1. Column 0 of each row stores the week number.
            Dim day As Integer = _currentIndex - 1

            For ImpositionState.OutputPageCount = 1 To received_pagetotal
                day = day + 1
                tablica_kalendarza(tydz, 0) = tydz
                ' After column 7 the walk wraps to column 1 of the next week. The cell is written
                ' after the wrap, so no value reaches column 8.
                If day > 7 Then
                    tydz = tydz + 1
                    day = 1
                End If
                tablica_kalendarza(tydz, day) = ImpositionState.OutputPageCount
            Next

            Dim pageroot As Integer = 0
            Dim pagerootsek As Integer = 0

            ReDim _calendarCells(0, 0, 0)
            ' Indexed as (month, column, week row within the month). Column 0 stores the source
            ' week number, and rows 1 to 5 hold the month's first five weeks.
            ReDim _calendarCells(12, 7, 5)

            pagerootsek = 1

            Do Until pagerootsek = 13
                For yt As Integer = 1 To ((received_pagetotal + _currentIndex - 1) / 7) + 1
                    For jy = 1 To 7
                        ' Finds the week row containing the month's first day-of-year. Exit For
                        ' leaves only the column loop, but each value occurs once, so pageroot
                        ' ends on the matching row.
                        If tablica_kalendarza(yt, jy) = Tabela_dni_miesiecy(pagerootsek - 1) + 1 Then
                            pageroot = yt
                            Exit For
                        End If
                    Next
                Next

                For zx = 1 To 5
                    For vc = 1 To 7
                        ' Copies five consecutive grid weeks, so a block can include days from the
                        ' previous or next month. Those days are still stored as day-of-year
                        ' numbers.
                        _calendarCells(pagerootsek, vc, zx) = tablica_kalendarza(pageroot + zx - 1, vc)
                        _calendarCells(pagerootsek, 0, zx) = pageroot + zx - 1
                        If zx = 5 And vc = 7 Then
                            ' If the last cell of the fifth row is still before the month's end,
                            ' the month needs a sixth week. Its first column, and its second when
                            ' that day is the month's last, are appended to row 5 with "-" and the
                            ' cell becomes text such as "x-y".
                            If _calendarCells(pagerootsek, vc, zx) < Tabela_dni_miesiecy(pagerootsek) And _calendarCells(pagerootsek, vc, zx) > 7 Then
                                If tablica_kalendarza(pageroot + zx, 2) = Tabela_dni_miesiecy(pagerootsek) Then
                                    _calendarCells(pagerootsek, 2, zx) = _calendarCells(pagerootsek, 2, zx) & "-" & CStr(tablica_kalendarza(pageroot + zx - 1 + 1, 2))
                                    _calendarCells(pagerootsek, 1, zx) = _calendarCells(pagerootsek, 1, zx) & "-" & CStr(tablica_kalendarza(pageroot + zx - 1 + 1, 1))
                                Else
                                    _calendarCells(pagerootsek, 1, zx) = _calendarCells(pagerootsek, 1, zx) & "-" & CStr(tablica_kalendarza(pageroot + zx - 1 + 1, 1))
                                End If


                            End If
                        End If

                    Next
                Next
                pagerootsek = pagerootsek + 1
            Loop


            ' Zero cells in January's first row are filled backwards from received_pagetotal. For
            ' example, if January 1st sits in column 4, columns 3, 2 and 1 become 365, 364 and 363
            ' in a non-leap year. Only the first check that finds a zero changes anything, because
            ' it fills every column to its left.
            If _calendarCells(1, 6, 1) = 0 Then
                _calendarCells(1, 6, 1) = received_pagetotal : _calendarCells(1, 5, 1) = received_pagetotal - 1 : _calendarCells(1, 4, 1) = received_pagetotal - 2 : _calendarCells(1, 3, 1) = received_pagetotal - 3 : _calendarCells(1, 2, 1) = received_pagetotal - 4 : _calendarCells(1, 1, 1) = received_pagetotal - 5
            End If
            If _calendarCells(1, 5, 1) = 0 Then
                _calendarCells(1, 5, 1) = received_pagetotal : _calendarCells(1, 4, 1) = received_pagetotal - 1 : _calendarCells(1, 3, 1) = received_pagetotal - 2 : _calendarCells(1, 2, 1) = received_pagetotal - 3 : _calendarCells(1, 1, 1) = received_pagetotal - 4
            End If
            If _calendarCells(1, 4, 1) = 0 Then
                _calendarCells(1, 4, 1) = received_pagetotal : _calendarCells(1, 3, 1) = received_pagetotal - 1 : _calendarCells(1, 2, 1) = received_pagetotal - 2 : _calendarCells(1, 1, 1) = received_pagetotal - 3
            End If
            If _calendarCells(1, 3, 1) = 0 Then
                _calendarCells(1, 3, 1) = received_pagetotal : _calendarCells(1, 2, 1) = received_pagetotal - 1 : _calendarCells(1, 1, 1) = received_pagetotal - 2
            End If
            If _calendarCells(1, 2, 1) = 0 Then
                _calendarCells(1, 2, 1) = received_pagetotal : _calendarCells(1, 1, 1) = received_pagetotal - 1
            End If
            If _calendarCells(1, 1, 1) = 0 Then
                _calendarCells(1, 1, 1) = received_pagetotal
            End If

            ' If December's fifth-row column 2 matches the string table value or holds a joined
            ' "-" value, the row is rewritten as 1 to 6 of the next January, except for 2019, 2024
            ' and 2030.
            If _calendarCells(12, 2, 5) = StringTable.StringTable.LookupString(43630) Or InStr(_calendarCells(12, 2, 5), "-", CompareMethod.Binary) <> 0 Then
                If _borderWidth <> 2019 And _borderWidth <> 2024 And _borderWidth <> 2030 Then
                    _calendarCells(12, 2, 5) = 1
                    _calendarCells(12, 3, 5) = 2
                    _calendarCells(12, 4, 5) = 3
                    _calendarCells(12, 5, 5) = 4
                    _calendarCells(12, 6, 5) = 5
                    _calendarCells(12, 7, 5) = 6
                End If
            End If

            ' Trailing empty December cells are numbered from 1. For example, if column 5 is the
            ' first zero, columns 5 to 7 get 1, 2 and 3. Once a cell is filled, the later checks
            ' find it non-zero and do nothing.
            If _calendarCells(12, 3, 5) = 0 Then
                _calendarCells(12, 3, 5) = 1
                _calendarCells(12, 4, 5) = 2
                _calendarCells(12, 5, 5) = 3
                _calendarCells(12, 6, 5) = 4
                _calendarCells(12, 7, 5) = 5
            End If
            If _calendarCells(12, 4, 5) = 0 Then
                _calendarCells(12, 4, 5) = 1
                _calendarCells(12, 5, 5) = 2
                _calendarCells(12, 6, 5) = 3
                _calendarCells(12, 7, 5) = 4
            End If
            If _calendarCells(12, 5, 5) = 0 Then
                _calendarCells(12, 5, 5) = 1
                _calendarCells(12, 6, 5) = 2
                _calendarCells(12, 7, 5) = 3
            End If
            If _calendarCells(12, 6, 5) = 0 Then
                _calendarCells(12, 6, 5) = 1
                _calendarCells(12, 7, 5) = 2
            End If
            If _calendarCells(12, 7, 5) = 0 Then
                _calendarCells(12, 7, 5) = 1
            End If


            'Nastepna czesc to pobranie nazw dni pracujacych i niepracujacych z pliku:

            If _selectedFilePaths(3) <> "" Then

                ' Each line is one day of the year in order, with '#'-separated fields. Field 1 is
                ' the day label and field 2, which may be missing, is the colour.
                Dim Streamujemy_Nazwy_dni As New System.IO.StreamReader(_selectedFilePaths(3))

                Dim Counter_NazwyDni As Integer = 1
                Dim Line_NazwyDni() As String

                ' ReDim without Preserve clears the label, colour and name-day arrays to the new
                ' year's length before reading, so days that are not read stay empty.
                ReDim Line_NazwyDni(received_pagetotal)
                ReDim YearDayLabels(received_pagetotal)
                ReDim YearDayColors(received_pagetotal)
                ReDim NameDayTexts(received_pagetotal)

                Counter_NazwyDni = 1
                Do Until Counter_NazwyDni = received_pagetotal + 1
                    Try

                        ' At end of file ReadLine returns Nothing, and the Split below then throws
                        ' into the outer Catch.
                        Line_NazwyDni(Counter_NazwyDni) = Streamujemy_Nazwy_dni.ReadLine

                        Dim Linia_podzielona() As String
                        Linia_podzielona = Line_NazwyDni(Counter_NazwyDni).Split("#"c)
                        YearDayLabels(Counter_NazwyDni) = Linia_podzielona(1)
                        Try
                            ' A line with no colour field leaves an empty colour instead of
                            ' stopping the read.
                            YearDayColors(Counter_NazwyDni) = Linia_podzielona(2)
                        Catch ex As Exception
                            YearDayColors(Counter_NazwyDni) = ""
                        End Try


                    Catch ex As Exception
                        ' A line without a label field, or a read past the end, shows the error
                        ' dialog once and stops reading. Days after that keep empty labels.
                        SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKK_blad_swieta, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                        Exit Do
                    End Try

                    Counter_NazwyDni = Counter_NazwyDni + 1
                Loop

                ' The reader is closed only on this path, after the loop ends normally or through
                ' Exit Do.
                Streamujemy_Nazwy_dni.Close()

            End If

            Me.Cursor = Cursors.Default
            ' Redraws the preview of the currently selected month with the rebuilt tables.
            Narysuj_podglad(False, _previewPage)

        End If

    End Sub

    Private Sub HandleMonthChanged(ByVal d As Object, ByVal e As EventArgs) Handles _
        ScaleButton12.Click, ScaleButton11.Click, ScaleButton10.Click, ScaleButton9.Click, ScaleButton8.Click, ScaleButton7.Click, ScaleButton6.Click, ScaleButton5.Click, ScaleButton4.Click, ScaleButton3.Click, ScaleButton2.Click, ScaleButton1.Click

        ' The month number comes from the sender's property with "m" removed. It becomes
        ' _previewPage, the month passed to every redraw.
        _previewPage = Val(CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get).ToString.Replace("m", ""))

        ' Makes the month buttons act as a radio group by checking only the entry whose name
        ' matches the sender, using indices 1 to 12.
        For i As Integer = 1 To 12

            If CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get).ToString = Tabela_Miesiecy_nazwy(i).ToString Then
                Tabela_Miesiecy(i).Checked = True
            Else
                Tabela_Miesiecy(i).Checked = False
            End If


        Next

        Narysuj_podglad(False, _previewPage)

    End Sub

    ''' <summary>
    ''' _isDaysPreviewHeld is true only while the button is held down, and the preview is redrawn on both
    ''' press and release.
    ''' </summary>
    Private Sub HandleDaysPreviewMouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_PodgladDniRoku.MouseDown
        _isDaysPreviewHeld = True
        Narysuj_podglad(False, _previewPage)
    End Sub

    Private Sub HandleDaysPreviewMouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_PodgladDniRoku.MouseUp
        _isDaysPreviewHeld = False
        Narysuj_podglad(False, _previewPage)
    End Sub

    Private Sub ExpandYearButton(sender As System.Object, e As System.EventArgs) Handles btn_ROK.Click
        ' Expanding btn_ROK shows its sub-items so another year can be picked.
        btn_ROK.Expanded = True
    End Sub

    Private Sub HandleHorizontalAlignChanged(d As Object, e As EventArgs) Handles btn_Right.Click, btn_CenterH.Click, btn_Left.Click

        ' The three horizontal buttons act as a radio group. The first checked button below sets
        ' the stored alignment for received_index.
        For i As Integer = 1 To 3

            If CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get).ToString = Tabela_WyrownanH_nazwy(i).ToString Then
                Tabela_WyrownanH(i).Checked = True
            Else
                Tabela_WyrownanH(i).Checked = False
            End If


        Next

        If btn_Left.Checked = True Then
            HorizontalAlignments(received_index) = ceTe.DynamicPDF.TextAlign.Left
        End If

        If btn_CenterH.Checked = True Then
            HorizontalAlignments(received_index) = ceTe.DynamicPDF.TextAlign.Center
        End If

        If btn_Right.Checked = True Then
            HorizontalAlignments(received_index) = ceTe.DynamicPDF.TextAlign.Right
        End If

        Narysuj_podglad(False, _previewPage)

    End Sub

    ''' <summary>
    ''' Vertical positions reuse the TextAlign values: top is stored as Left, centre as Center and
    ''' bottom as Right, so code reading VerticalAlignments has to map them back the same way.
    ''' </summary>
    Private Sub HandleVerticalAlignChanged(d As Object, e As EventArgs) Handles btn_Bottom.Click, btn_CenterV.Click, btn_Top.Click

        For i As Integer = 1 To 3

            If CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get).ToString = Tabela_WyrownanV_nazwy(i).ToString Then
                Tabela_WyrownanV(i).Checked = True
            Else
                Tabela_WyrownanV(i).Checked = False
            End If

        Next

        If btn_Top.Checked = True Then
            VerticalAlignments(received_index) = ceTe.DynamicPDF.TextAlign.Left
        End If

        If btn_CenterV.Checked = True Then
            VerticalAlignments(received_index) = ceTe.DynamicPDF.TextAlign.Center
        End If

        If btn_Bottom.Checked = True Then
            VerticalAlignments(received_index) = ceTe.DynamicPDF.TextAlign.Right
        End If

        Narysuj_podglad(False, _previewPage)

    End Sub


#End Region

    ''' <summary>
    ''' Any change to this slider redraws the current month with the new value.
    ''' </summary>
    Private Sub OnPreviewRequested(sender As Object, e As EventArgs) Handles sb_GlowkaPodKolumnami.ValueChanged
        Narysuj_podglad(False, _previewPage)
    End Sub

    ''' <summary>
    ''' Same redraw for the name-day colour slider.
    ''' </summary>
    Private Sub OnPreviewRefresh(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_ImieninyKolorDnia.ValueChanged
        Narysuj_podglad(False, _previewPage)

    End Sub

End Class
End Namespace
