' Runs once when the main window loads: it hides the window, shows a splash screen and steps its
' progress bar while it builds the shared state in ImpositionState and SettingsExporter, then
' shows the window or exits. The order matters: the data folder is created before anything reads
' from it, paper and plate sizes and marks are loaded before the saved profiles, and the profiles
' are loaded before the settings files are written back out for the current set. Flags such as
' zmiana_kolorow, IsSplitPages and IsLoading are raised during setup and lowered afterwards, so
' handlers fired by the simulated clicks see that startup is in progress. The last steps pick the
' licence and demo behaviour, handle a folder passed on the command line, and restore the window
' state.
Imports System.IO
Imports DevComponents.DotNetBar
Imports Infralution.Licensing.Forms
Imports App.Geometry
Imports SettingsExport
Imports PageLayout
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm


    Private Sub MainForm_Load(ByVal d As System.Object, ByVal e As System.EventArgs)

        ' The form stays hidden until every step below has finished; it is shown again only on the
        ' path where the language versions match.
        Me.Hide()
        ' Fills a 26-entry palette at indexes 0 to 25, so PaletteColors must have at least 26
        ' slots or the later assignments throw.
        ImpositionState.PaletteColors(0) = System.Drawing.Color.White
        ImpositionState.PaletteColors(1) = System.Drawing.Color.Gold
        ImpositionState.PaletteColors(2) = System.Drawing.Color.Tan
        ImpositionState.PaletteColors(3) = System.Drawing.Color.SkyBlue
        ImpositionState.PaletteColors(4) = System.Drawing.Color.YellowGreen
        ImpositionState.PaletteColors(5) = System.Drawing.Color.DarkKhaki
        ImpositionState.PaletteColors(6) = System.Drawing.Color.RoyalBlue
        ImpositionState.PaletteColors(7) = System.Drawing.Color.Chocolate
        ImpositionState.PaletteColors(8) = System.Drawing.Color.LightSteelBlue
        ImpositionState.PaletteColors(9) = System.Drawing.Color.Orchid
        ImpositionState.PaletteColors(10) = System.Drawing.Color.MediumPurple
        ImpositionState.PaletteColors(11) = System.Drawing.Color.Thistle
        ImpositionState.PaletteColors(12) = System.Drawing.Color.Tomato
        ImpositionState.PaletteColors(13) = System.Drawing.Color.ForestGreen
        ImpositionState.PaletteColors(14) = System.Drawing.Color.DarkTurquoise
        ImpositionState.PaletteColors(15) = System.Drawing.Color.LightSalmon
        ImpositionState.PaletteColors(16) = System.Drawing.Color.Plum
        ImpositionState.PaletteColors(17) = System.Drawing.Color.RosyBrown
        ImpositionState.PaletteColors(18) = System.Drawing.Color.Peru
        ImpositionState.PaletteColors(19) = System.Drawing.Color.PaleVioletRed
        ImpositionState.PaletteColors(20) = System.Drawing.Color.Khaki
        ImpositionState.PaletteColors(21) = System.Drawing.Color.SandyBrown
        ImpositionState.PaletteColors(22) = System.Drawing.Color.Goldenrod
        ImpositionState.PaletteColors(23) = System.Drawing.Color.SlateGray
        ImpositionState.PaletteColors(24) = System.Drawing.Color.OliveDrab
        ImpositionState.PaletteColors(25) = System.Drawing.Color.Salmon


        ' BasePath ends with a backslash, and later concatenations add another one, giving paths
        ' such as "...\Prinera\\OFF.pdf"; Windows path parsing accepts the doubled separator.
        SettingsExporter.BasePath = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Prinera") & "\"
        If System.IO.Directory.Exists(SettingsExporter.BasePath) = False Then
            System.IO.Directory.CreateDirectory(SettingsExporter.BasePath)
        End If

        SettingsExporter.IsBleedEnabled = False
        btn_StartNakladacz3.Visible = True

        ButtonItem26.Visible = True

        ButtonItem13.Visible = True

        ButtonItem27.Visible = True
        ButtonItem33.Visible = True

        ButtonX_Jednostronny.ShowSubItems = True


        ' Both flags stay True for the whole setup and are lowered together further down, once the
        ' simulated clicks and profile loads are done.
        zmiana_kolorow = True
        ImpositionState.IsSplitPages = True

        ' Refresh paints the splash at once, because the rest of the load runs on the UI thread
        ' and would otherwise block the paint. Each later "+= 1" or "+= 2" needs the bar's Maximum
        ' to cover the running total, because ProgressBar throws when Value goes past Maximum.
        SplashScreen1.Show()
        SplashScreen1.Refresh()

        ImpositionState.IsWatermarkEnabled = False

        SplashScreen1.ProgressBar_Splash1.Value += 1

        StartupSetup.PrepareFolders()
        SplashScreen1.ProgressBar_Splash1.Value += 1

        SplashScreen1.ProgressBar_Splash1.Value += 1
        ' Only indexes 1 and 2 of each stream array are created here; index 0 is left untouched.
        outputStreamN(1) = New MemoryStream()
        outputStreamN(2) = New MemoryStream()
        outputStreamM(1) = New MemoryStream()
        outputStreamM(2) = New MemoryStream()

        ' powodzenie reads False from here until it is set True after the marks are read, so code
        ' that checks it in between sees setup as unfinished.
        powodzenie = False
        StartupSetup.DownloadResources()

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' If OFF.pdf exists, its first page is imported at position 0,0 with scale 1 as the
        ' current imported area; if it is missing, CurrentImportedArea keeps whatever value it
        ' already had.
        If System.IO.File.Exists(SettingsExporter.BasePath & "\OFF.pdf") Then

            Dim pdfpage As ceTe.DynamicPDF.Merger.PdfPage = New ceTe.DynamicPDF.Merger.PdfDocument(SettingsExporter.BasePath & "\OFF.pdf").GetPage(1)
            SettingsExporter.CurrentImportedArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(pdfpage, 0, 0, 1)

        End If
        SplashScreen1.ProgressBar_Splash1.Value += 1

        SettingsExporter.IsCancelled = False


        SettingsExporter.CurrentStatus = CStr(My.Application.Info.Version.Major)
        SettingsExporter.ImportFolder = CStr(My.Application.Info.Version.Minor)
        ButtonX_CO.OnText = CStr(My.Settings.Oznaczenie_Zestawu_1)
        ButtonX_CO.OffText = CStr(My.Settings.Oznaczenie_Zestawu_2)
        SettingsExporter.CreatorName = "rev." & My.Application.Info.Version.ToString() & " - " & EvaluationMonitor.Lic_User

        My.Settings.Save()
        SplashScreen1.ProgressBar_Splash1.Value += 1

        Me.exp_OpcjeWykonczeniowe.Expanded = False

        ' With the switch forced off, the print-area shift panel starts disabled, because its
        ' Enabled state copies the switch value.
        Me.SB_PZ_CyfraPapier.Value = False
        Me.exp_PrzesunieciePolaZadruku_I.Enabled = Me.SB_PZ_CyfraPapier.Value

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ImpositionState.IsWatermarkEnabled = False

        ImpositionState.DefaultCellText = "Do not read"
        ImpositionState.BlankCellText = "Do not read"
        ImpositionState.IsDoubleSidedOutput = False

        Me.ListaPlikow.Visible = False

        ceTe.DynamicPDF.Document.AddLicense("DYNAMICPDF_LICENSE_KEY_PLACEHOLDER")
        ceTe.DynamicPDF.Viewer.PdfViewer.AddLicense("DYNAMICPDF_VIEWER_LICENSE_KEY_PLACEHOLDER")
        ' Only these four exact strings change the library's default PDF version; any other stored
        ' value leaves the library default in place.
        If My.Settings.Pdf_version = "PDF 1.3" Then ceTe.DynamicPDF.Document.DefaultPdfVersion = ceTe.DynamicPDF.PdfVersion.v1_3
        If My.Settings.Pdf_version = "PDF 1.4" Then ceTe.DynamicPDF.Document.DefaultPdfVersion = ceTe.DynamicPDF.PdfVersion.v1_4
        If My.Settings.Pdf_version = "PDF 1.5" Then ceTe.DynamicPDF.Document.DefaultPdfVersion = ceTe.DynamicPDF.PdfVersion.v1_5
        If My.Settings.Pdf_version = "PDF 1.6" Then ceTe.DynamicPDF.Document.DefaultPdfVersion = ceTe.DynamicPDF.PdfVersion.v1_6

        SplashScreen1.ProgressBar_Splash1.Value += 1

        SettingsExporter.PrepareFolders()

        SplashScreen1.ProgressBar_Splash1.Value += 1

        CMD_OdtwarzanieBrakujacychPlikow.Execute()

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' Paper and plate sizes are loaded before the profiles below, which may refer to them.
        SettingsExporter.LoadPaperSizes()
        SettingsExporter.LoadPlateSizes()


        SplashScreen1.ProgressBar_Splash1.Value += 1

        Me.exp_PlytyPapieryOffset_I.Expanded = False
        Me.exp_PrzesunieciePolaZadruku_I.Expanded = False

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' Kod_default must hold at least ten '*'-separated fields, or indexing throws and nothing
        ' here catches it. For example "a*b*c*d*e*f*g*h*i*j" sets Title "a" through Footer "j";
        ' any fields after the tenth are ignored.
        Dim kod_odczyt() As String = My.Settings.Kod_default.Split("*"c)
        SettingsExporter.DocumentTitle = kod_odczyt(0)
        SettingsExporter.DocumentSubject = kod_odczyt(1)
        SettingsExporter.DocumentAuthor = kod_odczyt(2)
        SettingsExporter.DocumentKeywords = kod_odczyt(3)
        SettingsExporter.DocumentCreator = kod_odczyt(4)
        SettingsExporter.DocumentProducer = kod_odczyt(5)
        SettingsExporter.CustomPrefix = kod_odczyt(6)
        SettingsExporter.CustomSuffix = kod_odczyt(7)
        SettingsExporter.HeaderText = kod_odczyt(8)
        SettingsExporter.FooterText = kod_odczyt(9)

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ReadMarksCommand.Execute()

        ImpositionState.IsDoubleSidedOutput = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default


        Me.tlp_Wiersz.Enabled = Me.sb_PrzesuniecieOnOff.Value
        ' VB's And evaluates all three operands. The flag is cleared only when the shift row is
        ' enabled and both page dimensions are 0.
        If Me.tlp_Wiersz.Enabled = True And PageHeightNumeric.Value = 0 And PageWidthNumeric.Value = 0 Then
            ImpositionState.IsProcessingCanceled = False
        End If

        powodzenie = True

        SplashScreen1.ProgressBar_Splash1.Value += 1

        Btn_Obrot_Uzytka90.Checked = SettingsExporter.IsPreviewMode

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' Seeds a 1 by 1 plate. Grid entries [1,0] and [1,1] get the same values: offset from
        ' NUD_VNetto_i, scale from NUD_HNetto_i (both converted to Single), zero cell sizes, and
        ' unlocked cells and columns.
        ImpositionState.PlateRowCount = 1
        ImpositionState.PlateColumnsCount = 1

        ImpositionState.OffsetGrid(1, 1) = CSng(NUD_VNetto_i.Value)
        ImpositionState.OffsetGrid(1, 0) = CSng(NUD_VNetto_i.Value)

        ImpositionState.CellHeightGrid(1, 1) = 0
        ImpositionState.CellHeightGrid(1, 0) = 0

        ImpositionState.CellLockedGrid(1, 1) = False
        ImpositionState.CellLockedGrid(1, 0) = False

        ImpositionState.ScaleGrid(1, 1) = CSng(NUD_HNetto_i.Value)
        ImpositionState.ScaleGrid(1, 0) = CSng(NUD_HNetto_i.Value)

        ImpositionState.CellWidthGrid(1, 1) = 0
        ImpositionState.CellWidthGrid(1, 0) = 0

        ImpositionState.ColumnLockedGrid(1, 1) = False
        ImpositionState.ColumnLockedGrid(1, 0) = False


        ImpositionState.IsWatermarkEnabled = True

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' Each panel is expanded and then collapsed right away, so it passes through the expanded
        ' state once during startup and ends up collapsed.
        exp_PrzesunieciePolaZadruku_I.Expanded = True
        exp_PrzesunieciePolaZadruku_I.Expanded = False

        exp_OpcjeDodatkowe_I.Expanded = True
        exp_OpcjeDodatkowe_I.Expanded = False


        DiesExpandablePanel.Expanded = True
        DiesExpandablePanel.Expanded = False

        ' In both open-PDF layouts the first row takes the full height and the second row is
        ' shrunk to zero.
        TLP_OpenPDF_i.RowStyles.Item(0).Height = 100
        TLP_OpenPDF_i.RowStyles.Item(1).Height = 0

        TLP_OpenPDF_m.RowStyles.Item(0).Height = 100
        TLP_OpenPDF_m.RowStyles.Item(1).Height = 0

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ImpositionState.IsWatermarkEnabled = True

        ' A missing or unreadable profile file is ignored, because the exception is swallowed. The
        ' form then keeps the defaults set above; the same holds for the second profile.
        Try
            SettingsExporter.LoadFirstProfile(SettingsExporter.BasePath & "\Scal_i.idk")
        Catch ex As Exception
        End Try

        SplashScreen1.ProgressBar_Splash1.Value += 1

        Try
            SettingsExporter.LoadSecondProfile(SettingsExporter.BasePath & "\Scal_m.idk")
        Catch ex As Exception
        End Try

        SettingsExporter.IsLoading = False

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' At most one of these exact printer-name strings can match, and a match clicks the
        ' matching transport item. If none matches, nothing is clicked. If any step throws,
        ' itemTop is clicked as the fallback.
        Try
            If SettingsExporter.PrinterName = "Transport POZIOMY na imposition" Then
                Me.itemLeft.RaiseClick()
            End If
            If SettingsExporter.PrinterName = "Transport PIONOWY na imposition" Then
                Me.itemRight.RaiseClick()
            End If
            If SettingsExporter.PrinterName = "Transport POZIOMY na marks" Then
                Me.itemTop.RaiseClick()
            End If
            If SettingsExporter.PrinterName = "Transport PIONOWY na marks" Then
                Me.itemBottom.RaiseClick()
            End If

        Catch ex As Exception
            Me.itemTop.RaiseClick()
        End Try


        SplashScreen1.ProgressBar_Splash1.Value += 1

        CMD_TworzenieItemRozmiaryPapieruCyfra.Execute()

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' InStr returns a 1-based position, or 0 when the text is absent. For example a first
        ' sheet named "Arkusz_I" gives 7, so the template button shows if the list also has rows
        ' and exactly one merge is set. DGW_Arkusze needs at least one row here, or indexing
        ' throws.
        If InStr(CStr(DGW_Arkusze.Item(0, 0).Value), "_I") > 0 And DGW_ListaPlikowI.RowCount > 0 And SettingsExporter.MergeCount = 1 Then
            btnWykonajSzablon.Visible = True
        Else
            btnWykonajSzablon.Visible = False
        End If


        SplashScreen1.ProgressBar_Splash1.Value += 1

        If RB_TrybOffsetowy.Value = True Then Me.exp_OpcjeWykonczeniowe.TitleText = RB_TrybOffsetowy.OnText
        If RB_TrybOffsetowy.Value = False Then Me.exp_OpcjeWykonczeniowe.TitleText = RB_TrybOffsetowy.OffText

        ' The suffix has just been cleared, so the save-settings item always starts disabled after
        ' load.
        ImpositionState.ExportFileSuffix = ""
        If ImpositionState.ExportFileSuffix = "" Then
            Me.ButtonItem_ZapiszUstawienia2.Enabled = False
        End If

        zmiana_kolorow = False
        ImpositionState.IsSplitPages = False


        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' Each toggle that is checked is clicked rather than set directly, so any click handler
        ' runs for it.
        If sb_PoleZadruku.Checked = True Then sb_PoleZadruku.PerformClick()
        If sb_PoleZadrukuChwyt.Checked = True Then sb_PoleZadrukuChwyt.PerformClick()
        If sb_RozmiarPlyty.Checked = True Then sb_RozmiarPlyty.PerformClick()

        SplashScreen1.ProgressBar_Splash1.Value += 1

        If sb_RozmiarPapieru.Checked = True Then sb_RozmiarPapieru.PerformClick()
        If sb_RozmiarPapieruChwyt.Checked = True Then sb_RozmiarPapieruChwyt.PerformClick()
        If sb_RozmiarMakiety.Checked = True Then sb_RozmiarMakiety.PerformClick()

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' The execute-imposition buttons on both tabs follow the hide option in the options form.
        If Form_Opcje.SB_Ukryj.Value = True Then
            Me.ButtonX3_WykonajImpozycje_I.Visible = False
            Me.ButtonX3_WykonajImpozycje_M.Visible = False
        Else
            Me.ButtonX3_WykonajImpozycje_I.Visible = True
            Me.ButtonX3_WykonajImpozycje_M.Visible = True
        End If

        ' The window always opens at a fixed size of 1200 by 750, centred on the screen, before
        ' the saved window state is applied at the end.
        Me.Width = 1200
        Me.Height = 750
        Me.CenterToScreen()

        cb_GenerujPrevPpi.Enabled = Me.ChB_GenerujPrevJpg.Value
        tlp_Centrowanie.Enabled = Me.ChB_CentrujOsPozioma_I.Value

        SplashScreen1.ProgressBar_Splash1.Value += 1

        SplashScreen1.ProgressBar_Splash1.Value += 1

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' If none of the seven merge checkboxes is checked, ChB_1 becomes the default. The blocks
        ' below then overwrite the same three flags in order, so when several boxes are checked
        ' the last one in this sequence decides. For example ChB_1AO alone gives duplex, collated
        ' and landscape all True.
        If Form_LaczeniePlikow.ChB_1.Checked = False And Form_LaczeniePlikow.ChB_1O.Checked = False And Form_LaczeniePlikow.ChB_1A.Checked = False And Form_LaczeniePlikow.ChB_A.Checked = False And Form_LaczeniePlikow.ChB_AO.Checked = False And Form_LaczeniePlikow.ChB_1AO.Checked = False And Form_LaczeniePlikow.ChB_O.Checked = False Then
            Form_LaczeniePlikow.ChB_1.Checked = True
        End If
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


        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' The preview-file and plotter controls are enabled only when landscape was chosen above.
        If SettingsExporter.IsLandscape = True Then
            Tlp_GenerujPlikiPogladowe.Enabled = True
            sb_PrzetworzPloterownica.Enabled = True
        Else
            Tlp_GenerujPlikiPogladowe.Enabled = False
            sb_PrzetworzPloterownica.Enabled = False
        End If

        Komunikat_sb_Optymalizacja = True

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' An empty string is passed, so both recent lists are rebuilt without adding a new entry.
        Aktualizuj_liste_ostatnich_pdf("")
        Aktualizuj_liste_ostatnich_projektow("")

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' Every settings group is written twice for the set in My.Settings.Zestaw, once with True
        ' and once with False. This writes back the state that the profiles and controls hold
        ' after loading.
        SettingsExporter.SaveBruttoSettingsFile(My.Settings.Zestaw, True)
        SettingsExporter.SaveBruttoSettingsFile(My.Settings.Zestaw, False)

        SplashScreen1.ProgressBar_Splash1.Value += 1

        SettingsExporter.SaveCropSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveCropSettings(My.Settings.Zestaw, False)

        SplashScreen1.ProgressBar_Splash1.Value += 1

        SettingsExporter.SaveFoldingSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveFoldingSettings(My.Settings.Zestaw, False)

        SplashScreen1.ProgressBar_Splash1.Value += 1

        SettingsExporter.SaveMarginSettingsFile(My.Settings.Zestaw, True)
        SettingsExporter.SaveMarginSettingsFile(My.Settings.Zestaw, False)

        SplashScreen1.ProgressBar_Splash1.Value += 1

        SettingsExporter.SaveNettoSettingsFile(My.Settings.Zestaw, True)
        SettingsExporter.SaveNettoSettingsFile(My.Settings.Zestaw, False)

        SplashScreen1.ProgressBar_Splash1.Value += 1

        SettingsExporter.SaveSettings3(My.Settings.Zestaw, True)
        SettingsExporter.SaveSettings3(My.Settings.Zestaw, False)

        SplashScreen1.ProgressBar_Splash1.Value += 1

        SettingsExporter.SavePaserSettings(My.Settings.Zestaw, True)
        SettingsExporter.SavePaserSettings(My.Settings.Zestaw, False)

        SettingsExporter.SaveStripeSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveStripeSettings(My.Settings.Zestaw, False)

        SplashScreen1.ProgressBar_Splash1.Value += 1

        SettingsExporter.SaveReductionSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveReductionSettings(My.Settings.Zestaw, False)
        SettingsExporter.SaveSignatureSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveSignatureSettings(My.Settings.Zestaw, False)
        SettingsExporter.SaveSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveSettings(My.Settings.Zestaw, False)

        SplashScreen1.ProgressBar_Splash1.Value += 1
        ' The cutter defaults are saved before the cut-mark settings that follow.
        Znaczniki_UCHIDA.ZapiszBiezaceUstawienia_CutterDef()

        SettingsExporter.SaveCutMarkSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveCutMarkSettings(My.Settings.Zestaw, False)

        SplashScreen1.ProgressBar_Splash1.Value += 1

        SettingsExporter.SaveMarkSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveMarkSettings(My.Settings.Zestaw, False)

        SettingsExporter.SaveSettings2(My.Settings.Zestaw, True)
        SettingsExporter.SaveSettings2(My.Settings.Zestaw, False)

        SplashScreen1.ProgressBar_Splash1.Value += 1

        SettingsExporter.SaveSettingsFile(My.Settings.Zestaw, True)
        SettingsExporter.SaveSettingsFile(My.Settings.Zestaw, False)

        SplashScreen1.ProgressBar_Splash1.Value += 2
        SplashScreen1.ProgressBar_Splash1.Value += 2

        ' Interface colours 1 to 3 pick a theme by clicking its button; any other stored value
        ' leaves the current theme.
        If My.Settings.KolorInterfejsu = 1 Then buttonCzarny2014.RaiseClick()
        If My.Settings.KolorInterfejsu = 2 Then buttonBialy2014.RaiseClick()
        If My.Settings.KolorInterfejsu = 3 Then buttonSzary2014.RaiseClick()

        ' Set 1 turns the set toggle off and set 2 turns it on. Its on and off captions were
        ' filled from the settings earlier.
        If My.Settings.Zestaw = 1 Then Me.ButtonX_CO.Value = False
        If My.Settings.Zestaw = 2 Then Me.ButtonX_CO.Value = True

        Form_Opcje.ButtonItem1.RaiseClick()

        SplashScreen1.ProgressBar_Splash1.Value += 1

        ' Selects the first sheet and makes it active, so the grid must hold at least one row at
        ' this point.
        ImpositionState.ActiveSheetIndex = 1
        DGW_Arkusze.Item(0, 0).Selected = True

        SplashScreen1.ProgressBar_Splash1.Value += 1

        SettingsExporter.IsLoading = False

        UpdateLicense()

        ' Merging starts disabled. It is switched on only when no licence is loaded and either the
        ' page limit is at least 30 or an installation was detected. For example, unlicensed with
        ' PageCountLimit 45 enables it, while a loaded licence leaves it off.
        SettingsExporter.IsMergeEnabled = False


        If Not EvaluationMonitor.Licencja_Zaladowana Then
            If SettingsExporter.PageCountLimit >= 30 Then
                SettingsExporter.IsMergeEnabled = True
            Else
                If StartupSetup.InstalacjaWykryta = True Then
                    SettingsExporter.IsMergeEnabled = True
                End If
            End If
        End If

        If SettingsExporter.IsMergeEnabled Then
            ' There are two download attempts for DEMO.pdf, with timeouts of 2000 and 1500 ms.
            ' Each runs only if the file is still absent, and any failure is swallowed so startup
            ' goes on.
            Try


                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\DEMO.pdf") = False Then
                    My.Computer.Network.DownloadFile("http://downloads.example/DEMO.PDF", System.IO.Path.Combine(New String() {System.Windows.Forms.Application.StartupPath & "\DEMO.pdf"}), "", "", False, 2000, True)
                End If
            Catch ex As Exception
            End Try

            Try


                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\DEMO.pdf") = False Then
                    My.Computer.Network.DownloadFile("http://downloads.example/DEMO.JPG", System.IO.Path.Combine(New String() {System.Windows.Forms.Application.StartupPath & "\DEMO.pdf"}), "USERNAME_PLACEHOLDER", "PASSWORD_PLACEHOLDER", False, 1500, True)
                End If
            Catch ex As Exception
            End Try

            ' When the demo file exists, its first page is imported into two separate
            ' ImportedPageArea objects at 0,0 with scale 1. When it does not exist, both areas are
            ' set to Nothing.
            If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\DEMO.pdf") Then
                Dim pdfpage As ceTe.DynamicPDF.Merger.PdfPage = New ceTe.DynamicPDF.Merger.PdfDocument(System.Windows.Forms.Application.StartupPath & "\DEMO.pdf").GetPage(1)

                SettingsExporter.FirstImportedArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(pdfpage, 0, 0, 1)
                SettingsExporter.PrimaryPageArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(pdfpage, 0, 0, 1)
            Else
                SettingsExporter.FirstImportedArea = Nothing
                SettingsExporter.PrimaryPageArea = Nothing
            End If
        End If

        ' The print area is recalculated only after the demo page areas have been set or cleared.
        SettingsExporter.RecalculatePrintArea()

        SplashScreen1.ProgressBar_Splash1.Value += 2
        SettingsExporter.LoadSettings(SettingsExporter.BasePath & "\SPLASH.jpg")

        SplashScreen1.ProgressBar_Splash1.Value += 2
        SettingsExporter.ExportSettings()
        SettingsExporter.IsLoading = False

        ' The target file is chosen from the checked layout button. If several are checked, the
        ' last one in this order wins; if none is, the previous TargetFilePath is kept.
        If Me.Niezgodnosc_wersji_jezykowych = False Then
            If ButtonX_DwustronnyPelnyB.Checked = True Then SettingsExporter.TargetFilePath = "A3_2SB.pdf"
            If ButtonX_DwustronnyPelnyC.Checked = True Then SettingsExporter.TargetFilePath = "A3_2SC.pdf"
            If ButtonX_DwustronnyNiepelnyB.Checked = True Then SettingsExporter.TargetFilePath = "A2_SC.pdf"
            If ButtonX_DwustronnyNiepelnyC.Checked = True Then SettingsExporter.TargetFilePath = "A2_SC2.pdf"
            If ButtonX_Jednostronny.Checked = True Then SettingsExporter.TargetFilePath = "A3_2S2.pdf"

            ' The first command-line argument is treated as a folder to read settings from. The
            ' splash is closed early so it does not cover anything that reading opens.
            If My.Application.CommandLineArgs.Count > 0 Then


                SplashScreen1.Close()
                Dim _piW As String = My.Application.CommandLineArgs(0)

                ' Only when reading succeeds are the flags reset and the version text restored.
                ' IsDoubleSidedOutput is changed while IsLoading is briefly True. The
                ' recent-projects list then gets the PL or EN file name, depending on the active
                ' tab.
                If Form_PasekWykonaj.ODCZYTAJ_USTAWIENIA(_piW) = True Then

                    ImpositionState.IsWatermarkEnabled = True
                    SettingsExporter.IsLoading = False
                    ImpositionState.IsSplitPages = False
                    SettingsExporter.CurrentStatus = CStr(My.Application.Info.Version.Major)
                    SettingsExporter.ImportFolder = CStr(My.Application.Info.Version.Minor)
                    SettingsExporter.IsLoading = True
                    ImpositionState.IsDoubleSidedOutput = True
                    SettingsExporter.IsLoading = False
                    If SettingsExporter.ActiveSourceTab = "PL" Then Aktualizuj_liste_ostatnich_projektow(_piW & "\ZestawS_PL.pdf")
                    If SettingsExporter.ActiveSourceTab = "EN" Then Aktualizuj_liste_ostatnich_projektow(_piW & "\ZestawS.pdf")
                End If

            End If

            Me.Show()
        Else
            ' A language version mismatch ends the message loop and the application instead of
            ' showing the form.
            System.Windows.Forms.Application.ExitThread()
            System.Windows.Forms.Application.Exit()
        End If

        ' The status label shows the stored version, with a DEMO prefix when the demo flag is set.
        If SheetData.IsDemoRunning = True Then
            Me.LabelX_Status.Text = "  Wersja DEMO: " & My.Settings.Version & " "
        Else
            Me.LabelX_Status.Text = "  Wersja: " & My.Settings.Version & " "
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' The window state saved in FormWindowStateCurrent is applied after the fixed size and
        ' centring above.
        Me.WindowState = FormWindowStateCurrent

        SplashScreen1.Close()

        ' Raising the start button click opens the application menu as the last startup step.
        Me.Office2007StartButton1.RaiseClick()


    End Sub
End Class
End Namespace
