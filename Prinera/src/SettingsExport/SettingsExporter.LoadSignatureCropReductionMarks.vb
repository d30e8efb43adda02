' Restores signature, crop and reduction mark settings from a settings file into their dialogs and
' the main form's toggle buttons. Each loader reads forward to its own marker line, then reads a
' count line, that many data lines, and splits the first data line into whitespace-separated
' fields. If the stream ends during the scan, the loader closes it, deletes the file when asked,
' calls its WriteSettingsSet routine with False and reopens the path. Some trailing fields are
' wrapped so that a missing or unparsable value falls back to a fixed default.
Imports System.IO
Imports System.Globalization
Namespace SettingsExport
Partial Module SettingsExporter

	''' <summary>
	''' Fills the signature dialog's numeric boxes, switches and radio buttons from the first data
	''' line, then builds SignatureSource as either a process CMYK colour or a spot colour.
	''' </summary>
	Public Sub LoadSignatureMarks(sciezka As String, usunplik As Boolean)
		Dim sr As New StreamReader(sciezka)
		Try
		Dim linia As String = ""
		Dim pusty As Boolean = False
        ' The marker test runs before each read, so the loop stops just after reading the marker
        ' and leaves the reader on the count line. EndOfStream is checked after every read, so a
        ' marker on the file's final line also counts as not found.
        While linia <> "###twi7JWJ5sHE74eQGmP###"
			linia = sr.ReadLine
			If sr.EndOfStream Then
				pusty = True
                sr.Close()
				' The file is deleted only when it exists and usunplik is True; the set-one writer
				' is called with False in either case.
				If IO.File.Exists(sciezka) And usunplik Then IO.File.Delete(sciezka)
				WriteSettingsSetOne(False)
				Exit While
			End If
		End While

		If pusty Then
			' The path is reopened from its start. An empty file ends the method here, and Finally
			' then closes the reader.
			sr = New StreamReader(sciezka)

			If sr.EndOfStream Then
				sr.Close()
				Exit Sub
			End If
		End If

		' The first token of the count line is the number of data lines. For example, a count of 3
		' gives linie(0 To 3) with entries 1 to 3 filled and index 0 unused; only linie(1) is
		' parsed below.
		Dim ilosc As Integer = sr.ReadLine.Split()(0)
		Dim linie(ilosc) As String
		For n As Integer = 1 To ilosc
			linie(n) = sr.ReadLine
		Next
        Dim liniaP() As String = linie(1).Split

        ' Numbers go through a token replacement and are then parsed with the invariant culture,
        ' so the system locale does not change how the stored text is read.
        My.Forms.Znaczniki_Sygnatura.SgUpDown.Value = Decimal.Parse(liniaP(0).Replace("###twi7JWJ5sHE74eQGmP0###", "###twi7JWJ5sHE74eQGmP2###"), Globalization.CultureInfo.InvariantCulture)
        ' Text is assigned to these members and to switch values by implicit conversion. A value
        ' that does not convert throws here, and nothing in this method catches it.
        My.Forms.Znaczniki_Sygnatura.zSG_Spot = liniaP(1)
        My.Forms.Znaczniki_Sygnatura.zSG_C = liniaP(2)
        My.Forms.Znaczniki_Sygnatura.zSG_K = liniaP(3)
        My.Forms.Znaczniki_Sygnatura.zSG_M = liniaP(4)
        My.Forms.Znaczniki_Sygnatura.zSG_Y = liniaP(5)
        My.Forms.Znaczniki_Sygnatura.zSG_SpotName = liniaP(6).Replace("###twi7JWJ5sHE74eQGmP5###", "###twi7JWJ5sHE74eQGmP1###")
        If My.Forms.Znaczniki_Sygnatura.zSG_SpotName = "###twi7JWJ5sHE74eQGmP3###" Then
            My.Forms.Znaczniki_Sygnatura.zSG_SpotName = "###twi7JWJ5sHE74eQGmP4###"
        End If
        My.Forms.Znaczniki_Sygnatura.zSG_SpotTinta = liniaP(7)

        My.Forms.Znaczniki_Sygnatura.nud_PasekKlejowy.Value = Decimal.Parse(liniaP(8).Replace("###twi7JWJ5sHE74eQGmP0###", "###twi7JWJ5sHE74eQGmP2###"), Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Sygnatura.sb_SYGNATURA.Value = liniaP(9)

        ' From index 10 on, each field has its own Try. A shorter line (index out of range) or
        ' unconvertible text gives the Catch default instead of aborting the load.
        Try
            My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = liniaP(10)
        Catch ex As Exception
            My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = False
        End Try
        Try
            My.Forms.Znaczniki_Sygnatura.nud_DlugoscSygnatury.Value = Decimal.Parse(liniaP(11).Replace("###twi7JWJ5sHE74eQGmP0###", "###twi7JWJ5sHE74eQGmP2###"), Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            My.Forms.Znaczniki_Sygnatura.nud_DlugoscSygnatury.Value = 14
        End Try

        Try
            My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value = Decimal.Parse(liniaP(12).Replace("###twi7JWJ5sHE74eQGmP0###", "###twi7JWJ5sHE74eQGmP2###"), Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value = 25
        End Try


        Try
            My.Forms.Znaczniki_Sygnatura.sb_NumerowanieSygnatur.Value = liniaP(13)
        Catch ex As Exception
            My.Forms.Znaczniki_Sygnatura.sb_NumerowanieSygnatur.Value = False
        End Try

        Try
            My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = liniaP(14)
        Catch ex As Exception
            My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False
        End Try

        Try
            My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = liniaP(15)
        Catch ex As Exception
            My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True
        End Try

        Try
            My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = liniaP(16)
        Catch ex As Exception
            My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = False
        End Try

        Try
            My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = liniaP(17)
        Catch ex As Exception
            My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = False
        End Try


        ' The main form's signature button mirrors the loaded sb_SYGNATURA switch.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiSygnaturaG.Checked = My.Forms.Znaczniki_Sygnatura.sb_SYGNATURA.Value

        ' Stored components are percentages divided by 100 for CmykColor. For example, C=40, M=0,
        ' Y=100 and K=10 give 0.4, 0, 1 and 0.1.
        If My.Forms.Znaczniki_Sygnatura.zSG_Spot = False Then My.Forms.Znaczniki_Sygnatura.SignatureSource = New ceTe.DynamicPDF.CmykColor(My.Forms.Znaczniki_Sygnatura.zSG_C / 100, My.Forms.Znaczniki_Sygnatura.zSG_M / 100, My.Forms.Znaczniki_Sygnatura.zSG_Y / 100, My.Forms.Znaczniki_Sygnatura.zSG_K / 100)
        If My.Forms.Znaczniki_Sygnatura.zSG_Spot = True Then
            Dim kZSG_cmyk As New ceTe.DynamicPDF.CmykColor(My.Forms.Znaczniki_Sygnatura.zSG_C / 100, My.Forms.Znaczniki_Sygnatura.zSG_M / 100, My.Forms.Znaczniki_Sygnatura.zSG_Y / 100, My.Forms.Znaczniki_Sygnatura.zSG_K / 100)
            Dim kZSG_spot As New ceTe.DynamicPDF.SpotColorInk(My.Forms.Znaczniki_Sygnatura.zSG_SpotName, kZSG_cmyk)
            ' The tint is also a percentage: 75 becomes 0.75 as a Single.
            My.Forms.Znaczniki_Sygnatura.SignatureSource = New ceTe.DynamicPDF.SpotColor(CSng(My.Forms.Znaczniki_Sygnatura.zSG_SpotTinta / 100), kZSG_spot)
            ' For this one reserved name, the ink comes from ImpositionState.CutMarkInk instead of
            ' the ink just built from the stored CMYK. The earlier name check also maps another
            ' stored name onto it.
            If My.Forms.Znaczniki_Sygnatura.zSG_SpotName = "###twi7JWJ5sHE74eQGmP4###" Then My.Forms.Znaczniki_Sygnatura.SignatureSource = New ceTe.DynamicPDF.SpotColor(CSng(My.Forms.Znaczniki_Sygnatura.zSG_SpotTinta / 100), App.Geometry.ImpositionState.CutMarkInk)
            If My.Forms.Znaczniki_Sygnatura.zSG_SpotName <> "###twi7JWJ5sHE74eQGmP4###" Then
                ' For any other name, its FontCache entry is removed and then added again, holding
                ' the C, M, Y and K values joined by the separator token in that order.
                FontCache.Remove(My.Forms.Znaczniki_Sygnatura.zSG_SpotName)
                FontCache.Add(My.Forms.Znaczniki_Sygnatura.zSG_SpotName, CStr(My.Forms.Znaczniki_Sygnatura.zSG_C) + "###twi7JWJ5sHE74eQGmP0###" + CStr(My.Forms.Znaczniki_Sygnatura.zSG_M) + "###twi7JWJ5sHE74eQGmP0###" + CStr(My.Forms.Znaczniki_Sygnatura.zSG_Y) + "###twi7JWJ5sHE74eQGmP0###" + CStr(My.Forms.Znaczniki_Sygnatura.zSG_K))
            End If

        End If

        Finally
            ' This runs on every exit, including the early Exit Sub and parse exceptions. On the
            ' fallback path it closes the reopened reader.
            sr.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Follows the same scan, fallback and count-line flow as the signature loader, using its own
    ''' marker and WriteSettingsSetTwo. The first data line holds the trim-box value and the sb_CROP
    ''' switch.
    ''' </summary>
    Public Sub LoadCropMarks(sciezka As String, usunplik As Boolean)
        Dim sr As New StreamReader(sciezka)
        Try
        Dim linia As String = ""
        Dim pusty As Boolean = False
        While linia <> "###twi7JWJ5sHE74eQGmP6###"
            linia = sr.ReadLine
            If sr.EndOfStream Then
                pusty = True
                sr.Close()
                If IO.File.Exists(sciezka) And usunplik Then IO.File.Delete(sciezka)
                WriteSettingsSetTwo(False)
                Exit While
            End If
        End While


        If pusty Then
            sr = New StreamReader(sciezka)

            If sr.EndOfStream Then
                sr.Close()
                Exit Sub
            End If
        End If

        Dim ilosc As Integer = sr.ReadLine.Split()(0)
        Dim linie(ilosc) As String
        For n As Integer = 1 To ilosc
            linie(n) = sr.ReadLine
        Next
        Dim liniaP() As String = linie(1).Split
        My.Forms.Znaczniki_Crop.nud_CropTrimBox.Value = Decimal.Parse(liniaP(0).Replace("###twi7JWJ5sHE74eQGmP0###", "###twi7JWJ5sHE74eQGmP2###"), Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Crop.sb_CROP.Value = liniaP(1)

        ' The main form's crop button mirrors the loaded sb_CROP switch.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiCrop.Checked = My.Forms.Znaczniki_Crop.sb_CROP.Value

        Finally
            sr.Close()
        End Try

    End Sub
	''' <summary>
	''' Follows the same flow with a third marker and WriteSettingsSetThree. Fields 0 to 4 fill
	''' SB_RedukcjaMetodaReczna, three numeric boxes and sb_REDUKCJA, and none of them has a
	''' fallback.
	''' </summary>
	Public Sub LoadReductionMarks(sciezka As String, usunplik As Boolean)
		Dim sr As New StreamReader(sciezka)
		Try
		Dim linia As String = ""
		Dim pusty As Boolean = False
        While linia <> "###twi7JWJ5sHE74eQGmP7###"
			linia = sr.ReadLine
			If sr.EndOfStream Then
				pusty = True
                sr.Close()
				If IO.File.Exists(sciezka) And usunplik Then IO.File.Delete(sciezka)
				WriteSettingsSetThree(False)
				Exit While
			End If
		End While

		If pusty Then
			sr = New StreamReader(sciezka)

			If sr.EndOfStream Then
				sr.Close()
				Exit Sub
			End If
		End If

		Dim ilosc As Integer = sr.ReadLine.Split()(0)
		Dim linie(ilosc) As String
		For n As Integer = 1 To ilosc
			linie(n) = sr.ReadLine
		Next
		Dim liniaP() As String = linie(1).Split

        My.Forms.Znaczniki_Redukcja.SB_RedukcjaMetodaReczna.Value = liniaP(0)
        My.Forms.Znaczniki_Redukcja.nud_RedukcjaReczna.Value = Decimal.Parse(liniaP(1).Replace("###twi7JWJ5sHE74eQGmP0###", "###twi7JWJ5sHE74eQGmP2###"), Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Redukcja.nud_RedukcjaGrubosc.Value = Decimal.Parse(liniaP(2).Replace("###twi7JWJ5sHE74eQGmP0###", "###twi7JWJ5sHE74eQGmP2###"), Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Redukcja.nud_RedukcjaJakosc.Value = Decimal.Parse(liniaP(3).Replace("###twi7JWJ5sHE74eQGmP0###", "###twi7JWJ5sHE74eQGmP2###"), Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Redukcja.sb_REDUKCJA.Value = liniaP(4)

        My.Forms.Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked = My.Forms.Znaczniki_Redukcja.sb_REDUKCJA.Value
		' Index 5 is optional. Missing or unconvertible text leaves sb_MetodaKadrowanie True.
		Try
			My.Forms.Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = liniaP(5)
		Catch ex As Exception
			My.Forms.Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = True
		End Try

        Finally
            sr.Close()
        End Try

    End Sub

End Module
End Namespace
