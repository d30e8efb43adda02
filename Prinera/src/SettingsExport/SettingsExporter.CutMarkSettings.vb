' Reads and writes cut-mark and custom-mark settings as line-based text files, moving values
' between files and the fields of the Znaczniki_Wycinka, CustomMarksDialog and Form_Glowna forms.
' SaveCutMarkSettings and SaveSettings2 pick a default or numbered slot path, open a StreamWriter
' and hand it to WriteCropMarks or WriteCustomMarks. LoadSettings reads back the layout
' WriteCropMarks produces, positional line by line. It pushes the parsed values into the form
' controls and ImpositionState, then rebuilds the cut-mark colour KZW. Any change to the field
' order in a writer must be mirrored in the matching reader.
Imports System.IO
Imports System.Globalization
Imports App.Geometry

Namespace SettingsExport
    Partial Friend Module SettingsExporter

        ''' <summary>
        ''' Any parse or conversion failure, or a data line with too few fields, throws out of this
        ''' method to the caller; the Finally block still closes the reader.
        ''' </summary>
        Public Sub LoadSettings(ByVal filePath As String, ByVal deleteIfInvalid As Boolean)
            Dim reader As StreamReader = New StreamReader(filePath)
            Try
            Dim line As String = ""
            Dim headerMissing As Boolean = False

            ' Lines are skipped until one equals the header string that WriteCropMarks writes
            ' first.
            While line <> StringTable.LookupString(159490)
                line = reader.ReadLine
                ' End of stream is tested after each read, so a header found on the last line
                ' still counts as missing. The file is deleted only when deleteIfInvalid is True
                ' and the file exists.
                If reader.EndOfStream = True Then
                    headerMissing = True : reader.Close()
                    If File.Exists(filePath) And deleteIfInvalid = True Then File.Delete(filePath)
                    EnsureDefaultSettingsFiles(False)
                    Exit While
                End If
            End While

            If headerMissing = True Then
                ' A missing header ends loading. The defaults are written to the file, and the
                ' controls keep their values.
                Exit Sub
            End If

            ' The first whitespace-separated token of the line after the header sets how many data
            ' lines follow.
            Dim lineCount As Integer = CInt(reader.ReadLine.Split()(0))

            ' The array is used from index 1, so lines(1) to lines(6) match the six data lines
            ' WriteCropMarks writes in order; index 0 stays empty.
            Dim lines(lineCount) As String

            Dim lineIndex As Integer = 1
            While lineIndex <= lineCount
                lines(lineIndex) = reader.ReadLine
                lineIndex = lineIndex + 1
            End While

            Dim verticalValues() As String
            verticalValues = lines(1).Split()
            ' The token goes through a fixed string replacement and is then parsed with the
            ' invariant culture, matching the invariant ToString used when saving.
            My.Forms.Znaczniki_Wycinka.NUD_WycinkaPionowa.Value = Decimal.Parse(verticalValues(0).Replace(StringTable.LookupString(40490), StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            ' MarkLineWidth must be set here, before the calibration-strip check below reads it.
            ImpositionState.MarkLineWidth = CSng(My.Forms.Znaczniki_Wycinka.NUD_WycinkaPionowa.Value)
            My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPionowej.Value = CBool(verticalValues(1))
            My.Forms.Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Value = CBool(verticalValues(2))

            Dim horizontalValues() As String
            horizontalValues = lines(2).Split()
            My.Forms.Znaczniki_Wycinka.nud_WycinkaPozioma.Value = Decimal.Parse(horizontalValues(0).Replace(StringTable.LookupString(40490), StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPoziomej.Value = CBool(horizontalValues(1))

            Dim markValues() As String
            markValues = lines(3).Split()
            My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value = Decimal.Parse(markValues(0).Replace(StringTable.LookupString(40490), StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value = CBool(markValues(1))
            ' Length is read with CDec, the same default conversion it was written with, unlike
            ' the invariant-culture values above.
            My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value = CDec(markValues(2))

            Dim colorValues() As String
            colorValues = lines(4).Split()

            ' The file stores the colour fields in the order C, K, M, Y, which these indexes
            ' follow.
            My.Forms.Znaczniki_Wycinka.zwSpot = CBool(colorValues(0))
            My.Forms.Znaczniki_Wycinka.zwC = CInt(colorValues(1))
            My.Forms.Znaczniki_Wycinka.zwK = CInt(colorValues(2))
            My.Forms.Znaczniki_Wycinka.zwM = CInt(colorValues(3))
            My.Forms.Znaczniki_Wycinka.zwY = CInt(colorValues(4))
            ' This reverses the replacement WriteCropMarks applies to the spot name, which removes
            ' the field-separator string so the name stays one token.
            My.Forms.Znaczniki_Wycinka.zwSpotName = colorValues(5).Replace(StringTable.LookupString(45912), StringTable.LookupString(40474))
            ' One stored name is mapped to the name that later selects ImpositionState.CutMarkInk
            ' instead of a new ink.
            If My.Forms.Znaczniki_Wycinka.zwSpotName = StringTable.LookupString(53070) Then
                My.Forms.Znaczniki_Wycinka.zwSpotName = StringTable.LookupString(41502)
            End If
            ' CByte accepts only 0 to 255; any other tint throws an OverflowException.
            My.Forms.Znaczniki_Wycinka.zwSpotTinta = CByte(colorValues(6))

            Dim savedMargin As Single = CSng(lines(5).Split()(0))
            ' The calibration strip is turned off when it is on and the current left inner margin,
            ' scaled and rounded to one decimal, exceeds both the saved margin and the mark line
            ' width. Example: margin 12.34 rounds to 12.3; with saved 10 and width 5 the strip is
            ' switched off.
            If My.Forms.Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Value AndAlso Math.Round(CDbl(ImpositionState.LeftInnerMargin * ScaleFactor), 1) > savedMargin AndAlso Math.Round(CDbl(ImpositionState.LeftInnerMargin * ScaleFactor), 1) > ImpositionState.MarkLineWidth Then
                My.Forms.Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Value = False
            End If

            Dim switchValues() As String
            switchValues = lines(6).Split()

            My.Forms.Znaczniki_Wycinka.sb_WYCINKA.Value = CBool(switchValues(0))
            ' The main form's toggle mirrors the loaded on/off switch.
            My.Forms.Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = My.Forms.Znaczniki_Wycinka.sb_WYCINKA.Value

            If My.Forms.Znaczniki_Wycinka.zwSpot = False Then
                ' Stored colour values are percentages; dividing by 100 gives the 0–1 range the
                ' colour takes, so zwC = 50 becomes 0.5.
                My.Forms.Znaczniki_Wycinka.KZW = New ceTe.DynamicPDF.CmykColor(My.Forms.Znaczniki_Wycinka.zwC / 100, My.Forms.Znaczniki_Wycinka.zwM / 100, My.Forms.Znaczniki_Wycinka.zwY / 100, My.Forms.Znaczniki_Wycinka.zwK / 100)
            End If

            If My.Forms.Znaczniki_Wycinka.zwSpot = True Then
                Dim baseColor As New ceTe.DynamicPDF.CmykColor(My.Forms.Znaczniki_Wycinka.zwC / 100, My.Forms.Znaczniki_Wycinka.zwM / 100, My.Forms.Znaczniki_Wycinka.zwY / 100, My.Forms.Znaczniki_Wycinka.zwK / 100)
                Dim spotInk As New ceTe.DynamicPDF.SpotColorInk(My.Forms.Znaczniki_Wycinka.zwSpotName, baseColor)
                ' The tint is also a percentage, so 80 gives a 0.8 tint of the spot ink built from
                ' the CMYK base.
                My.Forms.Znaczniki_Wycinka.KZW = New ceTe.DynamicPDF.SpotColor(My.Forms.Znaczniki_Wycinka.zwSpotTinta / 100, spotInk)
                If My.Forms.Znaczniki_Wycinka.zwSpotName = StringTable.LookupString(41502) Then
                    ' For the special name, the shared CutMarkInk replaces the ink just built.
                    My.Forms.Znaczniki_Wycinka.KZW = New ceTe.DynamicPDF.SpotColor(My.Forms.Znaczniki_Wycinka.zwSpotTinta / 100, ImpositionState.CutMarkInk)
                End If

                If My.Forms.Znaczniki_Wycinka.zwSpotName <> StringTable.LookupString(41502) Then
                    ' Removing first replaces any earlier entry for this name. The stored value
                    ' lists C, M, Y, K joined by the separator string, a different order from the
                    ' file's.
                    FontCache.Remove(My.Forms.Znaczniki_Wycinka.zwSpotName)
                    FontCache.Add(My.Forms.Znaczniki_Wycinka.zwSpotName, My.Forms.Znaczniki_Wycinka.zwC & StringTable.LookupString(40490) & My.Forms.Znaczniki_Wycinka.zwM & StringTable.LookupString(40490) & My.Forms.Znaczniki_Wycinka.zwY & StringTable.LookupString(40490) & My.Forms.Znaczniki_Wycinka.zwK)
                End If

            End If
            Finally
                ' On the missing-header path the reader was already closed; a second Close on a
                ' StreamReader has no further effect.
                reader.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Without a slot the fixed default name is used. With one, the path is BasePath, a prefix,
        ''' the slot number and a suffix, so slot 3 yields a file distinct from slot 4.
        ''' </summary>
        Public Sub SaveSettings2(ByVal slot As Integer, ByVal useSlot As Boolean)
            Dim filePath As String = BasePath & StringTable.LookupString(78294)
            If useSlot = True Then filePath = BasePath & StringTable.LookupString(145688) & slot & StringTable.LookupString(145480)
            ' The writer is opened outside the Try, so a failure to open the file goes to the
            ' caller rather than to the dialog below.
            Dim writer As New StreamWriter(filePath)
            Try
                Cursor.Current = Cursors.WaitCursor

                WriteCustomMarks(writer)

                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupString(161232), My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
            ' Close flushes the buffered lines to disk.
            writer.Close()
        End Sub

        ''' <summary>
        ''' This has the same path scheme as SaveSettings2 with different name parts; the file it
        ''' writes is the one LoadSettings reads.
        ''' </summary>
        Public Sub SaveCutMarkSettings(ByVal slot As Integer, ByVal useSlot As Boolean)
            Dim filePath As String = BasePath & StringTable.LookupString(146222)
            If useSlot = True Then filePath = BasePath & StringTable.LookupString(146180) & slot & StringTable.LookupString(145480)
            Dim writer As New StreamWriter(filePath)
            Try
                Cursor.Current = Cursors.WaitCursor

                WriteCropMarks(writer)

                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupString(161266), My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
            writer.Close()
        End Sub

        ''' <summary>
        ''' The layout is a header line, a version line, then four lines of switch, horizontal and
        ''' vertical values for odd-left, odd-right, even-left and even-right. A final line holds
        ''' the universal-marks toggle.
        ''' </summary>
        Public Sub WriteCustomMarks(ByVal writer As StreamWriter)
            writer.WriteLine(StringTable.LookupString(161296))
            writer.WriteLine(StringTable.LookupString(160222) & My.Application.Info.Version.Major & StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
            writer.WriteLine(My.Forms.CustomMarksDialog.OddLeftSwitch.Value & StringTable.LookupString(40474) & My.Forms.CustomMarksDialog.OddLeftHorizontal.Value & StringTable.LookupString(40474) & My.Forms.CustomMarksDialog.OddLeftVertical.Value)
            writer.WriteLine(My.Forms.CustomMarksDialog.OddRightSwitch.Value & StringTable.LookupString(40474) & My.Forms.CustomMarksDialog.OddRightHorizontal.Value & StringTable.LookupString(40474) & My.Forms.CustomMarksDialog.OddRightVertical.Value)
            writer.WriteLine(My.Forms.CustomMarksDialog.EvenLeftSwitch.Value & StringTable.LookupString(40474) & My.Forms.CustomMarksDialog.EvenLeftHorizontal.Value & StringTable.LookupString(40474) & My.Forms.CustomMarksDialog.EvenLeftVertical.Value)
            writer.WriteLine(My.Forms.CustomMarksDialog.EvenRightSwitch.Value & StringTable.LookupString(40474) & My.Forms.CustomMarksDialog.EvenRightHorizontal.Value & StringTable.LookupString(40474) & My.Forms.CustomMarksDialog.EvenRightVertical.Value)
            writer.WriteLine(My.Forms.Form_Glowna.ButtonX_ZnacznikiUniversal.Checked)
        End Sub

        ''' <summary>
        ''' The layout is the header LoadSettings searches for, then a version line, then six data
        ''' lines in the exact order LoadSettings indexes them.
        ''' </summary>
        Public Sub WriteCropMarks(ByVal writer As StreamWriter)
            writer.WriteLine(StringTable.LookupString(159490))
            writer.WriteLine(StringTable.LookupString(159520) & My.Application.Info.Version.Major & StringTable.LookupString(40474) & My.Application.Info.Version.Minor)

            writer.WriteLine(My.Forms.Znaczniki_Wycinka.NUD_WycinkaPionowa.Value.ToString(CultureInfo.InvariantCulture) & StringTable.LookupString(40474) & My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPionowej.Value & StringTable.LookupString(40474) & My.Forms.Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Value)
            writer.WriteLine(My.Forms.Znaczniki_Wycinka.nud_WycinkaPozioma.Value.ToString(CultureInfo.InvariantCulture) & StringTable.LookupString(40474) & My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPoziomej.Value)
            writer.WriteLine(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value.ToString(CultureInfo.InvariantCulture) & StringTable.LookupString(40474) & My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value & StringTable.LookupString(40474) & My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value)

            ' Colours are written as C, K, M, Y to match the indexes LoadSettings uses.
            writer.WriteLine(My.Forms.Znaczniki_Wycinka.zwSpot & StringTable.LookupString(40474) & My.Forms.Znaczniki_Wycinka.zwC & StringTable.LookupString(40474) & My.Forms.Znaczniki_Wycinka.zwK & StringTable.LookupString(40474) & My.Forms.Znaczniki_Wycinka.zwM & StringTable.LookupString(40474) & My.Forms.Znaczniki_Wycinka.zwY & StringTable.LookupString(40474) & My.Forms.Znaczniki_Wycinka.zwSpotName.Replace(StringTable.LookupString(40474), StringTable.LookupString(45912)) & StringTable.LookupString(40474) & My.Forms.Znaczniki_Wycinka.zwSpotTinta)
            ' Both inner margins are scaled and rounded to one decimal; LoadSettings reads only
            ' the left one.
            writer.WriteLine(Math.Round(CDbl(ImpositionState.LeftInnerMargin * ScaleFactor), 1) & StringTable.LookupString(40474) & Math.Round(CDbl(ImpositionState.RightInnerMargin * ScaleFactor), 1))
            writer.WriteLine(My.Forms.Form_Glowna.ButtonX_ZnacznikiWycinka.Checked)
        End Sub

    End Module
End Namespace
