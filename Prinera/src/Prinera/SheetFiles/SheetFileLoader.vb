' Restores a saved imposition project from a line-based text file into shared state and the main
' form's controls. The shared state is ImpositionState, SettingsExporter, SheetData and
' LayoutCalculator. CheckFileHeader comes first: it refuses files with a foreign marker, a newer
' version or an older version, and stores the version pieces and FileFormatRevision that several
' loaders test before reading. Every method that takes the path opens its own reader, scans to its
' section's marker line and parses whitespace- or '*'-separated fields in a fixed order, so the
' field order inside each section must match the writer. Some loaders rely on state others set,
' such as plate counts, grid sizes and file-list rows.
Imports System.IO
Imports System.Globalization
Imports App.Geometry
Imports Imposition
Imports KeyHandling
Imports SettingsExport

Namespace Prinera.SheetFiles
    Module SheetFileLoader
        ''' <summary>
        ''' Revision number from the header's last line. CheckFileHeader sets it only for joined
        ''' versions above 33, using 3905 when that line cannot be converted, so after a version-33
        ''' file it keeps whatever the previous load left. LoadCreatorTables reads its section only
        ''' when this is 3710 or more.
        ''' </summary>
        Public FileFormatRevision As Integer

        ''' <summary>
        ''' Reads the header in order: the marker, two version pieces, and for accepted files two
        ''' more lines, then above version 33 a code line and a revision line. Returns False after a
        ''' warning dialog when the file is refused; globals assigned before the point of refusal
        ''' stay assigned.
        ''' </summary>
        Function CheckFileHeader(ByVal plik As String) As Boolean
            Dim ok As Boolean = True
            ' Each branch below closes this reader itself before the single return. A version line
            ' CInt cannot convert throws, and the exception leaves the function.
            Dim objReader As New System.IO.StreamReader(plik)

            'Czy plik jest importem
            If Not objReader.ReadLine = StringTable.StringTable.LookupString(101332) Then
                ' The first line is not the expected marker, so nothing else is read and the
                ' path's file name is shown in the message.
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik_nie_Prinera_33, My.Resources.ResourceStrings.txtOstrzezenie & StringTable.StringTable.LookupString(40474) & System.IO.Path.GetFileName(plik), StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                ' Each of the three refusals sets IsWatermarkEnabled to True and ok to False
                ' before closing; an accepted header leaves IsWatermarkEnabled untouched.
                ImpositionState.IsWatermarkEnabled = True
                ok = False
                objReader.Close()
            Else
                'Wersja programu zapisujaca plik
                SettingsExporter.CurrentStatus = objReader.ReadLine
                SettingsExporter.ImportFolder = objReader.ReadLine
                SettingsExporter.ExportFolder = SettingsExporter.CurrentStatus
                SettingsExporter.RecentFilePath = SettingsExporter.ImportFolder

                ' The running program's Major and Minor are joined as text the same way: a program
                ' at 3.9 gives 39, so a file whose pieces join to 40 is refused as newer. A
                ' two-digit minor such as 3.10 joins to 310.
                If CInt(SettingsExporter.CurrentStatus + SettingsExporter.ImportFolder) > CInt(My.Application.Info.Version.Major & My.Application.Info.Version.Minor) Then

                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik_z_nowszej_wersji & StringTable.StringTable.LookupString(43368) & SettingsExporter.CurrentStatus & StringTable.StringTable.LookupString(40496) & SettingsExporter.ImportFolder & StringTable.StringTable.LookupString(50168) & My.Resources.ResourceStrings.txtUaktualnij_program, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

                    ImpositionState.IsWatermarkEnabled = True
                    ok = False
                    objReader.Close()
                Else
                    ' Files below 33 are refused as too old; exactly 33 is accepted.
                    If CInt(SettingsExporter.CurrentStatus + SettingsExporter.ImportFolder) < 33 Then
                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik_ze_starszej_wersji1 & StringTable.StringTable.LookupString(43368) & SettingsExporter.CurrentStatus & StringTable.StringTable.LookupString(40496) & SettingsExporter.ImportFolder & StringTable.StringTable.LookupString(50168) & My.Resources.ResourceStrings.txtPlik_ze_starszej_wersji2, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                        ImpositionState.IsWatermarkEnabled = True
                        ok = False
                        objReader.Close()
                    Else
                        ' Read only for accepted files; the second line is stored twice, in
                        ' ExportFolderName and LastSpotName.
                        SettingsExporter.TempFolder = objReader.ReadLine
                        ImpositionState.ExportFolderName = objReader.ReadLine
                        SettingsExporter.LastSpotName = ImpositionState.ExportFolderName

                        ' Both blocks below need a joined version above 33, so an accepted
                        ' version-33 file stops after the two lines above, and BackupFolder and
                        ' FileFormatRevision keep their earlier values.
                        If CInt(SettingsExporter.CurrentStatus + SettingsExporter.ImportFolder) > 33 Then
                            Try
                                ' Only the first two characters of the line are kept;
                                ' TranslateLabel picks its label table by this code. The lookup in
                                ' the Catch is the same code for which TranslateLabel returns
                                ' labels unchanged.
                                SettingsExporter.BackupFolder = Left(objReader.ReadLine, 2)
                            Catch ex As Exception
                                SettingsExporter.BackupFolder = StringTable.StringTable.LookupString(50160)
                            End Try
                        End If
                        If CInt(SettingsExporter.CurrentStatus + SettingsExporter.ImportFolder) > 33 Then
                            Try
                                ' One lookup substring is removed and the rest goes through Val,
                                ' which stops at the first non-numeric character, so a line
                                ' reducing to 3712 gives 3712 and enables LoadCreatorTables. An
                                ' empty line gives 0. A missing line (Nothing at end of file)
                                ' makes Replace throw, which lands in the Catch and gives 3905.
                                FileFormatRevision = CInt(Val(objReader.ReadLine().Replace(StringTable.StringTable.LookupString(40496), "")))
                            Catch ex As Exception
                                FileFormatRevision = 3905
                            End Try
                        End If
                        ' Only this branch reads the full header. Later loaders do not continue
                        ' from this reader; they reopen the file.
                        objReader.Close()
                    End If
                End If
            End If

            Return ok

        End Function

        ''' <summary>
        ''' Loads per-column and per-row layout grids for both sides from the section after its
        ''' marker. Files at joined version 33 have no such section, and LoadProjectSheets builds
        ''' default grids for them instead.
        ''' </summary>
        Sub LoadSheetGrid(ByVal plik As String)
            ' The joined version comes from CheckFileHeader, so that must already have run on this
            ' file.
            If CInt(SettingsExporter.CurrentStatus + SettingsExporter.ImportFolder) >= 34 Then
                Dim objReader As New System.IO.StreamReader(plik)
                Dim zpr As String = ""
                Dim k As Integer = 1
                Dim i As Integer = 1
                Dim r As Integer = 1
                ' The scan ends only when the marker line is read, so the file must contain it.
                Do While zpr <> StringTable.StringTable.LookupString(101364)
                    zpr = objReader.ReadLine
                Loop

                ' Split with no arguments breaks on whitespace: field 0 is the column count and
                ' field 1 the row count. The grids below are sized from the two NUDs just set, not
                ' from the text.
                Dim pbiieqa As String() = objReader.ReadLine.Split
                Form_Glowna.NUD_UzytkiKolumny.Value = pbiieqa(0)
                Form_Glowna.NUD_UzytkiWiersze.Value = pbiieqa(1)

                ' ReDim discards earlier contents. Index 0 of the first dimension is never filled,
                ' since the loops start at 1; the second dimension is the side, 0 or 1.
                ReDim ImpositionState.ScaleGrid(0 To Form_Glowna.NUD_UzytkiKolumny.Value, 0 To 1)
                ReDim ImpositionState.CellWidthGrid(0 To Form_Glowna.NUD_UzytkiKolumny.Value, 0 To 1)
                ReDim ImpositionState.ColumnLockedGrid(0 To Form_Glowna.NUD_UzytkiKolumny.Value, 0 To 1)
                ReDim ImpositionState.OffsetGrid(0 To Form_Glowna.NUD_UzytkiWiersze.Value, 0 To 1)
                ReDim ImpositionState.CellHeightGrid(0 To Form_Glowna.NUD_UzytkiWiersze.Value, 0 To 1)
                ReDim ImpositionState.CellLockedGrid(0 To Form_Glowna.NUD_UzytkiWiersze.Value, 0 To 1)

                ' Layout: the column lines for side 0, then side 1, then the row lines the same
                ' way, each holding two numbers and a flag. With 3 columns and 2 rows this
                ' consumes 6 column lines and then 4 row lines.
                For r = 0 To 1
                    For k = 1 To Form_Glowna.NUD_UzytkiKolumny.Value
                        Dim liniaK As String() = objReader.ReadLine.Split
                        ' Both numbers pass through the same substring replace before an
                        ' invariant-culture parse, as each decimal read in this module does.
                        ImpositionState.ScaleGrid(k, r) = Decimal.Parse(liniaK(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                        ImpositionState.CellWidthGrid(k, r) = Decimal.Parse(liniaK(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                        ' The third field is assigned as text and converted by VB to the array's
                        ' element type.
                        ImpositionState.ColumnLockedGrid(k, r) = liniaK(2)
                    Next
                Next

                For r = 0 To 1
                    For i = 1 To Form_Glowna.NUD_UzytkiWiersze.Value
                        ' Row lines mirror the column lines: offset, cell height, then the locked
                        ' flag.
                        Dim liniaW As String() = objReader.ReadLine.Split
                        ImpositionState.OffsetGrid(i, r) = Decimal.Parse(liniaW(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                        ImpositionState.CellHeightGrid(i, r) = Decimal.Parse(liniaW(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                        ImpositionState.CellLockedGrid(i, r) = liniaW(2)
                    Next
                Next

                ' These six arrays are only resized and cleared here, with slots 0 to 2n built
                ' from PlateColumnsCount and PlateRowCount as they stand. LoadProjectSheets is the
                ' method in this module that sets those counts from the file.
                ReDim ImpositionState.NineCellSpacingA(2 * ImpositionState.PlateColumnsCount)
                ReDim ImpositionState.FiveCellSpacing(2 * ImpositionState.PlateRowCount)
                ReDim ImpositionState.NineCellSpacingB(2 * ImpositionState.PlateColumnsCount)
                ReDim ImpositionState.NineCellSpacingC(2 * ImpositionState.PlateRowCount)
                ReDim ImpositionState.NineGridWidths(2 * ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount)
                ReDim ImpositionState.NineGridHeights(2 * ImpositionState.PlateRowCount, ImpositionState.PlateColumnsCount)

                objReader.Close()
            End If
        End Sub

        ''' <summary>
        ''' For joined version 35 and up, reads a column and row count from its own section into the
        ''' two NUDs only; unlike LoadSheetGrid it resizes no arrays.
        ''' </summary>
        Sub LoadUpsGridSize(ByVal plik As String)
            If CInt(SettingsExporter.CurrentStatus + SettingsExporter.ImportFolder) >= 35 Then
                Dim objReader As New System.IO.StreamReader(plik)
                Dim zpr As String = ""
                ' This marker differs from LoadSheetGrid's, so the count pair read here comes from
                ' a separate line of the file.
                Do While zpr <> StringTable.StringTable.LookupString(101388)
                    zpr = objReader.ReadLine
                Loop

                Dim pbiieqa As String() = objReader.ReadLine.Split
                Form_Glowna.NUD_UzytkiKolumny.Value = pbiieqa(0)
                Form_Glowna.NUD_UzytkiWiersze.Value = pbiieqa(1)
                objReader.Close()
            End If
        End Sub

        ''' <summary>
        ''' Restores SheetData's wizard tables: enable flags, then placements and rotations for
        ''' eight letter sets stored in the order H, G, F, E, D, B, A, C. It then recomputes
        ''' summaries for each set and sheet and restores the active sheet. The number of lines
        ''' consumed follows the array bounds present at read time, so they must match the bounds
        ''' used when the file was written.
        ''' </summary>
        Sub LoadCreatorTables(ByVal plik As String)
            Dim wersjaPliku As Integer = CInt(SettingsExporter.CurrentStatus + SettingsExporter.ImportFolder)
            ' This section is gated on FileFormatRevision, and also on a joined version above 33,
            ' since only those files carry a revision line.
            If wersjaPliku > 33 AndAlso FileFormatRevision >= 3710 Then
                Dim objReader As New System.IO.StreamReader(plik)
                Dim zpr As String = ""
                Dim k As Integer = 1
                Dim i As Integer = 1
                Dim r As Integer = 1
                Do While zpr <> StringTable.StringTable.LookupString(101412)
                    zpr = objReader.ReadLine
                Loop
                ' CBool of the line. When it is False, the rest of the section is skipped and only
                ' the reader is closed.
                ImpositionState.IsGripperSingleMode = CBool(objReader.ReadLine)
                If ImpositionState.IsGripperSingleMode Then
                    SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(25860)
                    ' Wizard number, paper file path, then five whitespace-separated fields
                    ' assigned as text to SheetData's properties.
                    SheetData.SelectedWizard = objReader.ReadLine
                    SheetData.PaperFilePath = objReader.ReadLine
                    Dim pbiieqa As String() = objReader.ReadLine.Split
                    SheetData.GetCoPresentImp = pbiieqa(0)
                    SheetData.HandWriteImp = pbiieqa(1)
                    SheetData.NewSewnThreadImp = pbiieqa(2)
                    SheetData.DoubleSided = pbiieqa(3)
                    SheetData.Mirrored = pbiieqa(4)
                    ' The paper series and the table initialiser for wizard 1, 2 or 3 run before
                    ' any table is read. The loops below take their bounds from UBound of the
                    ' arrays as they stand after these calls. A SelectedWizard outside 1 to 3 runs
                    ' no initialiser.
                    Form_PapieryWyjscioweKreator.WyliczSzereg(SheetData.PaperFilePath)
                    If SheetData.SelectedWizard = 1 Then Form_WyborKreatora.InicjacjaTabelA1()
                    If SheetData.SelectedWizard = 2 Then Form_WyborKreatora.InicjacjaTabelA2()
                    If SheetData.SelectedWizard = 3 Then Form_WyborKreatora.InicjacjaTabelA3()
                    SheetData.IleKolumnWKreatorzeImp = ImpositionState.ActiveSheetIndex

                    ' Both copies are taken before InicjacjaKreatora runs: the current
                    ' ActiveSheetIndex and the sheet grid's column count.
                    SheetData.NumbWrecordDT = Form_Glowna.DGW_Arkusze.ColumnCount
                    Form_Glowna.InicjacjaKreatora()

                    ' Each Enabled table is read in two passes, layer 0 and then layer 1, one line
                    ' per (k, i) with only the first field kept. With UBounds 3 and 4 one pass
                    ' reads 4 × 5 = 20 lines, so each table costs 40.
                    For k = 0 To UBound(SheetData.EnabledH, 1)
                        For i = 0 To UBound(SheetData.EnabledH, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledH(k, i, 0) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledH, 1)
                        For i = 0 To UBound(SheetData.EnabledH, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledH(k, i, 1) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledG, 1)
                        For i = 0 To UBound(SheetData.EnabledG, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledG(k, i, 0) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledG, 1)
                        For i = 0 To UBound(SheetData.EnabledG, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledG(k, i, 1) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledF, 1)
                        For i = 0 To UBound(SheetData.EnabledF, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledF(k, i, 0) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledF, 1)
                        For i = 0 To UBound(SheetData.EnabledF, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledF(k, i, 1) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledE, 1)
                        For i = 0 To UBound(SheetData.EnabledE, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledE(k, i, 0) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledE, 1)
                        For i = 0 To UBound(SheetData.EnabledE, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledE(k, i, 1) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledD, 1)
                        For i = 0 To UBound(SheetData.EnabledD, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledD(k, i, 0) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledD, 1)
                        For i = 0 To UBound(SheetData.EnabledD, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledD(k, i, 1) = linefeed(0)
                        Next
                    Next
                    ' B is read before A, and C comes last; the Placements blocks below keep the
                    ' same H, G, F, E, D, B, A, C order.
                    For k = 0 To UBound(SheetData.EnabledB, 1)
                        For i = 0 To UBound(SheetData.EnabledB, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledB(k, i, 0) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledB, 1)
                        For i = 0 To UBound(SheetData.EnabledB, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledB(k, i, 1) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledA, 1)
                        For i = 0 To UBound(SheetData.EnabledA, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledA(k, i, 0) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledA, 1)
                        For i = 0 To UBound(SheetData.EnabledA, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledA(k, i, 1) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledC, 1)
                        For i = 0 To UBound(SheetData.EnabledC, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledC(k, i, 0) = linefeed(0)
                        Next
                    Next
                    For k = 0 To UBound(SheetData.EnabledC, 1)
                        For i = 0 To UBound(SheetData.EnabledC, 2)
                            Dim linefeed As String() = objReader.ReadLine.Split
                            SheetData.EnabledC(k, i, 1) = linefeed(0)
                        Next
                    Next

                    ' IsLoading is set to False only for this summary and drawing, then back to
                    ' True before reading continues.
                    SettingsExporter.IsLoading = False
                    Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
                    Form_Glowna.Rysuj_ctp_I(True)
                    SettingsExporter.IsLoading = True

                    ' Each Placements table has ten lines per (k, i, r), with s running 1 to 10,
                    ' so slot 0 of s is never filled. Each line carries placement, primary
                    ' rotation and secondary rotation. With UBounds 1, 2 and 1 that is 2 × 3 × 2 ×
                    ' 10 = 120 lines per table.
                    Dim s As Integer = 0
                    For k = 0 To UBound(SheetData.PlacementsH, 1)
                        For i = 0 To UBound(SheetData.PlacementsH, 2)
                            For r = 0 To UBound(SheetData.PlacementsH, 3)
                                For s = 1 To 10
                                    Dim linefeed As String() = objReader.ReadLine.Split
                                    SheetData.PlacementsH(k, i, r, s) = linefeed(0)
                                    SheetData.PrimaryRotationH(k, i, r, s) = linefeed(1)
                                    SheetData.SecondaryRotationH(k, i, r, s) = linefeed(2)
                                Next
                            Next
                        Next
                    Next

                    For k = 0 To UBound(SheetData.PlacementsG, 1)
                        For i = 0 To UBound(SheetData.PlacementsG, 2)
                            For r = 0 To UBound(SheetData.PlacementsG, 3)
                                For s = 1 To 10
                                    Dim linefeed As String() = objReader.ReadLine.Split
                                    SheetData.PlacementsG(k, i, r, s) = linefeed(0)
                                    SheetData.PrimaryRotationG(k, i, r, s) = linefeed(1)
                                    SheetData.SecondaryRotationG(k, i, r, s) = linefeed(2)
                                Next
                            Next
                        Next
                    Next

                    For k = 0 To UBound(SheetData.PlacementsF, 1)
                        For i = 0 To UBound(SheetData.PlacementsF, 2)
                            For r = 0 To UBound(SheetData.PlacementsF, 3)
                                For s = 1 To 10
                                    Dim linefeed As String() = objReader.ReadLine.Split
                                    SheetData.PlacementsF(k, i, r, s) = linefeed(0)
                                    SheetData.PrimaryRotationF(k, i, r, s) = linefeed(1)
                                    SheetData.SecondaryRotationF(k, i, r, s) = linefeed(2)
                                Next
                            Next
                        Next
                    Next

                    For k = 0 To UBound(SheetData.PlacementsE, 1)
                        For i = 0 To UBound(SheetData.PlacementsE, 2)
                            For r = 0 To UBound(SheetData.PlacementsE, 3)
                                For s = 1 To 10
                                    Dim linefeed As String() = objReader.ReadLine.Split
                                    SheetData.PlacementsE(k, i, r, s) = linefeed(0)
                                    SheetData.PrimaryRotationE(k, i, r, s) = linefeed(1)
                                    SheetData.SecondaryRotationE(k, i, r, s) = linefeed(2)
                                Next
                            Next
                        Next
                    Next

                    For k = 0 To UBound(SheetData.PlacementsD, 1)
                        For i = 0 To UBound(SheetData.PlacementsD, 2)
                            For r = 0 To UBound(SheetData.PlacementsD, 3)
                                For s = 1 To 10
                                    Dim linefeed As String() = objReader.ReadLine.Split
                                    SheetData.PlacementsD(k, i, r, s) = linefeed(0)
                                    SheetData.PrimaryRotationD(k, i, r, s) = linefeed(1)
                                    SheetData.SecondaryRotationD(k, i, r, s) = linefeed(2)
                                Next
                            Next
                        Next
                    Next

                    For k = 0 To UBound(SheetData.PlacementsB, 1)
                        For i = 0 To UBound(SheetData.PlacementsB, 2)
                            For r = 0 To UBound(SheetData.PlacementsB, 3)
                                For s = 1 To 10
                                    Dim linefeed As String() = objReader.ReadLine.Split
                                    SheetData.PlacementsB(k, i, r, s) = linefeed(0)
                                    SheetData.PrimaryRotationB(k, i, r, s) = linefeed(1)
                                    SheetData.SecondaryRotationB(k, i, r, s) = linefeed(2)
                                Next
                            Next
                        Next
                    Next

                    For k = 0 To UBound(SheetData.PlacementsA, 1)
                        For i = 0 To UBound(SheetData.PlacementsA, 2)
                            For r = 0 To UBound(SheetData.PlacementsA, 3)
                                For s = 1 To 10
                                    Dim linefeed As String() = objReader.ReadLine.Split
                                    SheetData.PlacementsA(k, i, r, s) = linefeed(0)
                                    SheetData.PrimaryRotationA(k, i, r, s) = linefeed(1)
                                    SheetData.SecondaryRotationA(k, i, r, s) = linefeed(2)
                                Next
                            Next
                        Next
                    Next

                    For k = 0 To UBound(SheetData.PlacementsC, 1)
                        For i = 0 To UBound(SheetData.PlacementsC, 2)
                            For r = 0 To UBound(SheetData.PlacementsC, 3)
                                For s = 1 To 10
                                    Dim linefeed As String() = objReader.ReadLine.Split
                                    SheetData.PlacementsC(k, i, r, s) = linefeed(0)
                                    SheetData.PrimaryRotationC(k, i, r, s) = linefeed(1)
                                    SheetData.SecondaryRotationC(k, i, r, s) = linefeed(2)
                                Next
                            Next
                        Next
                    Next

                    ' For each w from 1 to 8, the letter set whose lookup equals w becomes the
                    ' Current set; the lookups compared with w decide which letter goes with which
                    ' w. After the loop the Current set is whichever matched last.
                    Dim w As Integer = 1
                    For w = 1 To 8
                        If w = StringTable.StringTable.LookupString(49008) Then
                            SheetData.CurrentColors = SheetData.ColorsH
                            SheetData.CurrentEnabled = SheetData.EnabledH
                            SheetData.CurrentPlacements = SheetData.PlacementsH
                            SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationH
                            SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationH
                            SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationH
                            SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationH
                            SheetData.CurrentAuxValues = SheetData.AuxValuesH
                            SheetData.CurrentOrientation = SheetData.OrientationH
                        End If
                        If w = StringTable.StringTable.LookupString(49028) Then
                            SheetData.CurrentColors = SheetData.ColorsG
                            SheetData.CurrentEnabled = SheetData.EnabledG
                            SheetData.CurrentPlacements = SheetData.PlacementsG
                            SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationG
                            SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationG
                            SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationG
                            SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationG
                            SheetData.CurrentAuxValues = SheetData.AuxValuesG
                            SheetData.CurrentOrientation = SheetData.OrientationG
                        End If
                        If w = StringTable.StringTable.LookupString(49048) Then
                            SheetData.CurrentColors = SheetData.ColorsF
                            SheetData.CurrentEnabled = SheetData.EnabledF
                            SheetData.CurrentPlacements = SheetData.PlacementsF
                            SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationF
                            SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationF
                            SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationF
                            SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationF
                            SheetData.CurrentAuxValues = SheetData.AuxValuesF
                            SheetData.CurrentOrientation = SheetData.OrientationF
                        End If
                        If w = StringTable.StringTable.LookupString(49068) Then
                            SheetData.CurrentColors = SheetData.ColorsE
                            SheetData.CurrentEnabled = SheetData.EnabledE
                            SheetData.CurrentPlacements = SheetData.PlacementsE
                            SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationE
                            SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationE
                            SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationE
                            SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationE
                            SheetData.CurrentAuxValues = SheetData.AuxValuesE
                            SheetData.CurrentOrientation = SheetData.OrientationE
                        End If
                        If w = StringTable.StringTable.LookupString(49088) Then
                            SheetData.CurrentColors = SheetData.ColorsD
                            SheetData.CurrentEnabled = SheetData.EnabledD
                            SheetData.CurrentPlacements = SheetData.PlacementsD
                            SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationD
                            SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationD
                            SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationD
                            SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationD
                            SheetData.CurrentAuxValues = SheetData.AuxValuesD
                            SheetData.CurrentOrientation = SheetData.OrientationD
                        End If
                        If w = StringTable.StringTable.LookupString(49108) Then
                            SheetData.CurrentColors = SheetData.ColorsB
                            SheetData.CurrentEnabled = SheetData.EnabledB
                            SheetData.CurrentPlacements = SheetData.PlacementsB
                            SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationB
                            SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationB
                            SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationB
                            SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationB
                            SheetData.CurrentAuxValues = SheetData.AuxValuesB
                            SheetData.CurrentOrientation = SheetData.OrientationB
                        End If
                        If w = StringTable.StringTable.LookupString(49128) Then
                            SheetData.CurrentColors = SheetData.ColorsA
                            SheetData.CurrentEnabled = SheetData.EnabledA
                            SheetData.CurrentPlacements = SheetData.PlacementsA
                            SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationA
                            SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationA
                            SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationA
                            SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationA
                            SheetData.CurrentAuxValues = SheetData.AuxValuesA
                            SheetData.CurrentOrientation = SheetData.OrientationA
                        End If
                        If w = StringTable.StringTable.LookupString(49148) Then
                            SheetData.CurrentColors = SheetData.ColorsC
                            SheetData.CurrentEnabled = SheetData.EnabledC
                            SheetData.CurrentPlacements = SheetData.PlacementsC
                            SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationC
                            SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationC
                            SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationC
                            SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationC
                            SheetData.CurrentAuxValues = SheetData.AuxValuesC
                            SheetData.CurrentOrientation = SheetData.OrientationC
                        End If

                        ' Summaries run for sheets 1 to 10 of the Current set, 80 calls over the
                        ' whole loop. ActiveSheetIndex ends at 11 and is replaced by the file's
                        ' value below.
                        ImpositionState.ActiveSheetIndex = 1
                        Do
                            Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
                            ImpositionState.ActiveSheetIndex = ImpositionState.ActiveSheetIndex + 1
                        Loop Until ImpositionState.ActiveSheetIndex > 10
                    Next w

                    ' After the tables come the active sheet number and one decimal for NUD_Sl_i.
                    ImpositionState.ActiveSheetIndex = objReader.ReadLine
                    Dim CoPresentWyd As String = objReader.ReadLine
                    Form_Glowna.NUD_Sl_i.Value = Decimal.Parse(CoPresentWyd.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                    ' The grid column is the sheet number minus 1, so a stored 3 selects column 2
                    ' of row 0. ActiveSheetIndex is then taken from Val of the grid's current
                    ' cell, followed by one more summary.
                    Form_Glowna.DGW_Arkusze.Item(ImpositionState.ActiveSheetIndex - 1, 0).Selected = True
                    ImpositionState.ActiveSheetIndex = Val(Form_Glowna.DGW_Arkusze.CurrentCell.Value)
                    Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
                End If
                ' Closed whatever IsGripperSingleMode held.
                objReader.Close()
            End If

        End Sub


        ''' <summary>
        ''' Maps a mark label read from the file to localized resource text. The table is chosen by
        ''' the two-character code CheckFileHeader stored in BackupFolder. When that code equals the
        ''' 50160 lookup, labels come back unchanged; so does any label matching none of the strings
        ''' listed for its code.
        ''' </summary>
        Function TranslateLabel(ByVal label As String) As String
            Dim translatedLabel As String = label
            If SettingsExporter.BackupFolder = StringTable.StringTable.LookupString(50160) Then
                translatedLabel = label
            Else
                If SettingsExporter.BackupFolder = StringTable.StringTable.LookupString(50160) Then

                    If label = StringTable.StringTable.LookupString(6188) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextCC
                    If label = StringTable.StringTable.LookupString(6310) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextLG
                    If label = StringTable.StringTable.LookupString(6302) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextLD
                    If label = StringTable.StringTable.LookupString(6406) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextPG
                    If label = StringTable.StringTable.LookupString(6398) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextPD

                End If
                ' Each code lists its own five source strings, mapped onto the same five localized
                ' resources in the same order. The 6188 lookup is the one source string this block
                ' shares with the block above.
                If SettingsExporter.BackupFolder = StringTable.StringTable.LookupString(101442) Then

                    If label = StringTable.StringTable.LookupString(6188) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextCC
                    If label = StringTable.StringTable.LookupString(101450) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextLG
                    If label = StringTable.StringTable.LookupString(101458) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextLD
                    If label = StringTable.StringTable.LookupString(94774) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextPG
                    If label = StringTable.StringTable.LookupString(101466) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextPD

                End If
                ' A third code with five source strings of its own; a code matching none of the
                ' three leaves the label as passed in.
                If SettingsExporter.BackupFolder = StringTable.StringTable.LookupString(101474) Then

                    If label = StringTable.StringTable.LookupString(101482) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextCC
                    If label = StringTable.StringTable.LookupString(101490) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextLG
                    If label = StringTable.StringTable.LookupString(101498) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextLD
                    If label = StringTable.StringTable.LookupString(101506) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextPG
                    If label = StringTable.StringTable.LookupString(101514) Then translatedLabel = My.Resources.ResourceStrings.LocalizedTextPD

                End If
            End If
            Return translatedLabel
        End Function


        ''' <summary>
        ''' Restores sheet columns, plate layout, side-mode buttons, per-cell fold, cut and label
        ''' grids for both sides, bleeds and rotation. At joined version 33 it also builds default
        ''' scale and offset grids. For versions below 39 it reads its section a second time to take
        ''' the cut flags from other fields.
        ''' </summary>
        Sub LoadProjectSheets(ByVal plik As String)
            ' Joined file version from CheckFileHeader. It decides the label field (below 39), the
            ' default grids (33 and below) and the second pass (below 39).
            Dim PoprzedniaWersjaImportprogramu As Integer = CInt(SettingsExporter.CurrentStatus + SettingsExporter.ImportFolder)
            Dim objReader As New System.IO.StreamReader(plik)
            Dim zpr As String = ""
            Dim iK As Integer = 1
            Dim rT As Integer = 1
            Dim s As Integer = 1
            Dim ArkTMP As Integer = 0
            Do While zpr <> StringTable.StringTable.LookupString(101522)
                zpr = objReader.ReadLine
            Loop

            ' The first line after the marker holds a flag, the sheet count and the active sheet
            ' number.
            Dim pbiieqa As String() = objReader.ReadLine.Split
            Dim PhraseTMP As String
            If Not CBool(pbiieqa(0)) Then
                PhraseTMP = My.Resources.ResourceStrings.txtNie
            Else
                PhraseTMP = My.Resources.ResourceStrings.txtTak
            End If
            Dim LiczbaArkuszyWSkladzie As Integer = 0

            Try
                ' A count CInt cannot read, including a missing field, gives 15 sheets; the active
                ' sheet falls back to 1 the same way below.
                LiczbaArkuszyWSkladzie = CInt(pbiieqa(1))
            Catch ex As Exception
                LiczbaArkuszyWSkladzie = 15
            End Try

            ' zmiana_arkusza stays False while the sheet columns are rebuilt. The grid is cut to
            ' one column, then one column per sheet is added, named by the count after adding: for
            ' 3 sheets the new columns are named 2, 3 and 4. The grid keeps 4 columns until it is
            ' cut back to the sheet count further down.
            Form_Glowna.zmiana_arkusza = False
            Form_Glowna.DGW_Arkusze.ColumnCount = 1
            For i = 0 To LiczbaArkuszyWSkladzie - 1
                Form_Glowna.DGW_Arkusze.Columns.Add(CStr(Form_Glowna.DGW_Arkusze.ColumnCount + 1), CStr(Form_Glowna.DGW_Arkusze.ColumnCount + 1))
                Form_Glowna.DGW_Arkusze.Columns(Form_Glowna.DGW_Arkusze.ColumnCount - 1).FillWeight = 1
            Next

            ' ArrangementFlags gets sheet count + 1 as its upper bound, because the grid still
            ' holds the extra first column at this point.
            ReDim ImpositionState.ArrangementFlags(Form_Glowna.DGW_Arkusze.ColumnCount)
            Form_Glowna.DGW_Arkusze(0, 0).Selected = True
            ImpositionState.ActiveSheetIndex = Val(Form_Glowna.DGW_Arkusze.CurrentCell.Value)
            Try
                ArkTMP = CInt(pbiieqa(2))
            Catch ex As Exception
                ArkTMP = 1
            End Try

            Form_Glowna.zmiana_arkusza = True
            ' Second line: net width and height, a decimal for NUD_Sl_i, and plate columns and
            ' rows. These are followed by Enabled flags 5–8 and Checked flags 9–12 for four
            ' side-mode buttons, an optional pair 13–14 for ButtonX_DwustronnyPelnyC and an
            ' optional flag 15 for btn_PokazSpadyI.
            Dim czyLAtmp As String() = objReader.ReadLine.Split
            ImpositionState.IsWatermarkEnabled = True
            Form_Glowna.NUD_HNetto_i.Value = Decimal.Parse(czyLAtmp(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Form_Glowna.NUD_VNetto_i.Value = Decimal.Parse(czyLAtmp(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sl_i.Value = Decimal.Parse(czyLAtmp(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            ' Plate counts go both into ImpositionState, which sizes the cell grids and loops here
            ' and LoadSheetGrid's arrays, and into the two NUDs.
            ImpositionState.PlateColumnsCount = CInt(czyLAtmp(3))
            ImpositionState.PlateRowCount = CInt(czyLAtmp(4))
            ' Grids indexed by plate column, plate row, sheet and side. Index 0 of the first three
            ' dimensions is never filled by the loops below.
            ReDim ImpositionState.FoldMarkFlagGrid(0 To ImpositionState.PlateColumnsCount, 0 To ImpositionState.PlateRowCount, 0 To LiczbaArkuszyWSkladzie, 0 To 1)
            ReDim ImpositionState.CutMarkFlagGrid(0 To ImpositionState.PlateColumnsCount, 0 To ImpositionState.PlateRowCount, 0 To LiczbaArkuszyWSkladzie, 0 To 1)
            ReDim ImpositionState.MarkLabelGrid(0 To ImpositionState.PlateColumnsCount, 0 To ImpositionState.PlateRowCount, 0 To LiczbaArkuszyWSkladzie, 0 To 1)
            Form_Glowna.NUD_UzytkiKolumny.Value = czyLAtmp(3)
            Form_Glowna.NUD_UzytkiWiersze.Value = czyLAtmp(4)

            Form_Glowna.ButtonX_DwustronnyPelnyB.Enabled = czyLAtmp(5)
            Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = czyLAtmp(9)
            Form_Glowna.ButtonX_Jednostronny.Enabled = czyLAtmp(6)
            Form_Glowna.ButtonX_Jednostronny.Checked = czyLAtmp(10)
            Form_Glowna.ButtonX_DwustronnyNiepelnyB.Enabled = czyLAtmp(7)
            Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = czyLAtmp(11)
            Form_Glowna.ButtonX_DwustronnyNiepelnyC.Enabled = czyLAtmp(8)
            Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = czyLAtmp(12)

            ' A line without fields 13 and 14 throws here and leaves that button as it was.
            Try
                Form_Glowna.ButtonX_DwustronnyPelnyC.Enabled = czyLAtmp(13)
                Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = czyLAtmp(14)
            Catch ex As Exception
            End Try

            ' Each checked button is clicked so its handler applies the mode, and then the checked
            ' one takes focus.
            If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Then Form_Glowna.ButtonX_DwustronnyPelnyB.PerformClick()
            If Form_Glowna.ButtonX_Jednostronny.Checked Then Form_Glowna.ButtonX_Jednostronny.PerformClick()
            If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then Form_Glowna.ButtonX_DwustronnyNiepelnyB.PerformClick()
            If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then Form_Glowna.ButtonX_DwustronnyNiepelnyC.PerformClick()
            If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then Form_Glowna.ButtonX_DwustronnyPelnyC.PerformClick()

            If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Then Form_Glowna.ButtonX_DwustronnyPelnyB.Focus()
            If Form_Glowna.ButtonX_Jednostronny.Checked Then Form_Glowna.ButtonX_Jednostronny.Focus()
            If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then Form_Glowna.ButtonX_DwustronnyNiepelnyB.Focus()
            If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then Form_Glowna.ButtonX_DwustronnyNiepelnyC.Focus()
            If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then Form_Glowna.ButtonX_DwustronnyPelnyC.Focus()

            ' A missing field 15 turns btn_PokazSpadyI off instead of leaving it as it was.
            Try
                Form_Glowna.btn_PokazSpadyI.Checked = czyLAtmp(15)
            Catch ex As Exception
                Form_Glowna.btn_PokazSpadyI.Checked = False
            End Try

            ' Removes the extra column so the grid has exactly one column per sheet.
            Form_Glowna.DGW_Arkusze.ColumnCount = LiczbaArkuszyWSkladzie
            ' Side 0 comes first for every sheet, row and column, then side 1, one line per cell:
            ' with 2 sheets on a 2 × 2 plate that is 8 lines per side. Fields 0 and 1 are the fold
            ' and cut flags.
            For s = 1 To LiczbaArkuszyWSkladzie
                For rT = 1 To ImpositionState.PlateRowCount
                    For iK = 1 To ImpositionState.PlateColumnsCount
                        Dim read_liniaTMP As String() = objReader.ReadLine.Split
                        ImpositionState.FoldMarkFlagGrid(iK, rT, s, 0) = read_liniaTMP(0)
                        ImpositionState.CutMarkFlagGrid(iK, rT, s, 0) = read_liniaTMP(1)
                        ' The label is field 6 in files below joined version 39 and field 2 from
                        ' 39 on, and is passed through TranslateLabel in both cases.
                        If PoprzedniaWersjaImportprogramu < 39 Then
                            ImpositionState.MarkLabelGrid(iK, rT, s, 0) = TranslateLabel(read_liniaTMP(6))
                        Else
                            ImpositionState.MarkLabelGrid(iK, rT, s, 0) = TranslateLabel(read_liniaTMP(2))
                        End If
                    Next
                Next
            Next

            For s = 1 To LiczbaArkuszyWSkladzie
                For rT = 1 To ImpositionState.PlateRowCount
                    For iK = 1 To ImpositionState.PlateColumnsCount
                        Dim read_liniaTMP As String() = objReader.ReadLine.Split
                        ImpositionState.FoldMarkFlagGrid(iK, rT, s, 1) = read_liniaTMP(0)
                        ImpositionState.CutMarkFlagGrid(iK, rT, s, 1) = read_liniaTMP(1)
                        If PoprzedniaWersjaImportprogramu < 39 Then
                            ImpositionState.MarkLabelGrid(iK, rT, s, 1) = TranslateLabel(read_liniaTMP(6))
                        Else
                            ImpositionState.MarkLabelGrid(iK, rT, s, 1) = TranslateLabel(read_liniaTMP(2))
                        End If
                    Next
                Next
            Next
            ' The line after the cell grids is read but none of its fields are used, which keeps
            ' the reader on the bleed line that follows.
            Dim czycut0tmp As String() = objReader.ReadLine.Split
            Form_Glowna.zmiana_arkusza = False
            Form_Glowna.zmiana_arkusza = True
            Try
                ' ArkTMP is 1-based. If its column does not exist, the first sheet is selected
                ' instead, yet ActiveSheetIndex still takes ArkTMP below.
                Form_Glowna.DGW_Arkusze(ArkTMP - 1, 0).Selected = True
            Catch ex As Exception
                Form_Glowna.DGW_Arkusze(0, 0).Selected = True
            End Try

            ImpositionState.ActiveSheetIndex = ArkTMP
            SettingsExporter.IsLoading = True

            ' Bleed line: the equal-bleeds flag and four decimals. NUD_Sl_i is set again here,
            ' replacing the value from the second line.
            Dim czyLAspadTMP As String() = objReader.ReadLine.Split
            Form_Glowna.ChB_SpadyRowne_i.Checked = czyLAspadTMP(0)
            Form_Glowna.NUD_Sl_i.Value = Decimal.Parse(czyLAspadTMP(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sp_i.Value = Decimal.Parse(czyLAspadTMP(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sg_i.Value = Decimal.Parse(czyLAspadTMP(3).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sd_i.Value = Decimal.Parse(czyLAspadTMP(4).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            ' Only field 1 of the rotation line is used; it sets both the rotate button and
            ' IsPreviewMode.
            Dim czyLAspadObrotTMP As String() = objReader.ReadLine.Split

            Form_Glowna.Btn_Obrot_Uzytka90.Checked = czyLAspadObrotTMP(1)
            SettingsExporter.IsPreviewMode = czyLAspadObrotTMP(1)
            ' Not rotated: GuideOffsetC and GuideOffsetD take net width and height. Rotated: they
            ' are swapped, so 210 × 297 gives C = 297 and D = 210. The button text is set from a
            ' lookup for each state.
            If SettingsExporter.IsPreviewMode = False Then
                ImpositionState.GuideOffsetC = Form_Glowna.NUD_HNetto_i.Value
                ImpositionState.GuideOffsetD = Form_Glowna.NUD_VNetto_i.Value
                Form_Glowna.Btn_Obrot_Uzytka90.Text = StringTable.StringTable.LookupString(101542)
            End If
            If SettingsExporter.IsPreviewMode Then
                SettingsExporter.IsPreviewMode = True
                ImpositionState.GuideOffsetC = Form_Glowna.NUD_VNetto_i.Value
                ImpositionState.GuideOffsetD = Form_Glowna.NUD_HNetto_i.Value
                Form_Glowna.Btn_Obrot_Uzytka90.Text = StringTable.StringTable.LookupString(101564)
            End If


            If SettingsExporter.IsPreviewMode = False Then
                ImpositionState.GuideOffsetC = Form_Glowna.NUD_HNetto_i.Value
                ImpositionState.GuideOffsetD = Form_Glowna.NUD_VNetto_i.Value
            End If
            If SettingsExporter.IsPreviewMode Then
                ImpositionState.GuideOffsetC = Form_Glowna.NUD_VNetto_i.Value
                ImpositionState.GuideOffsetD = Form_Glowna.NUD_HNetto_i.Value
            End If
            If ImpositionState.GuideOffsetC <= ImpositionState.GuideOffsetD Then ImpositionState.DefaultCellText = StringTable.StringTable.LookupString(6392)
            If ImpositionState.GuideOffsetC > ImpositionState.GuideOffsetD Then ImpositionState.DefaultCellText = StringTable.StringTable.LookupString(6296)

            ' These two lines run after the pair above, so DefaultCellText ends up decided by net
            ' width against net height alone. 210 wide by 297 high gives the 6392 lookup and 297
            ' by 210 the 6296 lookup, whatever the rotation flag.
            If Form_Glowna.NUD_HNetto_i.Value <= Form_Glowna.NUD_VNetto_i.Value Then ImpositionState.DefaultCellText = StringTable.StringTable.LookupString(6392)
            If Form_Glowna.NUD_HNetto_i.Value > Form_Glowna.NUD_VNetto_i.Value Then ImpositionState.DefaultCellText = StringTable.StringTable.LookupString(6296)

            ' Runs once sizes, rotation and DefaultCellText are all in place.
            Form_Glowna.Oblicz_Obroty_i_Wyrownania_Na_Wzorze()


            ' Files at joined version 33 or below have no section for LoadSheetGrid, so the grids
            ' are built here. Each column gets the net width as its scale and each row the net
            ' height as its offset, swapped when rotated, with zero widths and heights and nothing
            ' locked.
            If PoprzedniaWersjaImportprogramu <= 33 Then
                ReDim ImpositionState.ScaleGrid(0 To Form_Glowna.NUD_UzytkiKolumny.Value, 0 To 1)
                ReDim ImpositionState.CellWidthGrid(0 To Form_Glowna.NUD_UzytkiKolumny.Value, 0 To 1)
                ReDim ImpositionState.ColumnLockedGrid(0 To Form_Glowna.NUD_UzytkiKolumny.Value, 0 To 1)
                ReDim ImpositionState.OffsetGrid(0 To Form_Glowna.NUD_UzytkiWiersze.Value, 0 To 1)
                ReDim ImpositionState.CellHeightGrid(0 To Form_Glowna.NUD_UzytkiWiersze.Value, 0 To 1)
                ReDim ImpositionState.CellLockedGrid(0 To Form_Glowna.NUD_UzytkiWiersze.Value, 0 To 1)

                If SettingsExporter.IsPreviewMode = False Then
                    For s = 0 To 1
                        For iK = 1 To Form_Glowna.NUD_UzytkiKolumny.Value
                            ImpositionState.ScaleGrid(iK, s) = Form_Glowna.NUD_HNetto_i.Value
                            ImpositionState.CellWidthGrid(iK, s) = 0
                            ImpositionState.ColumnLockedGrid(iK, s) = False
                        Next
                    Next
                    For s = 0 To 1
                        For rT = 1 To Form_Glowna.NUD_UzytkiWiersze.Value
                            ImpositionState.OffsetGrid(rT, s) = Form_Glowna.NUD_VNetto_i.Value
                            ImpositionState.CellHeightGrid(rT, s) = 0
                            ImpositionState.CellLockedGrid(rT, s) = False
                        Next
                    Next
                Else
                    For s = 0 To 1
                        For iK = 1 To Form_Glowna.NUD_UzytkiKolumny.Value
                            ImpositionState.ScaleGrid(iK, s) = Form_Glowna.NUD_VNetto_i.Value
                            ImpositionState.CellWidthGrid(iK, s) = 0
                            ImpositionState.ColumnLockedGrid(iK, s) = False
                        Next
                    Next
                    For s = 0 To 1
                        For rT = 1 To Form_Glowna.NUD_UzytkiWiersze.Value
                            ImpositionState.OffsetGrid(rT, s) = Form_Glowna.NUD_HNetto_i.Value
                            ImpositionState.CellHeightGrid(rT, s) = 0
                            ImpositionState.CellLockedGrid(rT, s) = False
                        Next
                    Next

                End If
            End If
            ' The first pass ends here; the second pass below uses a fresh reader because it
            ' starts again from the section marker.
            objReader.Close()


            ' Files below joined version 39 keep the cut flag in an orientation-dependent field.
            ' Field 2 is used when DefaultCellText is the 6392 lookup and field 4 when it is the
            ' 6296 lookup, overwriting the field-1 value read above. The two skipped lines are the
            ' counts line and the sizes line, so the cell lines follow in the same order as in the
            ' first pass.
            If PoprzedniaWersjaImportprogramu < 39 Then
                Dim objReader_spadybis As New System.IO.StreamReader(plik)
                Dim zpr_spadybis As String = ""
                Do While zpr_spadybis <> StringTable.StringTable.LookupString(101522)
                    zpr_spadybis = objReader_spadybis.ReadLine
                Loop
                'Pomijamy linie naglowka
                Dim linia1_spadybis As String() = objReader_spadybis.ReadLine.Split
                Dim linia2_spadybis As String() = objReader_spadybis.ReadLine.Split

                For s = 1 To LiczbaArkuszyWSkladzie
                    For rT = 1 To ImpositionState.PlateRowCount
                        For iK = 1 To ImpositionState.PlateColumnsCount
                            Dim linia0_spadybis As String() = objReader_spadybis.ReadLine.Split
                            If ImpositionState.DefaultCellText = StringTable.StringTable.LookupString(6392) Then ImpositionState.CutMarkFlagGrid(iK, rT, s, 0) = linia0_spadybis(2)
                            If ImpositionState.DefaultCellText = StringTable.StringTable.LookupString(6296) Then ImpositionState.CutMarkFlagGrid(iK, rT, s, 0) = linia0_spadybis(4)
                        Next
                    Next
                Next

                For s = 1 To LiczbaArkuszyWSkladzie
                    For rT = 1 To ImpositionState.PlateRowCount
                        For iK = 1 To ImpositionState.PlateColumnsCount
                            Dim linia3_spadybis As String() = objReader_spadybis.ReadLine.Split
                            If ImpositionState.DefaultCellText = StringTable.StringTable.LookupString(6392) Then ImpositionState.CutMarkFlagGrid(iK, rT, s, 1) = linia3_spadybis(2)
                            If ImpositionState.DefaultCellText = StringTable.StringTable.LookupString(6296) Then ImpositionState.CutMarkFlagGrid(iK, rT, s, 1) = linia3_spadybis(4)
                        Next
                    Next
                Next
                objReader_spadybis.Close()
            End If

            objReader.Close()

        End Sub


        ''' <summary>
        ''' Restores the fold panel: page sizes and bleeds, page-count buttons, grid step and row
        ''' count, binding options and the selected scheme. Each stored choice is replayed through
        ''' the form's commands and click handlers rather than written to state directly.
        ''' </summary>
        Sub LoadFoldSettings(ByVal plik As String)

            Dim objReader As New System.IO.StreamReader(plik)
            Dim zpr As String = ""
            Do While zpr <> StringTable.StringTable.LookupString(101588)
                zpr = objReader.ReadLine
            Loop
            ' LayoutCalculator.PageLabels serves as the parse buffer for this line: six decimals,
            ' starting with net width and height, followed by the equal-bleeds flag.
            LayoutCalculator.PageLabels = objReader.ReadLine.Split
            Form_Glowna.NUD_HNetto_m.Value = Decimal.Parse(LayoutCalculator.PageLabels(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Form_Glowna.NUD_VNetto_m.Value = Decimal.Parse(LayoutCalculator.PageLabels(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sz_m.Value = Decimal.Parse(LayoutCalculator.PageLabels(2).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sw_m.Value = Decimal.Parse(LayoutCalculator.PageLabels(3).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sg_m.Value = Decimal.Parse(LayoutCalculator.PageLabels(4).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sd_m.Value = Decimal.Parse(LayoutCalculator.PageLabels(5).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
            Form_Glowna.ChB_SpadyRowne_m.Checked = LayoutCalculator.PageLabels(6)
            ImpositionState.GuideOffsetE = Form_Glowna.NUD_HNetto_m.Value
            ImpositionState.GuideOffsetF = Form_Glowna.NUD_VNetto_m.Value

            ' Wider than high counts as horizontal: 297 × 210 gives the horizontal text and the
            ' 6296 lookup. Equal sizes count as vertical with the 6392 lookup, the same pairing
            ' LoadProjectSheets and LoadFileListI use.
            If ImpositionState.GuideOffsetE > ImpositionState.GuideOffsetF Then
                Form_Glowna.RibbonBar_Uzytek_m.Text = My.Resources.ResourceStrings.txt_Uzytek_poziomy
                ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296)
            Else
                Form_Glowna.RibbonBar_Uzytek_m.Text = My.Resources.ResourceStrings.txt_Uzytek_pionowy
                ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392)
            End If

            ' Five flags for the page-count buttons 2, 4, 8, 12 and 16; the command runs for each
            ' checked button.
            Dim lizxw As String() = objReader.ReadLine.Split
            Form_Glowna.ButtonX_2.Checked = lizxw(0)
            Form_Glowna.ButtonX_4.Checked = lizxw(1)
            Form_Glowna.ButtonX_8.Checked = lizxw(2)
            Form_Glowna.ButtonX_12.Checked = lizxw(3)
            Form_Glowna.ButtonX_16.Checked = lizxw(4)
            ' IsDoubleSidedOutput stays True while the page-count and binding commands run and is
            ' cleared only after them.
            ImpositionState.IsWatermarkEnabled = True
            ImpositionState.IsDoubleSidedOutput = True
            If Form_Glowna.ButtonX_2.Checked Then Form_Glowna.CMD_ButtonX_2.Execute()
            If Form_Glowna.ButtonX_4.Checked Then Form_Glowna.CMD_ButtonX_4.Execute()
            If Form_Glowna.ButtonX_8.Checked Then Form_Glowna.CMD_ButtonX_8.Execute()
            If Form_Glowna.ButtonX_12.Checked Then Form_Glowna.CMD_ButtonX_12.Execute()
            If Form_Glowna.ButtonX_16.Checked Then Form_Glowna.CMD_ButtonX_16.Execute()
            ' The scheme name is held back and selected in CBox_SchematFalcowania only after all
            ' commands below have run.
            LayoutCalculator.SourceFileName = objReader.ReadLine
            Dim rozEx As String() = objReader.ReadLine.Split
            ' The grid step picks one of AWS1–AWS8 and the row count one of AWSC1–AWSC12. A
            ' missing row count becomes 1, and values outside those ranges click nothing.
            SettingsExporter.GridStep = rozEx(0)
            Try
                SettingsExporter.RowCount = rozEx(1)
            Catch ex As Exception
                SettingsExporter.RowCount = 1
            End Try

            If SettingsExporter.GridStep = 1 Then Form_Glowna.AWS1.RaiseClick()
            If SettingsExporter.GridStep = 2 Then Form_Glowna.AWS2.RaiseClick()
            If SettingsExporter.GridStep = 3 Then Form_Glowna.AWS3.RaiseClick()
            If SettingsExporter.GridStep = 4 Then Form_Glowna.AWS4.RaiseClick()
            If SettingsExporter.GridStep = 5 Then Form_Glowna.AWS5.RaiseClick()
            If SettingsExporter.GridStep = 6 Then Form_Glowna.AWS6.RaiseClick()
            If SettingsExporter.GridStep = 7 Then Form_Glowna.AWS7.RaiseClick()
            If SettingsExporter.GridStep = 8 Then Form_Glowna.AWS8.RaiseClick()

            If SettingsExporter.RowCount = 1 Then Form_Glowna.AWSC1.RaiseClick()
            If SettingsExporter.RowCount = 2 Then Form_Glowna.AWSC2.RaiseClick()
            If SettingsExporter.RowCount = 3 Then Form_Glowna.AWSC3.RaiseClick()
            If SettingsExporter.RowCount = 4 Then Form_Glowna.AWSC4.RaiseClick()
            If SettingsExporter.RowCount = 5 Then Form_Glowna.AWSC5.RaiseClick()
            If SettingsExporter.RowCount = 6 Then Form_Glowna.AWSC6.RaiseClick()
            If SettingsExporter.RowCount = 7 Then Form_Glowna.AWSC7.RaiseClick()
            If SettingsExporter.RowCount = 8 Then Form_Glowna.AWSC8.RaiseClick()
            If SettingsExporter.RowCount = 9 Then Form_Glowna.AWSC9.RaiseClick()
            If SettingsExporter.RowCount = 10 Then Form_Glowna.AWSC10.RaiseClick()
            If SettingsExporter.RowCount = 11 Then Form_Glowna.AWSC11.RaiseClick()
            If SettingsExporter.RowCount = 12 Then Form_Glowna.AWSC12.RaiseClick()

            ' Nine binding flags. A line without the ninth leaves BI_SzytoKlejona4 as it was, and
            ' its command still runs below if it is checked.
            Dim zaznPrzedmiotyTMP As String() = objReader.ReadLine.Split
            Form_Glowna.BI_KlejonaAOA.Checked = zaznPrzedmiotyTMP(0)
            Form_Glowna.BI_ZeszytowaAWA.Checked = zaznPrzedmiotyTMP(1)
            Form_Glowna.BI_SzytoKlejona.Checked = zaznPrzedmiotyTMP(2)
            Form_Glowna.BI_KlejonaANA.Checked = zaznPrzedmiotyTMP(3)
            Form_Glowna.BI_StronyPowielone.Checked = zaznPrzedmiotyTMP(4)
            Form_Glowna.BI_ZeszytowaANA.Checked = zaznPrzedmiotyTMP(5)
            Form_Glowna.BI_4Powielone.Checked = zaznPrzedmiotyTMP(6)
            Form_Glowna.BI_KartkiPowieloneK.Checked = zaznPrzedmiotyTMP(7)
            Try
                Form_Glowna.BI_SzytoKlejona4.Checked = zaznPrzedmiotyTMP(8)
            Catch ex As Exception
            End Try

            If Form_Glowna.BI_KlejonaAOA.Checked Then Form_Glowna.CMD_BI_KlejonaAOA.Execute()
            If Form_Glowna.BI_ZeszytowaAWA.Checked Then Form_Glowna.CMD_BI_ZeszytowaAWA.Execute()
            If Form_Glowna.BI_SzytoKlejona.Checked Then Form_Glowna.CMD_BI_SzytoKlejona.Execute()
            If Form_Glowna.BI_KlejonaANA.Checked Then Form_Glowna.CMD_BI_KlejonaANA.Execute()
            If Form_Glowna.BI_StronyPowielone.Checked Then Form_Glowna.CMD_BI_StronyPowielone.Execute()
            If Form_Glowna.BI_ZeszytowaANA.Checked Then Form_Glowna.CMD_BI_ZeszytowaANA.Execute()
            If Form_Glowna.BI_4Powielone.Checked Then Form_Glowna.CMD_BI_4Powielone.Execute()
            If Form_Glowna.BI_KartkiPowieloneK.Checked Then Form_Glowna.CMD_BI_KartkiPowieloneK.Execute()
            If Form_Glowna.BI_SzytoKlejona4.Checked Then Form_Glowna.CMD_BI_SzytoKlejona4.Execute()

            ImpositionState.IsDoubleSidedOutput = False
            Form_Glowna.CBox_SchematFalcowania.SelectedItem = LayoutCalculator.SourceFileName
            ImpositionState.IsDoubleSidedOutput = False
            objReader.Close()
        End Sub

        ''' <summary>
        ''' Colours DataGridView_Skladka_M from its section: one '*'-separated line per grid row,
        ''' with one token per column. Each line needs at least as many tokens as the grid has
        ''' columns.
        ''' </summary>
        Sub ApplyCellColors(ByVal plik As String)
            Dim objReader As New System.IO.StreamReader(plik)
            Dim zpr As String = ""
            Dim k As Integer = 1
            Dim i As Integer = 1
            Do While zpr <> StringTable.StringTable.LookupString(101608)
                zpr = objReader.ReadLine
            Loop

            ' This count is read only to step past its line. The loop below takes rows and columns
            ' from the grid itself, so LoadSignatureGrid must have sized the grid already.
            Dim wiersze As Integer = objReader.ReadLine

            For i = 0 To Form_Glowna.DataGridView_Skladka_M.RowCount - 1
                Dim readTMP As String() = objReader.ReadLine.Split("*"c)
                For k = 0 To Form_Glowna.DataGridView_Skladka_M.ColumnCount - 1
                    ' Two lookup tokens are special: one resets the cell to the default colour,
                    ' the other paints it light gray, both with black selection and white text.
                    If readTMP(k) = StringTable.StringTable.LookupString(43630) Or readTMP(k) = StringTable.StringTable.LookupString(101632) Then

                        If readTMP(k) = StringTable.StringTable.LookupString(43630) Then Form_Glowna.DataGridView_Skladka_M.Item(k, i).Style.BackColor = Color.Empty
                        If readTMP(k) = StringTable.StringTable.LookupString(101632) Then Form_Glowna.DataGridView_Skladka_M.Item(k, i).Style.BackColor = Color.LightGray

                        Form_Glowna.DataGridView_Skladka_M.Item(k, i).Style.SelectionBackColor = Color.Black
                        Form_Glowna.DataGridView_Skladka_M.Item(k, i).Style.SelectionForeColor = Color.White
                    Else
                        ' Any other token is taken as a colour name. Color.FromName turns an
                        ' unknown name into a colour whose ARGB value is zero.
                        Form_Glowna.DataGridView_Skladka_M.Item(k, i).Style.BackColor = Color.FromName(readTMP(k))
                        ' The selection colour copies the cell's own colour, so a selected cell
                        ' only changes to black text.
                        Form_Glowna.DataGridView_Skladka_M.Item(k, i).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(k, i).Style.BackColor
                        Form_Glowna.DataGridView_Skladka_M.Item(k, i).Style.SelectionForeColor = Color.Black
                    End If
                Next
            Next
            objReader.Close()
        End Sub

        ''' <summary>
        ''' Fills DataGridView_Skladka_M and DataGridView_Obroty_M from '*'-separated lines,
        ''' restores a spacing option and a mark symbol, then flags the listed pages. IsAutoScale is
        ''' set True and stays True unless the first row count is zero, in which case the method
        ''' returns before reading anything else.
        ''' </summary>
        Sub LoadSignatureGrid(ByVal plik As String)
            Dim objReader As New System.IO.StreamReader(plik)
            Dim zpr As String = ""
            Dim k As Integer = 1
            Dim i As Integer = 1
            Do While zpr <> StringTable.StringTable.LookupString(101654)
                zpr = objReader.ReadLine
            Loop

            SettingsExporter.IsAutoScale = True
            ' Row count line. It sizes the grid, which later also gives ApplyCellColors its row
            ' count.
            Form_Glowna.DataGridView_Skladka_M.RowCount = objReader.ReadLine
            If Form_Glowna.DataGridView_Skladka_M.RowCount = 0 Then
                SettingsExporter.IsAutoScale = False
                objReader.Close()
                Exit Sub
            End If

            For i = 0 To Form_Glowna.DataGridView_Skladka_M.RowCount - 1
                Dim readTMP As String() = objReader.ReadLine.Split("*"c)
                For k = 0 To Form_Glowna.DataGridView_Skladka_M.ColumnCount - 1
                    ' The 40474 lookup token marks an empty cell. Column 1 is then overwritten
                    ' with yes or no text: the empty token gives no and anything else gives yes.
                    If readTMP(k) = StringTable.StringTable.LookupString(40474) Then
                        Form_Glowna.DataGridView_Skladka_M.Item(k, i).Value = Nothing
                    Else
                        Form_Glowna.DataGridView_Skladka_M.Item(k, i).Value = readTMP(k)
                    End If
                    If k = 1 Then
                        If readTMP(k) = StringTable.StringTable.LookupString(40474) Then
                            Form_Glowna.DataGridView_Skladka_M.Item(k, i).Value = My.Resources.ResourceStrings.txtNie
                        Else
                            Form_Glowna.DataGridView_Skladka_M.Item(k, i).Value = My.Resources.ResourceStrings.txtTak
                        End If
                    End If
                Next
            Next

            ' The second grid follows the same way, with its own row count line and no yes/no
            ' column.
            Form_Glowna.DataGridView_Obroty_M.RowCount = objReader.ReadLine
            For i = 0 To Form_Glowna.DataGridView_Obroty_M.RowCount - 1
                Dim readTMP_0 As String() = objReader.ReadLine.Split("*"c)
                For k = 0 To Form_Glowna.DataGridView_Obroty_M.ColumnCount - 1
                    If readTMP_0(k) = StringTable.StringTable.LookupString(40474) Then
                        Form_Glowna.DataGridView_Obroty_M.Item(k, i).Value = Nothing
                    Else
                        Form_Glowna.DataGridView_Obroty_M.Item(k, i).Value = readTMP_0(k)
                    End If
                Next
            Next
            ' Page numbers to flag, separated by whitespace. Split with no arguments yields empty
            ' strings for repeated or trailing spaces, which the loop below skips.
            LayoutCalculator.PageNames = objReader.ReadLine.Split
            Dim AWSitemRib As String() = objReader.ReadLine.Split
            ' Field 0 is compared with the options NUD and, only if it differs, written there and
            ' saved through ExportSettings.
            If AWSitemRib(0) <> Form_Opcje.NUD_Odstep12.Value Then
                Form_Opcje.NUD_Odstep12.Value = AWSitemRib(0)
                SettingsExporter.ExportSettings()
            End If
            Try
                ' Field 1 picks the BrandB or BrandC symbol by lookup. A missing field falls back
                ' to BrandB, and an unmatched value leaves rm_Marki as it was.
                If AWSitemRib(1) = StringTable.StringTable.LookupString(56930) Then Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol
                If AWSitemRib(1) = StringTable.StringTable.LookupString(6182) Then Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol
            Catch ex As Exception
                Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol

            End Try
            ' Each listed number is a row index of DataGridView_Skladka_M. That row's column,
            ' named by the 101676 lookup, is set to no and painted red.
            For i = 0 To LayoutCalculator.PageNames.Length - 1
                If LayoutCalculator.PageNames(i) <> "" Then
                    Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), CInt(Val(LayoutCalculator.PageNames(i)))).Value = My.Resources.ResourceStrings.txtNie
                    Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), CInt(Val(LayoutCalculator.PageNames(i)))).Style.BackColor = Color.Red
                    Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), CInt(Val(LayoutCalculator.PageNames(i)))).Style.SelectionBackColor = Color.Red
                    ' Columns 5 to 4 + CInt(GroupSize / 2) hold 1-based row numbers of
                    ' DGW_ListaPlikowM, and each positive one marks column 9 of that row, so a
                    ' value 3 marks row 2. GroupSize 8 checks columns 5–8. CInt rounds half to
                    ' even, so GroupSize 5 checks only 5–6. The rows must already exist;
                    ' LoadFileListM fills that grid.
                    For col = 1 To CInt(LayoutCalculator.GroupSize / 2)
                        If Form_Glowna.DataGridView_Skladka_M.Item(col + 4, CInt(Val(LayoutCalculator.PageNames(i)))).Value > 0 Then Form_Glowna.DGW_ListaPlikowM.Item(9, CInt(Form_Glowna.DataGridView_Skladka_M.Item(col + 4, CInt(Val(LayoutCalculator.PageNames(i)))).Value - 1)).Value = StringTable.StringTable.LookupString(3186)
                    Next
                End If
            Next

            objReader.Close()
        End Sub

        ''' <summary>
        ''' Fills DGW_ListaPlikowM from '*'-separated lines that follow a row count.
        ''' </summary>
        Sub LoadFileListM(ByVal plik As String)
            Dim objReader As New System.IO.StreamReader(plik)
            Dim zpr As String = ""
            Dim k As Integer = 1
            Dim i As Integer = 1
            Dim Phrase1 As String = StringTable.StringTable.LookupString(101688)
            ' Files below joined version 36 have no section of their own, so this reads the 101712
            ' section, the same one LoadFileListI reads.
            If CInt(SettingsExporter.CurrentStatus + SettingsExporter.ImportFolder) < 36 Then Phrase1 = StringTable.StringTable.LookupString(101712)
            Do While zpr <> Phrase1
                zpr = objReader.ReadLine
            Loop

            Form_Glowna.DGW_ListaPlikowM.RowCount = objReader.ReadLine
            For i = 0 To Form_Glowna.DGW_ListaPlikowM.RowCount - 1
                Dim linefeed0126 As String() = objReader.ReadLine.Split("*"c)
                ' The last grid column is never read from the file. Columns 0–2, 5, 6, 9 and 16
                ' onward are text; 3, 4, 7, 8 and 10–15 are decimals. The 40474 lookup token
                ' leaves a cell empty.
                For k = 0 To Form_Glowna.DGW_ListaPlikowM.ColumnCount - 2
                    If linefeed0126(k) = StringTable.StringTable.LookupString(40474) Then
                        Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = Nothing
                    Else
                        If k <= 2 Then Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = linefeed0126(k)
                        If k = 3 Or k = 4 Then
                            Try
                                ' A decimal gets up to three tries: the whole token, then Val of
                                ' its first 9 characters, then Val of the first 6 characters of
                                ' the text the second try wrote back into the array. For example,
                                ' '12.5mm' fails the first parse and Val turns it into 12.5. If
                                ' the third parse fails too, the exception leaves the method.
                                Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                            Catch
                                Try
                                    linefeed0126(k) = Val(Left(linefeed0126(k), 9))
                                    Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                                Catch
                                    linefeed0126(k) = Val(Left(linefeed0126(k), 6))
                                    Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                                End Try
                            End Try


                        End If
                        If k = 5 Then Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = linefeed0126(k)
                        If k = 6 Then Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = linefeed0126(k)
                        If k = 7 Or k = 8 Then
                            Try
                                ' Same three-try parse as for columns 3 and 4.
                                Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                            Catch
                                Try
                                    linefeed0126(k) = Val(Left(linefeed0126(k), 9))
                                    Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                                Catch
                                    linefeed0126(k) = Val(Left(linefeed0126(k), 6))
                                    Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                                End Try
                            End Try
                        End If
                        If k = 9 Then Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = linefeed0126(k)
                        If k >= 10 And k <= 15 Then
                            Try
                                ' Columns 10 to 15 are parsed the same way.
                                Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                            Catch
                                Try
                                    linefeed0126(k) = Val(Left(linefeed0126(k), 9))
                                    Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                                Catch
                                    linefeed0126(k) = Val(Left(linefeed0126(k), 6))
                                    Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                                End Try
                            End Try
                        End If
                        If k >= 16 Then Form_Glowna.DGW_ListaPlikowM.Item(k, i).Value = linefeed0126(k)

                    End If
                Next
            Next
            objReader.Close()

        End Sub

        ''' <summary>
        ''' Same row layout and parsing as LoadFileListM, applied to DGW_ListaPlikowI with the
        ''' marker fixed to the 101712 lookup. Column 16 of each row is then recomputed from columns
        ''' 3 and 4.
        ''' </summary>
        Sub LoadFileListI(ByVal plik As String)
            Dim objReader As New System.IO.StreamReader(plik)
            Dim zpr As String = ""
            Dim k As Integer = 1
            Dim i As Integer = 1

            Do While zpr <> StringTable.StringTable.LookupString(101712)
                zpr = objReader.ReadLine
            Loop

            Form_Glowna.DGW_ListaPlikowI.RowCount = objReader.ReadLine()
            For i = 0 To Form_Glowna.DGW_ListaPlikowI.RowCount - 1
                Dim linefeed0126 As String() = objReader.ReadLine.Split("*"c)
                For k = 0 To Form_Glowna.DGW_ListaPlikowI.ColumnCount - 2
                    If linefeed0126(k) = StringTable.StringTable.LookupString(40474) Then
                        Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = Nothing
                    Else
                        If k <= 2 Then Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = linefeed0126(k)
                        If k = 3 Or k = 4 Then
                            Try
                                Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                            Catch
                                Try
                                    linefeed0126(k) = Val(Left(linefeed0126(k), 9))
                                    Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                                Catch
                                    linefeed0126(k) = Val(Left(linefeed0126(k), 6))
                                    Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                                End Try
                            End Try
                        End If

                        If k = 5 Then Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = linefeed0126(k)
                        If k = 6 Then Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = linefeed0126(k)
                        If k = 7 Or k = 8 Then
                            Try
                                Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                            Catch
                                Try
                                    linefeed0126(k) = Val(Left(linefeed0126(k), 9))
                                    Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                                Catch
                                    linefeed0126(k) = Val(Left(linefeed0126(k), 6))
                                    Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                                End Try
                            End Try
                        End If
                        If k = 9 Then Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = linefeed0126(k)
                        If k >= 10 And k <= 15 Then
                            Try
                                Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                            Catch
                                Try
                                    linefeed0126(k) = Val(Left(linefeed0126(k), 9))
                                    Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                                Catch
                                    linefeed0126(k) = Val(Left(linefeed0126(k), 6))
                                    Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = Decimal.Parse(linefeed0126(k).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                                End Try
                            End Try
                        End If
                        If k >= 16 Then Form_Glowna.DGW_ListaPlikowI.Item(k, i).Value = linefeed0126(k)
                    End If
                Next

                ' Column 16 is overwritten whatever the file held. Column 3 not greater than
                ' column 4 gives the 6392 lookup (e.g. 210 and 297), while 297 and 210 give the
                ' 6296 lookup, the same pairing LoadProjectSheets uses for DefaultCellText.
                If Form_Glowna.DGW_ListaPlikowI.Item(3, i).Value <= Form_Glowna.DGW_ListaPlikowI.Item(4, i).Value Then
                    Form_Glowna.DGW_ListaPlikowI.Item(16, i).Value = StringTable.StringTable.LookupString(6392)
                Else
                    Form_Glowna.DGW_ListaPlikowI.Item(16, i).Value = StringTable.StringTable.LookupString(6296)

                End If

            Next
            objReader.Close()

        End Sub
    End Module
End Namespace
