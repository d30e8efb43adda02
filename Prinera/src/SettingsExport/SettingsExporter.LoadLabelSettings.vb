' Reads a saved label configuration from a text file and applies it to the Znaczniki_Opis,
' Form_ArkuszStronaDefinicja, Form_InfoDodatkoweDefinicja and Form_Glowna objects.
' LoadLabelSettings scans for a marker line, reads a count from the next line, then reads that
' many lines and maps each line position to a fixed group of controls or fields. If the marker is
' not found before the end of the file, it may delete the file, calls WriteLayoutFiles(False),
' reopens the path and scans again. After the raw values are applied, it builds the KIP, KID and
' KIPlik PDF colours from the loaded percentages. It then forces a point size, a font and a
' position when none is selected.
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports App.Geometry

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Expects the marker, then a count line, then at least 17 data lines at sciezka; usunPlik only
    ''' controls whether the file is deleted when the first scan hits end of file. Any row from 1 to
    ''' 17 that is missing or has too few tokens throws out of the method, leaving the controls
    ''' partly updated; rows 18 to 20 fall back to defaults.
    ''' </summary>
    Public Sub LoadLabelSettings(ByVal sciezka As String, ByVal usunPlik As Boolean)

        ' The reader is created before the Try, so a missing or unreadable file throws here with
        ' nothing changed and nothing to close in the Finally.
        Dim OpenStream As System.IO.StreamReader = New System.IO.StreamReader(sciezka)
        Try
        Dim tekst = ""
        Dim ciag%

        Dim FileEnd As Boolean = False

        ' EndOfStream is tested after each ReadLine, so a marker on the very last line still takes
        ' the end-of-file branch: with a three-line file whose third line is the marker,
        ' EndOfStream is already True after that read. An empty file also takes this branch.
        Do Until tekst = StringTable.LookupString(149042)
            tekst = OpenStream.ReadLine
            If OpenStream.EndOfStream = True Then
                FileEnd = True
                OpenStream.Close()
                ' Deletion needs both the file to exist and usunPlik to be True; And evaluates
                ' both sides.
                If (System.IO.File.Exists(sciezka) = True) And usunPlik = True Then
                    System.IO.File.Delete(sciezka)
                End If
                ' WriteLayoutFiles runs only after the reader is closed and, when requested, the
                ' file is deleted.
                WriteLayoutFiles(False)
                Exit Do
            End If

        Loop

        If FileEnd = True Then
            ' The reader starts again at the first line of the file and the marker is searched for
            ' again, so the count below is taken from the line after it.
            OpenStream = New IO.StreamReader(sciezka)
            ' Exit Sub still runs the Finally, which closes the reader a second time; closing a
            ' StreamReader twice is allowed.
            If OpenStream.EndOfStream Then
                OpenStream.Close()
                Exit Sub
            End If
            tekst = ""
            ' This second scan stops at the marker or at end of file. If the marker is still
            ' absent, the count read below gets Nothing and Split throws.
            Do Until tekst = StringTable.LookupString(149042) OrElse OpenStream.EndOfStream
                tekst = OpenStream.ReadLine
            Loop
        End If

        ' Only the first whitespace-separated token is converted, so trailing text on the count
        ' line is ignored; a non-numeric token makes CInt throw.
        Dim maximum = CInt(OpenStream.ReadLine.Split()(0))
        ' The array has maximum + 1 slots and slot 0 is never used, so rows keep their 1-based
        ' numbers: a count of 20 gives slots 0 to 20, with 1 to 20 filled.
        Dim pozycja(maximum) As String

        ' If the file ends early, ReadLine returns Nothing for the remaining slots. With a count
        ' of 0 the loop does not run, and reading row 1 throws IndexOutOfRangeException.
        For ciag = 1 To maximum
            pozycja(ciag) = OpenStream.ReadLine
        Next

        ' Split() with no arguments splits on whitespace, so the row needs at least eight tokens.
        ' Each string token is converted implicitly to the target property's type, and a token
        ' that will not convert throws.
        Dim tablica1 = pozycja(1).Split()
        With Znaczniki_Opis
            .InkSwitch1.Value = tablica1(0)
            .InkSwitch2.Value = tablica1(1)
            .InkSwitch3.Value = tablica1(2)
            .InkSwitch4.Value = tablica1(3)
            .InkSwitch5.Value = tablica1(4)
            .InkSwitch6.Value = tablica1(5)
            .InkSwitch7.Value = tablica1(6)
            .InkSwitch8.Value = tablica1(7)
        End With

        Dim tablica2 = pozycja(2).Split()
        With Znaczniki_Opis
            ' Each text token has one looked-up string replaced by another before it is shown; the
            ' same substitution is applied to every text token taken from rows 2 to 6.
            .K1_text.Text = tablica2(0).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))

            .K2_text.Text = tablica2(1).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))

            .K3_text.Text = tablica2(2).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))

            .K4_text.Text = tablica2(3).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))

            .K5_text.Text = tablica2(4).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))

            .K6_text.Text = tablica2(5).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))

            .K7_text.Text = tablica2(6).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))

            .K8_text.Text = tablica2(7).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))
        End With

        Dim tablica3 = pozycja(3).Split()
        With Znaczniki_Opis
            ' Row 3 holds a switch value, the spot flag, the C, M, Y and K percentages, the spot
            ' name and the tint, in that order; rows 4 and 6 use the same layout for the ip and id
            ' fields.
            .sb_OpisPlik.Value = tablica3(0)
            .iplikSpot = tablica3(1)
            .iplikC = tablica3(2)
            .iplikM = tablica3(3)
            .iplikY = tablica3(4)
            .iplikK = tablica3(5)
            .iplikSpotName = tablica3(6).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))
            ' A spot name equal to one looked-up string is rewritten to another. The colour step
            ' below treats both strings as a request for ImpositionState.CutMarkInk.
            If .iplikSpotName = StringTable.LookupString(53070) Then .iplikSpotName = StringTable.LookupString(41502)
            .iplikSpotTinta = tablica3(7)
        End With

        Dim tablica4 = pozycja(4).Split()
        With Znaczniki_Opis
            .sb_OpisP_ArkuszStrona.Value = tablica4(0)
            .ipSpot = tablica4(1)
            .ipC = tablica4(2)
            .ipM = tablica4(3)
            .ipY = tablica4(4)
            .ipK = tablica4(5)
            .ipSpotName = tablica4(6).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))
            If .ipSpotName = StringTable.LookupString(53070) Then .ipSpotName = StringTable.LookupString(41502)
            .ipSpotTinta = tablica4(7)
        End With

        Dim tablica5 = pozycja(5).Split()
        ' Row 5 fills three text boxes on Form_ArkuszStronaDefinicja and sets its numbering switch
        ' from the fourth token.
        Form_ArkuszStronaDefinicja.TextBox_Skladka.Text = tablica5(0).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))
        Form_ArkuszStronaDefinicja.TextBox_Arkusz.Text = tablica5(1).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))
        Form_ArkuszStronaDefinicja.TextBox_Strona.Text = tablica5(2).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))
        Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = tablica5(3)


        Dim tablica6 = pozycja(6).Split()
        With Znaczniki_Opis
            .sb_OpisDod.Value = tablica6(0)
            .idSpot = tablica6(1)
            .idC = tablica6(2)
            .idM = tablica6(3)
            .idY = tablica6(4)
            .idK = tablica6(5)
            .idSpotName = tablica6(6).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))
            If .idSpotName = StringTable.LookupString(53070) Then .idSpotName = StringTable.LookupString(41502)
            .idSpotTinta = tablica6(7)
        End With

        Dim tablica7 = pozycja(7).Split()
        With Form_InfoDodatkoweDefinicja
            ' Row 7 supplies six check states. Row 8 is taken whole, without Split or the text
            ' substitution, so spaces in it are kept.
            .OpisD1_OK.Checked = tablica7(0)
            .OpisD2_OK.Checked = tablica7(1)
            .OpisD3_OK.Checked = tablica7(2)
            .OpisD4_OK.Checked = tablica7(3)
            .OpisD5_OK.Checked = tablica7(4)
            .OpisD6_OK.Checked = tablica7(5)
            .OpisD6_OK_text.Text = pozycja(8)
        End With

        Dim tablica9 = pozycja(9).Split()
        With Znaczniki_Opis
            .Pt5Box.Checked = tablica9(0)
            .Pt7Box.Checked = tablica9(1)
            .Pt10Box.Checked = tablica9(2)
        End With

        Dim tablica10 = pozycja(10).Split()
        With Znaczniki_Opis
            ' The colour-table arrays are filled from index 1 to 8; index 0 is left untouched.
            .Tablica_C_Opis(1) = tablica10(0)
            .Tablica_C_Opis(2) = tablica10(1)
            .Tablica_C_Opis(3) = tablica10(2)
            .Tablica_C_Opis(4) = tablica10(3)
            .Tablica_C_Opis(5) = tablica10(4)
            .Tablica_C_Opis(6) = tablica10(5)
            .Tablica_C_Opis(7) = tablica10(6)
            .Tablica_C_Opis(8) = tablica10(7)
        End With

        Dim tablica11 = pozycja(11).Split()
        With Znaczniki_Opis
            .Tablica_M_Opis(1) = tablica11(0)
            .Tablica_M_Opis(2) = tablica11(1)
            .Tablica_M_Opis(3) = tablica11(2)
            .Tablica_M_Opis(4) = tablica11(3)
            .Tablica_M_Opis(5) = tablica11(4)
            .Tablica_M_Opis(6) = tablica11(5)
            .Tablica_M_Opis(7) = tablica11(6)
            .Tablica_M_Opis(8) = tablica11(7)
        End With

        Dim tablica12 = pozycja(12).Split()
        With Znaczniki_Opis
            .Tablica_Y_Opis(1) = tablica12(0)
            .Tablica_Y_Opis(2) = tablica12(1)
            .Tablica_Y_Opis(3) = tablica12(2)
            .Tablica_Y_Opis(4) = tablica12(3)
            .Tablica_Y_Opis(5) = tablica12(4)
            .Tablica_Y_Opis(6) = tablica12(5)
            .Tablica_Y_Opis(7) = tablica12(6)
            .Tablica_Y_Opis(8) = tablica12(7)
        End With

        Dim tablica13 = pozycja(13).Split()
        With Znaczniki_Opis
            .Tablica_K_Opis(1) = tablica13(0)
            .Tablica_K_Opis(2) = tablica13(1)
            .Tablica_K_Opis(3) = tablica13(2)
            .Tablica_K_Opis(4) = tablica13(3)
            .Tablica_K_Opis(5) = tablica13(4)
            .Tablica_K_Opis(6) = tablica13(5)
            .Tablica_K_Opis(7) = tablica13(6)
            .Tablica_K_Opis(8) = tablica13(7)
        End With


        Dim tablica14 = pozycja(14).Split()
        With Znaczniki_Opis
            .Tablica_Spot_Opis(1) = tablica14(0)
            .Tablica_Spot_Opis(2) = tablica14(1)
            .Tablica_Spot_Opis(3) = tablica14(2)
            .Tablica_Spot_Opis(4) = tablica14(3)
            .Tablica_Spot_Opis(5) = tablica14(4)
            .Tablica_Spot_Opis(6) = tablica14(5)
            .Tablica_Spot_Opis(7) = tablica14(6)
            .Tablica_Spot_Opis(8) = tablica14(7)

        End With

        Dim tablica15 = pozycja(15).Split()
        With Znaczniki_Opis
            .Tablica_Tinta_Opis(1) = tablica15(0)
            .Tablica_Tinta_Opis(2) = tablica15(1)
            .Tablica_Tinta_Opis(3) = tablica15(2)
            .Tablica_Tinta_Opis(4) = tablica15(3)
            .Tablica_Tinta_Opis(5) = tablica15(4)
            .Tablica_Tinta_Opis(6) = tablica15(5)
            .Tablica_Tinta_Opis(7) = tablica15(6)
            .Tablica_Tinta_Opis(8) = tablica15(7)
        End With

        Dim tablica16 = pozycja(16).Split()
        With Znaczniki_Opis
            .Tablica_SpotName_Opis(1) = tablica16(0)
            .Tablica_SpotName_Opis(2) = tablica16(1)
            .Tablica_SpotName_Opis(3) = tablica16(2)
            .Tablica_SpotName_Opis(4) = tablica16(3)
            .Tablica_SpotName_Opis(5) = tablica16(4)
            .Tablica_SpotName_Opis(6) = tablica16(5)
            .Tablica_SpotName_Opis(7) = tablica16(6)
            .Tablica_SpotName_Opis(8) = tablica16(7)
        End With


        ' A text that equals the looked-up sentinel string is cleared before the switch check that
        ' follows.
        If Znaczniki_Opis.K1_text.Text = StringTable.LookupString(61848) Then Znaczniki_Opis.K1_text.Text = ""
        If Znaczniki_Opis.K2_text.Text = StringTable.LookupString(61848) Then Znaczniki_Opis.K2_text.Text = ""
        If Znaczniki_Opis.K3_text.Text = StringTable.LookupString(61848) Then Znaczniki_Opis.K3_text.Text = ""
        If Znaczniki_Opis.K4_text.Text = StringTable.LookupString(61848) Then Znaczniki_Opis.K4_text.Text = ""
        If Znaczniki_Opis.K5_text.Text = StringTable.LookupString(61848) Then Znaczniki_Opis.K5_text.Text = ""
        If Znaczniki_Opis.K6_text.Text = StringTable.LookupString(61848) Then Znaczniki_Opis.K6_text.Text = ""
        If Znaczniki_Opis.K7_text.Text = StringTable.LookupString(61848) Then Znaczniki_Opis.K7_text.Text = ""
        If Znaczniki_Opis.K8_text.Text = StringTable.LookupString(61848) Then Znaczniki_Opis.K8_text.Text = ""

        ' This check runs after the clearing, so a cleared sentinel also turns its ink switch off,
        ' overriding the value loaded from row 1.
        If Znaczniki_Opis.K1_text.Text = "" Then Znaczniki_Opis.InkSwitch1.Value = False
        If Znaczniki_Opis.K2_text.Text = "" Then Znaczniki_Opis.InkSwitch2.Value = False
        If Znaczniki_Opis.K3_text.Text = "" Then Znaczniki_Opis.InkSwitch3.Value = False
        If Znaczniki_Opis.K4_text.Text = "" Then Znaczniki_Opis.InkSwitch4.Value = False
        If Znaczniki_Opis.K5_text.Text = "" Then Znaczniki_Opis.InkSwitch5.Value = False
        If Znaczniki_Opis.K6_text.Text = "" Then Znaczniki_Opis.InkSwitch6.Value = False
        If Znaczniki_Opis.K7_text.Text = "" Then Znaczniki_Opis.InkSwitch7.Value = False
        If Znaczniki_Opis.K8_text.Text = "" Then Znaczniki_Opis.InkSwitch8.Value = False

        ' Row 17 is assigned whole and is not protected by a Try, so a file with fewer than 17
        ' rows fails here at the latest.
        Znaczniki_Opis.sb_OPIS.Value = pozycja(17)

        ' Rows 18 to 20 are optional. With a count of 17, reading row 18 throws
        ' IndexOutOfRangeException; a short file gives Nothing and a NullReferenceException. Both
        ' are caught, and defaults are used instead.
        Dim Argument18_Bez_zmian = False
        Try
            Dim Tablica_OK_OpisPozycja = pozycja(18).Split()
            Znaczniki_Opis.chb_OpisNaGorze.Checked = Tablica_OK_OpisPozycja(0)
            Znaczniki_Opis.chb_OpisNaBoku.Checked = Tablica_OK_OpisPozycja(1)
            Znaczniki_Opis.chb_OpisNaWPoziomej.Checked = Tablica_OK_OpisPozycja(2)
            Znaczniki_Opis.chb_OpisNaWPionowej.Checked = Tablica_OK_OpisPozycja(3)

            ' The flag is set only after all four check states have been assigned from row 18.
            Argument18_Bez_zmian = Tablica_OK_OpisPozycja(0)
        Catch ex As Exception
            ' The fallback depends on the flag: False selects only the side position, and True
            ' selects only the top position.
            If Argument18_Bez_zmian = False Then
                Znaczniki_Opis.chb_OpisNaGorze.Checked = False
                Znaczniki_Opis.chb_OpisNaBoku.Checked = True
                Znaczniki_Opis.chb_OpisNaWPoziomej.Checked = False
                Znaczniki_Opis.chb_OpisNaWPionowej.Checked = False
            End If
            If Argument18_Bez_zmian = True Then
                Znaczniki_Opis.chb_OpisNaGorze.Checked = True
                Znaczniki_Opis.chb_OpisNaBoku.Checked = False
                Znaczniki_Opis.chb_OpisNaWPoziomej.Checked = False
                Znaczniki_Opis.chb_OpisNaWPionowej.Checked = False
            End If
        End Try

        Try
            Dim Tablica_OK_OpisRozmiar = pozycja(19).Split()
            Znaczniki_Opis.Pt12Box.Checked = Tablica_OK_OpisRozmiar(0)
            Znaczniki_Opis.Pt14Box.Checked = Tablica_OK_OpisRozmiar(1)
        Catch ex As Exception
            ' A missing or bad row 19 leaves both large sizes off; the point-size check near the
            ' end can then turn on Pt5Box.
            Znaczniki_Opis.Pt12Box.Checked = False
            Znaczniki_Opis.Pt14Box.Checked = False
        End Try

        Try
            Dim Tablica_OK_OpisCzcionka = pozycja(20).Split()
            Znaczniki_Opis.RB_Courier.Checked = Tablica_OK_OpisCzcionka(0)
            Znaczniki_Opis.RB_Arial.Checked = Tablica_OK_OpisCzcionka(1)
        Catch ex As Exception
            ' A missing or bad row 20 selects Courier.
            Znaczniki_Opis.RB_Courier.Checked = True
            Znaczniki_Opis.RB_Arial.Checked = False
        End Try

        ' The main form's toggle button mirrors the sb_OPIS switch loaded from row 17.
        Form_Glowna.ButtonX_ZnacznikiOpis.Checked = Znaczniki_Opis.sb_OPIS.Value

        ' CmykColor takes each component as a fraction, so the stored percentages are divided by
        ' 100: ipC = 40 gives 0.4.
        If Znaczniki_Opis.ipSpot = False Then
            Znaczniki_Opis.KIP = New CmykColor(Znaczniki_Opis.ipC / 100, Znaczniki_Opis.ipM / 100, Znaczniki_Opis.ipY / 100, Znaczniki_Opis.ipK / 100)
        End If
        If Znaczniki_Opis.ipSpot = True Then
            ' For a spot colour, the CMYK values become the alternate of a SpotColorInk with the
            ' loaded name. The tint is also scaled, so a tint of 100 gives 1.0.
            Dim cmyk = New CmykColor(Znaczniki_Opis.ipC / 100, Znaczniki_Opis.ipM / 100, Znaczniki_Opis.ipY / 100, Znaczniki_Opis.ipK / 100)
            Dim SpotColorInk_KIP = New SpotColorInk(Znaczniki_Opis.ipSpotName, cmyk)
            Znaczniki_Opis.KIP = New SpotColor(Znaczniki_Opis.ipSpotTinta / 100, SpotColorInk_KIP)
            ' For either reserved name, the ink just built is replaced by
            ' ImpositionState.CutMarkInk, and only the tint is kept.
            If Znaczniki_Opis.ipSpotName = StringTable.LookupString(41502) Or Znaczniki_Opis.ipSpotName = StringTable.LookupString(53070) Then
                Znaczniki_Opis.KIP = New SpotColor(Znaczniki_Opis.ipSpotTinta / 100, ImpositionState.CutMarkInk)
            End If
        End If
        ' KID is built from the row 6 fields by the same rules used for KIP.
        If Znaczniki_Opis.idSpot = False Then
            Znaczniki_Opis.KID = New CmykColor(Znaczniki_Opis.idC / 100, Znaczniki_Opis.idM / 100, Znaczniki_Opis.idY / 100, Znaczniki_Opis.idK / 100)
        End If
        If Znaczniki_Opis.idSpot = True Then
            Dim cmyk = New CmykColor(Znaczniki_Opis.idC / 100, Znaczniki_Opis.idM / 100, Znaczniki_Opis.idY / 100, Znaczniki_Opis.idK / 100)
            Dim SpotColorInk_KId = New SpotColorInk(Znaczniki_Opis.idSpotName, cmyk)
            Znaczniki_Opis.KID = New SpotColor(Znaczniki_Opis.idSpotTinta / 100, SpotColorInk_KId)
            If Znaczniki_Opis.idSpotName = StringTable.LookupString(41502) Or Znaczniki_Opis.idSpotName = StringTable.LookupString(53070) Then
                Znaczniki_Opis.KID = New SpotColor(Znaczniki_Opis.idSpotTinta / 100, ImpositionState.CutMarkInk)
            End If
        End If
        ' KIPlik is built from the row 3 fields by the same rules.
        If Znaczniki_Opis.iplikSpot = False Then
            Znaczniki_Opis.KIPlik = New CmykColor(Znaczniki_Opis.iplikC / 100, Znaczniki_Opis.iplikM / 100, Znaczniki_Opis.iplikY / 100, Znaczniki_Opis.iplikK / 100)
        End If
        If Znaczniki_Opis.iplikSpot = True Then
            Dim cmyk = New CmykColor(Znaczniki_Opis.iplikC / 100, Znaczniki_Opis.iplikM / 100, Znaczniki_Opis.iplikY / 100, Znaczniki_Opis.iplikK / 100)
            Dim SpotColorInk_KIPlik = New SpotColorInk(Znaczniki_Opis.iplikSpotName, cmyk)
            Znaczniki_Opis.KIPlik = New SpotColor(Znaczniki_Opis.iplikSpotTinta / 100, SpotColorInk_KIPlik)
            If Znaczniki_Opis.iplikSpotName = StringTable.LookupString(41502) Or Znaczniki_Opis.iplikSpotName = StringTable.LookupString(53070) Then
                Znaczniki_Opis.KIPlik = New SpotColor(Znaczniki_Opis.iplikSpotTinta / 100, ImpositionState.CutMarkInk)
            End If
        End If

        ' These defaults are applied last, so they also cover values cleared by the fallbacks
        ' above: if no size box is checked, including Pt12Box and Pt14Box, Pt5Box is selected.
        If Znaczniki_Opis.Pt5Box.Checked = False And Znaczniki_Opis.Pt7Box.Checked = False And Znaczniki_Opis.Pt10Box.Checked = False And Znaczniki_Opis.Pt12Box.Checked = False And Znaczniki_Opis.Pt14Box.Checked = False Then
            Znaczniki_Opis.Pt5Box.Checked = True
        End If

        If Znaczniki_Opis.RB_Courier.Checked = False And Znaczniki_Opis.RB_Arial.Checked = False Then
            Znaczniki_Opis.RB_Courier.Checked = True
        End If

        ' If no position is checked, the side position is selected. This matches the catch
        ' fallback used when row 18 fails.
        If Znaczniki_Opis.chb_OpisNaGorze.Checked = False And Znaczniki_Opis.chb_OpisNaBoku.Checked = False And Znaczniki_Opis.chb_OpisNaWPoziomej.Checked = False And Znaczniki_Opis.chb_OpisNaWPionowej.Checked = False Then
            Znaczniki_Opis.chb_OpisNaBoku.Checked = True
        End If

        Finally
            ' Runs on every path, including thrown exceptions and the early Exit Sub, so the
            ' reader is always closed.
            OpenStream.Close()
        End Try
    End Sub

End Module
End Namespace
