' Saves the current layout as a plain text template, writing one value or one separator-joined
' group per line in a fixed order that a reader must follow line for line. The file begins with
' three header lines: Info_ver.usto_4, the running program version and Info_ver.usto_5. Next come
' the page settings, FilePaths(0), and then the data for eight slots, indexed 1 to 8, kept in
' parallel form arrays. Info_ver.usto_6 is written last. The Save button handler asks for a target
' path, remembers it in SelectedFilePath and passes it to Zapisz_uklad_Nakladacz.
Imports System.Globalization

Namespace Prinera
Partial Public Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

#Region " ZMIENNE GLOBALNE"

    ' Nazwa pliku xml szablonu dla tego projektu
    ' Jeżeli 0 to nie pokazuj wymiarów kartonów jak 1 to pokazuj wymiary kartonów

    '
    ' Odpowiadniki
#End Region

#Region " ZAPIS PARAMETRÓW POZYCONOWANIA KNTOUROWNICY DO PLIKU"
    ' Zapis parametrów do pliku
    Sub Zapisz_uklad_Nakladacz(ByVal nazwa_szablonu As String)
        '
        Dim wfile As System.IO.StreamWriter = Nothing
        ' Every failure in this block, from creating the file to the final write, goes to the
        ' single Catch below.
        Try
            ' The StreamWriter(path) constructor creates the file or overwrites an existing one,
            ' using UTF-8 by default. If it throws, wfile stays Nothing, and the Catch checks for
            ' that before closing.
            wfile = New System.IO.StreamWriter(nazwa_szablonu)
            ' The wait cursor stays on through the writes and is restored only after the last line
            ' is written.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            '
            With wfile
                '
                .WriteLine(Info_ver.usto_4)                                   ' Wersja szablonu
                .WriteLine(My.Application.Info.Version.ToString)              ' Wersja programu
                .WriteLine(Info_ver.usto_5)

                ' This value goes through the default WriteLine overload, so its text form depends
                ' on the control's value type rather than on a chosen culture.
                .WriteLine(SB_RozmiarStronyDefiniowany.Value)                ' Rozmiar strony definiowany

                ' Invariant culture keeps the decimal point independent of the Windows locale. A
                ' width of 210.5 is written as "210.5" even on a machine that shows "210,5", so
                ' the four fields split on Info_ver.usto_2 parse back to the same numbers.
                .WriteLine(      ' szerokość|wysokosc|spad|ilosc stron zdefiniowana
                    NUD_szerokosc_strony_NK.Value.ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 &
                    NUD_wysokosc_strony_NK.Value.ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 &
                    nud_Spad.Value.ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 &
                    II_IloscStronDefiniowany.Value.ToString(CultureInfo.InvariantCulture))

                ' Index 0 of FilePaths is stored here on its own. Indices 1 to 8 follow later in
                ' the per-slot block, so the line order must match the reader exactly.
                .WriteLine(FilePaths(0))
                '
                .WriteLine(II_OdStronyBazowy.Value & Info_ver.usto_2 & II_DoStronyBazowy.Value & Info_ver.usto_2 & II_MnoznikBazowy.Value)
                '
                .WriteLine(SB_Polacz.Value)                ' Połączenie naprzemienne
                '  Ranty białe górne
                .WriteLine(_fileNames(1))
                '
                .WriteLine(_fileNames(2))
                '
                .WriteLine(_fileNames(3))
                '
                .WriteLine(_fileNames(4))
                '
                .WriteLine(_fileNames(5))
                '
                .WriteLine(_fileNames(6))
                '
                .WriteLine(_fileNames(7))
                '
                .WriteLine(_fileNames(8))
                '  Tekstury kartonów
                .WriteLine(FilePaths(1))
                '
                .WriteLine(FilePaths(2))
                '
                .WriteLine(FilePaths(3))
                '
                .WriteLine(FilePaths(4))
                '
                .WriteLine(FilePaths(5))
                '
                .WriteLine(FilePaths(6))
                '
                .WriteLine(FilePaths(7))
                '
                .WriteLine(FilePaths(8))
                '  Ilość stron zdefiniowana
                .WriteLine(FileGroups(1) & Info_ver.usto_2 & FileGroups(2) & Info_ver.usto_2 & FileGroups(3) & Info_ver.usto_2 & FileGroups(4) & Info_ver.usto_2 & FileGroups(5) & Info_ver.usto_2 & FileGroups(6) & Info_ver.usto_2 & FileGroups(7) & Info_ver.usto_2 & FileGroups(8))
                '  Ilość stron ze spadem
                .WriteLine(ItemToPages(1) & Info_ver.usto_2 & ItemToPages(2) & Info_ver.usto_2 & ItemToPages(3) & Info_ver.usto_2 & ItemToPages(4) & Info_ver.usto_2 & ItemToPages(5) & Info_ver.usto_2 & ItemToPages(6) & Info_ver.usto_2 & ItemToPages(7) & Info_ver.usto_2 & ItemToPages(8))
                '  Gramatura kartonu
                .WriteLine(ItemFromPages(1) & Info_ver.usto_2 & ItemFromPages(2) & Info_ver.usto_2 & ItemFromPages(3) & Info_ver.usto_2 & ItemFromPages(4) & Info_ver.usto_2 & ItemFromPages(5) & Info_ver.usto_2 & ItemFromPages(6) & Info_ver.usto_2 & ItemFromPages(7) & Info_ver.usto_2 & ItemFromPages(8))
                '  Odstęp zadrukowania
                .WriteLine(ItemCopyCounts(1) & Info_ver.usto_2 & ItemCopyCounts(2) & Info_ver.usto_2 & ItemCopyCounts(3) & Info_ver.usto_2 & ItemCopyCounts(4) & Info_ver.usto_2 & ItemCopyCounts(5) & Info_ver.usto_2 & ItemCopyCounts(6) & Info_ver.usto_2 & ItemCopyCounts(7) & Info_ver.usto_2 & ItemCopyCounts(8))
                '  Projekt powtarzalny
                .WriteLine(IsFixedPage(1) & Info_ver.usto_2 & IsFixedPage(2) & Info_ver.usto_2 & IsFixedPage(3) & Info_ver.usto_2 & IsFixedPage(4) & Info_ver.usto_2 & IsFixedPage(5) & Info_ver.usto_2 & IsFixedPage(6) & Info_ver.usto_2 & IsFixedPage(7) & Info_ver.usto_2 & IsFixedPage(8))
                '  Wysokość strony
                .WriteLine(_verticalOffsets(1).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _verticalOffsets(2).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _verticalOffsets(3).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _verticalOffsets(4).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _verticalOffsets(5).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _verticalOffsets(6).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _verticalOffsets(7).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _verticalOffsets(8).ToString(CultureInfo.InvariantCulture))
                '  Szerokość strony
                .WriteLine(_horizontalOffsets(1).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _horizontalOffsets(2).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _horizontalOffsets(3).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _horizontalOffsets(4).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _horizontalOffsets(5).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _horizontalOffsets(6).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _horizontalOffsets(7).ToString(CultureInfo.InvariantCulture) & Info_ver.usto_2 & _horizontalOffsets(8).ToString(CultureInfo.InvariantCulture))
                '  Szerokość strony wg. rodzaju
                .WriteLine(_horizontalAlignments(1) & Info_ver.usto_2 & _horizontalAlignments(2) & Info_ver.usto_2 & _horizontalAlignments(3) & Info_ver.usto_2 & _horizontalAlignments(4) & Info_ver.usto_2 & _horizontalAlignments(5) & Info_ver.usto_2 & _horizontalAlignments(6) & Info_ver.usto_2 & _horizontalAlignments(7) & Info_ver.usto_2 & _horizontalAlignments(8))
                '  Wysokość strony wg. rodzaju
                .WriteLine(_verticalAlignments(1) & Info_ver.usto_2 & _verticalAlignments(2) & Info_ver.usto_2 & _verticalAlignments(3) & Info_ver.usto_2 & _verticalAlignments(4) & Info_ver.usto_2 & _verticalAlignments(5) & Info_ver.usto_2 & _verticalAlignments(6) & Info_ver.usto_2 & _verticalAlignments(7) & Info_ver.usto_2 & _verticalAlignments(8))
                '
                .WriteLine(ActiveItemIndex)                              ' Pokazywanie wymiarów na karotnach 0 nie 1 tak
                '
                .WriteLine(Info_ver.usto_6)                              ' Zapis końca pliku
            End With
            ' This line is reached only when every write succeeded.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Close flushes the buffered text to disk and releases the file. Without it, the
            ' trailing lines, including the final Info_ver.usto_6 line, might never reach the
            ' file.
            wfile.Close()
        Catch ex As Exception
            ' The message shows the file name currently held by SaveFileDialog_GK, followed by the
            ' looked-up caption and text, and the method then returns without rethrowing.
            SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & vbNewLine &
                 SaveFileDialog_GK.FileName, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            ' wfile is Nothing when the constructor itself failed. Otherwise closing here releases
            ' the handle so the file is not left locked after a failed write.
            If wfile IsNot Nothing Then wfile.Close()
        End Try
    End Sub

    ' Kontrolka i zdarzenia "Zapisz"
    Private Sub SaveLayoutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Zapisz.Click
        '
        If SelectedFilePath <> "" Then
            ' Ustawianie obecnego katalogu
            ' Zmiana katalogu na katalog bieżacego pliku
            SaveFileDialog_GK.InitialDirectory = System.IO.Path.GetDirectoryName(SelectedFilePath)
            ' Wstawianie dazwy bieżacego pliku do okna zapisu
            SaveFileDialog_GK.FileName = System.IO.Path.GetFileName(SelectedFilePath)
        Else
            ' Clearing the name keeps the dialog from offering the name left over from an earlier
            ' use when no file is current.
            SaveFileDialog_GK.FileName = ""
        End If
        '
        If (SaveFileDialog_GK.ShowDialog() = DialogResult.OK) Then
            ' The chosen path is stored before saving, so the next Save opens in the same folder
            ' with the same name already filled in. It is stored even if the write then fails.
            SelectedFilePath = SaveFileDialog_GK.FileName
            ' Wywołanie metody zapisującej Ustawienia
            Zapisz_uklad_Nakladacz(SelectedFilePath)
        End If
        ' Refresh runs whether the dialog was confirmed or cancelled, repainting the form after
        ' the modal dialog closes.
        Refresh()
    End Sub
#End Region
End Class
End Namespace
