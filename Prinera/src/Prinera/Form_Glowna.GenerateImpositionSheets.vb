' Runs the main form's ribbon actions for two imposition workflows: a signature grid
' (DataGridView_Skladka_M) and a sheet grid (DGW_Arkusze). Which one applies is chosen by
' comparing SettingsExporter.ActiveSourceTab with looked-up strings. Both generate handlers mark
' every page or sheet in PageSelectionFlags and clean the output directory. They then derive a
' default output path through Okresl_Startowy_nazwa_testpdf_full, may ask for a file name, run
' Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE, and restore the shared state they saved. The
' split handlers edit usages and then re-run one recalculate, summarise, renumber and redraw
' sequence, and the viewer helpers reset zoom and interaction mode on paired PDF viewers.
Imports SettingsExport
Imports App.Geometry
Imports Imposition
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Looks for the value in column 0 of tabela's current row and selects where it occurs. In
    ''' signature mode it scans columns 5 to 5 + GroupSize/2 - 1 of every row, so a GroupSize of 8
    ''' gives columns 5 to 8. In sheet mode it scans FoldMarkFlagGrid over every grid column, plate
    ''' row and plate column. The first match wins and the method returns at once.
    ''' </summary>
    Private Sub SearchAndSelectMatchingRow(d As Object, e As EventArgs) Handles Item_ZnajdzStrone.Click

        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then

            For r As Integer = 0 To DataGridView_Skladka_M.Rows.Count - 1

                For i As Integer = 5 To 5 + LayoutCalculator.GroupSize / 2 - 1

                    If DataGridView_Skladka_M.Item(i, r).Value = tabela.Item(0, tabela.CurrentRow.Index).Value Then
                        ' IsDoubleSidedOutput is cleared while the selection changes and then set
                        ' to True, the same pattern used after generation. It therefore ends True
                        ' whatever it held before.
                        ImpositionState.IsDoubleSidedOutput = False
                        DataGridView_Skladka_M.Item(0, r).Selected = True
                        ImpositionState.IsDoubleSidedOutput = True
                        ' The layout buttons are refreshed only when settings are not being
                        ' loaded.
                        If SettingsExporter.IsLoading = False Then
                            LayoutCalculator.RefreshLayoutButtons(True)
                        End If
                        Exit Sub
                    End If
                Next
            Next
        End If

        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            For o As Integer = 0 To DGW_Arkusze.Columns.Count - 1
                For r As Integer = 1 To ImpositionState.PlateRowCount
                    For i As Integer = 1 To ImpositionState.PlateColumnsCount
                        ' The last index of FoldMarkFlagGrid picks the side. Side 0 is always
                        ' checked, and side 1 is checked further down only when one of the full
                        ' double-sided buttons is on.
                        If ImpositionState.FoldMarkFlagGrid(i, r, o, 0) = tabela.Item(0, tabela.CurrentRow.Index).Value Then

                            DGW_Arkusze.Item(o - 1, 0).Selected = True
                            ' The sheet index comes from the grid's current cell through Val,
                            ' which yields 0 for text that does not begin with a number.
                            ImpositionState.ActiveSheetIndex = Val(DGW_Arkusze.CurrentCell.Value)
                            ' Summarising, renumbering and redrawing run in the same order that
                            ' the editing handlers use after changing the layout.
                            Podsumuj_skladke_I()
                            Przenumeruj()
                            Rysuj_ctp(False)

                            Exit Sub
                        End If

                        If (ButtonX_DwustronnyPelnyB.Checked = True Or ButtonX_DwustronnyPelnyC.Checked = True) AndAlso ImpositionState.FoldMarkFlagGrid(i, r, o, 1) = tabela.Item(0, tabela.CurrentRow.Index).Value Then

                            DGW_Arkusze.Item(o - 1, 0).Selected = True
                            ImpositionState.ActiveSheetIndex = Val(DGW_Arkusze.CurrentCell.Value)
                            Podsumuj_skladke_I()
                            Przenumeruj()
                            Rysuj_ctp(False)

                            Exit Sub
                        End If

                    Next
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Generates output for the signature grid. State that the run changes, ForceSecondaryGrid,
    ''' IsDoubleSidedOutput and the selected row, is set back on each exit path shown. A cancelled
    ''' save dialog falls through to the final restore block without generating anything.
    ''' </summary>
    Private Sub GenerateImpositionSheets(d As Object, e As EventArgs) Handles ButtonX_WykonajIMakieteM.Click
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then

            ' Without Preserve, the second ReDim gives a fresh all-False array of Rows.Count + 1
            ' entries. Index 0 stays unused and entries 1 to Rows.Count are set True; with 3 rows,
            ' indices 1 to 3 are True. PlatePageCount ends at Rows.Count + 1 as a side effect of
            ' the loop.
            ReDim SettingsExporter.PageSelectionFlags(0)
            ReDim SettingsExporter.PageSelectionFlags(DataGridView_Skladka_M.Rows.Count)

            Dim infoPAR As Integer = DataGridView_Skladka_M.Rows.Count
            ImpositionState.PlatePageCount = 1
            Do While ImpositionState.PlatePageCount <= infoPAR
                SettingsExporter.PageSelectionFlags(ImpositionState.PlatePageCount) = True
                ImpositionState.PlatePageCount = ImpositionState.PlatePageCount + 1
            Loop

        End If

        ObliczIloscGenerowanychPlikow(False)

        SettingsExporter.CleanOutputDirectory()

        ' ForceSecondaryGrid stays True only for this run, and each return below resets it to
        ' False first.
        LayoutCalculator.ForceSecondaryGrid = True
        ImpositionState.IsSplitPages = False
        SettingsExporter.DecorationsEnabled = False

        Okresl_Startowy_nazwa_testpdf_full()

        Dim zapamient_kursor_tabela_I_M As Integer
        ' The current row index is saved so the same row can be selected again once generation has
        ' changed the grid.
        zapamient_kursor_tabela_I_M = Me.DataGridView_Skladka_M.CurrentRow.Index

        ' The dialog starts with LastErrorCode as its file name only when both SB_fraza options
        ' are on; otherwise the name is blank.
        If Form_Opcje.SB_fraza2.Value = True And Form_Opcje.SB_fraza.Value = True Then
            SaveFileDialog1.FileName = ImpositionState.LastErrorCode
        Else
            SaveFileDialog1.FileName = ""
        End If


        If SB_PytajONazwe2.Value = True Then
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ImpositionState.LastErrorCode = SaveFileDialog1.FileName

                If Form_Opcje.SB_fraza2.Value = False And Form_Opcje.SB_fraza.Value = False Then
                    ' TryPrepareOutputFile is retried until it succeeds. The loop only leaves
                    ' early once IsOutputFileLocked turns True, and in that case the whole
                    ' generation is abandoned.
                    Do Until ImpositionState.TryPrepareOutputFile(ImpositionState.LastErrorCode) = True
                        If ImpositionState.IsOutputFileLocked = True Then Exit Do
                    Loop

                    If ImpositionState.IsOutputFileLocked = True Then
                        LayoutCalculator.ForceSecondaryGrid = False
                        Exit Sub
                    End If
                End If

                SettingsExporter.DecorationsEnabled = False
                ' The progress form is disposed right after the generation call returns.
                Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(True)
                Form_PasekWykonaj.Dispose()
                LayoutCalculator.ForceSecondaryGrid = False
                ImpositionState.IsDoubleSidedOutput = False
                DataGridView_Skladka_M.Item(0, zapamient_kursor_tabela_I_M).Selected = True
                ImpositionState.IsDoubleSidedOutput = True
                LayoutCalculator.RefreshLayoutButtons(True)
                ' When IsRotated is set after generation, the handler returns without resetting
                ' the cursor and skips the restore block at the end.
                If ImpositionState.IsRotated = True Then Exit Sub
                Cursor.Current = Cursors.Default

            End If
        End If

        If SB_PytajONazwe2.Value = False Then
            SettingsExporter.DecorationsEnabled = False
            Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(True)
            Form_PasekWykonaj.Dispose()
            LayoutCalculator.ForceSecondaryGrid = False

            ImpositionState.IsDoubleSidedOutput = False
            DataGridView_Skladka_M.Item(0, zapamient_kursor_tabela_I_M).Selected = True
            ImpositionState.IsDoubleSidedOutput = True
            LayoutCalculator.RefreshLayoutButtons(True)

            If ImpositionState.IsRotated = True Then Exit Sub
            Cursor.Current = Cursors.Default
        End If

        ' This block is reached after a cancelled dialog, or after a run that left IsRotated
        ' False. After such a run the row selection and button refresh are done a second time.
        LayoutCalculator.ForceSecondaryGrid = False
        ImpositionState.IsDoubleSidedOutput = False
        DataGridView_Skladka_M.Item(0, zapamient_kursor_tabela_I_M).Selected = True
        ImpositionState.IsDoubleSidedOutput = True
        LayoutCalculator.RefreshLayoutButtons(True)
        Refresh()
        LayoutCalculator.ForceSecondaryGrid = False


    End Sub

    ''' <summary>
    ''' Generates output for the sheet grid. Flags are sized by the grid's column count, and
    ''' ErrorLevelSetting is overridden for the run and restored afterwards. IsRotated is reset
    ''' first, and cancelling the save dialog returns immediately.
    ''' </summary>
    Private Sub GenerateColumnSheets(d As Object, e As EventArgs) Handles ButtonX_WykonajIMakieteI.Click

        Dim pliki_startowa_nazwa As String

        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then

            ReDim SettingsExporter.PageSelectionFlags(0)
            ReDim SettingsExporter.PageSelectionFlags(DGW_Arkusze.ColumnCount)

            Dim infoPAR As Integer = DGW_Arkusze.ColumnCount
            ImpositionState.PlatePageCount = 1
            Do While ImpositionState.PlatePageCount <= infoPAR
                SettingsExporter.PageSelectionFlags(ImpositionState.PlatePageCount) = True
                ImpositionState.PlatePageCount = ImpositionState.PlatePageCount + 1
            Loop

        End If

        ObliczIloscGenerowanychPlikow(False)

        SettingsExporter.CleanOutputDirectory()

        ImpositionState.IsSplitPages = False
        SettingsExporter.DecorationsEnabled = False

        Okresl_Startowy_nazwa_testpdf_full()

        ' The current ErrorLevelSetting is kept here, then replaced by a looked-up string or a
        ' fixed file path depending on IsGripperSingleMode.
        pliki_startowa_nazwa = SettingsExporter.ErrorLevelSetting

        If ImpositionState.IsGripperSingleMode = False Then
            SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111862)
        End If


        If ImpositionState.IsGripperSingleMode = True Then
            SettingsExporter.ErrorLevelSetting = "C:\case2\LOGO.pdf"
        End If

        Dim zapamient_kursor_tabela As Integer
        ' ActiveSheetIndex is saved because the generation run can move it, and it is written back
        ' after each completed run.
        zapamient_kursor_tabela = ImpositionState.ActiveSheetIndex
        ImpositionState.IsRotated = False
        SettingsExporter.DecorationsEnabled = False

        If Form_Opcje.SB_fraza2.Value = True And Form_Opcje.SB_fraza.Value = True Then
            SaveFileDialog1.FileName = ImpositionState.LastErrorCode
        Else
            SaveFileDialog1.FileName = ""
        End If

        If SB_PytajONazwe2.Value = True Then
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ImpositionState.LastErrorCode = SaveFileDialog1.FileName

                If Form_Opcje.SB_fraza2.Value = False And Form_Opcje.SB_fraza.Value = False Then
                    Do Until ImpositionState.TryPrepareOutputFile(ImpositionState.LastErrorCode) = True
                        If ImpositionState.IsOutputFileLocked = True Then
                            Exit Do
                        End If
                    Loop

                    If ImpositionState.IsOutputFileLocked = True Then
                        SettingsExporter.ErrorLevelSetting = pliki_startowa_nazwa
                        ImpositionState.ActiveSheetIndex = zapamient_kursor_tabela
                        Exit Sub
                    End If
                End If

                Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(True)
                Form_PasekWykonaj.Dispose()
                SettingsExporter.ErrorLevelSetting = pliki_startowa_nazwa
                ImpositionState.ActiveSheetIndex = zapamient_kursor_tabela
            Else
                Exit Sub
            End If
        End If

        If SB_PytajONazwe2.Value = False Then
            Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(True)
            Form_PasekWykonaj.Dispose()
            SettingsExporter.ErrorLevelSetting = pliki_startowa_nazwa
            ImpositionState.ActiveSheetIndex = zapamient_kursor_tabela
        End If
        SettingsExporter.ErrorLevelSetting = pliki_startowa_nazwa

        ImpositionState.ActiveSheetIndex = zapamient_kursor_tabela

        Refresh()

    End Sub

    ''' <summary>
    ''' Hides the splitter while both viewers go back to navigation mode with the default cursor and
    ''' their tool buttons unchecked. Both then switch to fit-height. The second viewer's zoom is
    ''' copied from the first both before and after the mode change, so the pair ends at the same
    ''' zoom.
    ''' </summary>
    Public Sub Viewery_I_FitHeight()

        sc_VieweryI.Visible = False

        btn_Lupka_I.Checked = False
        btn_WorkMode_I.Checked = False
        Viewer1I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Navigation
        Viewer2I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Navigation
        Viewer1I.Cursor = Cursors.Default
        Viewer2I.Cursor = Cursors.Default

        Viewer2I.Zoom = Viewer1I.Zoom
        Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitHeight
        Viewer2I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitHeight
        Viewer2I.Zoom = Viewer1I.Zoom
        sc_VieweryI.Visible = True

    End Sub

    ''' <summary>
    ''' Does the same as the fit-height routine above, but for the pair of viewers on the signature
    ''' side.
    ''' </summary>
    Public Sub Viewery_M_FitHeight()

        sc_VieweryM.Visible = False

        btn_Lupka_M.Checked = False
        btn_WorkMode_M.Checked = False
        Viewer1M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Navigation
        Viewer2M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Navigation
        Viewer1M.Cursor = Cursors.Default
        Viewer2M.Cursor = Cursors.Default

        Viewer2M.Zoom = Viewer1M.Zoom
        Viewer1M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitHeight
        Viewer2M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitHeight
        Viewer2M.Zoom = Viewer1M.Zoom
        sc_VieweryM.Visible = True

    End Sub

    ''' <summary>
    ''' Returns both viewers to navigation mode and gives the second viewer the first one's width.
    ''' The first viewer is then set to fit-width and straight away to fit-page, so FitPage is the
    ''' mode that remains.
    ''' </summary>
    Public Sub Viewery_I_Rowne()

        btn_Lupka_I.Checked = False
        btn_WorkMode_I.Checked = False
        Viewer1I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Navigation
        Viewer2I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Navigation
        Viewer1I.Cursor = Cursors.Default
        Viewer2I.Cursor = Cursors.Default


        Viewer2I.Width = Viewer1I.Width
        Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitWidth
        Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitPage
        sc_VieweryI.Visible = True

    End Sub

    ''' <summary>
    ''' Each split handler passes the horizontal fold count and the selected column and row to its
    ''' wizard routine. It then runs the shared follow-up: print area, used groups, group summaries,
    ''' renumbering and redraw. Groups are detected before they are summarised, so the summaries see
    ''' the edited layout.
    ''' </summary>
    Private Sub OnSplitUsageClick(d As Object, e As EventArgs) Handles Btn_Podzielna2.Click
        Dzielenie_uzytka_kreator(ImpositionState.FoldCountHorizontal, wybrana_kolumna, wybrany_wiersz, SheetData.G_SprawdzUtworzPlikPomiarowy)
        SettingsExporter.RecalculatePrintArea()
        SheetData.DetectUsedGroups()
        SheetData.SummarizeAllGroups()
        Przenumeruj()
        Rysuj_ctp(False)
    End Sub

    Private Sub OnSplitUsageDlClick(d As Object, e As EventArgs) Handles Btn_Podzielna3.Click
        Dzielenie_uzytkaDL_kreator(ImpositionState.FoldCountHorizontal, wybrana_kolumna, wybrany_wiersz, SheetData.G_SprawdzUtworzPlikPomiarowy)
        SettingsExporter.RecalculatePrintArea()
        SheetData.DetectUsedGroups()
        SheetData.SummarizeAllGroups()
        Przenumeruj()
        Rysuj_ctp(False)
    End Sub

    Private Sub OnRemoveSplitClick(d As Object, e As EventArgs) Handles Btn_UsunPodzial.Click
        UsunPodzial_kreator(ImpositionState.FoldCountHorizontal, wybrana_kolumna, wybrany_wiersz, SheetData.G_SprawdzUtworzPlikPomiarowy)
        SettingsExporter.RecalculatePrintArea()
        SheetData.DetectUsedGroups()
        SheetData.SummarizeAllGroups()
        Przenumeruj()
        Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Clears usages on sheets 1 to 10 in turn by stepping ActiveSheetIndex. The original index is
    ''' restored before the shared follow-up, so the redraw shows the sheet the user had open.
    ''' </summary>
    Private Sub OnClearAllUsagesClick(d As Object, e As EventArgs) Handles Item_Wyczysc_wszystkie_uzytkiAllKreator.Click
        Dim ktory_arkusz_kers_tmp As Integer = ImpositionState.ActiveSheetIndex
        ImpositionState.ActiveSheetIndex = 1
        Do
            Wyczysc_wszystkie_uzytkiKreator(ImpositionState.ActiveSheetIndex)
            ImpositionState.ActiveSheetIndex = ImpositionState.ActiveSheetIndex + 1
        Loop Until ImpositionState.ActiveSheetIndex > 10

        ImpositionState.ActiveSheetIndex = ktory_arkusz_kers_tmp
        SettingsExporter.RecalculatePrintArea()
        SheetData.DetectUsedGroups()
        SheetData.SummarizeAllGroups()
        Przenumeruj()
        Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Matches the equal-size routine for the other viewer pair, except that it does not make the
    ''' splitter visible again.
    ''' </summary>
    Public Sub Viewery_M_Rowne()

        btn_Lupka_M.Checked = False
        btn_WorkMode_M.Checked = False
        Viewer1M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Navigation
        Viewer2M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Navigation
        Viewer1M.Cursor = Cursors.Default
        Viewer2M.Cursor = Cursors.Default


        Viewer2M.Width = Viewer1M.Width
        Viewer1M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitWidth
        Viewer1M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitPage

    End Sub

    ''' <summary>
    ''' Chooses the default output path and the save dialog's starting folder. It takes the first
    ''' tabela row whose column 6 is not empty and whose column 17 is 0. Without a name prompt the
    ''' output goes to an OUT folder next to that file, created when missing, so D:\jobs\a.pdf
    ''' becomes D:\jobs\OUT\a.pdf. With the prompt, the file path itself is used.
    ''' </summary>
    Public Sub Okresl_Startowy_nazwa_testpdf_full()

        Dim jakie_maxy_csv As Integer = 0

        If tabela.RowCount > 0 Then

            For jakie_maxy_csv = 0 To tabela.RowCount - 1
                If (tabela.Item(6, jakie_maxy_csv).Value <> "" And tabela.Item(17, jakie_maxy_csv).Value = 0) Then

                    'jesli nie ma pytania o nazwe pliku, wtedy plik wyjsciowy trafia do folderu OUT obok pliku wejsciowego
                    If SB_PytajONazwe2.Value = False Then
                        If IO.Directory.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(tabela.Item(6, jakie_maxy_csv).Value), "OUT")) = False Then IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetDirectoryName(tabela.Item(6, jakie_maxy_csv).Value), "OUT"))
                        ImpositionState.LastErrorCode = IO.Path.Combine(IO.Path.Combine(IO.Path.GetDirectoryName(tabela.Item(6, jakie_maxy_csv).Value), "OUT"), IO.Path.GetFileName(tabela.Item(6, jakie_maxy_csv).Value))
                        Exit For
                    End If

                    If SB_PytajONazwe2.Value = True Then
                        ImpositionState.LastErrorCode = tabela.Item(6, jakie_maxy_csv).Value
                        Exit For
                    End If
                End If
            Next

            ' Overwrite prompting is turned off in both branches, so choosing an existing file in
            ' the dialog does not ask for confirmation.
            SaveFileDialog1.OverwritePrompt = False
            ' If no row matched, LastErrorCode keeps its earlier value and the dialog starts in
            ' that folder, or on the desktop when that value is empty.
            If ImpositionState.LastErrorCode <> "" Then
                SaveFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(ImpositionState.LastErrorCode)
            Else
                SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            End If
        Else
            ' With an empty tabela the output name is cleared and the dialog starts on the
            ' desktop.
            ImpositionState.LastErrorCode = ""
            SaveFileDialog1.OverwritePrompt = False
            SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        End If

        ' Auto-rotate replaces the name chosen above with LastSpotName's folder and base name plus
        ' "_imp.pdf", so x\job.pdf becomes x\job_imp.pdf. The dialog folder set earlier is left as
        ' it is.
        If SettingsExporter.IsAutoRotate = True Then
            ImpositionState.LastErrorCode = IO.Path.Combine(IO.Path.GetDirectoryName(SettingsExporter.LastSpotName), IO.Path.GetFileNameWithoutExtension(SettingsExporter.LastSpotName) & "_imp.pdf")
        End If

    End Sub
End Class
End Namespace
