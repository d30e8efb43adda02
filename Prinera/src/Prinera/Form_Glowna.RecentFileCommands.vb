' Handles the main form's recent-file menus, the sheet-count estimate for autofill, viewer size
' syncing and a few dialog buttons. Recent PDFs and projects are kept as plain text files under
' SettingsExporter.BasePath, one entry per line in the form path#mode, where mode "M" or "I" picks
' the ribbon tab to load into. Menu items built from those lines carry the whole entry as
' CommandParameter, and the load handlers split it again on "#". CleanRecentPdfList and
' Aktualizuj_liste_ostatnich_projektow both read at most 20 lines, blank out unwanted entries and
' rewrite the file from what is left.
Option Strict Off
Option Explicit On

Imports System.IO
Imports DevComponents.DotNetBar
Imports SettingsExport
Imports Imposition
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' Estimates how many sheets autofill needs and stores the result in the F5 fields and in
    ''' ImpositionState. The page total is the grid's row count times NUD_IloscPowtorzen, rounded to
    ''' an even number: up for odd-only and all, down for even-only. That total is divided by the
    ''' ups per sheet with rounding up. For example, 7 rows, odd-only, 2 repetitions gives (7+1)*2 =
    ''' 16 pages.
    ''' </summary>
    Public Sub OliczIloscArkuszyAutowypelnianieF5()
        ' Ups per sheet is plate rows times plate columns. Every division below uses it, so it
        ' must be nonzero or integer division throws DivideByZeroException.
        ilosc_uzytkowF5 = ImpositionState.PlateRowCount * ImpositionState.PlateColumnsCount

        ' If none of the three radio buttons is checked, ilosc_stron_mnoznikF5 keeps whatever
        ' value it had from an earlier call.
        If My.Forms.Dodatkowe_Autowypelnianie.RB_Nieparzyste.Checked Then
            If DGW_ListaPlikowI.RowCount Mod 2 = 0 Then
                ilosc_stron_mnoznikF5 = DGW_ListaPlikowI.RowCount * My.Forms.Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value
            End If
            If DGW_ListaPlikowI.RowCount Mod 2 = 1 Then
                ilosc_stron_mnoznikF5 = (DGW_ListaPlikowI.RowCount + 1) * My.Forms.Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value
            End If
        End If

        If My.Forms.Dodatkowe_Autowypelnianie.RB_Parzyste.Checked Then
            If DGW_ListaPlikowI.RowCount Mod 2 = 0 Then
                ilosc_stron_mnoznikF5 = DGW_ListaPlikowI.RowCount * My.Forms.Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value
            End If
            If DGW_ListaPlikowI.RowCount Mod 2 = 1 Then
                ilosc_stron_mnoznikF5 = (DGW_ListaPlikowI.RowCount - 1) * My.Forms.Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value
            End If
        End If

        If My.Forms.Dodatkowe_Autowypelnianie.RB_All.Checked Then
            If DGW_ListaPlikowI.RowCount Mod 2 = 0 Then
                ilosc_stron_mnoznikF5 = DGW_ListaPlikowI.RowCount * My.Forms.Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value
            End If
            If DGW_ListaPlikowI.RowCount Mod 2 = 1 Then
                ilosc_stron_mnoznikF5 = (DGW_ListaPlikowI.RowCount + 1) * My.Forms.Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value
            End If
        End If

        ' Duplex puts two pages on each sheet, so pages are halved before the ceiling division. In
        ' VB, \ binds tighter than Mod, so the test reads (pages\2) Mod ups. With 16 pages and 4
        ' ups: 16\2 = 8, 8\4 = 2, remainder 0, so 2 sheets.
        If ButtonX_DwustronnyPelnyB.Checked Or ButtonX_DwustronnyPelnyC.Checked Then
            nowa_ilosc_arkuszyF5 = ilosc_stron_mnoznikF5 \ 2 \ ilosc_uzytkowF5
            If (ilosc_stron_mnoznikF5 \ 2 Mod ilosc_uzytkowF5) > 0 Then
                nowa_ilosc_arkuszyF5 += 1
            End If
        Else
            nowa_ilosc_arkuszyF5 = ilosc_stron_mnoznikF5 \ ilosc_uzytkowF5
            If (ilosc_stron_mnoznikF5 Mod ilosc_uzytkowF5) > 0 Then
                nowa_ilosc_arkuszyF5 += 1
            End If
        End If

        ' Simplex with odd-only or even-only selection also halves the count. This overrides the
        ' plain result from the Else branch above. With 8 pages and 4 ups: 8\2 = 4, 4\4 = 1, so 1
        ' sheet.
        If ButtonX_Jednostronny.Checked And (My.Forms.Dodatkowe_Autowypelnianie.RB_Nieparzyste.Checked Or My.Forms.Dodatkowe_Autowypelnianie.RB_Parzyste.Checked) Then
            nowa_ilosc_arkuszyF5 = ilosc_stron_mnoznikF5 \ 2 \ ilosc_uzytkowF5
            If (ilosc_stron_mnoznikF5 \ 2 Mod ilosc_uzytkowF5) > 0 Then
                nowa_ilosc_arkuszyF5 += 1
            End If
        End If

        ' Simplex with all pages recomputes the total without the even rounding. With 7 rows, 1
        ' repetition and 4 ups: 7\4 = 1 remainder 3, so 2 sheets.
        If ButtonX_Jednostronny.Checked And My.Forms.Dodatkowe_Autowypelnianie.RB_All.Checked Then
            ilosc_stron_mnoznikF5 = DGW_ListaPlikowI.RowCount * My.Forms.Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value
            nowa_ilosc_arkuszyF5 = ilosc_stron_mnoznikF5 \ ilosc_uzytkowF5
            If (ilosc_stron_mnoznikF5 Mod ilosc_uzytkowF5) > 0 Then
                nowa_ilosc_arkuszyF5 += 1
            End If
        End If

        ' RowsPerPage gets the floor of pages divided by ups. ColumnsPerPage becomes 1 only when
        ' that floor is below the rounded-up sheet count. For 7 pages and 4 ups: 1 < 2 gives 1.
        ' For 16 pages duplex: 4 < 2 is false, so it stays 0.
        ImpositionState.ColumnsPerPage = 0
        ImpositionState.RowsPerPage = ilosc_stron_mnoznikF5 \ ilosc_uzytkowF5
        If ImpositionState.RowsPerPage < nowa_ilosc_arkuszyF5 Then ImpositionState.ColumnsPerPage = 1
    End Sub

    ''' <summary>
    ''' Loads a PDF picked from the recent-PDF menu. The parameter is indexed at tab(1), so it must
    ''' contain a "#" separating path and mode. The ribbon is disabled while loading and re-enabled
    ''' at the end on every path through the handler.
    ''' </summary>
    Private Sub HandleRecentPdfCommand(ByVal d As Object, ByVal e As System.EventArgs) Handles CMD_WczytajPlikzLastPDFFIle.Executed
        Dim cmd As DevComponents.DotNetBar.ICommandSource = TryCast(d, DevComponents.DotNetBar.ICommandSource)
        If TypeOf cmd.CommandParameter Is String Then
            Dim tab() As String : tab = cmd.CommandParameter.Split("#")
            If File.Exists(tab(0)) Then
                wczytywanie_dragdrop = False
                RibbonControl1.Enabled = False

                ' Multi mode: the layout panel is undocked during the reload and docked back to
                ' Fill only when the page count validates.
                If tab(1) = "M" Then
                    TableLayoutPanelFortyEight.Dock = DockStyle.None
                    If tab(1) = "M" And RibbonTabItem_MULTI.Visible = True Then
                        CMD_RibbonTabItem_MULTI_Click.Execute()
                    End If
                    ' Keeps the current scroll position of the M grid before the file list is
                    ' replaced.
                    SettingsExporter.SavedScrollIndex = DGW_ListaPlikowM.FirstDisplayedScrollingRowIndex
                    ' The update routines work from ListaPlikow, so after this step they see only
                    ' the chosen file.
                    ListaPlikow.Items.Clear()
                    ListaPlikow.Items.Add(tab(0))
                    wczytywanie_dragdrop = False
                    SettingsExporter.IsLoading = False
                    ImpositionState.IsDoubleSidedOutput = True
                    SettingsExporter.UpdatePdfFileList()
                    SettingsExporter.RecalculatePrintArea()

                    ' Signature change, marking used files, renumbering and layout-button refresh
                    ' run only after ValidatePageCount accepts the new page count.
                    If LayoutCalculator.ValidatePageCount() Then
                        Zmien_skladke_M()
                        SettingsExporter.MarkUsedFiles()
                        PrzenumerujM()
                        LayoutCalculator.RefreshLayoutButtons(False)
                        TableLayoutPanelFortyEight.Dock = DockStyle.Fill
                    End If


                    ' Watermark text and top and bottom margins come from columns 6 to 8 of the
                    ' first table row. When the table is empty they are left unchanged.
                    If tabela.RowCount > 0 Then
                        ImpositionState.WatermarkText = tabela.Item(6, 0).Value
                        ImpositionState.SheetMarginTop = tabela.Item(7, 0).Value
                        ImpositionState.SheetMarginBottom = tabela.Item(8, 0).Value
                        ImpositionState.IsBookletMode = True
                    End If

                    ZmienMenu_DGW_ListaPlikow()
                    SettingsExporter.IsLoading = False
                    ImpositionState.IsDoubleSidedOutput = True
                    SettingsExporter.IsLoading = False
                    SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowM, 0)
                    DGW_ListaPlikowM.Focus()
                End If

                ' Imposition mode takes a shorter path: switch tab, replace the list, and refresh
                ' it through RefreshPdfList without the page-count validation.
                If tab(1) = "I" Then
                    If tab(1) = "I" And RibbonTabItem_PRINERA.Visible = True Then
                        CMD_RibbonTabItem_MONO_Click.Execute()
                    End If
                    SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
                    ListaPlikow.Items.Clear()
                    ListaPlikow.Items.Add(tab(0))
                    wczytywanie_dragdrop = False

                    SettingsExporter.RefreshPdfList()

                    SettingsExporter.IsLoading = False
                    ImpositionState.IsDoubleSidedOutput = True
                    ZmienMenu_DGW_ListaPlikow()

                    SettingsExporter.IsLoading = False
                    SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, 0)
                    DGW_ListaPlikowI.Focus()
                End If
            Else
                ' When the file is gone, only a warning is shown. The entry stays in the menu
                ' until the "remove unavailable" command prunes it.
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik + " " + tab(0) + " " + My.Resources.ResourceStrings.txtPlik_nie_istnieje, My.Resources.ResourceStrings.txtOstrzezenie, "", "", "", "!"c, False)
            End If
            Cursor.Current = Cursors.Default
        End If

        If RibbonControl1.Enabled = False Then
            RibbonControl1.Enabled = True
        End If
        SettingsExporter.IsRightToLeft = False

        ' The tooltip on tabela shows how many rows are currently selected.
        Me.GetToolTip.SetToolTip(tabela, My.Resources.ResourceStrings.txtZaznaczoneFiltry + CType(tabela.SelectedRows.Count, String))


        Refresh()
    End Sub

    ''' <summary>
    ''' Removes recent-PDF entries whose path no longer exists, keeping the remaining ones in their
    ''' original order. It then rebuilds the menu through Aktualizuj_liste_ostatnich_pdf. Slot 0 of
    ''' the array is never used.
    ''' </summary>
    Private Sub CleanRecentPdfList(ByVal d As Object, ByVal e As System.EventArgs) Handles CMD_UsunNiedostepnePDFzlisty.Executed
        Dim FileName As String : FileName = SettingsExporter.BasePath & "\LastPDFfile.dll"
        ' The reader is created outside the Try, so a missing list file raises out of this
        ' handler.
        Dim readerFile As StreamReader = New StreamReader(FileName)
        Dim tab_rezultat(20) As String
        Dim writerFile As StreamWriter
        Try
            For N As Integer = 1 To 20
                ' Past end of file ReadLine returns Nothing. VB compares Nothing as equal to "",
                ' so those slots count as empty and are not written back.
                tab_rezultat(N) = readerFile.ReadLine()
                If tab_rezultat(N) <> "" Then
                    If File.Exists(tab_rezultat(N).Split("#")(0)) = False Then
                        tab_rezultat(N) = ""
                    End If
                Else : tab_rezultat(N) = ""
                End If
            Next
            readerFile.Close()
        Catch ex As Exception
            readerFile.Close()
        End Try

        ' Opening the writer truncates the file, so only the entries kept above survive.
        writerFile = New StreamWriter(FileName)
        Try

            For N As Integer = 1 To 20
                Try
                    If tab_rezultat(N) <> "" Then
                        writerFile.WriteLine(tab_rezultat(N))
                    End If
                Catch ex As Exception
                End Try
            Next
            Cursor.Current = Cursors.Default
        Catch ex As Exception

        End Try
        writerFile.Close()
        Aktualizuj_liste_ostatnich_pdf("")

    End Sub

    ''' <summary>
    ''' Loads a project picked from the recent-project menu. The window state is recorded first, and
    ''' an active single-gripper wizard is closed before the settings are read.
    ''' </summary>
    Private Sub CMD_WczytajOstatniProjektFile_Executed(ByVal d As Object, ByVal e As System.EventArgs) Handles CMD_WczytajPlikzLastPROJEKT.Executed
        FormWindowStateCurrent = Me.WindowState
        Dim cmd As DevComponents.DotNetBar.ICommandSource = TryCast(d, DevComponents.DotNetBar.ICommandSource)
        If TypeOf cmd.CommandParameter Is String Then
            Dim tab() As String : tab = cmd.CommandParameter.Split("#")
            If File.Exists(tab(0)) Then
                If ImpositionState.IsGripperSingleMode Then
                    Kreator_End.RaiseClick()
                End If
                WczytajUstawieniaFull(tab(0))
                If RibbonTabItem_PRINERA.Visible = True Then
                    ' If loading changed the bleeds and equal bleeds are off, the user is told and
                    ' equal bleeds are switched on.
                    If jest_zmianZWlubZK = True And ChB_SpadyRowne_i.Checked = False Then
                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtZmianaSpadowNarowne2, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                        ChB_SpadyRowne_i.Checked = True
                    End If
                    If ButtonX_Jednostronny.Checked = False Then
                        '''' to się dzieje w czasie wczytywania projektu
                        If CInt(String.Concat(SettingsExporter.ExportFolder, SettingsExporter.RecentFilePath)) < 37 Then
                            ' Left minus right and top minus bottom bleed. A nonzero difference
                            ' triggers the unequal-bleeds warning for duplex layouts.
                            Dim formatka_odstep1 As Single = NUD_Sl_i.Value - NUD_Sp_i.Value
                            Dim formatka_odstep2 As Single = NUD_Sg_i.Value - NUD_Sd_i.Value
                            If formatka_odstep1 <> 0 Or formatka_odstep2 <> 0 Or (formatka_odstep2 - formatka_odstep2 <> 0) Then
                                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtRozneSpadyOstrzezenie, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                            End If
                        End If
                    End If
                End If
                ZmienMenu_DGW_ListaPlikow()
                tabela.Select()
                Cursor.Current = Cursors.Default
            Else
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik + " " + tab(0) + " " + My.Resources.ResourceStrings.txtPlik_nie_istnieje, My.Resources.ResourceStrings.txtOstrzezenie, "", "", "", "!"c, False)
            End If
            Cursor.Current = Cursors.Default
        End If
        If RibbonControl1.Enabled = False Then
            RibbonControl1.Enabled = True
        End If
        tabela.Select()
        Cursor.Current = Cursors.Default
        Refresh()
    End Sub

    ''' <summary>
    ''' While the first page is active, the second M viewer copies the first viewer's size and zoom
    ''' so both previews match.
    ''' </summary>
    Private Sub SyncMonoViewerSize(ByVal d As Object, ByVal e As System.EventArgs) Handles Viewer1M.SizeChanged
        If LayoutCalculator.IsFirstPageActive Then
            Viewer2M.Width = Viewer1M.Width
            Viewer2M.Height = Viewer1M.Height
            Viewer2M.Zoom = Viewer1M.Zoom
        End If
    End Sub

    Private Sub SyncImpositionViewerSize(ByVal d As Object, ByVal e As System.EventArgs) Handles Viewer1I.SizeChanged
        If LayoutCalculator.IsMiddlePageActive Then
            Viewer2I.Width = Viewer1I.Width
            Viewer2I.Height = Viewer1I.Height
            Viewer2I.Zoom = Viewer1I.Zoom
        End If
    End Sub

    Private Sub ShowCutterDialog(ByVal d As Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        My.Forms.Dodatkowe_Rozcinacz_RW.ShowDialog()
    End Sub

    ''' <summary>
    ''' Warns when optimization is turned on and the warning flag is still set. In both dialog
    ''' outcomes, ticking the "don't show again" box on DialogForm clears
    ''' Komunikat_sb_Optymalizacja, so later toggles stay silent.
    ''' </summary>
    Private Sub ShowOptimizationWarning(ByVal d As Object, ByVal e As System.EventArgs) Handles ChB_Optymalizacja.ValueChanged
        If ChB_Optymalizacja.Value = True AndAlso Komunikat_sb_Optymalizacja Then
            If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, My.Resources.ResourceStrings.txtOstrzezenie, "", "", "", "?"c, True) = DialogResult.Cancel Then
                If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked Then
                    Komunikat_sb_Optymalizacja = False
                    Exit Sub
                End If
            Else
                If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked Then
                    Komunikat_sb_Optymalizacja = False
                End If
            End If
        End If
    End Sub

    Private Sub ShowBitmapConversionDialog(ByVal d As Object, ByVal e As System.EventArgs) Handles ButtonItem25.Click
        My.Forms.Dodatkowe_KonwersjaBitmap.ShowDialog()
    End Sub

    ''' <summary>
    ''' Puts nazwa_projekt at the top of the recent-project list, rebuilds the Button_WczytajPR
    ''' submenu and rewrites LastPROJEKTfile.dll. Passing "" adds nothing and blanks stored lines
    ''' whose path field is empty. The remaining entries are re-shown and rewritten.
    ''' </summary>
    Public Sub Aktualizuj_liste_ostatnich_projektow(ByVal nazwa_projekt As String)
        Dim FileName As String : FileName = SettingsExporter.BasePath & "\LastPROJEKTfile.dll"
        Dim readerFile As StreamReader = New StreamReader(FileName)
        Dim tab_rezultat(20) As String

        Try
            Button_WczytajPR.SubItems.Clear()
            Dim pomoc_tab() As String
            ' Slot 0 holds the new entry and slots 1 to 20 hold the lines read from the file, so
            ' an older copy can be found and dropped.
            tab_rezultat(0) = nazwa_projekt
            pomoc_tab = tab_rezultat(0).Split("#")
            Dim pomoc_tab2() As String
            For N As Integer = 1 To 20
                tab_rezultat(N) = readerFile.ReadLine()
                If nazwa_projekt = tab_rezultat(N) Then
                    tab_rezultat(N) = ""
                End If
                If tab_rezultat(N) = Nothing Then tab_rezultat(N) = ""
                pomoc_tab2 = tab_rezultat(N).Split("#")
                ' Entries are matched on the path field only. Reopening the same project in the
                ' other mode replaces the old entry instead of adding a second one.
                If pomoc_tab(0) = pomoc_tab2(0) Then
                    tab_rezultat(N) = ""
                End If
            Next
            ' Only slots 0 to 19 are shown and saved. When the file already holds 20 entries, the
            ' oldest one falls off after a new entry is added.
            For N As Integer = 0 To 19

                If tab_rezultat(N) <> "" Then
                    pomoc_tab = tab_rezultat(N).Split("#")
                    If pomoc_tab(0) <> "" Then
                        ' Menu items go into tabela_lastprojektfile at indexes 1 to 20, with index
                        ' 21 reserved for the cleanup item. Each item fires
                        ' CMD_WczytajPlikzLastPROJEKT with its full path#mode line.
                        tabela_lastprojektfile(N + 1) = New DevComponents.DotNetBar.ButtonItem("Button_WczytajLPR." + CType(N + 1, String), pomoc_tab(0)) With {.ColorTable = eButtonColor.Blue}
                        tabela_lastprojektfile(N + 1).Command = CMD_WczytajPlikzLastPROJEKT
                        tabela_lastprojektfile(N + 1).CommandParameter = tab_rezultat(N).ToString
                        tabela_lastprojektfile(N + 1).SymbolSize = 10.0!
                        ' Entries marked "I" get one symbol. Anything else, including lines
                        ' without a mode, gets the other symbol.
                        If pomoc_tab.Length > 1 AndAlso pomoc_tab(1) = "I" Then
                            tabela_lastprojektfile(N + 1).Symbol = "59374"
                        Else : tabela_lastprojektfile(N + 1).Symbol = "59380"
                        End If
                        Button_WczytajPR.SubItems.Add(tabela_lastprojektfile(N + 1))
                    End If
                End If
            Next
            readerFile.Close()
        Catch ex As Exception
            readerFile.Close()
        End Try

        ' The "remove unavailable" item, set off by a group separator, is added only when at least
        ' one entry is listed.
        If Button_WczytajPR.SubItems.Count > 0 Then
            tabela_lastprojektfile(21) = New DevComponents.DotNetBar.ButtonItem("Button_WczytajLPR." + CType(21, String), My.Resources.ResourceStrings.txtUsun_niedostepne) With {.ColorTable = eButtonColor.Blue}
            tabela_lastprojektfile(21).BeginGroup = True
            tabela_lastprojektfile(21).Symbol = "57108"
            tabela_lastprojektfile(21).SymbolSize = 10.0!
            tabela_lastprojektfile(21).Command = CMD_UsunNiedostepnePRzlisty
            Button_WczytajPR.SubItems.Add(tabela_lastprojektfile(21))
        End If

        Dim writerFile As StreamWriter
        ' The file is overwritten from the same slots 0 to 19 used for the menu, so the newest
        ' entry is saved first.
        writerFile = New StreamWriter(FileName)
        Try
            For N As Integer = 0 To 19
                Try
                    If tab_rezultat(N) <> "" Then
                        writerFile.WriteLine(tab_rezultat(N))
                    End If
                Catch ex As Exception
                End Try
            Next
            Cursor.Current = Cursors.Default
        Catch ex As Exception
        End Try
        writerFile.Close()
    End Sub
End Class
End Namespace
