Imports System.Globalization

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Reads the colour-bar section of the settings file into the bar options form and the twelve
    ''' per-slot arrays. If the section marker is never found, fresh default settings files are
    ''' written and then read back instead.
    ''' </summary>
    Sub LoadStripeSettings(ByVal filePath As String, ByVal deleteFile As Boolean)

        Dim kkl As New IO.StreamReader(filePath)
        Try


        Dim op As String = ""


        Dim readfile As Integer

        Dim zmiennaPomocnicza As Boolean = False

        ' The end-of-stream test comes after ReadLine, so a marker on the file's very last line
        ' still counts as not found.
        Do Until op = StringTable.StringTable.LookupString(150566)
            op = kkl.ReadLine()

            If kkl.EndOfStream Then
                zmiennaPomocnicza = True
                kkl.Close()
                If IO.File.Exists(filePath) = True And deleteFile = True Then IO.File.Delete(filePath)

                ' The reader is closed before this call so the file can be deleted and rewritten.
                WriteSettingsFiles2(False)

                Exit Do
            End If
        Loop

        If zmiennaPomocnicza Then
            ' After the defaults are written, the file is reopened and the marker is searched for
            ' again, so the line count below is taken from the section. An empty
            ' file leaves the form untouched.
            kkl = New IO.StreamReader(filePath)
            If kkl.EndOfStream Then

                kkl.Close()
                Exit Sub
            End If
            op = ""
            Do Until op = StringTable.StringTable.LookupString(150566) OrElse kkl.EndOfStream
                op = kkl.ReadLine()
            Loop
        End If

        ' The first whitespace-separated token is the number of section lines that follow. With a
        ' count of 14, Tablica spans 0 to 14 and is filled from index 1. Any count below 14 leaves
        ' later lines as Nothing, and reading them fails.
        Dim liczbaLinii As Integer = CInt(kkl.ReadLine().Split()(0))

        Dim Tablica(liczbaLinii) As String


        For readfile = 1 To liczbaLinii
            Tablica(readfile) = kkl.ReadLine()
        Next

        Dim tmpZnacznikiStart() As String
        tmpZnacznikiStart = Tablica(1).Split()
        ' CBool on a string accepts "True", "False" or a numeric string. Any other text throws
        ' InvalidCastException.
        My.Forms.Znaczniki_Paski.sb_PaskiZewnetrzne.Value = CBool(tmpZnacznikiStart(0))

        Dim tmpZnacznikiStart1() As String
        tmpZnacznikiStart1 = Tablica(2).Split()
        My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = CBool(tmpZnacznikiStart1(0))
        My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value = CBool(tmpZnacznikiStart1(1))
        My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = CBool(tmpZnacznikiStart1(2))

        Dim tmpZnacznikiStart2() As String
        tmpZnacznikiStart2 = Tablica(3).Split()
        My.Forms.Znaczniki_Paski.nud_Paski_SzerokoscKostki.Value = Decimal.Parse(tmpZnacznikiStart2(0).Replace(",", "."), CultureInfo.InvariantCulture)

        My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value = Decimal.Parse(tmpZnacznikiStart2(1).Replace(",", "."), CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Paski.nud_IloscStref.Value = CDec(tmpZnacznikiStart2(2))


        Dim tmpZnacznikiStart3() As String
        tmpZnacznikiStart3 = Tablica(4).Split()

        ' A stored index past the end of the list falls back to the first item. For example, a
        ' stored 5 with 3 items selects 0.
        If My.Forms.Znaczniki_Paski.ListBox1.Items.Count < CInt(tmpZnacznikiStart3(0)) + 1 Then
            My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex = 0
        Else
            My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex = CInt(tmpZnacznikiStart3(0))
        End If

        My.Forms.Znaczniki_Paski.SB_PrzytnijPasek.Value = CBool(tmpZnacznikiStart3(1))

        My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value = Decimal.Parse(tmpZnacznikiStart3(2).Replace(",", "."), CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Paski.SB_Wycentrowany.Value = CBool(tmpZnacznikiStart3(3))


        Dim tmpZnacznikiStart4() As String
        tmpZnacznikiStart4 = Tablica(5).Split()
        My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value = Decimal.Parse(tmpZnacznikiStart4(0).Replace(",", "."), CultureInfo.InvariantCulture)

        Dim tmpZnacznikiStart5() As String
        tmpZnacznikiStart5 = Tablica(6).Split()


        My.Forms.Znaczniki_Paski.OptionCheckBox1.Checked = CBool(tmpZnacznikiStart5(0))
        My.Forms.Znaczniki_Paski.OptionCheckBox2.Checked = CBool(tmpZnacznikiStart5(1))
        My.Forms.Znaczniki_Paski.OptionCheckBox3.Checked = CBool(tmpZnacznikiStart5(2))
        My.Forms.Znaczniki_Paski.OptionCheckBox4.Checked = CBool(tmpZnacznikiStart5(3))
        My.Forms.Znaczniki_Paski.OptionCheckBox5.Checked = CBool(tmpZnacznikiStart5(4))
        My.Forms.Znaczniki_Paski.OptionCheckBox6.Checked = CBool(tmpZnacznikiStart5(5))
        My.Forms.Znaczniki_Paski.OptionCheckBox7.Checked = CBool(tmpZnacznikiStart5(6))
        My.Forms.Znaczniki_Paski.OptionCheckBox8.Checked = CBool(tmpZnacznikiStart5(7))
        My.Forms.Znaczniki_Paski.OptionCheckBox9.Checked = CBool(tmpZnacznikiStart5(8))
        My.Forms.Znaczniki_Paski.OptionCheckBox10.Checked = CBool(tmpZnacznikiStart5(9))
        My.Forms.Znaczniki_Paski.OptionCheckBox11.Checked = CBool(tmpZnacznikiStart5(10))
        My.Forms.Znaczniki_Paski.OptionCheckBox12.Checked = CBool(tmpZnacznikiStart5(11))


        Dim X6() As String
        X6 = Tablica(7).Split()
        ' Tokens 0 to 11 of each slot line fill slots 1 to 12. A line with fewer than 12 tokens
        ' throws IndexOutOfRangeException.
        PageNumbers(1) = CInt(X6(0))
        PageNumbers(2) = CInt(X6(1))
        PageNumbers(3) = CInt(X6(2))
        PageNumbers(4) = CInt(X6(3))
        PageNumbers(5) = CInt(X6(4))
        PageNumbers(6) = CInt(X6(5))
        PageNumbers(7) = CInt(X6(6))
        PageNumbers(8) = CInt(X6(7))
        PageNumbers(9) = CInt(X6(8))
        PageNumbers(10) = CInt(X6(9))
        PageNumbers(11) = CInt(X6(10))
        PageNumbers(12) = CInt(X6(11))


        Dim X7() As String
        X7 = Tablica(8).Split()
        PageOffsets(1) = CInt(X7(0))
        PageOffsets(2) = CInt(X7(1))
        PageOffsets(3) = CInt(X7(2))
        PageOffsets(4) = CInt(X7(3))
        PageOffsets(5) = CInt(X7(4))
        PageOffsets(6) = CInt(X7(5))
        PageOffsets(7) = CInt(X7(6))
        PageOffsets(8) = CInt(X7(7))
        PageOffsets(9) = CInt(X7(8))
        PageOffsets(10) = CInt(X7(9))
        PageOffsets(11) = CInt(X7(10))
        PageOffsets(12) = CInt(X7(11))

        Dim X8() As String
        X8 = Tablica(9).Split()
        PageRotations(1) = CInt(X8(0))
        PageRotations(2) = CInt(X8(1))
        PageRotations(3) = CInt(X8(2))
        PageRotations(4) = CInt(X8(3))
        PageRotations(5) = CInt(X8(4))
        PageRotations(6) = CInt(X8(5))
        PageRotations(7) = CInt(X8(6))
        PageRotations(8) = CInt(X8(7))
        PageRotations(9) = CInt(X8(8))
        PageRotations(10) = CInt(X8(9))
        PageRotations(11) = CInt(X8(10))
        PageRotations(12) = CInt(X8(11))


        Dim X9() As String
        X9 = Tablica(10).Split()
        PageWidths(1) = CInt(X9(0))
        PageWidths(2) = CInt(X9(1))
        PageWidths(3) = CInt(X9(2))
        PageWidths(4) = CInt(X9(3))
        PageWidths(5) = CInt(X9(4))
        PageWidths(6) = CInt(X9(5))
        PageWidths(7) = CInt(X9(6))
        PageWidths(8) = CInt(X9(7))
        PageWidths(9) = CInt(X9(8))
        PageWidths(10) = CInt(X9(9))
        PageWidths(11) = CInt(X9(10))
        PageWidths(12) = CInt(X9(11))


        Dim X9b() As String
        X9b = Tablica(11).Split()
        PageEnabled(1) = CBool(X9b(0))
        PageEnabled(2) = CBool(X9b(1))
        PageEnabled(3) = CBool(X9b(2))
        PageEnabled(4) = CBool(X9b(3))
        PageEnabled(5) = CBool(X9b(4))
        PageEnabled(6) = CBool(X9b(5))
        PageEnabled(7) = CBool(X9b(6))
        PageEnabled(8) = CBool(X9b(7))
        PageEnabled(9) = CBool(X9b(8))
        PageEnabled(10) = CBool(X9b(9))
        PageEnabled(11) = CBool(X9b(10))
        PageEnabled(12) = CBool(X9b(11))

        Dim FontyDwieRzeczy() As String
        FontyDwieRzeczy = Tablica(12).Split()
        ' Split() with no arguments breaks on whitespace, so spaces inside labels are stored as
        ' backquotes and turned back into spaces here.
        PageLabels(1) = FontyDwieRzeczy(0).Replace("`", " ")
        PageLabels(2) = FontyDwieRzeczy(1).Replace("`", " ")
        PageLabels(3) = FontyDwieRzeczy(2).Replace("`", " ")
        PageLabels(4) = FontyDwieRzeczy(3).Replace("`", " ")
        PageLabels(5) = FontyDwieRzeczy(4).Replace("`", " ")
        PageLabels(6) = FontyDwieRzeczy(5).Replace("`", " ")
        PageLabels(7) = FontyDwieRzeczy(6).Replace("`", " ")
        PageLabels(8) = FontyDwieRzeczy(7).Replace("`", " ")
        PageLabels(9) = FontyDwieRzeczy(8).Replace("`", " ")
        PageLabels(10) = FontyDwieRzeczy(9).Replace("`", " ")
        PageLabels(11) = FontyDwieRzeczy(10).Replace("`", " ")
        PageLabels(12) = FontyDwieRzeczy(11).Replace("`", " ")

        ' A label equal to this fixed stored text is replaced by string-table entry 41502.
        If PageLabels(1) = "12 Nie wazne co dant tu bedzie" Then PageLabels(1) = StringTable.StringTable.LookupString(41502)
        If PageLabels(2) = "12 Nie wazne co dant tu bedzie" Then PageLabels(2) = StringTable.StringTable.LookupString(41502)
        If PageLabels(3) = "12 Nie wazne co dant tu bedzie" Then PageLabels(3) = StringTable.StringTable.LookupString(41502)
        If PageLabels(4) = "12 Nie wazne co dant tu bedzie" Then PageLabels(4) = StringTable.StringTable.LookupString(41502)
        If PageLabels(5) = "12 Nie wazne co dant tu bedzie" Then PageLabels(5) = StringTable.StringTable.LookupString(41502)
        If PageLabels(6) = "12 Nie wazne co dant tu bedzie" Then PageLabels(6) = StringTable.StringTable.LookupString(41502)
        If PageLabels(7) = "12 Nie wazne co dant tu bedzie" Then PageLabels(7) = StringTable.StringTable.LookupString(41502)
        If PageLabels(8) = "12 Nie wazne co dant tu bedzie" Then PageLabels(8) = StringTable.StringTable.LookupString(41502)
        If PageLabels(9) = "12 Nie wazne co dant tu bedzie" Then PageLabels(9) = StringTable.StringTable.LookupString(41502)
        If PageLabels(10) = "12 Nie wazne co dant tu bedzie" Then PageLabels(10) = StringTable.StringTable.LookupString(41502)
        If PageLabels(11) = "12 Nie wazne co dant tu bedzie" Then PageLabels(11) = StringTable.StringTable.LookupString(41502)
        If PageLabels(12) = "12 Nie wazne co dant tu bedzie" Then PageLabels(12) = StringTable.StringTable.LookupString(41502)

        Dim X10() As String
        X10 = Tablica(13).Split()
        ' CByte throws OverflowException for any value outside 0 to 255.
        PageFlags(1) = CByte(X10(0))
        PageFlags(2) = CByte(X10(1))
        PageFlags(3) = CByte(X10(2))
        PageFlags(4) = CByte(X10(3))
        PageFlags(5) = CByte(X10(4))
        PageFlags(6) = CByte(X10(5))
        PageFlags(7) = CByte(X10(6))
        PageFlags(8) = CByte(X10(7))
        PageFlags(9) = CByte(X10(8))
        PageFlags(10) = CByte(X10(9))
        PageFlags(11) = CByte(X10(10))
        PageFlags(12) = CByte(X10(11))

        'sb_PASKI
        Dim sb_paski_array() As String
        sb_paski_array = Tablica(14).Split()
        My.Forms.Znaczniki_Paski.sb_PASKI.Value = CBool(sb_paski_array(0))

        ' The main form's toggle mirrors the value just loaded, so this line must stay after the
        ' sb_PASKI assignment.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = My.Forms.Znaczniki_Paski.sb_PASKI.Value


        Finally
            kkl.Close()
        End Try


    End Sub

End Module
End Namespace
