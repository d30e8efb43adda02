' Reads settings for two kinds of register marks from a text settings file and pushes the values
' into the mark-settings forms, the main form's toggle buttons and the colour objects used for
' drawing. Each loader scans for its own section-marker line; if the end of the file comes first,
' it closes the reader, may delete the file, calls a rewrite routine and then scans the rewritten
' file again. After the marker, a count line is followed by lines of space-separated fields:
' geometry first, then a colour line, which falls back to a default string when it is absent. A
' small helper shortens long strings for display.
Imports DevComponents.DotNetBar
Imports System.IO
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports ceTe.DynamicPDF.RowElements
Imports ceTe.DynamicPDF

Namespace SettingsExport
Partial Module SettingsExporter


    ''' <summary>
    ''' Loads the first mark set from path d; e decides whether the file is deleted before the
    ''' rewrite call. Every exit, including the early Exit Sub, passes through the Finally that
    ''' closes whichever reader f refers to at that moment.
    ''' </summary>
    Public Sub LoadPaserMarks(ByVal d As String, ByVal e As Boolean)
        Dim f As StreamReader
        f = New StreamReader(d)
        Try

        Dim inLine As String = ""
        Dim i As Integer
        Dim blNoEndOfFile As Boolean = False
        ' Reads until a line equals the section marker exactly; the next ReadLine then returns the
        ' count line.
        Do While inLine <> StringTable.StringTable.LookupString(148274)

            inLine = f.ReadLine

            ' Reaching end of stream on any line of the scan, even the marker itself, counts as a
            ' missing section. The reader is closed first so the file can be deleted and rewritten
            ' by WriteLayoutAndPrintIniFiles.
            If f.EndOfStream = True Then
                blNoEndOfFile = True
                f.Close()
                If System.IO.File.Exists(d) = True And e = True Then
                    File.Delete(d)
                End If
                WriteLayoutAndPrintIniFiles(False)
                Exit Do
            End If
        Loop

        If blNoEndOfFile = True Then
            ' After the rewrite the file is reopened and scanned for the marker again, so the
            ' count comes from the line after it. An empty file leaves every control unchanged.
            f = New StreamReader(d)
            If f.EndOfStream = True Then
                f.Close()
                Exit Sub
            End If
            inLine = ""
            Do Until inLine = StringTable.StringTable.LookupString(148274) OrElse f.EndOfStream
                inLine = f.ReadLine
            Loop
        End If


        ' Split() with no arguments splits on whitespace, so only the first token is the count;
        ' "2" yields txt(0) and txt(1).
        Dim ilosc As Integer = CInt(f.ReadLine.Split()(0))
        ' A count of 0 leaves txt empty, so txt(0) below needs a count of at least 1.
        Dim txt(ilosc - 1) As String

        For i = 0 To ilosc - 1
            txt(i) = f.ReadLine
        Next
        ' Field order on this line: export index, diameter, thickness, long side, short side,
        ' corner switch, own-distance switch, distance, main switch, optional corner-and-edge
        ' switch.
        Dim info As String() = txt(0).Split()

        ExportIndex = CInt(info(0))

        My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value = CDec(info(1))
        ' Thickness is parsed with the invariant culture after a substring swap, while the CDec
        ' fields around it follow the current culture.
        My.Forms.Znaczniki_Pasery.nud_PaseryGrubosc.Value = Decimal.Parse(info(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Pasery.nud_PaseryLongBok.Value = CDec(info(3))
        My.Forms.Znaczniki_Pasery.nud_PaseryShortBok.Value = CDec(info(4))
        My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = CBool(info(5))
        My.Forms.Znaczniki_Pasery.sb_OdlegloscPaserowWlasna.Value = CBool(info(6))
        My.Forms.Znaczniki_Pasery.nud_OdlegloscPaserowWlasna.Value = CInt(info(7))
        My.Forms.Znaczniki_Pasery.sb_PASERY.Value = CBool(info(8))

        ' A line with only nine fields makes info(9) throw, and the switch then defaults to False.
        Try
            My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = CBool(info(9))
        Catch ex As Exception
            My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False
        End Try

        My.Forms.Form_Glowna.ButtonX_ZnacznikiPasery.Checked = My.Forms.Znaczniki_Pasery.sb_PASERY.Value
        Dim cSprawdzPaserPrzyrogach = My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value
        ' Showing CornerGrid only when the corner-and-edge switch is off keeps the two options
        ' mutually exclusive on the form.
        My.Forms.Znaczniki_Pasery.CornerGrid.Visible = Not My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value
        ' With both sides 0 there is nothing to place on the edges, so the switch is disabled and
        ' forced off and the grid is shown, overriding the assignment above.
        If My.Forms.Znaczniki_Pasery.nud_PaseryShortBok.Value = 0 And My.Forms.Znaczniki_Pasery.nud_PaseryLongBok.Value = 0 Then
            My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Enabled = False
            My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False
            My.Forms.Znaczniki_Pasery.CornerGrid.Visible = True
        Else
            My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Enabled = True
        End If

        Dim kolor() As String
        ' With a count of 1, txt(1) is out of range, and an unread Nothing line fails on Split;
        ' both cases use the default colour string.
        Try
            kolor = txt(1).Split()
        Catch ex As Exception
            kolor = StringTable.StringTable.LookupString(148400).Split()
        End Try

        ' Colour fields are ordered spot flag, C, K, M, Y, spot name, tint; note that K comes
        ' before M.
        My.Forms.Znaczniki_Pasery.zpSpot = CBool(kolor(0))
        My.Forms.Znaczniki_Pasery.zpC = CInt(kolor(1))
        My.Forms.Znaczniki_Pasery.zpK = CInt(kolor(2))
        My.Forms.Znaczniki_Pasery.zpM = CInt(kolor(3))
        My.Forms.Znaczniki_Pasery.zpY = CInt(kolor(4))
        My.Forms.Znaczniki_Pasery.zpSpotName = kolor(5).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
        If My.Forms.Znaczniki_Pasery.zpSpotName = StringTable.StringTable.LookupString(53070) Then
            My.Forms.Znaczniki_Pasery.zpSpotName = StringTable.StringTable.LookupString(41502)
        End If
        ' CByte rejects tints outside 0..255 with an OverflowException.
        My.Forms.Znaczniki_Pasery.zpSpotTinta = CByte(kolor(6))

        If My.Forms.Znaczniki_Pasery.zpSpot = False Then
            ' Percentages become 0..1 fractions for CmykColor, whose arguments are ordered C, M,
            ' Y, K; for example C=50 gives 0.5.
            My.Forms.Znaczniki_Pasery.KZP = New CmykColor(My.Forms.Znaczniki_Pasery.zpC / 100, My.Forms.Znaczniki_Pasery.zpM / 100, My.Forms.Znaczniki_Pasery.zpY / 100, My.Forms.Znaczniki_Pasery.zpK / 100)
        End If
        If My.Forms.Znaczniki_Pasery.zpSpot = True Then
            Dim zpKff As New CmykColor(My.Forms.Znaczniki_Pasery.zpC / 100, My.Forms.Znaczniki_Pasery.zpM / 100, My.Forms.Znaczniki_Pasery.zpY / 100, My.Forms.Znaczniki_Pasery.zpK / 100)

            Dim zpSpotInk As New SpotColorInk(My.Forms.Znaczniki_Pasery.zpSpotName, zpKff)
            ' Tint is also a percentage: 100 gives a full-strength spot colour of 1.0.
            My.Forms.Znaczniki_Pasery.KZP = New SpotColor(My.Forms.Znaczniki_Pasery.zpSpotTinta / 100, zpSpotInk)
            ' This one name is bound to the shared CutMarkInk instead of a newly built ink, so
            ' every mark using it shares that ink.
            If My.Forms.Znaczniki_Pasery.zpSpotName = StringTable.StringTable.LookupString(41502) Then My.Forms.Znaczniki_Pasery.KZP = New SpotColor(My.Forms.Znaczniki_Pasery.zpSpotTinta / 100, App.Geometry.ImpositionState.CutMarkInk)
            ' Any other spot name gets its FontCache entry replaced by the C, M, Y and K values
            ' joined with a separator; the old entry is removed before the new one is added.
            If My.Forms.Znaczniki_Pasery.zpSpotName <> StringTable.StringTable.LookupString(41502) Then FontCache.Remove(My.Forms.Znaczniki_Pasery.zpSpotName) : FontCache.Add(My.Forms.Znaczniki_Pasery.zpSpotName, My.Forms.Znaczniki_Pasery.zpC & StringTable.StringTable.LookupString(40490) & My.Forms.Znaczniki_Pasery.zpM & StringTable.StringTable.LookupString(40490) & My.Forms.Znaczniki_Pasery.zpY & StringTable.StringTable.LookupString(40490) & My.Forms.Znaczniki_Pasery.zpK)
        End If

        Finally
            ' If the rewrite branch reopened the file, this closes the second reader; the first
            ' was already closed in the scan loop.
            f.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Same scan, rewrite and rescan flow as LoadPaserMarks, with a different marker and
    ''' WriteSettingsFiles as the rewrite call.
    ''' </summary>
    Public Sub LoadBrutPasMarks(ByVal d As String, ByVal e As Boolean)
        Dim f As StreamReader
        f = New StreamReader(d)
        Try

        Dim inLine As String = ""
        Dim i As Integer
        Dim blNoEndOfFile As Boolean = False
        Do While inLine <> StringTable.StringTable.LookupString(148764)

            inLine = f.ReadLine

            If f.EndOfStream = True Then
                blNoEndOfFile = True
                f.Close()
                If System.IO.File.Exists(d) = True And e = True Then
                    File.Delete(d)
                End If
                WriteSettingsFiles(False)
                Exit Do
            End If
        Loop

        If blNoEndOfFile = True Then
            f = New StreamReader(d)
            If f.EndOfStream = True Then
                f.Close()
                Exit Sub
            End If
            inLine = ""
            Do Until inLine = StringTable.StringTable.LookupString(148764) OrElse f.EndOfStream
                inLine = f.ReadLine
            Loop
        End If


        Dim ilosc As Integer = CInt(f.ReadLine.Split()(0))
        ' The bounds 0 to ilosc read one line more than the count; with a count of 2, three lines
        ' are read, and txt(2) holds the on/off switch.
        Dim txt(ilosc) As String

        For i = 0 To ilosc
            txt(i) = f.ReadLine
        Next
        ' Field order: V1, V2, H1, H2, thickness; the thickness is parsed the same
        ' culture-independent way as above.
        Dim info As String() = txt(0).Split()

        My.Forms.Znaczniki_BrutPas.V1.Value = CDec(info(0))
        My.Forms.Znaczniki_BrutPas.V2.Value = CDec(info(1))
        My.Forms.Znaczniki_BrutPas.H1.Value = CDec(info(2))
        My.Forms.Znaczniki_BrutPas.H2.Value = CDec(info(3))
        My.Forms.Znaczniki_BrutPas.nud_PaseryGrubosc2.Value = Decimal.Parse(info(4).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), Globalization.CultureInfo.InvariantCulture)

        Dim kolor() As String
        Try
            kolor = txt(1).Split()
        Catch ex As Exception
            kolor = StringTable.StringTable.LookupString(148400).Split()
        End Try

        My.Forms.Znaczniki_BrutPas.zp2Spot = CBool(kolor(0))
        My.Forms.Znaczniki_BrutPas.zp2C = CInt(kolor(1))
        My.Forms.Znaczniki_BrutPas.zp2K = CInt(kolor(2))
        My.Forms.Znaczniki_BrutPas.zp2M = CInt(kolor(3))
        My.Forms.Znaczniki_BrutPas.zp2Y = CInt(kolor(4))
        My.Forms.Znaczniki_BrutPas.zp2SpotName = kolor(5).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
        If My.Forms.Znaczniki_BrutPas.zp2SpotName = StringTable.StringTable.LookupString(53070) Then My.Forms.Znaczniki_BrutPas.zp2SpotName = StringTable.StringTable.LookupString(41502)
        My.Forms.Znaczniki_BrutPas.zp2SpotTinta = CByte(kolor(6))

        ' The whole third line is converted with CBool, so it must hold nothing but a Boolean
        ' value.
        My.Forms.Znaczniki_BrutPas.sb_PASERY2.Value = CBool(txt(2))
        ' Keeps the main form's toggle button in step with the loaded switch.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiPasery2.Checked = My.Forms.Znaczniki_BrutPas.sb_PASERY2.Value


        If My.Forms.Znaczniki_BrutPas.zp2Spot = False Then
            My.Forms.Znaczniki_BrutPas.KZP2 = New CmykColor(My.Forms.Znaczniki_BrutPas.zp2C / 100, My.Forms.Znaczniki_BrutPas.zp2M / 100, My.Forms.Znaczniki_BrutPas.zp2Y / 100, My.Forms.Znaczniki_BrutPas.zp2K / 100)
        End If
        If My.Forms.Znaczniki_BrutPas.zp2Spot = True Then
            Dim zp2Kff As New CmykColor(My.Forms.Znaczniki_BrutPas.zp2C / 100, My.Forms.Znaczniki_BrutPas.zp2M / 100, My.Forms.Znaczniki_BrutPas.zp2Y / 100, My.Forms.Znaczniki_BrutPas.zp2K / 100)
            Dim zp2SpotInk As New SpotColorInk(My.Forms.Znaczniki_BrutPas.zp2SpotName, zp2Kff)
            My.Forms.Znaczniki_BrutPas.KZP2 = New SpotColor(My.Forms.Znaczniki_BrutPas.zp2SpotTinta / 100, zp2SpotInk)
            If My.Forms.Znaczniki_BrutPas.zp2SpotName = StringTable.StringTable.LookupString(41502) Then My.Forms.Znaczniki_BrutPas.KZP2 = New SpotColor(My.Forms.Znaczniki_BrutPas.zp2SpotTinta / 100, App.Geometry.ImpositionState.CutMarkInk)
            If My.Forms.Znaczniki_BrutPas.zp2SpotName <> StringTable.StringTable.LookupString(41502) Then FontCache.Remove(My.Forms.Znaczniki_BrutPas.zp2SpotName) : FontCache.Add(My.Forms.Znaczniki_BrutPas.zp2SpotName, My.Forms.Znaczniki_BrutPas.zp2C & StringTable.StringTable.LookupString(40490) & My.Forms.Znaczniki_BrutPas.zp2M & StringTable.StringTable.LookupString(40490) & My.Forms.Znaczniki_BrutPas.zp2Y & StringTable.StringTable.LookupString(40490) & My.Forms.Znaczniki_BrutPas.zp2K)
        End If


        Finally
            f.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Returns d unchanged when it fits in e characters; otherwise it keeps CInt(e / 2) characters
    ''' from each end and puts a separator between them.
    ''' </summary>
    Public Function Abbreviate(ByVal d As String, ByVal e As Integer) As String
        If Len(d) > e Then
            ' CInt rounds halves to even: e=5 keeps 2 characters per side, and e=7 keeps 4, so the
            ' result can be longer than e even before the separator is counted.
            Dim f As String = Left(d, CInt(e / 2))
            Dim i As String = Right(d, CInt(e / 2))
            Abbreviate = f & StringTable.StringTable.LookupString(161894) & i
        Else
            Abbreviate = d
        End If
    End Function


End Module
End Namespace
