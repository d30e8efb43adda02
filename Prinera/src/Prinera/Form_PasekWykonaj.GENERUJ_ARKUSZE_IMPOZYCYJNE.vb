' Runs the final imposition: it sets the run-mode flags and maps the chosen output option to
' export settings, then shows this form as a progress window while it generates the sheets. The
' active source tab and layout mode pick which generator routines run. In the sheet modes,
' ImpositionState.ActiveSheetIndex is borrowed as the loop counter and restored afterwards. The
' generators share state through ImpositionState and SettingsExporter, and IsOutputFileLocked or
' IsRotated can stop the run. When generation finishes, the outputs may be merged into one
' document, and the resulting file or its folder may be opened.
Imports System.Runtime.InteropServices
Imports System.Management
Imports Infralution.Licensing
Imports System.IO
Imports SettingsExport
Imports App.Geometry
Imports KeyHandling
Imports Imposition
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form
#Region "Impozycjonowanie - procedury konieczne do utworzenia FInalnej impozycji"
    Public Sub GENERUJ_ARKUSZE_IMPOZYCYJNE(ByVal UkryjFG As Boolean)

        ' Of the four mode flags, only Wykonywanie_projektu is left set while generation runs.
        Wykonywanie_projektu = True
        Zapisywanie_projektu = False
        Wczytywanie_projektu = False
        Resetowanie_ustawien = False
        ' If none of the seven output options is ticked, ChB_1 is ticked, so the three export
        ' flags below are always assigned by at least one branch.
        If Form_LaczeniePlikow.ChB_1.Checked = False And Form_LaczeniePlikow.ChB_1O.Checked = False And Form_LaczeniePlikow.ChB_1A.Checked = False And Form_LaczeniePlikow.ChB_A.Checked = False And Form_LaczeniePlikow.ChB_AO.Checked = False And Form_LaczeniePlikow.ChB_1AO.Checked = False And Form_LaczeniePlikow.ChB_O.Checked = False Then
            Form_LaczeniePlikow.ChB_1.Checked = True
        End If
        ' The seven tests are independent Ifs in a fixed order, so if several boxes are ticked,
        ' the last ticked one in this order sets the final values. For example, ChB_1A and ChB_O
        ' both ticked gives no duplex, no collation, landscape.
        If Form_LaczeniePlikow.ChB_1.Checked = True Then
            SettingsExporter.IsDuplexPrint = False
            SettingsExporter.IsCollated = True
            SettingsExporter.IsLandscape = False
        End If
        If Form_LaczeniePlikow.ChB_1O.Checked = True Then
            SettingsExporter.IsDuplexPrint = False
            SettingsExporter.IsCollated = True
            SettingsExporter.IsLandscape = True
        End If
        If Form_LaczeniePlikow.ChB_1A.Checked = True Then
            SettingsExporter.IsDuplexPrint = True
            SettingsExporter.IsCollated = True
            SettingsExporter.IsLandscape = False
        End If
        If Form_LaczeniePlikow.ChB_A.Checked = True Then
            SettingsExporter.IsDuplexPrint = True
            SettingsExporter.IsCollated = False
            SettingsExporter.IsLandscape = False
        End If
        If Form_LaczeniePlikow.ChB_AO.Checked = True Then
            SettingsExporter.IsDuplexPrint = True
            SettingsExporter.IsCollated = False
            SettingsExporter.IsLandscape = True
        End If
        If Form_LaczeniePlikow.ChB_1AO.Checked = True Then
            SettingsExporter.IsDuplexPrint = True
            SettingsExporter.IsCollated = True
            SettingsExporter.IsLandscape = True
        End If
        If Form_LaczeniePlikow.ChB_O.Checked = True Then
            SettingsExporter.IsDuplexPrint = False
            SettingsExporter.IsCollated = False
            SettingsExporter.IsLandscape = True
        End If

        ' ProductCode is emptied so that the open-file and open-folder steps at the end skip
        ' Process.Start unless a path is stored during this run.
        ImpositionState.ProductCode = ""


        GenerowanieFinalnejImpozycji = True
        ' If neither radio button is checked, MyFontB and MyFontN keep their previous values.
        If Znaczniki_Opis.RB_Arial.Checked = True Then
            Form_Glowna.MyFontB = Form_Glowna.MyFontBoldH
            Form_Glowna.MyFontN = Form_Glowna.MyFontNormalH
        End If
        If Znaczniki_Opis.RB_Courier.Checked = True Then
            Form_Glowna.MyFontB = Form_Glowna.MyFontBoldC
            Form_Glowna.MyFontN = Form_Glowna.MyFontNormalC
        End If

        Label_Summary.Visible = False

        ProgressBarX2.Value = 0

        ' ReplaceText receives the current layout mode value before any generator runs.
        SettingsExporter.ReplaceText = SettingsExporter.ErrorLevelSetting

        OkreslNazywPlikow()

        ' The form is shown and repainted before the long synchronous work, so its title and
        ' progress bar are visible while the sheets are generated.
        If UkryjFG = True Then Form_Glowna.Hide()
        Text = My.Resources.ResourceStrings.txtGeneruje
        MyBase.Show()
        Me.Refresh()

        ' FontCache is emptied at the start of each run, so nothing cached by an earlier run is
        ' reused.
        SettingsExporter.FontCache.Clear()

        ProgressBarX2.Value = 0

        If SettingsExporter.ActiveSourceTab = My.Resources.ResourceStrings.txtwKolumneNaCalymArkuszu Then
            If ImpositionState.IsSplitPages = True Then

                ' The split-pages path makes one call starting at StartPageOffset and bypasses all
                ' the per-sheet loops.
                GenerujSkladkeCzastkowa(ImpositionState.StartPageOffset)

            Else
                If SettingsExporter.ErrorLevelSetting = My.Resources.ResourceStrings.txtwWierszu Then

                    ProgressBarX2.Maximum = SettingsExporter.RecentCount

                    ProgressBarX2.Value = 0
                    ImpositionState.IsSplitPages = False
                    ' aa keeps the current sheet index because the For loop below uses
                    ' ImpositionState.ActiveSheetIndex itself as its counter. For a duplex sheet
                    ' only that sheet is processed; otherwise every column of DGW_Arkusze is, so
                    ' four columns give sheets 1 to 4.
                    Dim aa As Integer
                    If ImpositionState.IsDuplexSheet = True Then
                        aa = ImpositionState.ActiveSheetIndex
                        Od_Kompletu = ImpositionState.ActiveSheetIndex
                        Do_Kompletu = ImpositionState.ActiveSheetIndex
                    Else
                        aa = ImpositionState.ActiveSheetIndex
                        Od_Kompletu = 1
                        Do_Kompletu = Form_Glowna.DGW_Arkusze.ColumnCount
                    End If
                    ImpositionState.IsOutputFileLocked = False
                    For ImpositionState.ActiveSheetIndex = Od_Kompletu To Do_Kompletu
                        ' The flag is reset just before the loop, so it can only be true here if
                        ' it changed during an earlier iteration. The form is then closed and the
                        ' method left before the index is restored and before any merge.
                        If ImpositionState.IsOutputFileLocked = True Then
                            Me.Close()
                            Exit Sub
                        Else
                            ImpositionState.IsSplitPages = False
                            ' A sheet is generated only when it is marked done, is not the
                            ' NumerOryginalu sheet, and is selected. VB's And evaluates all three,
                            ' so the index must be valid in both arrays.
                            If SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True And ImpositionState.ActiveSheetIndex <> ImpositionState.NumerOryginalu And SettingsExporter.PageSelectionFlags(ImpositionState.ActiveSheetIndex) = True Then
                                GenerujSkladke_Kreator(ImpositionState.ActiveSheetIndex)
                            End If
                            ' Returning here skips the restore of ActiveSheetIndex, which
                            ' therefore stays on the sheet being processed.
                            If ImpositionState.IsRotated = True Then
                                Me.Close()
                                Exit Sub
                            End If
                        End If
                    Next
                    ImpositionState.ActiveSheetIndex = aa
                End If
                ' This mode matches the previous one except that it ignores PageSelectionFlags.
                If SettingsExporter.ErrorLevelSetting = My.Resources.ResourceStrings.txtwKolumnie Then
                    ProgressBarX2.Maximum = SettingsExporter.RecentCount

                    ProgressBarX2.Value = 0
                    ImpositionState.IsSplitPages = False
                    If ImpositionState.IsDuplexSheet = True Then
                        Od_Kompletu = ImpositionState.ActiveSheetIndex
                        Do_Kompletu = ImpositionState.ActiveSheetIndex
                    Else
                        Od_Kompletu = 1
                        Do_Kompletu = Form_Glowna.DGW_Arkusze.ColumnCount
                    End If
                    Dim bb As Integer = ImpositionState.ActiveSheetIndex
                    ImpositionState.IsOutputFileLocked = False
                    For ImpositionState.ActiveSheetIndex = Od_Kompletu To Do_Kompletu
                        If ImpositionState.IsOutputFileLocked = True Then
                            Me.Close()
                            Exit Sub
                        Else
                            ImpositionState.IsSplitPages = False

                            ' Every done sheet other than NumerOryginalu is generated, whether or
                            ' not it is selected.
                            If SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True And ImpositionState.ActiveSheetIndex <> ImpositionState.NumerOryginalu Then
                                GenerujSkladke_Kreator(ImpositionState.ActiveSheetIndex)
                            End If

                            If ImpositionState.IsRotated = True Then
                                Me.Close()
                                Exit Sub
                            End If
                        End If
                    Next
                    ImpositionState.ActiveSheetIndex = bb
                End If
                ' This corner mode chooses sheets by ArrangementFlags and selection instead of
                ' PageDone, and generates them with GenerujSkladke_Normal.
                If SettingsExporter.ErrorLevelSetting = My.Resources.ResourceStrings.txtnaRogach Then

                    If ImpositionState.IsDuplexSheet = True Then
                        Od_Kompletu = ImpositionState.ActiveSheetIndex
                        Do_Kompletu = ImpositionState.ActiveSheetIndex
                    Else
                        Od_Kompletu = 1
                        Do_Kompletu = Form_Glowna.DGW_Arkusze.ColumnCount
                    End If
                    Dim bb As Integer = ImpositionState.ActiveSheetIndex
                    ImpositionState.IsOutputFileLocked = False
                    ProgressBarX2.Maximum = SettingsExporter.RecentCount
                    ProgressBarX2.Value = 0
                    For ImpositionState.ActiveSheetIndex = Od_Kompletu To Do_Kompletu
                        If ImpositionState.IsOutputFileLocked = True Then
                            Me.Close()
                            Exit Sub
                        Else
                            ImpositionState.IsSplitPages = False
                            If ImpositionState.ArrangementFlags(ImpositionState.ActiveSheetIndex) = True And SettingsExporter.PageSelectionFlags(ImpositionState.ActiveSheetIndex) = True And ImpositionState.ActiveSheetIndex <> ImpositionState.NumerOryginalu Then
                                ' Inside this branch the test matches, so the summary is
                                ' recomputed before each sheet is generated.
                                If SettingsExporter.ErrorLevelSetting = My.Resources.ResourceStrings.txtnaRogach Then

                                    Form_Glowna.Podsumuj_skladke_I_KreatorFalse()

                                End If
                                GenerujSkladke_Normal(ImpositionState.ActiveSheetIndex)
                            End If

                            If ImpositionState.IsRotated = True Then
                                Me.Close()
                                Exit Sub
                            End If
                        End If
                    Next
                    ImpositionState.ActiveSheetIndex = bb
                End If
                ' This side mode uses the same sheet choice and generator as the corner mode. The
                ' inner summary call runs only if the layout mode reads as txtnaRogach at that
                ' moment.
                If SettingsExporter.ErrorLevelSetting = My.Resources.ResourceStrings.txtnaBokach Then

                    If ImpositionState.IsDuplexSheet = True Then
                        Od_Kompletu = ImpositionState.ActiveSheetIndex
                        Do_Kompletu = ImpositionState.ActiveSheetIndex
                    Else
                        Od_Kompletu = 1
                        Do_Kompletu = Form_Glowna.DGW_Arkusze.ColumnCount
                    End If
                    Dim bb As Integer = ImpositionState.ActiveSheetIndex
                    ImpositionState.IsOutputFileLocked = False
                    ProgressBarX2.Maximum = SettingsExporter.RecentCount
                    ProgressBarX2.Value = 0
                    For ImpositionState.ActiveSheetIndex = Od_Kompletu To Do_Kompletu
                        If ImpositionState.IsOutputFileLocked = True Then
                            Me.Close()
                            Exit Sub
                        Else
                            ImpositionState.IsSplitPages = False
                            If ImpositionState.ArrangementFlags(ImpositionState.ActiveSheetIndex) = True And SettingsExporter.PageSelectionFlags(ImpositionState.ActiveSheetIndex) = True And ImpositionState.ActiveSheetIndex <> ImpositionState.NumerOryginalu Then
                                If SettingsExporter.ErrorLevelSetting = My.Resources.ResourceStrings.txtnaRogach Then

                                    Form_Glowna.Podsumuj_skladke_I_KreatorFalse()

                                End If
                                GenerujSkladke_Normal(ImpositionState.ActiveSheetIndex)
                            End If

                            If ImpositionState.IsRotated = True Then
                                Me.Close()
                                Exit Sub
                            End If
                        End If
                    Next
                    ImpositionState.ActiveSheetIndex = bb
                End If
                If SettingsExporter.ErrorLevelSetting = My.Resources.ResourceStrings.txtwBloki Then

                    ' The block mode deletes rows from DGW_ListaPlikowI and zeroes fold-mark
                    ' references while it runs. The grid contents and the sheet-1 fold-mark
                    ' entries are therefore snapshotted here and restored after the loop.
                    Dim tablicaPlikow(,) As String
                    ' ReDim bounds are inclusive, so the array is one larger than the grid in each
                    ' direction, and only indices 0 to Count-1 are filled.
                    ReDim tablicaPlikow(Form_Glowna.DGW_ListaPlikowI.ColumnCount, Form_Glowna.DGW_ListaPlikowI.RowCount)
                    Dim IloscKolumnGridaI As Integer = Form_Glowna.DGW_ListaPlikowI.ColumnCount
                    Dim IloscWierszyGridaI As Integer = Form_Glowna.DGW_ListaPlikowI.RowCount
                    For w As Integer = 0 To Form_Glowna.DGW_ListaPlikowI.RowCount - 1
                        For k As Integer = 0 To Form_Glowna.DGW_ListaPlikowI.ColumnCount - 1
                            tablicaPlikow(k, w) = Form_Glowna.DGW_ListaPlikowI.Item(k, w).Value
                        Next
                    Next

                    Dim TmpWsp2(,,,) As Integer
                    ' Only sheet index 1 and third index 1 are saved, over 0 to each NUD value
                    ' inclusive, to match the ReDim bounds.
                    ReDim TmpWsp2(Form_Glowna.NUD_UzytkiKolumny.Value, Form_Glowna.NUD_UzytkiWiersze.Value, 1, 1)

                    For x As Integer = 0 To Form_Glowna.NUD_UzytkiWiersze.Value
                        For y As Integer = 0 To Form_Glowna.NUD_UzytkiKolumny.Value
                            For z As Integer = 0 To 1
                                TmpWsp2(y, x, 1, z) = ImpositionState.FoldMarkFlagGrid(y, x, 1, z)
                            Next
                        Next
                    Next

                    ProgressBarX2.Maximum = SettingsExporter.RecentCount

                    ' Each pass generates sheet 1 from the rows still in the grid, then removes
                    ' the rows it consumed, so the next pass works with the remaining files.
                    For SettingsExporter.FileCounter = 1 To SettingsExporter.RecentCount

                        ImpositionState.IsSplitPages = False
                        GenerujSkladke_Normal(1)
                        ' Selection marks the rows to drop: every row whose column 9 is not the
                        ' literal "nie dotyczy" is selected and then removed.
                        For Each row As DataGridViewRow In Form_Glowna.DGW_ListaPlikowI.Rows
                            If Form_Glowna.DGW_ListaPlikowI(9, row.Index).Value <> "nie dotyczy" Then
                                Form_Glowna.DGW_ListaPlikowI.Rows(row.Index).Selected = True
                            Else
                                Form_Glowna.DGW_ListaPlikowI.Rows(row.Index).Selected = False
                            End If
                        Next
                        For Each row As DataGridViewRow In Form_Glowna.DGW_ListaPlikowI.SelectedRows
                            Form_Glowna.DGW_ListaPlikowI.Rows.RemoveAt(row.Index)
                        Next
                        ' Grid cells that refer to a row number beyond the new row count are set
                        ' to 0. For example, with 10 rows and 4 removed, a cell holding 8 becomes
                        ' 0 while a cell holding 5 stays.
                        For _currentRow = 1 To ImpositionState.PlateRowCount
                            For _currentColumn = 1 To ImpositionState.PlateColumnsCount
                                If ImpositionState.FoldMarkFlagGrid(_currentColumn, _currentRow, ImpositionState.ActiveSheetIndex, 0) > Form_Glowna.DGW_ListaPlikowI.Rows.Count Then
                                    ImpositionState.FoldMarkFlagGrid(_currentColumn, _currentRow, ImpositionState.ActiveSheetIndex, 0) = 0
                                End If
                                If ImpositionState.FoldMarkFlagGrid(_currentColumn, _currentRow, ImpositionState.ActiveSheetIndex, 1) > Form_Glowna.DGW_ListaPlikowI.Rows.Count Then
                                    ImpositionState.FoldMarkFlagGrid(_currentColumn, _currentRow, ImpositionState.ActiveSheetIndex, 1) = 0
                                End If

                            Next
                        Next
                        ' The summary, used-file marking and Przenumeruj run after each pass,
                        ' before the next call to GenerujSkladke_Normal.
                        Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
                        SettingsExporter.MarkUsedFiles()
                        Form_Glowna.Przenumeruj()
                        ' Exit For is used here rather than Exit Sub, so the grid and fold-mark
                        ' restoration below still runs after a rotation stop.
                        If ImpositionState.IsRotated = True Then
                            Me.Close()
                            Exit For
                        End If
                    Next

                    ' The row and column counts are reset first so that every snapshot index
                    ' exists again before the values are written back.
                    Form_Glowna.DGW_ListaPlikowI.RowCount = IloscWierszyGridaI
                    Form_Glowna.DGW_ListaPlikowI.ColumnCount = IloscKolumnGridaI

                    For w As Integer = 0 To Form_Glowna.DGW_ListaPlikowI.RowCount - 1
                        For k As Integer = 0 To Form_Glowna.DGW_ListaPlikowI.ColumnCount - 1
                            Form_Glowna.DGW_ListaPlikowI.Item(k, w).Value = tablicaPlikow(k, w)
                        Next
                    Next
                    ' The fold-mark entries are restored, and the summary and numbering are
                    ' recomputed so that they match the restored grid.
                    For x As Integer = 0 To Form_Glowna.NUD_UzytkiWiersze.Value
                        For y As Integer = 0 To Form_Glowna.NUD_UzytkiKolumny.Value
                            For z As Integer = 0 To 1
                                ImpositionState.FoldMarkFlagGrid(y, x, 1, z) = TmpWsp2(y, x, 1, z)
                            Next
                        Next
                    Next
                    Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
                    SettingsExporter.MarkUsedFiles()
                    Form_Glowna.Przenumeruj()

                End If
            End If
        End If
        If SettingsExporter.ActiveSourceTab = My.Resources.ResourceStrings.txtrelatywnie Then
            ' IsFullSheet is true only when tabela has no rows.
            If Form_Glowna.tabela.RowCount > 0 Then
                LayoutCalculator.IsFullSheet = False
            Else
                LayoutCalculator.IsFullSheet = True
            End If
            ProgressBarX2.Maximum = SettingsExporter.RecentCount

            ProgressBarX2.Value = 0
            ImpositionState.IsSplitPages = False

            ' ForceSecondaryGrid picks the mockup variant of the multi generator.
            If LayoutCalculator.ForceSecondaryGrid = False Then
                GenerujSkladke_Multi()
            Else
                GenerujSkladke_MultiMakieta()
            End If
        End If
        ' The sheet loops return early on IsRotated. This guard covers the split-pages, block and
        ' relative paths, which do not return early.
        If ImpositionState.IsRotated = False Then

            If ImpositionState.IsSplitPages = False Then
                ' Outputs are merged only for collated output with more than one file and not in
                ' split-pages mode.
                If SettingsExporter.IsCollated = True And SettingsExporter.RecentCount > 1 Then
                    Try

                        Label_Summary.Visible = True
                        Label_Summary.Text = My.Resources.ResourceStrings.txtCzekaj_trwa_laczenie_plikow
                        Label_Summary.Refresh()

                        ' If SaveDocument returns False, the form is closed, but Me.Close does not
                        ' leave the method. The label is still hidden and ProductCode is still set
                        ' to _outputPath.
                        If SettingsExporter.SaveDocument(MyDocumentMerge, _outputPath, Form_Glowna.ChB_Optymalizacja.Value) = False Then
                            Me.Close()
                        End If
                        Label_Summary.Visible = False
                        Label_Summary.Refresh()
                        ImpositionState.ProductCode = _outputPath
                    Catch ex As Exception
                        Label_Summary.Visible = False
                        Label_Summary.Refresh()

                    End Try
                End If
            End If

            ' The file is opened only when the option is on, at least one file was produced and
            ' split-pages mode is off. An empty ProductCode skips the call, and launch errors are
            ' ignored.
            If Form_Glowna.ChB_OtworzOstatniPlik.Value = True And SettingsExporter.RecentCount > 0 And ImpositionState.IsSplitPages = False Then
                Try
                    If Not ImpositionState.ProductCode = "" Then Process.Start(ImpositionState.ProductCode)
                Catch ex As Exception
                End Try
            End If
            If Form_Glowna.ChB_OtworzOstatniFolder.Value = True And SettingsExporter.RecentCount > 0 And ImpositionState.IsSplitPages = False Then
                Try
                    ' The folder of the same path is opened, using the same conditions, and errors
                    ' are ignored.
                    If Not ImpositionState.ProductCode = "" Then Process.Start(Path.GetDirectoryName(ImpositionState.ProductCode))
                Catch ex As Exception
                End Try
            End If
            ' The name label is cleared and the progress form is closed once the run completes
            ' without a rotation stop.
            Form_Glowna.Label_nazwa.Text = ""

            Me.Close()
        End If
    End Sub
#End Region
End Class
End Namespace
