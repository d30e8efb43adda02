' Resets and reloads imposition settings for the form and checks for a newer program version.
' RunUpdateCheck copies the net-size inputs into the shared ImpositionState guide offsets, fetches
' a remote version list into a temporary file, and compares each line with the running version
' before raising the start button's click. InitializePrineraTab, Reset_I and Reset_M clear grids
' and file-list rows for the visible ribbon tab and then load a stored profile through
' SettingsExporter. WczytajUstawieniaFull is the common load path that OnOpenSettingsClicked calls
' for a settings file the user picks. State is shared through ImpositionState and SettingsExporter
' fields rather than through parameters.
Imports System.IO
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport
Imports Imposition

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' The guide offsets are set before any network work, so they hold even when every download
    ''' fails. In preview mode the horizontal and vertical inputs swap: with NUD_HNetto_i = 210 and
    ''' NUD_VNetto_i = 297, GuideOffsetC becomes 297 and GuideOffsetD becomes 210.
    ''' </summary>
    Private Sub RunUpdateCheck(d As Object, e As EventArgs)

        If SettingsExporter.IsPreviewMode = False Then
            ImpositionState.GuideOffsetC = NUD_HNetto_i.Value
            ImpositionState.GuideOffsetD = NUD_VNetto_i.Value
        Else
            ImpositionState.GuideOffsetC = NUD_VNetto_i.Value
            ImpositionState.GuideOffsetD = NUD_HNetto_i.Value
        End If


        ' Any failure while reading or comparing lands in the Catch below, which closes file
        ' number 1 and removes the temporary file. Control then reaches the cleanup after the Try,
        ' so the start button click is still raised.
        Try
            ' A leftover temporary file is removed first so an old copy is not read as the fresh
            ' list. A failed delete is ignored, and because the downloads only run when the file
            ' is absent, both are then skipped.
            Try
                If IO.File.Exists(SettingsExporter.BasePath & "Update.exe") = True Then
                    IO.File.Delete(SettingsExporter.BasePath & "Update.exe")
                End If
            Catch ex As Exception

            End Try

            Try
                If IO.File.Exists(SettingsExporter.BasePath & "Update.exe") = False Then
                    ' The last two arguments are a 2000 ms connection timeout and overwrite;
                    ' failures are swallowed so the check never stops start-up.
                    My.Computer.Network.DownloadFile("https://raw.githubusercontent.com/telnorel/Prinera_I_M/master/Output/ObrysFormatki.csv", IO.Path.Combine(SettingsExporter.BasePath & "Update.exe"), "", "", False, 2000, True)
                End If
            Catch ex As Exception

            End Try
            ' This download is tried only when the first one left no file, and it passes
            ' credentials from the string table and a 1500 ms timeout.
            Try
                If (Not IO.File.Exists(SettingsExporter.BasePath & "Update.exe")) Then
                    My.Computer.Network.DownloadFile("https://raw.githubusercontent.com/telnorel/Prinera_I_M/master/Output/History.txt",
                                    Path.Combine({SettingsExporter.BasePath & "Update.exe"}), StringTable.StringTable.LookupString(36886), StringTable.StringTable.LookupString(36922), False, 1500, True)
                End If
            Catch ex As Exception

            End Try


            ' When neither download produced the file, nothing is compared and only the cleanup
            ' and the start button click follow.
            If IO.File.Exists(SettingsExporter.BasePath & "Update.exe") = True Then
                FileOpen(1, SettingsExporter.BasePath & "Update.exe", OpenMode.Input)
                Dim linia_z_pliku As String

                ' The version text and each downloaded line are split at the looked-up separator
                ' and compared part by part as whole integers, so both must use the same layout; a
                ' line that does not convert jumps to the Catch, which closes and deletes the file.
                Dim wersja_bierzaca As String() = My.Application.Info.Version.ToString.Split({StringTable.StringTable.LookupString(40496)}, StringSplitOptions.None)

                Do While EOF(1) = False
                    linia_z_pliku = LineInput(1)
                    Dim wersja_z_pliku As String() = linia_z_pliku.Split({StringTable.StringTable.LookupString(40496)}, StringSplitOptions.None)
                    Dim nowsza As Boolean = False
                    ' Only the parts both versions share are compared, leftmost first, and the
                    ' first differing part decides. For example, parts 1,4,2 against running 1,3,9
                    ' differ at index 1, and since 4 > 3 the line counts as newer. Parts 1,3
                    ' against 1,3,9 match on both shared parts, so the line stays not newer.
                    For n As Integer = 0 To Math.Min(wersja_z_pliku.Length, wersja_bierzaca.Length) - 1
                        If CInt(wersja_z_pliku(n)) <> CInt(wersja_bierzaca(n)) Then nowsza = CInt(wersja_z_pliku(n)) > CInt(wersja_bierzaca(n)) : Exit For
                    Next
                    ' The dialog is modal and shown once for every newer line, each time with that
                    ' line's own text in the button.
                    If nowsza Then
                        DialogFormNowaWersja.ButtonX_Wykonaj.Text = "Zapraszam do pobrania wersji " & linia_z_pliku & StringTable.StringTable.LookupString(39978)
                        DialogFormNowaWersja.ShowDialog()
                    End If
                Loop
                FileClose(1)
                If IO.File.Exists(SettingsExporter.BasePath & "Update.exe") = True Then
                    IO.File.Delete(SettingsExporter.BasePath & "Update.exe")
                End If
            End If
        Catch ex As Exception
            FileClose(1)
            If IO.File.Exists(SettingsExporter.BasePath & "Update.exe") = True Then
                IO.File.Delete(SettingsExporter.BasePath & "Update.exe")
            End If
            Cursor.Current = Cursors.Default
        End Try

        ' This cleanup follows both the normal path and the Catch, so the temporary file is
        ' removed whichever branch ran.
        FileClose(1)
        If IO.File.Exists(SettingsExporter.BasePath & "Update.exe") = True Then
            IO.File.Delete(SettingsExporter.BasePath & "Update.exe")
        End If
        Cursor.Current = Cursors.Default
        Office2007StartButton1.RaiseClick()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' The PRINERA and MULTI blocks are independent checks, so when both tabs are visible both
    ''' resets run, PRINERA first.
    ''' </summary>
    Private Sub InitializePrineraTab()
        If RibbonTabItem_PRINERA.Visible = True Then
            CMD_RibbonTabItem_MONO_Click.Execute()
            zmiana_kolorow = True

            ' The running version's Major and Minor numbers are stored into SettingsExporter while
            ' IsLoading is True.
            SettingsExporter.CurrentStatus = My.Application.Info.Version.Major
            SettingsExporter.ImportFolder = My.Application.Info.Version.Minor
            SettingsExporter.IsLoading = True

            NUD_UzytkiKolumny.Value = 1
            NUD_UzytkiWiersze.Value = 1
            Btn_Obrot_Uzytka90.Checked = False

            ButtonX_Jednostronny.PerformClick()

            'Pierwsze przypisanie wsp x,y na former z X i Y na Fromie

            For ImpositionState.OutputPageCount = 1 To ImpositionState.PlateColumnsCount
                ImpositionState.ScaleGrid(ImpositionState.OutputPageCount, 1) = ImpositionState.GuideOffsetC
                ImpositionState.ScaleGrid(ImpositionState.OutputPageCount, 0) = ImpositionState.GuideOffsetC

                ImpositionState.ColumnLockedGrid(ImpositionState.OutputPageCount, 1) = False
                ImpositionState.ColumnLockedGrid(ImpositionState.OutputPageCount, 0) = False

                ImpositionState.CellWidthGrid(ImpositionState.OutputPageCount, 1) = 0
                ImpositionState.CellWidthGrid(ImpositionState.OutputPageCount, 0) = 0
            Next

            ' Likewise ImposedPageCount is left at PlateRowCount + 1; both index 0 and index 1 of
            ' every row from 1 up are reset.
            For ImpositionState.ImposedPageCount = 1 To ImpositionState.PlateRowCount
                ImpositionState.OffsetGrid(ImpositionState.ImposedPageCount, 1) = ImpositionState.GuideOffsetD
                ImpositionState.OffsetGrid(ImpositionState.ImposedPageCount, 0) = ImpositionState.GuideOffsetD

                ImpositionState.CellLockedGrid(ImpositionState.ImposedPageCount, 1) = False
                ImpositionState.CellLockedGrid(ImpositionState.ImposedPageCount, 0) = False

                ImpositionState.CellHeightGrid(ImpositionState.ImposedPageCount, 1) = 0
                ImpositionState.CellHeightGrid(ImpositionState.ImposedPageCount, 0) = 0
            Next

            ImpositionState.WatermarkFontName = ""

            SettingsExporter.IsLoading = False
            DGW_ListaPlikowI.RowCount = 0
            PrzenumerujI()
            Aktualizuj_po_zmianie_TSDI(True)
            ' Any exception from loading the first profile is swallowed, so the tab still finishes
            ' by clicking ButtonX_Jednostronny.
            Try
                SettingsExporter.LoadFirstProfile(SettingsExporter.BasePath & StringTable.StringTable.LookupString(114010))
            Catch ex As Exception

            End Try
            ButtonX_Jednostronny.PerformClick()
        End If

        ' Here Aktualizuj_po_zmianie_TSDI runs before PrzenumerujM, the reverse of the PRINERA
        ' block, and a failed second-profile load is likewise ignored.
        If RibbonTabItem_MULTI.Visible = True Then
            CMD_RibbonTabItem_MULTI_Click.Execute()
            CMD_ButtonX_2.Execute()
            ImpositionState.WatermarkText = ""
            SettingsExporter.IsLoading = False
            DGW_ListaPlikowM.RowCount = 0
            Aktualizuj_po_zmianie_TSDI(True)
            PrzenumerujM()
            Try
                SettingsExporter.LoadSecondProfile(SettingsExporter.BasePath & StringTable.StringTable.LookupString(114050))
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' The multi-sheet button's symbol and colour are set from its checked state: red when checked,
    ''' otherwise the colour of btn_KompletRight. The message is shown only in the checked case.
    ''' </summary>
    Private Sub OnNewImpositionClick(d As Object, e As EventArgs) Handles ButtonItem_NowaImpozycja2.Click, ButtonItem_NowaImpozycja3.Click

        Form_PasekWykonaj.NOWA_IMPOZYCJA()

        If ButtonX_UzytekWieloarkuszowy.Checked = True Then
            ButtonX_UzytekWieloarkuszowy.Symbol = StringTable.StringTable.LookupString(144368)
            ButtonX_UzytekWieloarkuszowy.BackColor = Color.Red
        Else
            ButtonX_UzytekWieloarkuszowy.Symbol = StringTable.StringTable.LookupString(75966)
            ButtonX_UzytekWieloarkuszowy.BackColor = btn_KompletRight.BackColor
        End If

        If ButtonX_UzytekWieloarkuszowy.Checked = True Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWieloarkuszowyWlaczony, My.Resources.ResourceStrings.txtKomunikat, "", "", StringTable.StringTable.LookupString(40466), "?"c, False)
        End If

    End Sub
    ''' <summary>
    ''' nowa_impozycja stays True across the reset and the profile load and is cleared just before
    ''' Rysuj_ctp_I. LoadFirstProfile is not wrapped here, so an exception from it reaches the
    ''' caller before the redraw.
    ''' </summary>
    Public Sub Reset_I()
        nowa_impozycja = True
        zmiana_kolorow = True

        DGW_Arkusze.ColumnCount = 1

        ImpositionState.ActiveSheetIndex = 1
        NUD_UzytkiKolumny.Value = 1
        NUD_UzytkiWiersze.Value = 1
        DGW_ListaPlikowI.RowCount = 0
        ' Only these two entries of FoldMarkFlagGrid are cleared; every other entry keeps its
        ' value.
        ImpositionState.FoldMarkFlagGrid(1, 1, 1, 0) = 0
        ImpositionState.FoldMarkFlagGrid(1, 1, 1, 1) = 0
        SettingsExporter.LoadFirstProfile(SettingsExporter.BasePath & StringTable.StringTable.LookupString(114010))


        nowa_impozycja = False
        Rysuj_ctp_I(True)
    End Sub
    ''' <summary>
    ''' Unlike Reset_I, this also hides sc_VieweryM and clears zmiana_kolorow before redrawing, and
    ''' an exception from LoadSecondProfile reaches the caller.
    ''' </summary>
    Public Sub Reset_M()
        sc_VieweryM.Visible = False


        nowa_impozycja = True
        zmiana_kolorow = True

        DGW_ListaPlikowM.RowCount = 0
        If DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else
            SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If
        SettingsExporter.LoadSecondProfile(SettingsExporter.BasePath & StringTable.StringTable.LookupString(114050))

        zmiana_kolorow = False
        nowa_impozycja = False
        Rysuj_ctp_M(True)
    End Sub
    ''' <summary>
    ''' The flags and the recent-project entry change only when ODCZYTAJ_USTAWIENIA returns True.
    ''' Renumbering, the save-button state, the window restore and the cursor reset run in either
    ''' case.
    ''' </summary>
    Public Sub WczytajUstawieniaFull(NazwaPlikuUstawien As String)
        If Form_PasekWykonaj.ODCZYTAJ_USTAWIENIA(NazwaPlikuUstawien) = True Then
            ImpositionState.IsWatermarkEnabled = True
            SettingsExporter.IsLoading = False
            ImpositionState.IsSplitPages = False
            SettingsExporter.CurrentStatus = My.Application.Info.Version.Major
            SettingsExporter.ImportFolder = My.Application.Info.Version.Minor
            SettingsExporter.IsLoading = True
            ImpositionState.IsDoubleSidedOutput = True
            SettingsExporter.IsLoading = False
            ' The suffix added to the recent-project entry depends on ActiveSourceTab. When it
            ' matches neither looked-up string, no entry is added.
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                Aktualizuj_liste_ostatnich_projektow(NazwaPlikuUstawien & StringTable.StringTable.LookupString(113436))
            End If
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                Aktualizuj_liste_ostatnich_projektow(NazwaPlikuUstawien & StringTable.StringTable.LookupString(113444))
            End If
            SettingsExporter.ReplaceText = SettingsExporter.ErrorLevelSetting

        End If

        SettingsExporter.IsLoading = False

        Przenumeruj()

        If ImpositionState.ExportFileSuffix <> "" Then ButtonItem_ZapiszUstawienia2.Enabled = True Else ButtonItem_ZapiszUstawienia2.Enabled = False
        ' This restores the state the caller stored in FormWindowStateCurrent;
        ' OnOpenSettingsClicked stores it and minimizes the window before calling.
        Me.WindowState = FormWindowStateCurrent
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The window state is saved before the dialog opens, so a cancelled dialog still restores it,
    ''' refreshes the form and rebuilds the file-list menu. When IsGripperSingleMode is True, the
    ''' Kreator_End click runs before loading.
    ''' </summary>
    Private Sub OnOpenSettingsClicked(d As Object, e As EventArgs) Handles Button_WczytajPR.Click, ButtonItem_WczytajUstawienia2.Click
        FormWindowStateCurrent = Me.WindowState
        If OpenFileDialogUstawienia.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.WindowState = Windows.Forms.FormWindowState.Minimized
            If ImpositionState.IsGripperSingleMode = True Then Kreator_End.RaiseClick()
            WczytajUstawieniaFull(OpenFileDialogUstawienia.FileName)

            If RibbonTabItem_PRINERA.Visible = True Then
                ' When jest_zmianZWlubZK is True and the equal-bleed box is unchecked, the user is
                ' told and the box is forced on.
                If jest_zmianZWlubZK = True And ChB_SpadyRowne_i.Checked = False Then
                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtZmianaSpadowNarowne2, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "?"c, False)
                    ChB_SpadyRowne_i.Checked = True
                End If
                If ButtonX_Jednostronny.Checked = False Then
                    ' The two strings are joined before conversion: "3" & "6" gives 36, which
                    ' passes the check, while "3" & "7" gives 37, which does not. Text that does
                    ' not convert throws here, and no Catch in this method handles it.
                    If CInt(SettingsExporter.ExportFolder & SettingsExporter.RecentFilePath) < 37 Then
                        Dim roznica_SpadL As Single = CSng(NUD_Sl_i.Value - NUD_Sp_i.Value)
                        Dim roznica_SpadG As Single = CSng(NUD_Sg_i.Value - NUD_Sd_i.Value)
                        ' A warning appears when either pair of opposite bleeds differs. For
                        ' example, Sg = 5 and Sd = 3 give roznica_SpadG = 2, which triggers it
                        ' even with equal side bleeds.
                        If roznica_SpadL <> 0 Or roznica_SpadG <> 0 Or (roznica_SpadG - roznica_SpadL) <> 0 Then
                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtRozneSpadyOstrzezenie, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "?"c, False)
                        End If
                    End If
                End If
            End If

        End If
        Me.WindowState = FormWindowStateCurrent
        Me.Refresh()
        ZmienMenu_DGW_ListaPlikow()

        tabela.Select()
        Cursor.Current = Cursors.Default
    End Sub


End Class
End Namespace
