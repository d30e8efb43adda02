' Reads the stripe and colour-patch section of a settings text file into the Znaczniki_Paski form
' controls and the module's Patch* arrays. The reader first scans for a marker line. If it reaches
' end of stream first, the file is optionally deleted, WriteSettingsFiles2(False) is called, and
' the file is reopened and scanned again. After the marker comes a count line, then that many data
' lines of space-separated values, each read by position.
Imports System.Globalization

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' deleteFile only matters when the first scan hits end of stream before the loop condition
    ''' sees the marker.
    ''' </summary>
    Sub LoadStripeSettings(ByVal filePath As String, ByVal deleteFile As Boolean)

        Dim kkl As New IO.StreamReader(filePath)
        Try


        Dim op As String = ""


        Dim readfile As Integer

        Dim zmiennaPomocnicza As Boolean = False

        ' op starts empty, so at least one ReadLine runs; a match here leaves kkl on the line
        ' right after the marker.
        Do Until op = StringTable.StringTable.LookupString(150566)
            op = kkl.ReadLine()

            ' EndOfStream is tested after each read, so a marker on the very last line still takes
            ' this branch, as does an empty file.
            If kkl.EndOfStream Then
                zmiennaPomocnicza = True
                kkl.Close()
                ' The reader is closed before the delete, so this method no longer holds the file
                ' open.
                If IO.File.Exists(filePath) = True And deleteFile = True Then IO.File.Delete(filePath)

                ' The reopen below needs filePath to exist after this call, or the StreamReader
                ' constructor throws.
                WriteSettingsFiles2(False)

                Exit Do
            End If
        Loop

        If zmiennaPomocnicza Then
            ' After the defaults are written, the file is reopened and the marker is searched for
            ' again, so the line count below is taken from the section. An empty
            ' file leaves the form untouched.
            kkl = New IO.StreamReader(filePath)
            ' An empty reopened file leaves every control and array unchanged; closing again in
            ' Finally does no harm.
            If kkl.EndOfStream Then

                kkl.Close()
                Exit Sub
            End If
            op = ""
            ' This scan also stops at end of stream and does not call WriteSettingsFiles2 again,
            ' so defaults are written at most once per call.
            Do Until op = StringTable.StringTable.LookupString(150566) OrElse kkl.EndOfStream
                op = kkl.ReadLine()
            Loop
        End If

        ' Only the first whitespace token counts, so a line such as "14 lines" gives 14.
        Dim liczbaLinii As Integer = CInt(kkl.ReadLine().Split()(0))

        ' VB array bounds are inclusive, so slot 0 stays empty and Tablica(k) is the k-th data
        ' line; slots 1 to 14 are read below, so the count must be at least 14.
        Dim Tablica(liczbaLinii) As String


        ' Reads past the end of the file store Nothing, since ReadLine returns Nothing there.
        For readfile = 1 To liczbaLinii
            Tablica(readfile) = kkl.ReadLine()
        Next

        Dim tmpZnacznikiStart() As String
        ' Split() with no arguments keeps empty tokens, so fields must be separated by single
        ' whitespace characters or later indices shift.
        tmpZnacznikiStart = Tablica(1).Split()
        ' CBool accepts True/False text or a number, where zero gives False.
        My.Forms.Znaczniki_Paski.sb_PaskiZewnetrzne.Value = CBool(tmpZnacznikiStart(0))

        Dim tmpZnacznikiStart1() As String
        tmpZnacznikiStart1 = Tablica(2).Split()
        My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = CBool(tmpZnacznikiStart1(0))
        My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value = CBool(tmpZnacznikiStart1(1))
        My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = CBool(tmpZnacznikiStart1(2))

        Dim tmpZnacznikiStart2() As String
        tmpZnacznikiStart2 = Tablica(3).Split()
        ' Commas become dots before an invariant-culture parse, so "12,5" and "12.5" both give
        ' 12.5 on any locale.
        My.Forms.Znaczniki_Paski.nud_Paski_SzerokoscKostki.Value = Decimal.Parse(tmpZnacznikiStart2(0).Replace(",", "."), CultureInfo.InvariantCulture)

        My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value = Decimal.Parse(tmpZnacznikiStart2(1).Replace(",", "."), CultureInfo.InvariantCulture)
        ' Unlike the two sizes above, this token goes through CDec, which follows the current
        ' culture.
        My.Forms.Znaczniki_Paski.nud_IloscStref.Value = CDec(tmpZnacznikiStart2(2))


        Dim tmpZnacznikiStart3() As String
        tmpZnacznikiStart3 = Tablica(4).Split()

        ' A saved index the list cannot hold falls back to the first item: with 3 items, a saved 3
        ' gives 3 < 4 and selects 0, while a saved 2 is kept.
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


        ' The sixth data line needs at least twelve tokens, one per checkbox, in checkbox order.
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
        PatchCyanPercent(1) = CInt(X6(0))
        PatchCyanPercent(2) = CInt(X6(1))
        PatchCyanPercent(3) = CInt(X6(2))
        PatchCyanPercent(4) = CInt(X6(3))
        PatchCyanPercent(5) = CInt(X6(4))
        PatchCyanPercent(6) = CInt(X6(5))
        PatchCyanPercent(7) = CInt(X6(6))
        PatchCyanPercent(8) = CInt(X6(7))
        PatchCyanPercent(9) = CInt(X6(8))
        PatchCyanPercent(10) = CInt(X6(9))
        PatchCyanPercent(11) = CInt(X6(10))
        PatchCyanPercent(12) = CInt(X6(11))


        Dim X7() As String
        X7 = Tablica(8).Split()
        PatchMagentaPercent(1) = CInt(X7(0))
        PatchMagentaPercent(2) = CInt(X7(1))
        PatchMagentaPercent(3) = CInt(X7(2))
        PatchMagentaPercent(4) = CInt(X7(3))
        PatchMagentaPercent(5) = CInt(X7(4))
        PatchMagentaPercent(6) = CInt(X7(5))
        PatchMagentaPercent(7) = CInt(X7(6))
        PatchMagentaPercent(8) = CInt(X7(7))
        PatchMagentaPercent(9) = CInt(X7(8))
        PatchMagentaPercent(10) = CInt(X7(9))
        PatchMagentaPercent(11) = CInt(X7(10))
        PatchMagentaPercent(12) = CInt(X7(11))

        Dim X8() As String
        X8 = Tablica(9).Split()
        PatchYellowPercent(1) = CInt(X8(0))
        PatchYellowPercent(2) = CInt(X8(1))
        PatchYellowPercent(3) = CInt(X8(2))
        PatchYellowPercent(4) = CInt(X8(3))
        PatchYellowPercent(5) = CInt(X8(4))
        PatchYellowPercent(6) = CInt(X8(5))
        PatchYellowPercent(7) = CInt(X8(6))
        PatchYellowPercent(8) = CInt(X8(7))
        PatchYellowPercent(9) = CInt(X8(8))
        PatchYellowPercent(10) = CInt(X8(9))
        PatchYellowPercent(11) = CInt(X8(10))
        PatchYellowPercent(12) = CInt(X8(11))


        Dim X9() As String
        X9 = Tablica(10).Split()
        PatchBlackPercent(1) = CInt(X9(0))
        PatchBlackPercent(2) = CInt(X9(1))
        PatchBlackPercent(3) = CInt(X9(2))
        PatchBlackPercent(4) = CInt(X9(3))
        PatchBlackPercent(5) = CInt(X9(4))
        PatchBlackPercent(6) = CInt(X9(5))
        PatchBlackPercent(7) = CInt(X9(6))
        PatchBlackPercent(8) = CInt(X9(7))
        PatchBlackPercent(9) = CInt(X9(8))
        PatchBlackPercent(10) = CInt(X9(9))
        PatchBlackPercent(11) = CInt(X9(10))
        PatchBlackPercent(12) = CInt(X9(11))


        Dim X9b() As String
        X9b = Tablica(11).Split()
        ' Spot flags for the same twelve patches, converted with CBool as above.
        PatchIsSpot(1) = CBool(X9b(0))
        PatchIsSpot(2) = CBool(X9b(1))
        PatchIsSpot(3) = CBool(X9b(2))
        PatchIsSpot(4) = CBool(X9b(3))
        PatchIsSpot(5) = CBool(X9b(4))
        PatchIsSpot(6) = CBool(X9b(5))
        PatchIsSpot(7) = CBool(X9b(6))
        PatchIsSpot(8) = CBool(X9b(7))
        PatchIsSpot(9) = CBool(X9b(8))
        PatchIsSpot(10) = CBool(X9b(9))
        PatchIsSpot(11) = CBool(X9b(10))
        PatchIsSpot(12) = CBool(X9b(11))

        Dim FontyDwieRzeczy() As String
        FontyDwieRzeczy = Tablica(12).Split()
        ' Names are saved with backticks in place of spaces, since a real space would split one
        ' name into several tokens; each backtick becomes a space again here.
        PatchSpotName(1) = FontyDwieRzeczy(0).Replace("`", " ")
        PatchSpotName(2) = FontyDwieRzeczy(1).Replace("`", " ")
        PatchSpotName(3) = FontyDwieRzeczy(2).Replace("`", " ")
        PatchSpotName(4) = FontyDwieRzeczy(3).Replace("`", " ")
        PatchSpotName(5) = FontyDwieRzeczy(4).Replace("`", " ")
        PatchSpotName(6) = FontyDwieRzeczy(5).Replace("`", " ")
        PatchSpotName(7) = FontyDwieRzeczy(6).Replace("`", " ")
        PatchSpotName(8) = FontyDwieRzeczy(7).Replace("`", " ")
        PatchSpotName(9) = FontyDwieRzeczy(8).Replace("`", " ")
        PatchSpotName(10) = FontyDwieRzeczy(9).Replace("`", " ")
        PatchSpotName(11) = FontyDwieRzeczy(10).Replace("`", " ")
        PatchSpotName(12) = FontyDwieRzeczy(11).Replace("`", " ")

        ' A name equal to the fixed placeholder text is replaced with string 41502 from the string
        ' table.
        If PatchSpotName(1) = "12 Nie wazne co dant tu bedzie" Then PatchSpotName(1) = StringTable.StringTable.LookupString(41502)
        If PatchSpotName(2) = "12 Nie wazne co dant tu bedzie" Then PatchSpotName(2) = StringTable.StringTable.LookupString(41502)
        If PatchSpotName(3) = "12 Nie wazne co dant tu bedzie" Then PatchSpotName(3) = StringTable.StringTable.LookupString(41502)
        If PatchSpotName(4) = "12 Nie wazne co dant tu bedzie" Then PatchSpotName(4) = StringTable.StringTable.LookupString(41502)
        If PatchSpotName(5) = "12 Nie wazne co dant tu bedzie" Then PatchSpotName(5) = StringTable.StringTable.LookupString(41502)
        If PatchSpotName(6) = "12 Nie wazne co dant tu bedzie" Then PatchSpotName(6) = StringTable.StringTable.LookupString(41502)
        If PatchSpotName(7) = "12 Nie wazne co dant tu bedzie" Then PatchSpotName(7) = StringTable.StringTable.LookupString(41502)
        If PatchSpotName(8) = "12 Nie wazne co dant tu bedzie" Then PatchSpotName(8) = StringTable.StringTable.LookupString(41502)
        If PatchSpotName(9) = "12 Nie wazne co dant tu bedzie" Then PatchSpotName(9) = StringTable.StringTable.LookupString(41502)
        If PatchSpotName(10) = "12 Nie wazne co dant tu bedzie" Then PatchSpotName(10) = StringTable.StringTable.LookupString(41502)
        If PatchSpotName(11) = "12 Nie wazne co dant tu bedzie" Then PatchSpotName(11) = StringTable.StringTable.LookupString(41502)
        If PatchSpotName(12) = "12 Nie wazne co dant tu bedzie" Then PatchSpotName(12) = StringTable.StringTable.LookupString(41502)

        Dim X10() As String
        X10 = Tablica(13).Split()
        ' CByte limits each tint to 0 through 255; a token outside that range throws
        ' OverflowException.
        PatchSpotTint(1) = CByte(X10(0))
        PatchSpotTint(2) = CByte(X10(1))
        PatchSpotTint(3) = CByte(X10(2))
        PatchSpotTint(4) = CByte(X10(3))
        PatchSpotTint(5) = CByte(X10(4))
        PatchSpotTint(6) = CByte(X10(5))
        PatchSpotTint(7) = CByte(X10(6))
        PatchSpotTint(8) = CByte(X10(7))
        PatchSpotTint(9) = CByte(X10(8))
        PatchSpotTint(10) = CByte(X10(9))
        PatchSpotTint(11) = CByte(X10(10))
        PatchSpotTint(12) = CByte(X10(11))

        'sb_PASKI
        Dim sb_paski_array() As String
        sb_paski_array = Tablica(14).Split()
        ' The fourteenth data line holds the master stripes switch.
        My.Forms.Znaczniki_Paski.sb_PASKI.Value = CBool(sb_paski_array(0))

        ' Copied after the switch is loaded, so the main form's button shows the same state.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = My.Forms.Znaczniki_Paski.sb_PASKI.Value


        Finally
            ' Runs on every exit, including the early Exit Sub and any conversion exception;
            ' controls set before a failure keep their new values.
            kkl.Close()
        End Try


    End Sub

End Module
End Namespace
