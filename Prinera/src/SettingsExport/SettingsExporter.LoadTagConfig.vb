Imports System.IO
Imports ceTe.DynamicPDF
Namespace SettingsExport
Partial Module SettingsExporter

    Public Sub LoadTagConfig(filePath As String, deleteIfInvalid As Boolean)
        Dim reader As New StreamReader(filePath)
        Try
        Dim currentLine As String = ""
        Dim reopened As Boolean = False
        ' If the marker line is never found, the file is optionally deleted and
        ' EnsureSettingsFiles rebuilds it. It is then searched again for the marker.
        While currentLine <> StringTable.StringTable.LookupString(160718)
            currentLine = reader.ReadLine()
            ' EndOfStream is tested after each ReadLine, so the scan gives up once the last line
            ' has been consumed.
            If reader.EndOfStream Then
                reopened = True
                reader.Close()

                ' Deletion happens only when the caller allows it. Otherwise EnsureSettingsFiles
                ' gets the existing file.
                If File.Exists(filePath) = True And deleteIfInvalid = True Then File.Delete(filePath)

                EnsureSettingsFiles(False)
                Exit While
            End If
        End While

        If reopened Then
            ' The first reader was closed above, so this new reader is the one the Finally block
            ' closes.
            reader = New StreamReader(filePath)
            ' An empty rebuilt file leaves every control unchanged. The Finally block still closes
            ' the reader.
            If reader.EndOfStream Then
                reader.Close()
                Exit Sub
            End If
            currentLine = ""
            Do Until currentLine = StringTable.StringTable.LookupString(160718) OrElse reader.EndOfStream
                currentLine = reader.ReadLine()
            Loop
        End If

        ' The first space-separated token after the marker gives the block length. The array has
        ' count+1 slots and slot 0 stays unused. For example, a count of 4 fills ss(1) through
        ' ss(4).
        Dim count As Integer = CInt(reader.ReadLine.Split()(0))
        Dim ss(count) As String
        For ex As Integer = 1 To count
            ss(ex) = reader.ReadLine
        Next
        Dim st As String = ss(1)
        Dim st0 As String() = st.Split()
        My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value = Decimal.Parse(st0(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value = Decimal.Parse(st0(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Brutto.zbSpot = st0(2)
        My.Forms.Znaczniki_Brutto.zbC = st0(3)
        My.Forms.Znaczniki_Brutto.zbK = st0(4)
        My.Forms.Znaczniki_Brutto.zbM = st0(5)
        My.Forms.Znaczniki_Brutto.zbY = st0(6)
        My.Forms.Znaczniki_Brutto.zbSpotName = st0(7).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
        If My.Forms.Znaczniki_Brutto.zbSpotName = StringTable.StringTable.LookupString(53070) Then My.Forms.Znaczniki_Brutto.zbSpotName = StringTable.StringTable.LookupString(41502)

        My.Forms.Znaczniki_Brutto.zbSpotTinta = st0(8)
        My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = st0(9)
        ' The main form's toolbar button mirrors the switch just loaded, so the two stay in step.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value
        ' A line with only ten fields throws here, and the corner flag defaults to False.
        Try
            My.Forms.Znaczniki_Brutto.sb_ZaznaczNaroznikiB.Value = st0(10)
        Catch B1 As Exception : My.Forms.Znaczniki_Brutto.sb_ZaznaczNaroznikiB.Value = False
        End Try
        Try
            Dim stt() As String = ss(2).Split()
            My.Forms.Znaczniki_Brutto.sb_LPrGD.Value = stt(1)
            My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value = Decimal.Parse(stt(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
        Catch B As Exception
            My.Forms.Znaczniki_Brutto.sb_LPrGD.Value = True
            My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value = My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value
        End Try
        Try
            Dim stt() As String = ss(3).Split()
            My.Forms.Znaczniki_Brutto.RB_ZBAll.Checked = stt(0)
            My.Forms.Znaczniki_Brutto.RB_ZBNP.Checked = stt(1)
            My.Forms.Znaczniki_Brutto.RB_ZBP.Checked = stt(2)
        Catch B2 As Exception
            My.Forms.Znaczniki_Brutto.RB_ZBAll.Checked = True
            My.Forms.Znaczniki_Brutto.RB_ZBNP.Checked = False
            My.Forms.Znaczniki_Brutto.RB_ZBP.Checked = False
        End Try
        Try
            Dim stt As String = ss(4)
            My.Forms.Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = stt
        Catch B2 As Exception
            My.Forms.Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = False
        End Try

        If My.Forms.Znaczniki_Brutto.zbSpot = False Then
            ' Stored values are percentages. zbC = 50 becomes 0.5 for the colour.
            My.Forms.Znaczniki_Brutto.KZB = New CmykColor(My.Forms.Znaczniki_Brutto.zbC / 100, My.Forms.Znaczniki_Brutto.zbM / 100, My.Forms.Znaczniki_Brutto.zbY / 100, My.Forms.Znaczniki_Brutto.zbK / 100)
        End If

        If My.Forms.Znaczniki_Brutto.zbSpot = True Then
            Dim cc As New CmykColor(My.Forms.Znaczniki_Brutto.zbC / 100, My.Forms.Znaczniki_Brutto.zbM / 100, My.Forms.Znaczniki_Brutto.zbY / 100, My.Forms.Znaczniki_Brutto.zbK / 100)
            Dim spotink As New SpotColorInk(My.Forms.Znaczniki_Brutto.zbSpotName, cc)
            ' Tint is also a percentage, so 100 gives a full-strength spot.
            My.Forms.Znaczniki_Brutto.KZB = New SpotColor(My.Forms.Znaczniki_Brutto.zbSpotTinta / 100, spotink)
            If My.Forms.Znaczniki_Brutto.zbSpotName = StringTable.StringTable.LookupString(41502) Then My.Forms.Znaczniki_Brutto.KZB = New SpotColor(My.Forms.Znaczniki_Brutto.zbSpotTinta / 100, App.Geometry.ImpositionState.CutMarkInk)
            If My.Forms.Znaczniki_Brutto.zbSpotName <> StringTable.StringTable.LookupString(41502) Then

                ' Removing first leaves FontCache with one entry for this spot name. Its value is
                ' C, M, Y and K joined by the same separator string used in the parses above.
                FontCache.Remove(My.Forms.Znaczniki_Brutto.zbSpotName)
                FontCache.Add(My.Forms.Znaczniki_Brutto.zbSpotName, My.Forms.Znaczniki_Brutto.zbC & StringTable.StringTable.LookupString(40490) & My.Forms.Znaczniki_Brutto.zbM & StringTable.StringTable.LookupString(40490) & My.Forms.Znaczniki_Brutto.zbY & StringTable.StringTable.LookupString(40490) & My.Forms.Znaczniki_Brutto.zbK)
            End If
        End If

        Finally
            reader.Close()
        End Try
    End Sub
End Module
End Namespace
