' Loads the text generator's settings from a plain text file into this form. It skips lines up to
' a marker line, reads a line giving a count, then reads that many setting lines. From them it
' sets CMYK or spot colours for the text, background and border, plus spacing and offset values,
' two switches, three texts and an embedded font. If the marker is never found, the file is
' deleted, SettingsExporter.WriteExtendedConfig is called, and whatever file then exists at the
' same path is read from its start. SettingsExporter.IsLoading stays True for the whole load.
' SettingsExporter's FontCache records spot inks and its BookmarkMap maps font names to font
' files.
Imports System.IO
Imports DevComponents.DotNetBar

Namespace Prinera
Partial Public Class Generator_Zmiennej_Tekstowej
    Inherits DevComponents.DotNetBar.Office2007Form
#Region "Deklaracje zmiennych"

    ''' <summary>
    ''' Path looked up in SettingsExporter.BookmarkMap for the font name read from the settings
    ''' file; it is assigned just before the embedded font is built from the same lookup.
    ''' </summary>
    Dim _embeddedFontPath As String

#End Region

    ''' <summary>
    ''' The file must hold a marker line, then a line whose first token is the number of setting
    ''' lines, then at least nine setting lines. Any exception, such as a missing file or a short
    ''' file where ReadLine returns Nothing, ends silently in the outer Catch.
    ''' </summary>
    Public Sub OdczytajBiezaceUstawienia_Txtpdf(ByVal plik As String)
        Dim Plik_Ustawien As StreamReader = Nothing
        Try
            ' This stays True while the controls are filled, and every exit path below sets it
            ' back to False.
            SettingsExport.SettingsExporter.IsLoading = True
            Plik_Ustawien = New StreamReader(plik)
            Dim Ustawienie As String = ""
            Dim Linia As Integer = 1

            Dim Znaleziono_Koniec As Boolean = False

            ' The marker is the string form of this form's Type.MemberType, and lines before it
            ' are skipped. EndOfStream is tested after each ReadLine, so a marker on the last line
            ' of the file is handled as not found.
            Do Until Ustawienie = Me.GetType().MemberType().ToString
                Ustawienie = Plik_Ustawien.ReadLine()
                If Plik_Ustawien.EndOfStream = True Then
                    Znaleziono_Koniec = True
                    Plik_Ustawien.Close()
                    ' The incomplete file is removed and WriteExtendedConfig runs before the
                    ' reopen below, so the reopen reads whatever file exists at plik afterwards.
                    If File.Exists(plik) = True Then
                        File.Delete(plik)
                    End If
                    SettingsExport.SettingsExporter.WriteExtendedConfig()
                    Exit Do
                End If
            Loop
            'W przypadku pliku uszkodzonego lub niekompletnego probojemy rozwiazac problem
            If Znaleziono_Koniec = True Then
                ' Reopens plik from the start and consumes its first line as the marker without
                ' comparing it. A file with only that line ends the load with no settings changed.
                Plik_Ustawien = New StreamReader(plik)
                Ustawienie = Plik_Ustawien.ReadLine
                If Plik_Ustawien.EndOfStream = True Then
                    Plik_Ustawien.Close()
                    SettingsExport.SettingsExporter.IsLoading = False
                    Exit Sub
                End If
            End If

            ' Split with no arguments splits on whitespace, and the first token is converted
            ' implicitly to Integer; for example "9 lines" gives 9.
            Dim Ilosc_Lini_Ustawien As Integer = Plik_Ustawien.ReadLine.Split()(0)
            ' VB sizes arrays by upper bound, so a count of 9 gives indexes 0 to 9. Index 0 stays
            ' unused and setting lines are stored 1-based.
            Dim Ustawienia_z_pliku(Ilosc_Lini_Ustawien) As String

            For Linia = 1 To Ilosc_Lini_Ustawien
                Ustawienia_z_pliku(Linia) = Plik_Ustawien.ReadLine
            Next

            ' First setting line: a flag (True for a spot ink), four percentages, an ink name and
            ' a tint. The percentages go to FirstBlockValue1, 4, 2 and 3 in that order, which with
            ' the CmykColor calls below matches the background line's order: cyan, black, magenta,
            ' yellow.
            Dim Kolor_Dziennik_Napis As String() = Ustawienia_z_pliku(1).Split()
            FirstBlockFlag = Kolor_Dziennik_Napis(0)
            FirstBlockValue1 = Kolor_Dziennik_Napis(1)
            FirstBlockValue4 = Kolor_Dziennik_Napis(2)
            FirstBlockValue2 = Kolor_Dziennik_Napis(3)
            FirstBlockValue3 = Kolor_Dziennik_Napis(4)
            FirstBlockText = Kolor_Dziennik_Napis(5).Replace(vbLf, "")
            ' The other name tested here is treated as BlackACAD, and the background and border
            ' lines apply the same mapping.
            If FirstBlockText = "CzarnarmmmbpK" Then
                FirstBlockText = "BlackACAD"
            End If
            FirstBlockAlign = Kolor_Dziennik_Napis(6)

            ' The flag token is a Boolean word such as "False", converted implicitly. It selects
            ' both the button caption and the kind of colour built.
            If FirstBlockFlag = False Then
                ButtonX_KolorTXT.Text = My.Resources.ResourceStrings.txtKolor & " " & FirstBlockValue1 & " " & FirstBlockValue2 & " " & FirstBlockValue3 & " " & FirstBlockValue4
            End If

            If FirstBlockFlag = True Then
                ButtonX_KolorTXT.Text = My.Resources.ResourceStrings.txtKolor & "'" & FirstBlockText & "'" & " " & My.Resources.ResourceStrings.txtOdcien & "'" & FirstBlockAlign & "'"
            End If

            If FirstBlockFlag = False Then
                ' Percentages become fractions for DynamicPDF; for example 40 60 0 10 gives 0.4,
                ' 0.6, 0 and 0.1.
                _textColor = New ceTe.DynamicPDF.CmykColor(FirstBlockValue1 / 100, FirstBlockValue2 / 100, FirstBlockValue3 / 100, FirstBlockValue4 / 100)
            End If

            If FirstBlockFlag = True Then
                Dim nKolerCMYK_Napis = New ceTe.DynamicPDF.CmykColor(FirstBlockValue1 / 100, FirstBlockValue2 / 100, FirstBlockValue3 / 100, FirstBlockValue4 / 100)
                Dim KolerSpot As New ceTe.DynamicPDF.SpotColorInk(FirstBlockText, nKolerCMYK_Napis)
                ' The tint is also a percentage, so 50 gives a 0.5 SpotColor of the ink built from
                ' the name and its CMYK equivalent.
                _textColor = New ceTe.DynamicPDF.SpotColor(FirstBlockAlign / 100, KolerSpot)
                ' BlackACAD swaps the new ink for the shared ImpositionState.CutMarkInk and is
                ' never put into FontCache.
                If FirstBlockText = "BlackACAD" Then
                    _textColor = New ceTe.DynamicPDF.SpotColor(FirstBlockAlign / 100, App.Geometry.ImpositionState.CutMarkInk)
                End If

                If FirstBlockText <> "BlackACAD" Then
                    ' Removing before Add leaves FontCache holding the values just read for this
                    ' ink name, stored as a space-separated string in CmykColor argument order.
                    SettingsExport.SettingsExporter.FontCache.Remove(FirstBlockText)
                    SettingsExport.SettingsExporter.FontCache.Add(FirstBlockText, FirstBlockValue1 & " " & FirstBlockValue2 & " " & FirstBlockValue3 & " " & FirstBlockValue4)
                End If

            End If

            ' The second setting line uses the same layout for the background. Its field names
            ' show the token order: cyan, black, magenta, yellow.
            Dim Kolor_Dziennik_Tlo As String() = Ustawienia_z_pliku(2).Split()
            SecondBlockFlag = Kolor_Dziennik_Tlo(0)
            _backgroundCyan = Kolor_Dziennik_Tlo(1)
            _backgroundBlack = Kolor_Dziennik_Tlo(2)
            _backgroundMagenta = Kolor_Dziennik_Tlo(3)
            _backgroundYellow = Kolor_Dziennik_Tlo(4)
            _backgroundSpotInkName = Kolor_Dziennik_Tlo(5).Replace(vbLf, "")
            If _backgroundSpotInkName = "CzarnarmmmbpK" Then
                _backgroundSpotInkName = "BlackACAD"
            End If
            _backgroundSpotTint = Kolor_Dziennik_Tlo(6)

            If SecondBlockFlag = False Then
                ButtonX_KolorTlo.Text = My.Resources.ResourceStrings.txtKolor & " " & _backgroundCyan & " " & _backgroundMagenta & " " & _backgroundYellow & " " & _backgroundBlack
            End If

            If SecondBlockFlag = True Then
                ButtonX_KolorTlo.Text = My.Resources.ResourceStrings.txtKolor & "'" & _backgroundSpotInkName & "'" & " " & My.Resources.ResourceStrings.txtOdcien & "'" & _backgroundSpotTint & "'"
            End If

            If SecondBlockFlag = False Then
                _backgroundColor = New ceTe.DynamicPDF.CmykColor(_backgroundCyan / 100, _backgroundMagenta / 100, _backgroundYellow / 100, _backgroundBlack / 100)
            End If

            If SecondBlockFlag = True Then
                Dim nKolerCMYK_tla = New ceTe.DynamicPDF.CmykColor(_backgroundCyan / 100, _backgroundMagenta / 100, _backgroundYellow / 100, _backgroundBlack / 100)
                Dim KolerSpot As New ceTe.DynamicPDF.SpotColorInk(_backgroundSpotInkName, nKolerCMYK_tla)
                _backgroundColor = New ceTe.DynamicPDF.SpotColor(_backgroundSpotTint / 100, KolerSpot)
                If _backgroundSpotInkName = "BlackACAD" Then
                    _backgroundColor = New ceTe.DynamicPDF.SpotColor(_backgroundSpotTint / 100, App.Geometry.ImpositionState.CutMarkInk)
                End If

                If _backgroundSpotInkName <> "BlackACAD" Then
                    SettingsExport.SettingsExporter.FontCache.Remove(_backgroundSpotInkName)
                    SettingsExport.SettingsExporter.FontCache.Add(_backgroundSpotInkName, _backgroundCyan & " " & _backgroundMagenta & " " & _backgroundYellow & " " & _backgroundBlack)
                End If

            End If

            ' The third setting line sets the border colour by the same rules, filling
            ' ButtonX_KolorKontur and _borderColor.
            Dim Kolor_Dziennik_Kontur As String() = Ustawienia_z_pliku(3).Split()
            ThirdBlockFlag = Kolor_Dziennik_Kontur(0)
            ThirdBlockValue1 = Kolor_Dziennik_Kontur(1)
            ThirdBlockValue4 = Kolor_Dziennik_Kontur(2)
            ThirdBlockValue2 = Kolor_Dziennik_Kontur(3)
            ThirdBlockValue3 = Kolor_Dziennik_Kontur(4)
            ThirdBlockText = Kolor_Dziennik_Kontur(5).Replace(vbLf, "")
            If ThirdBlockText = "CzarnarmmmbpK" Then
                ThirdBlockText = "BlackACAD"
            End If
            ThirdBlockAlign = Kolor_Dziennik_Kontur(6)

            If ThirdBlockFlag = False Then
                ButtonX_KolorKontur.Text = My.Resources.ResourceStrings.txtKolor & " " & ThirdBlockValue1 & " " & ThirdBlockValue2 & " " & ThirdBlockValue3 & " " & ThirdBlockValue4
            End If

            If ThirdBlockFlag = True Then
                ButtonX_KolorKontur.Text = My.Resources.ResourceStrings.txtKolor & "'" & ThirdBlockText & "'" & " " & My.Resources.ResourceStrings.txtOdcien & "'" & ThirdBlockAlign & "'"
            End If

            If ThirdBlockFlag = False Then
                _borderColor = New ceTe.DynamicPDF.CmykColor(ThirdBlockValue1 / 100, ThirdBlockValue2 / 100, ThirdBlockValue3 / 100, ThirdBlockValue4 / 100)
            End If

            If ThirdBlockFlag = True Then
                Dim nKolerCMYK_Kontur = New ceTe.DynamicPDF.CmykColor(ThirdBlockValue1 / 100, ThirdBlockValue2 / 100, ThirdBlockValue3 / 100, ThirdBlockValue4 / 100)
                Dim KolerSpot As New ceTe.DynamicPDF.SpotColorInk(ThirdBlockText, nKolerCMYK_Kontur)
                _borderColor = New ceTe.DynamicPDF.SpotColor(ThirdBlockAlign / 100, KolerSpot)
                If ThirdBlockText = "BlackACAD" Then
                    _borderColor = New ceTe.DynamicPDF.SpotColor(ThirdBlockAlign / 100, App.Geometry.ImpositionState.CutMarkInk)
                End If

                If ThirdBlockText <> "BlackACAD" Then
                    SettingsExport.SettingsExporter.FontCache.Remove(ThirdBlockText)
                    SettingsExport.SettingsExporter.FontCache.Add(ThirdBlockText, ThirdBlockValue1 & " " & ThirdBlockValue2 & " " & ThirdBlockValue3 & " " & ThirdBlockValue4)
                End If

            End If

            Dim Odstep_Dziennik As String() = Ustawienia_z_pliku(4).Split()
            ' The fourth setting line holds eight numbers parsed with InvariantCulture, so a
            ' decimal point is expected whatever the user's locale; for example "2.5" reads as
            ' 2.5.
            DI_OdstepPrzed.Value = Decimal.Parse(Odstep_Dziennik(0).Replace(" ", ""), Globalization.CultureInfo.InvariantCulture)
            DI_OdstepNad.Value = Decimal.Parse(Odstep_Dziennik(1).Replace(" ", ""), Globalization.CultureInfo.InvariantCulture)
            DI_OdstepPo.Value = Decimal.Parse(Odstep_Dziennik(2).Replace(" ", ""), Globalization.CultureInfo.InvariantCulture)
            DI_OdstepPod.Value = Decimal.Parse(Odstep_Dziennik(3).Replace(" ", ""), Globalization.CultureInfo.InvariantCulture)
            ' Font size is parsed with InvariantCulture like the other fields.
            NUP_FontRozmiar.Value = Decimal.Parse(Odstep_Dziennik(4).Replace(" ", ""), Globalization.CultureInfo.InvariantCulture)
            NUP_PrzesuniecieH.Value = Decimal.Parse(Odstep_Dziennik(5).Replace(" ", ""), Globalization.CultureInfo.InvariantCulture)
            NUP_PrzesuniecieV.Value = Decimal.Parse(Odstep_Dziennik(6).Replace(" ", ""), Globalization.CultureInfo.InvariantCulture)
            NUD_GruboscKontur.Value = Decimal.Parse(Odstep_Dziennik(7).Replace(" ", ""), Globalization.CultureInfo.InvariantCulture)

            Dim Bool_Tekst As String() = Ustawienia_z_pliku(5).Split()
            ' The fifth setting line holds two Boolean words, such as "True False", which are
            ' converted implicitly for the two switches.
            SB_ZTlem.Value = Bool_Tekst(0)
            SB_Kontur.Value = Bool_Tekst(1)

            ' Settings six to eight are taken as whole lines, spaces included.
            TextBox_TekstPRZED.Text = Ustawienia_z_pliku(6)
            TextBox_TekstPO.Text = Ustawienia_z_pliku(7)
            txtCiagTestowy.Text = Ustawienia_z_pliku(8)
            ' Font errors are swallowed so the load still resets IsLoading and closes the file. If
            ' the lookup throws, cb_NameFont shows the new name while the path and font keep
            ' earlier values. If only the font constructor throws, the path is already updated.
            Try
                cb_NameFont.Text = Ustawienia_z_pliku(9)
                _embeddedFontPath = SettingsExport.SettingsExporter.BookmarkMap(cb_NameFont.Text)
                _embeddedFont = New ceTe.DynamicPDF.Text.OpenTypeFont(SettingsExport.SettingsExporter.BookmarkMap(cb_NameFont.Text)) With {.Embed = True}
            Catch ex As Exception
            End Try
            SettingsExport.SettingsExporter.IsLoading = False
            Plik_Ustawien.Close()
        Catch ex As Exception
            ' Values assigned before the failure stay in the controls and fields, and the
            ' exception is dropped.
            SettingsExport.SettingsExporter.IsLoading = False
            If Plik_Ustawien IsNot Nothing Then
                Plik_Ustawien.Close()
            End If
        End Try
    End Sub

End Class
End Namespace
