Imports System.IO
Imports ceTe.DynamicPDF
Imports Font = System.Drawing.Font
Imports SettingsExport

Namespace Prinera
Partial Public Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' How many holiday lines are read, and the upper bound the three holiday arrays are resized
    ''' to; entries 1 through this count are filled and index 0 stays unused.
    ''' </summary>
    Private _holidayLineCount As Integer

    'Kreator_K_TABELA
    Private ReadOnly _usesNamedColor As Boolean()

    ''' <summary>
    ''' Runs only when the dialog returns OK, but the refresh and cursor reset at the end run on
    ''' cancel as well. The chosen path is stored in the slot for the current index before that file
    ''' is parsed.
    ''' </summary>
    Private Sub BrowseSourceFile(ByVal d As Object, ByVal e As System.EventArgs) Handles ButtonX_Otworz.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            _selectedFilePaths(_selectedFileIndex) = OpenFileDialog1.FileName
            ' These two checks are mutually exclusive: an empty path shows the "no selection"
            ' text, and any other path shows only its file name after the sub-item caption.
            If _selectedFilePaths(_selectedFileIndex) = "" Then
                ButtonX_Otworz.Text = ButtonX_Otworz.SubItems("txt" & _selectedFileIndex).Text & ": " & My.Resources.ResourceStrings.txtBrak_wyboru
            End If
            If Not (_selectedFilePaths(_selectedFileIndex) = "") Then
                ButtonX_Otworz.Text = ButtonX_Otworz.SubItems("txt" & _selectedFileIndex).Text & ": " & Path.GetFileName(_selectedFilePaths(_selectedFileIndex))
            End If
            Me.Cursor = Cursors.WaitCursor
            ' Month file: twelve lines of the form "label#note", with line r stored at index r.
            ' For example "A#B" gives label "A" and note "B"; a bare "A" makes index 1 throw, and
            ' the inner catch stores an empty note.
            If _selectedFileIndex = 1 Then
                'Kreator K - Miesiace
                Dim oReader1 As StreamReader = New StreamReader(_selectedFilePaths(1))
                Dim r As Integer = 1
                Dim linia_podzial() As String
                Dim linia_miesiace(12) As String

                For r = 1 To 12 'miesiace
                    Try ' Read from the file and store it to the variable 'line'.
                        ' At end of file ReadLine returns Nothing, so Split throws. The outer
                        ' catch shows the warning and stops reading; entries already read stay,
                        ' and later ones keep their previous values.
                        linia_miesiace(r) = oReader1.ReadLine
                        linia_podzial = linia_miesiace(r).Split("#"c)
                        MonthLabels(r) = linia_podzial(0)
                        Try
                            MonthNotes(r) = linia_podzial(1)
                        Catch ex As Exception
                            MonthNotes(r) = ""
                        End Try
                    Catch ex As Exception
                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKK_blad_miesiace, My.Resources.ResourceStrings.txtKomunikat, , "", "", "!"c, False)
                        Exit For
                    End Try
                Next
                oReader1.Close()
            End If
            ' Weekday file: r starts at 0, so eight lines fill indexes 0 to 7. The part before '#'
            ' goes to ColumnHeaders and the part after it to RowHeaders, which is empty when there
            ' is no '#'.
            If _selectedFileIndex = 2 Then
                'Kreator K - Tygodnie
                Dim oReader2 As StreamReader = New StreamReader(_selectedFilePaths(2))
                Dim r As Integer = 1
                Dim linia_podzial() As String
                Dim linia_tygodnie(7) As String

                For r = 0 To 7 'dni tygodnia
                    Try ' Read from the file and store it to the variable 'line'.
                        linia_tygodnie(r) = oReader2.ReadLine
                        linia_podzial = linia_tygodnie(r).Split("#"c)
                        ColumnHeaders(r) = linia_podzial(0)
                        Try
                            RowHeaders(r) = linia_podzial(1)
                        Catch ex As Exception
                            RowHeaders(r) = ""
                        End Try
                    Catch ex As Exception
                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKK_blad_tydzien, My.Resources.ResourceStrings.txtKomunikat, , "", "", "!"c, False)
                        Exit For
                    End Try
                Next
                oReader2.Close()
            End If
            ' Holiday file: field 0 of each line is skipped. "a#b#c#d" gives label "b", colour "c"
            ' and name-day text "d". A line with no '#' fails at field 1, so the warning is shown
            ' and reading stops.
            If _selectedFileIndex = 3 Then
                'Kreator K - Swieta
                Dim oReader3 As StreamReader = New StreamReader(_selectedFilePaths(3))
                Dim r As Integer = 1
                Dim linia_podzial() As String
                Dim linia_swieta(_holidayLineCount) As String

                ' ReDim without Preserve drops the previous holiday data, so after an early stop
                ' the unread entries are Nothing rather than old values.
                ReDim YearDayLabels(_holidayLineCount)
                ReDim YearDayColors(_holidayLineCount)
                ReDim NameDayTexts(_holidayLineCount)

                For r = 1 To _holidayLineCount 'swieta stale i ruchome
                    Try ' Read from the file and store it to the variable 'line'.
                        linia_swieta(r) = oReader3.ReadLine 'assuming line is a String
                        linia_podzial = linia_swieta(r).Split("#"c)
                        YearDayLabels(r) = linia_podzial(1)
                        Try
                            YearDayColors(r) = linia_podzial(2)
                        Catch ex As Exception
                            YearDayColors(r) = ""
                        End Try
                        Try
                            NameDayTexts(r) = linia_podzial(3)
                        Catch ex As Exception
                            NameDayTexts(r) = ""
                        End Try
                    Catch ex As Exception
                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKK_blad_swieta, My.Resources.ResourceStrings.txtKomunikat, , "", "", "!"c, False)
                        Exit For
                    End Try
                Next
                oReader3.Close()
            End If

            ' Redraws only after a file was chosen, using the page currently shown.
            Narysuj_podglad(False, _previewPage)
        End If
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OnFillColorChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles _
    bi1.Click, bi3.Click, MenuItem4.Click, MenuItem9.Click, MenuItem10.Click, MenuItem11.Click, MenuItem13.Click, MenuItem12.Click, _
    MenuItem14.Click, MenuItem15.Click, MenuItem7.Click, MenuItem8.Click, MenuItem2.Click, OptionItem5.Click, OptionItem6.Click, bi16.Click
        ' The sender is late-bound: "ButtonItem" is removed from its Name and Val reads the
        ' leading number. A sender named "ButtonItem7" selects slot 7; a remainder with no leading
        ' digits gives 0.
        _fillColorIndex = Val(d.Name.ToString.Replace("ButtonItem", ""))
        ' The caption depends on the slot's flag. When it is False the caption shows the first
        ' colour component and three numeric values; when True it shows the colour name and shade
        ' level.
        If ab_Kolorowe_Tlo(_fillColorIndex) = False Then
            btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems("ButtonItem" & _fillColorIndex).Text & ": " & FirstColorComponent(_fillColorIndex) & " (kolor: " & GreenValues(_fillColorIndex) & ", " & BlueValues(_fillColorIndex) & ", " & AlphaValues(_fillColorIndex)
        End If
        If ab_Kolorowe_Tlo(_fillColorIndex) Then
            btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems("ButtonItem" & _fillColorIndex).Text & ": " & ColorNames(_fillColorIndex) & ", " & My.Resources.ResourceStrings.txtOdcien & ": " & ShadeLevels(_fillColorIndex)

        End If
    End Sub

    Private Sub OnSheetWidthChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_WysArkusz.ValueChanged, nud_SzerArkusz.ValueChanged
        ' One handler serves both sheet controls, so both are disabled during the redraw and
        ' enabled again once it returns.
        nud_SzerArkusz.Enabled = False 'nie chce mi sie inaczej tego obsluzyc
        nud_WysArkusz.Enabled = False
        Narysuj_podglad(False, _previewPage)
        nud_SzerArkusz.Enabled = True
        nud_WysArkusz.Enabled = True
    End Sub


    ''' <summary>
    ''' Margin handlers follow the same disable, redraw, re-enable pattern for their own control.
    ''' </summary>
    Private Sub OnBottomMarginChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_Bottom.ValueChanged
        nud_Bottom.Enabled = False
        Narysuj_podglad(False, _previewPage)
        nud_Bottom.Enabled = True
    End Sub


    Private Sub OnLeftMarginChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_Left.ValueChanged
        nud_Left.Enabled = False
        Narysuj_podglad(False, _previewPage)
        nud_Left.Enabled = True
    End Sub

    Private Sub OnRightMarginChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_Right.ValueChanged
        nud_Right.Enabled = False
        Narysuj_podglad(False, _previewPage)
        nud_Right.Enabled = True
    End Sub

    ''' <summary>
    ''' Panels act as an accordion: expanding this one collapses the other four. The title font is
    ''' bold while the panel is expanded and regular otherwise.
    ''' </summary>
    Private Sub OnFirstPanelExpandedChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel1.ExpandedChanged
        If ExpandablePanel1.Expanded Then
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
            ExpandablePanel5.Expanded = False
        End If
        If ExpandablePanel1.Expanded Then
            ExpandablePanel1.TitleStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
        Else
            ExpandablePanel1.TitleStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Same accordion rule, with panel 2 as the one kept open.
    ''' </summary>
    Private Sub OnSecondPanelExpandedChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel2.ExpandedChanged
        If ExpandablePanel2.Expanded Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
            ExpandablePanel5.Expanded = False
        End If
        If ExpandablePanel2.Expanded Then
            ExpandablePanel2.TitleStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
        Else
            ExpandablePanel2.TitleStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Same accordion rule, with panel 3 as the one kept open.
    ''' </summary>
    Private Sub OnThirdPanelExpandedChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel3.ExpandedChanged
        If ExpandablePanel3.Expanded Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel4.Expanded = False
            ExpandablePanel5.Expanded = False
        End If
        If ExpandablePanel3.Expanded Then
            ExpandablePanel3.TitleStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
        Else
            ExpandablePanel3.TitleStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Same accordion rule, with panel 4 as the one kept open.
    ''' </summary>
    Private Sub OnFourthPanelExpandedChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel4.ExpandedChanged
        If ExpandablePanel4.Expanded Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel5.Expanded = False
        End If
        If ExpandablePanel4.Expanded Then
            ExpandablePanel4.TitleStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
        Else
            ExpandablePanel4.TitleStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
        End If
    End Sub
    ''' <summary>
    ''' Same accordion rule, with panel 5 as the one kept open.
    ''' </summary>
    Private Sub OnFifthPanelExpandedChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel5.ExpandedChanged
        If ExpandablePanel5.Expanded Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
        End If
        If ExpandablePanel5.Expanded Then
            ExpandablePanel5.TitleStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
        Else
            ExpandablePanel5.TitleStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
        End If
    End Sub
    ''' <summary>
    ''' Changing the table-drawing switch only needs a redraw of the current page.
    ''' </summary>
    Private Sub OnPreviewRefreshRequested(ByVal d As Object, ByVal e As System.EventArgs) Handles sb_RysujTabele.ValueChanged
        Narysuj_podglad(False, _previewPage)
    End Sub

    ''' <summary>
    ''' Line thickness uses the same disable, redraw, re-enable pattern as the margin controls.
    ''' </summary>
    Private Sub OnLineThicknessChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_GruboscKreski.ValueChanged
        nud_GruboscKreski.Enabled = False
        Narysuj_podglad(False, _previewPage)
        nud_GruboscKreski.Enabled = True
    End Sub
    ''' <summary>
    ''' The file must hold at least 50 data lines after the count line; otherwise indexing throws.
    ''' The Finally closes the reader on every path, but exceptions still reach the caller.
    ''' _isPreviewReady is cleared at the start and is not set again here.
    ''' </summary>
    Sub OdczytajBiezaceUstawienia_KreatorK(ByVal plik As String)
        _isPreviewReady = False
        Dim myReader As StreamReader = New StreamReader(plik)
        Try
        Dim r As Integer = 1
        Dim wiersz() As String
        ' Split() with no argument splits on whitespace. The first token is converted to Integer,
        ' for example "50" gives 50 rows, stored at indexes 1 to 50.
        Dim ile_wierszy As Integer = myReader.ReadLine.Split()(0)
        Dim listawierszy(ile_wierszy) As String
        For r = 1 To ile_wierszy 'dodajemy wiersze do listy
            listawierszy(r) = myReader.ReadLine
        Next
        'tabele
        r = 1
        Do
            wiersz = listawierszy(r).Split()
            ab_Kolorowe_Tlo(r) = wiersz(0)
            FirstColorComponent(r) = wiersz(1)
            AlphaValues(r) = wiersz(2)
            GreenValues(r) = wiersz(3)
            BlueValues(r) = wiersz(4)
            ColorNames(r) = wiersz(5).Replace(".afm", ".otf")
            If ColorNames(r) = "winding.otf" Then ColorNames(r) = "Pzdgfont.otf"
            ShadeLevels(r) = wiersz(6)

            r += 1
        Loop Until r = 17 + 1

        'czcionki
        Dim blad_podczas_wczytania_czcionek As Boolean = True
        r = 18
        Do
            Dim name1 As String = listawierszy(r)
            If System.IO.File.Exists(Path.Combine(SettingsExporter.FontsFolderPath, name1)) Then
                _fontNames(r - 17) = Path.Combine(SettingsExporter.FontsFolderPath, name1)
                _openTypeFonts(r - 17) = New ceTe.DynamicPDF.Text.OpenTypeFont(Path.Combine(SettingsExporter.FontsFolderPath, name1)) With {.Embed = True}
            Else
                _fontNames(r - 17) = Path.Combine(SettingsExporter.FontsFolderPath, "kalendarz.otf")
                _openTypeFonts(r - 17) = New ceTe.DynamicPDF.Text.OpenTypeFont(Path.Combine(SettingsExporter.FontsFolderPath, "kalendarz.otf")) With {.Embed = True}
                If Not (name1.ToLower = "brak(standard)") Then blad_podczas_wczytania_czcionek = False
            End If
            r += 1
        Loop Until r = 32 + 1

        ' The warning is shown at most once, after all fifteen fonts are read.
        If blad_podczas_wczytania_czcionek = False Then SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKK_blad_fonty, My.Resources.ResourceStrings.txtKomunikat, , "", "", "!"c, False)

        r = 33
        Do
            wiersz = listawierszy(r).Split() 'h,v
            _fontSizes(r - 32) = Convert.ToInt32(Decimal.Parse(wiersz(0).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture))
            _lineSpacings(r - 32) = Convert.ToSingle(Decimal.Parse(wiersz(1).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture))
            CellVerticalOffsets(r - 32) = Convert.ToSingle(Decimal.Parse(wiersz(2).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture))
            If wiersz(3) = "left" Then HorizontalAlignments(r - 32) = TextAlign.Left
            If wiersz(3) = "center" Then HorizontalAlignments(r - 32) = TextAlign.Center
            If wiersz(3) = "right" Then HorizontalAlignments(r - 32) = TextAlign.Right
            If wiersz(4) = "top" Then VerticalAlignments(r - 32) = VAlign.Top
            If wiersz(4) = "center" Then VerticalAlignments(r - 32) = VAlign.Center
            If wiersz(4) = "bottom" Then VerticalAlignments(r - 32) = VAlign.Bottom
            r += 1
        Loop Until r = 47 + 1

        'podstawowe_pozostale
        wiersz = listawierszy(48).Split()
        ' Setting these control values can raise their ValueChanged handlers above, which redraw
        ' the preview during loading.
        nud_SzerArkusz.Value = Decimal.Parse(wiersz(0).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
        nud_WysArkusz.Value = Decimal.Parse(wiersz(1).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
        nud_Boczek.Value = Decimal.Parse(wiersz(2).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
        nud_Glowka.Value = Decimal.Parse(wiersz(3).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
        ' Fields 4–7 are optional. A missing or unparsable field sets the default margin instead
        ' (top 13, left 10, bottom 7, right 10), so a line with only four fields still loads.
        Try
            nud_Top.Value = Decimal.Parse(wiersz(4).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            nud_Top.Value = 13
        End Try
        Try
            nud_Left.Value = Decimal.Parse(wiersz(5).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            nud_Left.Value = 10
        End Try
        Try
            nud_Bottom.Value = Decimal.Parse(wiersz(6).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            nud_Bottom.Value = 7
        End Try
        Try
            nud_Right.Value = Decimal.Parse(wiersz(7).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            nud_Right.Value = 10
        End Try

        wiersz = listawierszy(49).Split()
        sb_RysujTabele.Value = wiersz(0)
        nud_GruboscKreski.Value = Decimal.Parse(wiersz(1).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)

        wiersz = listawierszy(50).Split()
        sb_GlowkaPodKolumnami.Value = wiersz(0)
        sb_DniTygodniaKolorKolumn.Value = wiersz(1)
        sb_ImieninyKolorDnia.Value = wiersz(2)
        nud_Spad.Value = Decimal.Parse(wiersz(3).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
        Finally
            ' Runs whether the block finished or threw partway, so the file is never left open by
            ' this method.
            myReader.Close()
        End Try
    End Sub
End Class
End Namespace
