' Loads a saved settings file into this form and builds the PDF colours and fonts those settings
' need. It skips a header up to a line of equals signs, reads a count line, then reads that many
' numbered lines. Those lines fill two rectangle slots (the _pm arrays, RectangleEnabled, Colors),
' two alternate slots (the _rt arrays, AltSectionEnabled, AltColors), fonts, alignments and
' phrases. Each named ink other than "Biały" is also written to the shared
' SettingsExporter.FontCache. SettingsExporter.IsLoading stays True for the whole read and is
' reset on every exit path.
Imports System.IO
Imports System.Globalization

Namespace Prinera
Partial Public Class Dodatkowe_Renumerator
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' The reader is opened before the Try, so a missing or locked file throws to the caller
    ''' instead of being swallowed by the Catch below.
    ''' </summary>
    Public Sub OdczytajBiezaceUstawienia_Renumerator(ByVal plik As String)
        'teraz odczytujemy i prezentujemy
        Dim myStream As New StreamReader(plik)

        Try
            ' Every exit path below sets this back to False (early exit, success and Catch), and
            ' any new exit must do the same.
            SettingsExport.SettingsExporter.IsLoading = True
            'odczytanie
            Dim linia As String = ""

            Dim numer As Integer = 1
            ' Becomes True only when the end of the stream is reached before the separator line is
            ' seen.
            Dim koniec As Boolean = False 'blad w pliku
            ' The end check follows each read, so the separator must be followed by at least one
            ' more line; if it is the last line or is missing, the file takes the bad-file branch.
            Do Until linia = "=================================="

                linia = myStream.ReadLine()
                If myStream.EndOfStream = True Then
                    koniec = True
                    myStream.Close()

                    If File.Exists(plik) Then File.Delete(plik)


                    ' The bad file is closed and deleted first, then WriteFullConfig is called;
                    ' the same path is reopened afterwards, and if nothing exists there the reopen
                    ' throws and the Catch ends the load.
                    SettingsExport.SettingsExporter.WriteFullConfig() 'jest zly, sprobuje odpalic standard

                    Exit Do
                End If
            Loop

            ' myStream is replaced by the reopened reader so the Catch closes the current one; no
            ' separator is sought this time, so the first line is skipped and the count is
            ' expected on the second line.
            If koniec Then
                'sytuacja gdy  nie bylo standardu i opisu standardu
                myStream = New StreamReader(plik)
                linia = myStream.ReadLine()
                ' A file with a single line stops the load here, with IsLoading reset.
                If myStream.EndOfStream = True Then
                    SettingsExport.SettingsExporter.IsLoading = False
                    myStream.Close()
                    Exit Sub

                End If
            End If

            'opis
            Dim opis As Integer = CType(myStream.ReadLine.Split(",")(0), Integer)
            ' VB array bounds are upper bounds, so this holds opis+1 slots; slot 0 stays unused
            ' and lines go into 1..opis to match the numbering below. Slots up to 16 are read
            ' below, so a count under 16 ends in an index error that the Catch swallows.
            Dim obiektPodglad(opis) As String

            For x As Integer = 1 To opis
                ' ReadLine gives Nothing past the end of the stream, so a short file leaves empty
                ' slots that fail later on conversion.
                obiektPodglad(x) = myStream.ReadLine()
            Next

            Dim dane() As String 'dane

            'parzysta
            SB_PMna_parzystej_symetrycznie.Value = CType(obiektPodglad(1), Boolean)
            dane = obiektPodglad(2).Split(",")
            RectangleEnabled(1) = CType(dane(0), Boolean)
            ' Because fields are split on commas, decimals must use a period; parsing with the
            ' invariant culture keeps that meaning on any system locale before narrowing to
            ' Single.
            _pmX(1) = CType(Decimal.Parse(dane(1).Replace(",", "."), CultureInfo.InvariantCulture), Single)
            _pmWidth(1) = CType(Decimal.Parse(dane(2).Replace(",", "."), CultureInfo.InvariantCulture), Single)
            _pmY(1) = CType(Decimal.Parse(dane(3).Replace(",", "."), CultureInfo.InvariantCulture), Single)
            _pmHeight(1) = CType(Decimal.Parse(dane(4).Replace(",", "."), CultureInfo.InvariantCulture), Single)
            Slider_Nud_PMX.Maximum = CType(dane(5), Integer)
            Slider_Nud_PMY.Maximum = CType(dane(6), Integer)

            dane = obiektPodglad(3).Split(",")
            ' Colour line layout: named flag, cyan, black, magenta, yellow, ink name, tint. Black
            ' comes second here, unlike the C,M,Y,K order used in the constructors and FontCache
            ' strings.
            _pmIsNamedColor(1) = CType(dane(0), Boolean)
            _pmCyan(1) = CType(dane(1), Integer)
            _pmBlack(1) = CType(dane(2), Integer)
            _pmMagenta(1) = CType(dane(3), Integer)
            _pmYellow(1) = CType(dane(4), Integer)
            ' Null characters are stripped, and the name "Brak do wydruku" is mapped onto "Biały"
            ' so both take the white branch below.
            _pmColorNames(1) = dane(5).Replace(ControlChars.NullChar, "")
            If _pmColorNames(1) = "Brak do wydruku" Then _pmColorNames(1) = "Biały"
            ' The tint must fit a Byte (0 to 255), or the conversion throws and the Catch ends the
            ' load.
            SpotTints(1) = CType(dane(6), Byte)
            If _pmIsNamedColor(1) = False Then
                ' Percentages become fractions; Integer / Integer yields a Double in VB, so 50
                ' becomes 0.5 rather than 0.
                Colors(1) = New ceTe.DynamicPDF.CmykColor(_pmCyan(1) / 100, _pmMagenta(1) / 100, _pmYellow(1) / 100, _pmBlack(1) / 100)
            End If
            If _pmIsNamedColor(1) = True Then

                Dim spotcolorinkNew2 As New ceTe.DynamicPDF.CmykColor(_pmCyan(1) / 100, _pmMagenta(1) / 100, _pmYellow(1) / 100, _pmBlack(1) / 100)
                Dim spotcolorinkNew As New ceTe.DynamicPDF.SpotColorInk(_pmColorNames(1), spotcolorinkNew2)
                ' The tint is also a percentage, so 80 gives 0.8 of the spot ink, whose alternate
                ' colour is the CMYK value built just above.
                Colors(1) = New ceTe.DynamicPDF.SpotColor(SpotTints(1) / 100, spotcolorinkNew)
                If _pmColorNames(1) = "Biały" Then
                    ' A "Biały" ink is replaced by the shared CutMarkInk, dropping the ink built
                    ' from this line's CMYK values, and it is not added to FontCache.
                    Colors(1) = New ceTe.DynamicPDF.SpotColor(SpotTints(1) / 100, App.Geometry.ImpositionState.CutMarkInk)
                End If
                If _pmColorNames(1) <> "Biały" Then
                    ' Removing first lets a name that repeats across slots or loads store its
                    ' latest values; the stored value is C,M,Y,K, e.g. "0,100,0,0".
                    SettingsExport.SettingsExporter.FontCache.Remove(_pmColorNames(1))
                    SettingsExport.SettingsExporter.FontCache.Add(_pmColorNames(1), _pmCyan(1) & "," & _pmMagenta(1) & "," & _pmYellow(1) & "," & _pmBlack(1))
                End If

            End If

            'renumerator
            dane = obiektPodglad(4).Split(",")
            RectangleEnabled(2) = CType(dane(0), Boolean)
            _pmX(2) = CType(Decimal.Parse(dane(1).Replace(",", "."), CultureInfo.InvariantCulture), Single)
            _pmWidth(2) = CType(Decimal.Parse(dane(2).Replace(",", "."), CultureInfo.InvariantCulture), Single)
            _pmY(2) = CType(Decimal.Parse(dane(3).Replace(",", "."), CultureInfo.InvariantCulture), Single)
            _pmHeight(2) = CType(Decimal.Parse(dane(4).Replace(",", "."), CultureInfo.InvariantCulture), Single)

            dane = obiektPodglad(5).Split(",")
            _pmIsNamedColor(2) = CType(dane(0), Boolean)
            _pmCyan(2) = CType(dane(1), Integer)
            _pmBlack(2) = CType(dane(2), Integer)
            _pmMagenta(2) = CType(dane(3), Integer)
            _pmYellow(2) = CType(dane(4), Integer)
            _pmColorNames(2) = dane(5).Replace(ControlChars.NullChar, "")
            If _pmColorNames(2) = "Brak do wydruku" Then _pmColorNames(2) = "Biały"
            SpotTints(2) = CType(dane(6), Byte)
            If _pmIsNamedColor(2) = False Then
                Colors(2) = New ceTe.DynamicPDF.CmykColor(_pmCyan(2) / 100, _pmMagenta(2) / 100, _pmYellow(2) / 100, _pmBlack(2) / 100)
            End If
            If _pmIsNamedColor(2) = True Then

                Dim spotcolorinkNew2 As New ceTe.DynamicPDF.CmykColor(_pmCyan(2) / 100, _pmMagenta(2) / 100, _pmYellow(2) / 100, _pmBlack(2) / 100)
                Dim spotcolorinkNew As New ceTe.DynamicPDF.SpotColorInk(_pmColorNames(2), spotcolorinkNew2)
                Colors(2) = New ceTe.DynamicPDF.SpotColor(SpotTints(2) / 100, spotcolorinkNew)

                If _pmColorNames(2) = "Biały" Then
                    Colors(2) = New ceTe.DynamicPDF.SpotColor(SpotTints(2) / 100, App.Geometry.ImpositionState.CutMarkInk)
                End If
                If _pmColorNames(2) <> "Biały" Then
                    SettingsExport.SettingsExporter.FontCache.Remove(_pmColorNames(2))
                    SettingsExport.SettingsExporter.FontCache.Add(_pmColorNames(2), _pmCyan(2) & "," & _pmMagenta(2) & "," & _pmYellow(2) & "," & _pmBlack(2))

                End If
            End If

            SB_RTna_parzystej_symetrycznie.Value = CType(obiektPodglad(6), Boolean)

            dane = obiektPodglad(7).Split(",")
            AltSectionEnabled(1) = CType(dane(0), Boolean)
            _rtX(1) = CType(Decimal.Parse(dane(1).Replace(",", "."), CultureInfo.InvariantCulture), Single)
            _rtWidth(1) = CType(Decimal.Parse(dane(2).Replace(",", "."), CultureInfo.InvariantCulture), Single)
            _rtY(1) = CType(Decimal.Parse(dane(3).Replace(",", "."), CultureInfo.InvariantCulture), Single)
            _rtHeight(1) = CType(Decimal.Parse(dane(4).Replace(",", "."), CultureInfo.InvariantCulture), Single)

            dane = obiektPodglad(8).Split(",")
            _rtIsNamedColor(1) = CType(dane(0), Boolean)
            _rtCyan(1) = CType(dane(1), Integer)
            _rtBlack(1) = CType(dane(2), Integer)
            _rtMagenta(1) = CType(dane(3), Integer)
            _rtYellow(1) = CType(dane(4), Integer)
            _rtColorNames(1) = dane(5).Replace(ControlChars.NullChar, "")
            If _rtColorNames(1) = "Brak do wydruku" Then _rtColorNames(1) = "Biały"
            AltSpotTints(1) = CType(dane(6), Byte)
            If _rtIsNamedColor(1) = False Then
                AltColors(1) = New ceTe.DynamicPDF.CmykColor(_rtCyan(1) / 100, _rtMagenta(1) / 100, _rtYellow(1) / 100, _rtBlack(1) / 100)
            End If
            If _rtIsNamedColor(1) = True Then

                Dim spotcolorinkNew2 As New ceTe.DynamicPDF.CmykColor(_rtCyan(1) / 100, _rtMagenta(1) / 100, _rtYellow(1) / 100, _rtBlack(1) / 100)
                Dim spotcolorinkNew As New ceTe.DynamicPDF.SpotColorInk(_rtColorNames(1), spotcolorinkNew2)
                AltColors(1) = New ceTe.DynamicPDF.SpotColor(AltSpotTints(1) / 100, spotcolorinkNew)
                If _rtColorNames(1) = "Biały" Then
                    AltColors(1) = New ceTe.DynamicPDF.SpotColor(AltSpotTints(1) / 100, App.Geometry.ImpositionState.CutMarkInk)
                End If
                If _rtColorNames(1) <> "Biały" Then
                    SettingsExport.SettingsExporter.FontCache.Remove(_rtColorNames(1))
                    SettingsExport.SettingsExporter.FontCache.Add(_rtColorNames(1), _rtCyan(1) & "," & _rtMagenta(1) & "," & _rtYellow(1) & "," & _rtBlack(1))
                End If

            End If

            'renumerator
            dane = obiektPodglad(9).Split(",")
            AltSectionEnabled(2) = CType(dane(0), Boolean)
            _rtX(2) = CType(Decimal.Parse(dane(1).Replace(",", "."), CultureInfo.InvariantCulture), Single)
            _rtWidth(2) = CType(Decimal.Parse(dane(2).Replace(",", "."), CultureInfo.InvariantCulture), Single)
            _rtY(2) = CType(Decimal.Parse(dane(3).Replace(",", "."), CultureInfo.InvariantCulture), Single)
            _rtHeight(2) = CType(Decimal.Parse(dane(4).Replace(",", "."), CultureInfo.InvariantCulture), Single)

            dane = obiektPodglad(10).Split(",")
            _rtIsNamedColor(2) = CType(dane(0), Boolean)
            _rtCyan(2) = CType(dane(1), Integer)
            _rtBlack(2) = CType(dane(2), Integer)
            _rtMagenta(2) = CType(dane(3), Integer)
            _rtYellow(2) = CType(dane(4), Integer)
            _rtColorNames(2) = dane(5).Replace(ControlChars.NullChar, "")
            If _rtColorNames(2) = "Brak do wydruku" Then _rtColorNames(2) = "Biały"

            AltSpotTints(2) = CType(dane(6), Byte)
            If _rtIsNamedColor(2) = False Then
                AltColors(2) = New ceTe.DynamicPDF.CmykColor(_rtCyan(2) / 100, _rtMagenta(2) / 100, _rtYellow(2) / 100, _rtBlack(2) / 100)
            End If
            If _rtIsNamedColor(2) = True Then

                Dim spotcolorinkNew2 As New ceTe.DynamicPDF.CmykColor(_rtCyan(2) / 100, _rtMagenta(2) / 100, _rtYellow(2) / 100, _rtBlack(2) / 100)
                Dim spotcolorinkNew As New ceTe.DynamicPDF.SpotColorInk(_rtColorNames(2), spotcolorinkNew2)
                AltColors(2) = New ceTe.DynamicPDF.SpotColor(AltSpotTints(2) / 100, spotcolorinkNew)
                If _rtColorNames(2) = "Biały" Then
                    AltColors(2) = New ceTe.DynamicPDF.SpotColor(AltSpotTints(2) / 100, App.Geometry.ImpositionState.CutMarkInk)
                End If
                If _rtColorNames(2) <> "Biały" Then
                    SettingsExport.SettingsExporter.FontCache.Remove(_rtColorNames(2))
                    SettingsExport.SettingsExporter.FontCache.Add(_rtColorNames(2), _rtCyan(2) & "," & _rtMagenta(2) & "," & _rtYellow(2) & "," & _rtBlack(2))

                End If

            End If
            'czcion
            dane = obiektPodglad(11).Split(",")
            If File.Exists(Path.Combine(SettingsExport.SettingsExporter.FontsFolderPath, dane(0))) = True Then
                ' FontFilePaths follows the font in use. With the arial fallback it points to
                ' arial.ttf.
                FontFilePaths(1) = Path.Combine(SettingsExport.SettingsExporter.FontsFolderPath, dane(0))
                _fonts(1) = New ceTe.DynamicPDF.Text.OpenTypeFont(Path.Combine(SettingsExport.SettingsExporter.FontsFolderPath, dane(0))) With {.Embed = True}
            Else
                FontFilePaths(1) = Path.Combine(SettingsExport.SettingsExporter.FontsFolderPath, "arial.ttf")
                _fonts(1) = New ceTe.DynamicPDF.Text.OpenTypeFont(Path.Combine(SettingsExport.SettingsExporter.FontsFolderPath, "arial.ttf")) With {.Embed = True}
            End If
            If File.Exists(Path.Combine(SettingsExport.SettingsExporter.FontsFolderPath, dane(1))) = True Then
                FontFilePaths(2) = Path.Combine(SettingsExport.SettingsExporter.FontsFolderPath, dane(1))
                _fonts(2) = New ceTe.DynamicPDF.Text.OpenTypeFont(Path.Combine(SettingsExport.SettingsExporter.FontsFolderPath, dane(1))) With {.Embed = True}
            Else
                FontFilePaths(2) = Path.Combine(SettingsExport.SettingsExporter.FontsFolderPath, "arial.ttf")
                _fonts(2) = New ceTe.DynamicPDF.Text.OpenTypeFont(Path.Combine(SettingsExport.SettingsExporter.FontsFolderPath, "arial.ttf")) With {.Embed = True}
            End If


            dane = obiektPodglad(12).Split(",")
            _textAlignments(1) = CType(dane(0), ceTe.DynamicPDF.TextAlign)
            _textAlignments(2) = CType(dane(1), ceTe.DynamicPDF.TextAlign)


            _phrasesBefore(1) = obiektPodglad(13)
            _phrasesBefore(2) = obiektPodglad(14)


            _phrasesAfter(1) = obiektPodglad(15)
            _phrasesAfter(2) = obiektPodglad(16)

            ' Reached only when all sixteen lines have decoded; any lines beyond the count are
            ' never read.
            SettingsExport.SettingsExporter.IsLoading = False
            myStream.Close()

        Catch ex As System.Exception
            ' Any failure in the Try, such as a bad number, a short file or a missing line, stops
            ' the load silently here. Fields set before the failing line keep their new values, so
            ' the form can hold a mix of old and new settings.
            SettingsExport.SettingsExporter.IsLoading = False
            myStream.Close()
        End Try


    End Sub

End Class
End Namespace
