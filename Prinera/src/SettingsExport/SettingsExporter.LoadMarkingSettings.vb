' Restores saved preferences from a text settings file into forms and module state. Each loader
' scans forward to its own section marker line, then parses space-separated fields from the lines
' after it. LoadMarkingSettings fills the marking-options form, mirrors its on/off switch onto the
' main form and builds the marking colour. When its marker is not found, it regenerates the file
' through WriteVersionAndPresetFiles. LoadPageFlags sets three output flags and falls back to
' False whenever its section or values are absent or unreadable.
Imports System.IO

Namespace SettingsExport
Partial Module SettingsExporter
#Region "Form_Gloówna dodatki"

#Region "zz3M"
#Region "Preferencje Prasowe"
    ''' <summary>
    ''' d is the settings file path; e allows the file to be deleted when the marker is not found,
    ''' before it is rewritten and scanned again.
    ''' </summary>
    Public Sub LoadMarkingSettings(ByVal d As String, ByVal e As Boolean)
        Dim sr As New StreamReader(d)
        Try
        Dim line As String = ""
        Dim r As Boolean = False
        ' EndOfStream is checked after each read, so a marker on the very last line also counts as
        ' not found and triggers the rewrite.
        Do Until line = StringTable.StringTable.LookupString(154494)
            line = sr.ReadLine
            If sr.EndOfStream Then
                r = True
                sr.Close()
                If System.IO.File.Exists(d) And e = True Then
                    System.IO.File.Delete(d)
                End If
                WriteVersionAndPresetFiles(False)
                Exit Do
            End If
        Loop
        If r Then
            sr = New StreamReader(d)
            ' A regenerated file that is empty ends the load with nothing applied; the Finally
            ' still runs.
            If sr.EndOfStream = True Then
                sr.Close()
                Exit Sub
            End If
            line = ""
            Do Until line = StringTable.StringTable.LookupString(154494) OrElse sr.EndOfStream
                line = sr.ReadLine
            Loop
        End If
        ' The first token after the marker gives the count N of data lines that follow; l is
        ' indexed 1 to N, and only l(1) is parsed.
        Dim napis = sr.ReadLine
        Dim t() As String
        t = napis.Split
        Dim liczba_lini As Integer = t(0)
        Dim l(liczba_lini) As String
        Dim t1() As String
        For i = 1 To liczba_lini
            l(i) = sr.ReadLine
        Next
        t1 = l(1).Split
        ' The text substitution before an invariant-culture parse makes the decimal reading
        ' independent of the machine's locale.
        My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value = Decimal.Parse(t1(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieGrubosc.Value = Decimal.Parse(t1(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Falcowanie.zFK_Spot = CBool(t1(2))
        ' Fields 3 to 6 are stored in the order C, K, M, Y, not C, M, Y, K.
        My.Forms.Znaczniki_Falcowanie.zFK_C = CInt(t1(3))
        My.Forms.Znaczniki_Falcowanie.zFK_K = CInt(t1(4))
        My.Forms.Znaczniki_Falcowanie.zFK_M = CInt(t1(5))
        My.Forms.Znaczniki_Falcowanie.zFK_Y = CInt(t1(6))
        My.Forms.Znaczniki_Falcowanie.zFK_SpotName = t1(7).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
        If My.Forms.Znaczniki_Falcowanie.zFK_SpotName = StringTable.StringTable.LookupString(53070) Then
            My.Forms.Znaczniki_Falcowanie.zFK_SpotName = StringTable.StringTable.LookupString(41502)
        End If
        My.Forms.Znaczniki_Falcowanie.zFK_SpotTinta = CByte(t1(8))
        ' Field 10 is optional: when it is absent or not boolean, the both-sides switch falls back
        ' to False, while field 9 has no such fallback.
        Try
            My.Forms.Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = CBool(t1(10))
        Catch ex As Exception
            My.Forms.Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = False
        End Try
        My.Forms.Znaczniki_Falcowanie.sb_FALCOWANIE.Value = CBool(t1(9))
        My.Forms.Form_Glowna.ButtonX_ZnacznikiFalcowanie.Checked = My.Forms.Znaczniki_Falcowanie.sb_FALCOWANIE.Value
        If My.Forms.Znaczniki_Falcowanie.zFK_Spot = False Then
            ' Stored colour values are percentages scaled to 0..1; for example, C=50 gives 0.5.
            My.Forms.Znaczniki_Falcowanie.KZFK = New ceTe.DynamicPDF.CmykColor(CSng(My.Forms.Znaczniki_Falcowanie.zFK_C / 100), CSng(My.Forms.Znaczniki_Falcowanie.zFK_M / 100), CSng(My.Forms.Znaczniki_Falcowanie.zFK_Y / 100), CSng(My.Forms.Znaczniki_Falcowanie.zFK_K / 100))
        End If

        If My.Forms.Znaczniki_Falcowanie.zFK_Spot = True Then

            Dim dfgh As New ceTe.DynamicPDF.CmykColor(CSng(My.Forms.Znaczniki_Falcowanie.zFK_C / 100), CSng(My.Forms.Znaczniki_Falcowanie.zFK_M / 100), CSng(My.Forms.Znaczniki_Falcowanie.zFK_Y / 100), CSng(My.Forms.Znaczniki_Falcowanie.zFK_K / 100))
            Dim zx As New ceTe.DynamicPDF.SpotColorInk(My.Forms.Znaczniki_Falcowanie.zFK_SpotName, dfgh)
            ' The tint is also a percentage: 30 becomes a 0.3 tint of the named ink, whose
            ' alternate is the CMYK colour above.
            My.Forms.Znaczniki_Falcowanie.KZFK = New ceTe.DynamicPDF.SpotColor(CSng(My.Forms.Znaczniki_Falcowanie.zFK_SpotTinta / 100), zx)
            ' One reserved name swaps in the shared cut-mark ink and is kept out of FontCache.
            If My.Forms.Znaczniki_Falcowanie.zFK_SpotName = StringTable.StringTable.LookupString(41502) Then
                My.Forms.Znaczniki_Falcowanie.KZFK = New ceTe.DynamicPDF.SpotColor(CSng(My.Forms.Znaczniki_Falcowanie.zFK_SpotTinta / 100), App.Geometry.ImpositionState.CutMarkInk)
            End If
            If My.Forms.Znaczniki_Falcowanie.zFK_SpotName <> StringTable.StringTable.LookupString(41502) Then
                ' The entry is removed before it is added so a cached name takes the values just
                ' read, stored as C, M, Y, K joined by the separator string used in the parse
                ' above.
                FontCache.Remove(My.Forms.Znaczniki_Falcowanie.zFK_SpotName)
                FontCache.Add(My.Forms.Znaczniki_Falcowanie.zFK_SpotName, My.Forms.Znaczniki_Falcowanie.zFK_C & StringTable.StringTable.LookupString(40490) & My.Forms.Znaczniki_Falcowanie.zFK_M & StringTable.StringTable.LookupString(40490) & My.Forms.Znaczniki_Falcowanie.zFK_Y & StringTable.StringTable.LookupString(40490) & My.Forms.Znaczniki_Falcowanie.zFK_K)
            End If
        End If
        Finally
            ' Closes the reader on every exit path, including the early Exit Sub and parse
            ' failures.
            sr.Close()
        End Try
    End Sub
#End Region
#Region "Preferencje Drukarnia"
    Public Sub LoadPageFlags(ByVal d As String)
        Dim sr As New StreamReader(d)
        Dim line As String = ""
        Do Until line = StringTable.StringTable.LookupString(161872)
            line = sr.ReadLine
            ' If the end is reached without the marker, LastSpotName and the flags are cleared,
            ' and the read below returns Nothing.
            If sr.EndOfStream Then
                LastSpotName = ""
                IsSortedOutput = False
                IsAutoRotate = False
                IsOverlayEnabled = False
                Exit Do
            End If
        Loop
        Try
            Dim sc = sr.ReadLine
            ' Comparing a String with Nothing treats it as empty, so a blank line takes the Else
            ' branch just as end of file does.
            If sc <> Nothing Then
                Dim p() As String
                p = sc.Split
                IsAutoRotate = CBool(p(0))
                IsSortedOutput = CBool(p(1))
                IsOverlayEnabled = CBool(p(2))
            Else
                IsAutoRotate = False
                IsSortedOutput = False
                IsOverlayEnabled = False
            End If
        Catch ex As Exception
            IsAutoRotate = False
            IsSortedOutput = False
            IsOverlayEnabled = False
        End Try
        sr.Close()
    End Sub
#End Region
#End Region
#End Region
End Module
End Namespace
