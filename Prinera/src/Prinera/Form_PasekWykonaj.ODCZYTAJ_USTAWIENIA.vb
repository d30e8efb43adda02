Imports SettingsExport
Imports App.Geometry
Imports Prinera.SheetFiles
Imports Imposition

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' nazwa_pliku is the full path of the project file and is passed unchanged to every loader.
    ''' The main form stays hidden while this form shows progress, and its WindowState is set to
    ''' Minimized as the workspaces are rebuilt.
    ''' </summary>
    Public Function ODCZYTAJ_USTAWIENIA(ByVal nazwa_pliku As String) As Boolean
        Form_Glowna.Hide()
        ' Only the loading mode flag is set, so code that checks these shared flags sees a load in
        ' progress rather than an execute, save or reset.
        Wykonywanie_projektu = False
        Zapisywanie_projektu = False
        Wczytywanie_projektu = True
        Resetowanie_ustawien = False

        Me.Text = "Wczytywanie projektu"

        ' The form is shown and then refreshed so that it paints before the long synchronous load
        ' blocks the UI thread.
        Me.Show()

        Me.Refresh()

        ' The layout panel stays undocked for the whole load. Only a passing ValidatePageCount
        ' near the end docks it back to Fill.
        Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None

        ' Progress runs on a 0 to 100 scale. After each step the bar text repeats the value, so a
        ' value of 4 shows as "4 %".
        ProgressBarX2.Maximum = 100
        ProgressBarX2.Value = 0


        ' IsLoading stays True through the section loads and grid fills. Each branch sets it to
        ' False only just before its final drawing or schema step.
        SettingsExporter.IsLoading = True
        Form_Glowna.zmiana_arkusza = False

        ' The first sheet cell is selected and its value is read through Val, so a non-numeric
        ' cell gives index 0. The grid is then cut to a single column.
        Form_Glowna.DGW_Arkusze(0, 0).Selected = True
        ImpositionState.ActiveSheetIndex = Val(Form_Glowna.DGW_Arkusze.CurrentCell.Value)

        Form_Glowna.DGW_Arkusze.ColumnCount = 1


        Try
            ' An invalid header returns False before any state is changed. The Finally block still
            ' closes this form.
            If SheetFileLoader.CheckFileHeader(nazwa_pliku) = False Then
                Return False
            End If

            ' ExportFileSuffix keeps the project path, and the watermark stays off until the
            ' section loads finish.
            ImpositionState.ExportFileSuffix = nazwa_pliku
            ImpositionState.IsWatermarkEnabled = False

            ' A failure in this first read is swallowed, and ExportSettings runs anyway.
            Try
                SettingsExporter.LoadSettings(nazwa_pliku)
            Catch ex As Exception

            End Try

            ' The steps below come in pairs: each Load* call reads one section from the project
            ' file, and the matching Save* call writes it into the settings set named by
            ' My.Settings.Zestaw. These pairs are not wrapped individually, so an exception in any
            ' of them jumps to the outer Catch and aborts the load.
            SettingsExporter.ExportSettings()

            ProgressBarX2.Value = 4
            LabelX1.Text = "Zmieniam typ kameleonów w tablicy K"
            ProgressBarX2.Text = ProgressBarX2.Value & " %"
            SettingsExporter.LoadMarkSettings(nazwa_pliku, False)
            SettingsExporter.SaveNettoSettingsFile(My.Settings.Zestaw, False)
            ProgressBarX2.Value = 8
            ProgressBarX2.Text = ProgressBarX2.Value & " %"

            LabelX1.Text = "Zmieniam typ kameleonów w tablicy L"
            SettingsExporter.LoadTagConfig(nazwa_pliku, False)
            SettingsExporter.SaveBruttoSettingsFile(My.Settings.Zestaw, False)
            ProgressBarX2.Value = 12
            ProgressBarX2.Text = ProgressBarX2.Value & " %"


            LabelX1.Text = "Zmieniam typ kameleonów w tablicy M"
            SettingsExporter.LoadPaserMarks(nazwa_pliku, False)
            SettingsExporter.SavePaserSettings(My.Settings.Zestaw, False)
            ProgressBarX2.Value = 16
            ProgressBarX2.Text = ProgressBarX2.Value & " %"

            LabelX1.Text = "Zmieniam typ kameleonów w tablicy N"
            SettingsExporter.LoadLabelSettings(nazwa_pliku, False)
            SettingsExporter.SaveSettings3(My.Settings.Zestaw, False)
            ProgressBarX2.Value = 20
            ProgressBarX2.Text = ProgressBarX2.Value & " %"

            LabelX1.Text = "Zmieniam typ kameleonów w tablicy O"
            SettingsExporter.LoadStripeSettings(nazwa_pliku, False)
            SettingsExporter.SaveStripeSettings(My.Settings.Zestaw, False)
            ProgressBarX2.Value = 24
            ProgressBarX2.Text = ProgressBarX2.Value & " %"

            LabelX1.Text = "Zmieniam typ kameleonów w tablicy P"
            SettingsExporter.LoadMarginSettings(nazwa_pliku, False)
            SettingsExporter.SaveMarginSettingsFile(My.Settings.Zestaw, False)
            ProgressBarX2.Value = 28
            ProgressBarX2.Text = ProgressBarX2.Value & " %"

            LabelX1.Text = "Zmieniam typ kameleonów w tablicy Q"
            SettingsExporter.LoadSettings(nazwa_pliku, False)
            SettingsExporter.SaveCutMarkSettings(My.Settings.Zestaw, False)
            ProgressBarX2.Value = 32
            ProgressBarX2.Text = ProgressBarX2.Value & " %"

            LabelX1.Text = "Zmieniam typ kameleonów w tablicy R"
            SettingsExporter.LoadMarkingSettings(nazwa_pliku, False)
            SettingsExporter.SaveFoldingSettings(My.Settings.Zestaw, False)
            ProgressBarX2.Value = 36
            ProgressBarX2.Text = ProgressBarX2.Value & " %"

            LabelX1.Text = "Zmieniam typ kameleonów w tablicy S"
            SettingsExporter.LoadReductionMarks(nazwa_pliku, False)
            SettingsExporter.SaveReductionSettings(My.Settings.Zestaw, False)
            ProgressBarX2.Value = 40
            ProgressBarX2.Text = ProgressBarX2.Value & " %"

            LabelX1.Text = "Zmieniam typ kameleonów w tablicy T"
            SettingsExporter.LoadSignatureMarks(nazwa_pliku, False)
            SettingsExporter.SaveSignatureSettings(My.Settings.Zestaw, False)
            ' Progress has moved in steps of 4 up to 40, and it moves in steps of 3 from here.
            ProgressBarX2.Value = 43
            ProgressBarX2.Text = ProgressBarX2.Value & " %"


            LabelX1.Text = "Zmieniam typ kameleonów w tablicy U"
            ' Unlike the pairs above, a failure in this crop pair is swallowed, so the load goes
            ' on without it.
            Try
                SettingsExporter.LoadCropMarks(nazwa_pliku, False)
                SettingsExporter.SaveCropSettings(My.Settings.Zestaw, False)
            Catch ex As Exception

            End Try

            ProgressBarX2.Value = 46
            ProgressBarX2.Text = ProgressBarX2.Value & " %"

            LabelX1.Text = "Wczytuję folię 5 mm z pliku projektu"
            Try
                ' This optional section is read only when the number built from CurrentStatus and
                ' ImportFolder reaches 35. Those two values are overwritten with the application's
                ' version only at the end of this method, so here they still hold their earlier
                ' values.
                If CInt(SettingsExporter.CurrentStatus + SettingsExporter.ImportFolder) >= 35 Then
                    SettingsExporter.LoadUchidaNames(nazwa_pliku, False)
                    SettingsExporter.SaveSettings(My.Settings.Zestaw, False)
                End If
            Catch ex As Exception

            End Try

            ProgressBarX2.Value = 49
            ProgressBarX2.Text = ProgressBarX2.Value & " %"

            LabelX1.Text = "Wczytuję folię 15 mm z pliku projektu"

            Try
                ' This gate uses the same expression as the one above, with a threshold of 37. Any
                ' error inside it, including in the CInt conversion, is swallowed.
                If CInt(SettingsExporter.CurrentStatus + SettingsExporter.ImportFolder) >= 37 Then
                    SettingsExporter.LoadBrutPasMarks(nazwa_pliku, False)
                    SettingsExporter.SaveMarkSettings(My.Settings.Zestaw, False)
                End If
            Catch ex As Exception

            End Try

            ProgressBarX2.Value = 51
            ProgressBarX2.Text = ProgressBarX2.Value & " %"

            LabelX1.Text = "Wczytuję folię 25 mm z pliku projektu"
            Try
                ' This section uses the same threshold of 37 as the one above.
                If CInt(SettingsExporter.CurrentStatus + SettingsExporter.ImportFolder) >= 37 Then
                    SettingsExporter.LoadCustomMarkers(nazwa_pliku, False)
                    SettingsExporter.SaveSettings2(My.Settings.Zestaw, False)
                End If
            Catch ex As Exception

            End Try

            ProgressBarX2.Value = 52
            ProgressBarX2.Text = ProgressBarX2.Value & " %"

            LabelX1.Text = "Wczytuję dane o tytule wstęgi"
            Try

                SettingsExporter.LoadSettingsFile(nazwa_pliku, False)
                SettingsExporter.SaveSettingsFile(My.Settings.Zestaw, False)

                ' The checkboxes on Form_LaczeniePlikow each set all three print flags. They are
                ' tested in a fixed order and a later one overwrites an earlier one. For example,
                ' if both ChB_1 and ChB_O are checked, the result is duplex False, collated False,
                ' landscape True from ChB_O. If none is checked, the flags keep the values that
                ' the settings file just loaded.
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

            Catch ex As Exception

            End Try

            ProgressBarX2.Value = 53
            ProgressBarX2.Text = ProgressBarX2.Value & " %"

            LabelX1.Text = "Blokuję edycję danych w tablicy A"
            ' The watermark is turned back on once every settings section is in place.
            ImpositionState.IsWatermarkEnabled = True


            ProgressBarX2.Value = 54
            ProgressBarX2.Text = ProgressBarX2.Value & " %"
            LabelX1.Text = "Pozycjonuję arkusze impozycji"

            ' This branch rebuilds the single-layout workspace. The MONO tab command runs first so
            ' that the loaders below fill the grids it shows.
            If Form_Glowna.RibbonTabItem_PRINERA.Visible = True Then
                Form_Glowna.WindowState = FormWindowState.Minimized
                SettingsExporter.IsLoading = True
                SettingsExporter.ActiveSourceTab = ""


                Form_Glowna.CMD_RibbonTabItem_MONO_Click.Execute()

                ImpositionState.IsDoubleSidedOutput = False
                SheetFileLoader.LoadFileListI(nazwa_pliku)

                ProgressBarX2.Value = 58
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Podsumowuję stronice netto"
                Form_Glowna.Weryfikuj_po_wczytaniu()

                ProgressBarX2.Value = 62
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Rozpoczynam rysowanie arkusza"

                ImpositionState.IsGangMode = True
                ImpositionState.IsDoubleSidedOutput = True
                ImpositionState.IsWatermarkEnabled = False
                ImpositionState.IsSplitPages = False
                Form_Glowna.zmiana_kolorow = False
                SettingsExporter.IsGridVisible = False

                SettingsExporter.IsLoading = True
                ' The sheets are loaded first, then the grid of panels, then the ups grid size, so
                ' each step finds the data from the one before in place.
                SheetFileLoader.LoadProjectSheets(nazwa_pliku)

                ProgressBarX2.Value = 65
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Uzupełniam dane dla listy formatek"
                SheetFileLoader.LoadSheetGrid(nazwa_pliku)

                ProgressBarX2.Value = 67
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Uzupełniam dane dla arkuszy"
                SheetFileLoader.LoadUpsGridSize(nazwa_pliku)

                ProgressBarX2.Value = 68
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Szukam ostatniej etykiety kolorów"

                ' ImpositionState.OutputPageCount is used as the loop variable, so the scan leaves
                ' it changed. It holds the first locked column index, or PlateColumnsCount + 1 if
                ' none is locked. The flag is only ever set to True here, so a True value from
                ' before the load stays.
                For ImpositionState.OutputPageCount = 1 To ImpositionState.PlateColumnsCount
                    If ImpositionState.ColumnLockedGrid(ImpositionState.OutputPageCount, 0) = True Then
                        Form_Glowna.jest_zmianZWlubZK = True
                        Exit For
                    End If
                Next

                If Form_Glowna.jest_zmianZWlubZK = False Then
                    ' The cell lock scan runs only if no column lock was found. It leaves
                    ' ImposedPageCount changed in the same way.
                    For ImpositionState.ImposedPageCount = 1 To ImpositionState.PlateRowCount
                        If ImpositionState.CellLockedGrid(ImpositionState.ImposedPageCount, 0) = True Then
                            Form_Glowna.jest_zmianZWlubZK = True
                            Exit For
                        End If
                    Next
                End If

                ProgressBarX2.Value = 70
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Wczytuję dane o arkuszach"
                ' Sheet 1 and the first grid cell are selected both before and after the renumber
                ' and summary. Those calls may move the selection, and the next steps expect sheet
                ' 1 to be current.
                ImpositionState.ActiveSheetIndex = 1
                Form_Glowna.DGW_Arkusze(0, 0).Selected = True

                SettingsExporter.RecalculatePrintArea()
                Form_Glowna.Przenumeruj()
                Form_Glowna.Podsumuj_skladke_I()
                ImpositionState.ActiveSheetIndex = 1
                Form_Glowna.DGW_Arkusze(0, 0).Selected = True

                ProgressBarX2.Value = 72
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Wczytuję dane o formatce"

                ' Columns 6, 7 and 8 of the first file-list row supply the watermark font and the
                ' two margins, and gang mode is kept on. With an empty list, the margins fall back
                ' to the net size controls and gang mode is turned off.
                If Form_Glowna.DGW_ListaPlikowI.RowCount > 0 Then
                    ImpositionState.WatermarkFontName = Form_Glowna.DGW_ListaPlikowI.Item(6, 0).Value
                    ImpositionState.SheetMarginLeft = Form_Glowna.DGW_ListaPlikowI.Item(7, 0).Value
                    ImpositionState.SheetMarginRight = Form_Glowna.DGW_ListaPlikowI.Item(8, 0).Value
                    ImpositionState.IsGangMode = True
                    Form_Glowna.ZmienMenu_DGW_ListaPlikow()
                Else
                    ImpositionState.WatermarkFontName = ""
                    ImpositionState.SheetMarginLeft = Convert.ToSingle(Form_Glowna.NUD_HNetto_i.Value)
                    ImpositionState.SheetMarginRight = Convert.ToSingle(Form_Glowna.NUD_VNetto_i.Value)
                    ImpositionState.IsGangMode = False
                End If

                SheetFileLoader.LoadCreatorTables(nazwa_pliku)
                ' The offset limits are symmetric around zero and are set from the net size.
                ' Preview mode swaps which size bounds which axis. For example, with a net V of
                ' 210 outside preview, PageWidthNumeric is limited to the range -210 to 210.
                If SettingsExporter.IsPreviewMode = False Then
                    Form_Glowna.PageWidthNumeric.Maximum = Form_Glowna.NUD_VNetto_i.Value
                    Form_Glowna.PageWidthNumeric.Minimum = -Form_Glowna.NUD_VNetto_i.Value

                    Form_Glowna.PageHeightNumeric.Maximum = Form_Glowna.NUD_HNetto_i.Value
                    Form_Glowna.PageHeightNumeric.Minimum = -Form_Glowna.NUD_HNetto_i.Value
                End If
                If SettingsExporter.IsPreviewMode = True Then
                    Form_Glowna.PageWidthNumeric.Maximum = Form_Glowna.NUD_HNetto_i.Value
                    Form_Glowna.PageWidthNumeric.Minimum = -Form_Glowna.NUD_HNetto_i.Value

                    Form_Glowna.PageHeightNumeric.Maximum = Form_Glowna.NUD_VNetto_i.Value
                    Form_Glowna.PageHeightNumeric.Minimum = -Form_Glowna.NUD_VNetto_i.Value
                End If

                ' The scroll position is saved before IsLoading is cleared. Rysuj_ctp then draws
                ' with loading off.
                SettingsExporter.SavedScrollIndex = Form_Glowna.DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
                SettingsExporter.IsLoading = False
                Form_Glowna.Rysuj_ctp(True)

            End If
            ProgressBarX2.Value = 75
            ProgressBarX2.Text = ProgressBarX2.Value & " %"
            LabelX1.Text = "Sprawdzam ustawienia arkusza górnego"

            ' This branch rebuilds the multi-layout workspace in the same way, using file list M
            ' and the MULTI tab command.
            If Form_Glowna.RibbonTabItem_MULTI.Visible = True Then
                Form_Glowna.WindowState = FormWindowState.Minimized
                SettingsExporter.IsLoading = True
                SettingsExporter.ActiveSourceTab = ""
                Form_Glowna.CMD_RibbonTabItem_MULTI_Click.Execute()

                Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None


                SheetFileLoader.LoadFileListM(nazwa_pliku)

                ProgressBarX2.Value = 77
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Rozpoczynam rysowanie arkusza"
                Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None

                Form_Glowna.Weryfikuj_po_wczytaniu()


                ProgressBarX2.Value = 80
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Podsumowuję stronice netto"
                Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None


                ' The fold settings must be loaded before RebuildOutputColumns and the schema
                ' steps below, which build on them.
                SheetFileLoader.LoadFoldSettings(nazwa_pliku)


                ProgressBarX2.Value = 84
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Szukam ostatniej etykiety kolorów"
                Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None

                LayoutCalculator.RebuildOutputColumns()


                ProgressBarX2.Value = 86
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Sprawdzam ustawienia stronicy"

                ImpositionState.IsDoubleSidedOutput = True
                ImpositionState.IsBookletMode = True
                ImpositionState.IsWatermarkEnabled = True

                ImpositionState.IsWatermarkEnabled = True

                ImpositionState.IsWatermarkEnabled = True
                ImpositionState.IsSplitPages = False
                Form_Glowna.zmiana_kolorow = False
                SettingsExporter.IsGridVisible = False

                ' IsLoading is cleared before the schema list is filled. After that, the UI
                ' changes below run as normal edits.
                SettingsExporter.IsLoading = False
                Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None
                ' The schema list is filled before the combo box selection is set, so that setting
                ' SelectedItem to SourceFileName can match an existing entry. ComputeSheetLayout
                ' then lays out the sheet for that schema.
                LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)

                ProgressBarX2.Value = 88
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Sprawdzam ustawienia kierunku przesunięcia"
                Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None
                Form_Glowna.CBox_SchematFalcowania.SelectedItem = LayoutCalculator.SourceFileName
                LayoutCalculator.ComputeSheetLayout(LayoutCalculator.SourceFileName)

                ProgressBarX2.Value = 90
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Szukam ostatniej etykiety kolorów"
                Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None

                ' The signature grid is loaded after the layout exists. Cell colours are applied
                ' only when the number built from ExportFolder and RecentFilePath reaches 35.
                SheetFileLoader.LoadSignatureGrid(nazwa_pliku)

                ProgressBarX2.Value = 92
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Uzupełniam dane dla listy formatek"

                If CInt(SettingsExporter.ExportFolder + SettingsExporter.RecentFilePath) >= 35 Then
                    SheetFileLoader.ApplyCellColors(nazwa_pliku)
                End If
                ProgressBarX2.Value = 94
                ProgressBarX2.Text = ProgressBarX2.Value & " %"
                LabelX1.Text = "Szukam ostatniej etykiety kolorów"
                Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None

                SettingsExporter.RecalculatePrintArea()


                Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None

                ' After the print area is recalculated, the used files are marked so that the file
                ' list reflects what the loaded layout references.
                SettingsExporter.MarkUsedFiles()
            End If
            ProgressBarX2.Value = 96
            ProgressBarX2.Text = ProgressBarX2.Value & " %"
            LabelX1.Text = "Przenumerowuję pliki górnych i dolnych arkuszy"
            ' Renumbering runs whether or not either workspace branch ran.
            Form_Glowna.Przenumeruj()


            ProgressBarX2.Value = 97
            ProgressBarX2.Text = ProgressBarX2.Value & " %"
            LabelX1.Text = "Wczytuję dane o formatce arkusza górnego"

            ' This mirrors the single-layout defaults. Row 0 of list M supplies the watermark text
            ' and the top and bottom margins, and an empty list falls back to the net size
            ' controls with booklet mode off.
            If Form_Glowna.DGW_ListaPlikowM.RowCount > 0 Then
                ImpositionState.WatermarkText = Form_Glowna.DGW_ListaPlikowM.Item(6, 0).Value
                ImpositionState.SheetMarginTop = Form_Glowna.DGW_ListaPlikowM.Item(7, 0).Value
                ImpositionState.SheetMarginBottom = Form_Glowna.DGW_ListaPlikowM.Item(8, 0).Value
                ImpositionState.IsBookletMode = True
                Form_Glowna.ZmienMenu_DGW_ListaPlikow()
            Else
                ImpositionState.WatermarkText = ""
                ImpositionState.SheetMarginTop = Convert.ToSingle(Form_Glowna.NUD_HNetto_m.Value)
                ImpositionState.SheetMarginBottom = Convert.ToSingle(Form_Glowna.NUD_VNetto_m.Value)
                ImpositionState.IsBookletMode = False
            End If


            ProgressBarX2.Value = 98
            ProgressBarX2.Text = ProgressBarX2.Value & " %"
            LabelX1.Text = "Zamykam plik ustawień"

            ProgressBarX2.Value = 100
            ProgressBarX2.Text = ProgressBarX2.Value & " %"
            LabelX1.Text = "Projekt został wczytany"
            Form_Glowna.WindowState = FormWindowState.Minimized

            ' ActiveSourceTab is cleared before the tab commands below run again.
            SettingsExporter.ActiveSourceTab = ""
            ' The tab command is re-run only when TempFolder matches the looked-up string and that
            ' tab is visible. TableLayoutPanelFortyEight is docked to Fill only when ValidatePageCount passes.
            ' Otherwise it stays undocked, as it was kept through the whole load.
            If SettingsExporter.TempFolder = StringTable.StringTable.LookupString(71436) And Form_Glowna.RibbonTabItem_MULTI.Visible = True Then
                Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None
                Form_Glowna.CMD_RibbonTabItem_MULTI_Click.Execute()
                Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None

                If LayoutCalculator.ValidatePageCount() = True Then
                    LayoutCalculator.RefreshLayoutButtons(False)
                    Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.Fill
                End If
            End If
            ' For the MONO tab, the command is run again before validation. When that tab is
            ' hidden, validation and the Fill dock still happen without running the command.
            If SettingsExporter.TempFolder = StringTable.StringTable.LookupString(71346) And Form_Glowna.RibbonTabItem_PRINERA.Visible = True Then
                Form_Glowna.CMD_RibbonTabItem_MONO_Click.Execute()
                If LayoutCalculator.ValidatePageCount() = True Then
                    LayoutCalculator.RefreshLayoutButtons(False)
                    Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.Fill
                End If
            End If

            If SettingsExporter.TempFolder = StringTable.StringTable.LookupString(71346) And Form_Glowna.RibbonTabItem_PRINERA.Visible = False Then
                Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None
                If LayoutCalculator.ValidatePageCount() = True Then
                    LayoutCalculator.RefreshLayoutButtons(False)
                    Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.Fill
                End If
            End If

            ' Flipping the switch twice leaves its value as it was. The only effect is what the
            ' control does on each change of value.
            If SettingsExporter.TempFolder = StringTable.StringTable.LookupString(71346) AndAlso SettingsExporter.PendingAction = StringTable.StringTable.LookupString(90372) Then
                Form_Glowna.sb_PrzesuniecieOnOff.Value = Not Form_Glowna.sb_PrzesuniecieOnOff.Value
                Form_Glowna.sb_PrzesuniecieOnOff.Value = Not Form_Glowna.sb_PrzesuniecieOnOff.Value
            End If


            ' The application's major and minor version are stored only after every version check
            ' above has run, so those checks saw the values from before this assignment.
            SettingsExporter.CurrentStatus = My.Application.Info.Version.Major

            SettingsExporter.ImportFolder = My.Application.Info.Version.Minor

            ImpositionState.IsWatermarkEnabled = True
            SettingsExporter.ReplaceText = SettingsExporter.ErrorLevelSetting

            ' After True is returned, the Finally block still closes this form.
            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            ' On any error that is not caught inside the Try, the progress form hides and a
            ' warning dialog appears at the centre of the screen. The function result is set to
            ' False, and ExitThread ends the message loop of the current thread.
            Form_Glowna.powodzenie = True
            Me.Hide()
            DialogForm.StartPosition = FormStartPosition.CenterScreen
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtProblem_z_wczytaniem1, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtWyslijAnonimowo, StringTable.StringTable.LookupString(40466), "", "?"c, False)
            ODCZYTAJ_USTAWIENIA = False

            Application.ExitThread()
            Cursor.Current = Cursors.Default
        Finally
            ' This runs on every exit, including the early return after a failed header check, so
            ' the progress form never stays open.
            Me.Close()

        End Try
    End Function
End Class
End Namespace
