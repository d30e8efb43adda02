Namespace Prinera
Partial Class Form_Glowna

    Friend WithEvents RibbonTabItem_Narzedzia As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonPanel_Narzedzia As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents Panel_ParametryI As System.Windows.Forms.Panel
    Friend WithEvents Panel_ParametryM As System.Windows.Forms.Panel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Components = New System.ComponentModel.Container()
        Me.TLP_OpenPDF_i = New System.Windows.Forms.TableLayoutPanel()
        Me.CP_PagePDF_i = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.CP_FilePDF_i = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.TLP_OpenPDF_m = New System.Windows.Forms.TableLayoutPanel()
        Me.CP_PagePDF_m = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.CP_FilePDF_m = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.tlp_ZoomViewerI = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Zoom100_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZoomPlus30_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZoomMinus30_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerSzerokosc_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerWysokosc_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_PaneleRowne_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_PreviewTrueI = New DevComponents.DotNetBar.ButtonX()
        Me.btn_WorkMode_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Lupka_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_SIATKA_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OznaczeniaArkuszy_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_PokazSpadyI = New DevComponents.DotNetBar.ButtonX()
        Me.tlp_ZoomViewerM = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Zoom100_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZoomPlus30_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZoomMinus30_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerSzerokosc_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerWysokosc_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_PaneleRowne_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_PreviewTrueM = New DevComponents.DotNetBar.ButtonX()
        Me.btn_WorkMode_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Lupka_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_SIATKA_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OznaczeniaArkuszy_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_PokazSpadyM = New DevComponents.DotNetBar.ButtonX()
        Me.sc_VieweryI = New System.Windows.Forms.TableLayoutPanel()
        Me.Viewer1I = New O2S.Components.PDFView4NET.PDFPageView()
        Me.Viewer2I = New O2S.Components.PDFView4NET.PDFPageView()
        Me.sc_VieweryM = New System.Windows.Forms.TableLayoutPanel()
        Me.Viewer1M = New O2S.Components.PDFView4NET.PDFPageView()
        Me.Viewer2M = New O2S.Components.PDFView4NET.PDFPageView()
        Me.TLP_Znaczniki = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_ZnacznikiNetto = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiWycinka = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiMarginesy = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiOpis = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiPaski = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiRedukcja = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiSygnaturaG = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiFalcowanie = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiPasery = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiBrutto = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiCrop = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiWycinarek = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiPasery2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiUniversal = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiOpcje = New DevComponents.DotNetBar.ButtonX()
        Me.Tlp_Arkusze = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_DodajArkusz = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_UsunArkusz = New DevComponents.DotNetBar.ButtonX()
        Me.btn_KompletLeft = New DevComponents.DotNetBar.ButtonX()
        Me.btn_KompletRight = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_UzytekWieloarkuszowy = New DevComponents.DotNetBar.ButtonX()
        Me.TLP_PrzesuniecieParzystej_I = New System.Windows.Forms.TableLayoutPanel()
        Me.DI_X_Parzysta = New System.Windows.Forms.NumericUpDown()
        Me.DI_Y_Parzysta = New System.Windows.Forms.NumericUpDown()
        Me.TLP_PrzesuniecieNieparzystej_I = New System.Windows.Forms.TableLayoutPanel()
        Me.DI_X_Nieparzysta = New System.Windows.Forms.NumericUpDown()
        Me.DI_Y_Nieparzysta = New System.Windows.Forms.NumericUpDown()
        Me.tlp_Wiersz = New TableLayoutPanel()
        Me.PageHeightNumeric = New NumericUpDown()
        Me.PageWidthNumeric = New NumericUpDown()
        Me.tlp_Centrowanie = New TableLayoutPanel()
        Me.btn_Centrowanie = New DevComponents.DotNetBar.ButtonX()
        Me.rb_Centruj = New RadioButton()
        Me.rb_Przesun = New RadioButton()
        Me.nud_Centrowanie = New NumericUpDown()
        Me.TLP_PZPapier_I = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_PoleZadruku = New DevComponents.DotNetBar.ButtonX()
        Me.sb_PoleZadrukuChwyt = New DevComponents.DotNetBar.ButtonX()
        Me.sb_RozmiarPapieru = New DevComponents.DotNetBar.ButtonX()
        Me.sb_RozmiarPapieruChwyt = New DevComponents.DotNetBar.ButtonX()
        Me.sb_RozmiarPlyty = New DevComponents.DotNetBar.ButtonX()
        Me.TLP_Makieta = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_RozmiarMakiety = New DevComponents.DotNetBar.ButtonX()
        Me.SB_DodajMakieteCyfra = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.RB_MakietaCyfraNajwyzej = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Tlp_GenerujPlikiPogladowe = New System.Windows.Forms.TableLayoutPanel()
        Me.ChB_GenerujPrevJpg = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.cb_GenerujPrevPpi = New System.Windows.Forms.ComboBox()
        Me.TLP_Wspolny = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_PoleZadruku_ZMB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_PoleZadrukuChwyt_ZMB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_RozmiarPapieru_ZMB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_RozmiarPapieruChwyt_ZMB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_RozmiarPlyty_ZMB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_RozmiarMakiety_ZMB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Tlp_NPArkusze = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_PokazujArkusz = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_PominKrancowe = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GP_PrzesuniecieParzystej_I = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.exp_PrzesunieciePolaZadruku_I = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_DefiniujPolozenieZMB = New DevComponents.DotNetBar.ButtonX()
        Me.sb_ParzystaNiezaleznie = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_PrzesuniecieWierszy = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_PrzesuniecieOnOff = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GB_Offset_I = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.KeyPoint = New DevComponents.DotNetBar.RadialMenu()
        Me.ButtonX_Zamiana = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX_PZ_I = New DevComponents.DotNetBar.LabelX()
        Me.sb_OsiePapieru = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_CentrujOsPozioma_I = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_PasekKontrolnyPlyty_I = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.NUD_MarginesDolny_I = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Lapki_I = New System.Windows.Forms.NumericUpDown()
        Me.NUD_RPapieru_Wys_I = New System.Windows.Forms.NumericUpDown()
        Me.NUD_RPapieru_Szer_I = New System.Windows.Forms.NumericUpDown()
        Me.CB_papier_I = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.NUD_RPlyty_Wys_I = New System.Windows.Forms.NumericUpDown()
        Me.NUD_RPlyty_Szer_I = New System.Windows.Forms.NumericUpDown()
        Me.CB_plyty_I = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.GB_CyfraI = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.CB_template_cyfra = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ChB_Cyfra_DodajParzysta = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_PZ_CyfraPapier = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.NUD_RPapieru_Wys_Cyfra = New System.Windows.Forms.NumericUpDown()
        Me.NUD_RPapieru_Szer_Cyfra = New System.Windows.Forms.NumericUpDown()
        Me.CB_papier_cyfra = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.exp_PlytyPapieryOffset_I = New DevComponents.DotNetBar.ExpandablePanel()
        Me.RB_TrybOffsetowy = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.exp_OpcjeDodatkowe_I = New DevComponents.DotNetBar.ExpandablePanel()
        Me.nud_OstatniaScinka = New System.Windows.Forms.NumericUpDown()
        Me.sb_OstatniaScinka = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel_PRINERA = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.NUD_Sd_i = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sg_i = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sp_i = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sl_i = New System.Windows.Forms.NumericUpDown()
        Me.ButtonX_DwustronnyNiepelnyC = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DwustronnyNiepelnyB = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DwustronnyPelnyC = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DwustronnyPelnyB = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Jednostronny = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DodatkowyObrot = New DevComponents.DotNetBar.ButtonX()
        Me.Btn_Obrot_Uzytka90 = New DevComponents.DotNetBar.ButtonX()
        Me.NUD_VNetto_i = New System.Windows.Forms.NumericUpDown()
        Me.NUD_HNetto_i = New System.Windows.Forms.NumericUpDown()
        Me.NUD_UzytkiWiersze = New System.Windows.Forms.NumericUpDown()
        Me.NUD_UzytkiKolumny = New System.Windows.Forms.NumericUpDown()
        Me.Panel_ParametryI = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelFortyEight = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_8 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_12 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_16 = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_RodzajOprawy = New DevComponents.DotNetBar.ButtonX()
        Me.CBox_SchematFalcowania = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ButtonX_ZapiszDomyslnySchematFalcowania = New DevComponents.DotNetBar.ButtonX()
        Me.rm_Marki = New DevComponents.DotNetBar.RadialMenu()
        Me.Panel_ParametryM = New System.Windows.Forms.Panel()
        Me.DataGridView_Obroty_M = New System.Windows.Forms.DataGridView()
        Me.DataGridView_Skladka_M = New System.Windows.Forms.DataGridView()
        Me.NUD_Sd_m = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sg_m = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sw_m = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sz_m = New System.Windows.Forms.NumericUpDown()
        Me.NUD_VNetto_m = New System.Windows.Forms.NumericUpDown()
        Me.NUD_HNetto_m = New System.Windows.Forms.NumericUpDown()
        Me.GP_ListaStronMono = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.DGW_ListaPlikowI = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.ButtonX_SkopiujDoKsiazek = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zapisz_I = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_WykonajIMakieteI = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX3_WykonajImpozycje = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX3_WykonajImpozycje_I = New DevComponents.DotNetBar.ButtonX()
        Me.ListaPlikow = New System.Windows.Forms.ListBox()
        Me.GP_ListaStronMulti = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.DGW_ListaPlikowM = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.btn_Zapisz_M = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_WykonajIMakieteM = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX3_WykonajImpozycje_M = New DevComponents.DotNetBar.ButtonX()
        Me.GP_Arkusze_Prinera = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.DGW_Arkusze = New System.Windows.Forms.DataGridView()
        Me.PanelExI_podklad = New DevComponents.DotNetBar.PanelEx()
        Me.PanelExM_podklad = New DevComponents.DotNetBar.PanelEx()
        Me.DiesExpandablePanel = New DevComponents.DotNetBar.ExpandablePanel()
        Me.exp_OpcjeWykonczeniowe = New DevComponents.DotNetBar.ExpandablePanel()
        Me.Button_Zapisz = New DevComponents.DotNetBar.ButtonX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.SB_Perfector = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_DodajTrimBox = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_PrzetworzPloterownica = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_OtworzOstatniFolder = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_OtworzOstatniPlik = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_Optymalizacja = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_DodajSummary = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_PytajZakres2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_PytajONazwe2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ButtonX_CO = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ButtonX_LaczeniePlikow = New DevComponents.DotNetBar.ButtonX()
        Me.MenuPK_Prinera = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuLabelImp = New DevComponents.DotNetBar.LabelItem()
        Me.Item_Wyczysc_uzytek = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wyczysc_wiersz = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_WyczyscKolumne = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wyczysc_wszystkie_uzytki = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wyczysc_wszystkie_uzytki_all = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_UmiescNaUzytkach = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_UmiescNaUzytkachWiersz = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_UmiescNaUzytkachKolumna = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Plus90 = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Plus180 = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Plus180Rzad = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Plus180Kolumna = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_AutoWypelnianiePelne = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ObliczIloscUzytkow = New DevComponents.DotNetBar.ButtonItem()
        Me.Centralnie_Item = New DevComponents.DotNetBar.ButtonItem()
        Me.LewegoGórnego_Item = New DevComponents.DotNetBar.ButtonItem()
        Me.LewegoDolnego_Item = New DevComponents.DotNetBar.ButtonItem()
        Me.PrawegoGórnego_Item = New DevComponents.DotNetBar.ButtonItem()
        Me.PrawegoDolnego_Item = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuPK_Kreator = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuLabelKreator = New DevComponents.DotNetBar.LabelItem()
        Me.Item_Wyczysc_uzytekKreator = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wyczysc_wszystkie_uzytkiKreator = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wyczysc_wszystkie_uzytkiAllKreator = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Plus180Kreator = New DevComponents.DotNetBar.ButtonItem()
        Me.Btn_Podzielna2 = New DevComponents.DotNetBar.ButtonItem()
        Me.Btn_Podzielna3 = New DevComponents.DotNetBar.ButtonItem()
        Me.Btn_UsunPodzial = New DevComponents.DotNetBar.ButtonItem()
        Me.Menu_Arkusze = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_WykonajBezTegoArkusza = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_WykonajTylkoTenArkusz = New DevComponents.DotNetBar.ButtonItem()
        Me.ImpozycjaCzastkowa0 = New DevComponents.DotNetBar.ButtonItem()
        Me.ImpozycjaCzastkowa1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ImpozycjaCzastkowa2 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuOpcjeiUstawienia = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem5 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuPK_TabelaStron = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Powiel = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemPrzeksztacStrone = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemZmienRozmiar = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemObroc = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemDodajSpady = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZaznaczZeStrona = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_SkopiujZaznaczoneDoTabeli = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_EdytujWiersz = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZamienPlik = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_OdwrocZaznaczenie = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZaznaczNieujete = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZaznaczUjete = New DevComponents.DotNetBar.ButtonItem()
        Me.Iten_ZaznaczParzyste = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZaznaczNieparzyste = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZaznaczWszystko = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_WierszPrzed = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_WyczyscWiersz = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_WierszPo = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_WstawPlikPRZED = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_WstawPilkPO = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZapiszZaznaczone = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_SzerokoscWysokosc = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Kopiuj = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wytnij = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wklej = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_UsunWiersz = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_UsunStronyZPlikiem = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_UsunWakaty = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_OtworzAcrobat = New DevComponents.DotNetBar.ButtonItem()
        Me.item_JedenDoGory = New DevComponents.DotNetBar.ButtonItem()
        Me.item_JedenDodolu = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZnajdzStrone = New DevComponents.DotNetBar.ButtonItem()
        Me.KorygujToolStripMenuItem = New DevComponents.DotNetBar.ButtonItem()
        Me.Ustaw_parametry_uzytka = New DevComponents.DotNetBar.ButtonItem()
        Me.ContextMenuBar1 = New DevComponents.DotNetBar.ContextMenuBar()
        Me.itemLeft = New DevComponents.DotNetBar.RadialMenuItem()
        Me.itemTop = New DevComponents.DotNetBar.RadialMenuItem()
        Me.itemRight = New DevComponents.DotNetBar.RadialMenuItem()
        Me.itemBottom = New DevComponents.DotNetBar.RadialMenuItem()
        Me.BrandC = New DevComponents.DotNetBar.RadialMenuItem()
        Me.BrandB = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RibbonBar5 = New DevComponents.DotNetBar.RibbonBar()
        Me.Button_WczytajPDF = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_WczytajPR = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_NowaImpozycja2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_WczytajUstawienia2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_ZapiszUstawienia2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_ZapiszUstawieniaJako2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_ZamknijProgram2 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar_Uzytek_i = New DevComponents.DotNetBar.RibbonBar()
        Me.Kreator_Start = New DevComponents.DotNetBar.ButtonItem()
        Me.Kreator_End = New DevComponents.DotNetBar.ButtonItem()
        Me.Btn_AutoObliczanie = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_WlasnyRozmiarUzytka = New DevComponents.DotNetBar.ButtonItem()
        Me.btnWykonajSzablon = New DevComponents.DotNetBar.ButtonItem()
        Me.CB_template_I = New DevComponents.DotNetBar.ComboBoxItem()
        Me.RB_MakietaNajwyzej = New DevComponents.DotNetBar.SwitchButtonItem()
        Me.ChB_SpadyRowne_i = New DevComponents.DotNetBar.CheckBoxItem()
        Me.NUD_KorektaRozmiaruPlyty = New DevComponents.DotNetBar.ComboBoxItem()
        Me.btn_KolejnoscDomyslna = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PolozenieArkuszyNiepelnych = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_UsunNieaktywne = New DevComponents.DotNetBar.ButtonItem()
        Me.Label_Gorny_i = New DevComponents.DotNetBar.LabelItem()
        Me.Label_Dolny_i = New DevComponents.DotNetBar.LabelItem()
        Me.RibbonBar4 = New DevComponents.DotNetBar.RibbonBar()
        Me.Button_WczytajPDF3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_NowaImpozycja3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_ZapiszUstawienia3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_ZapiszUstawieniaJako3 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar_Uzytek_m = New DevComponents.DotNetBar.RibbonBar()
        Me.btn_OnOff = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_OffAll = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_OnAll = New DevComponents.DotNetBar.ButtonItem()
        Me.ActionButtonNine = New DevComponents.DotNetBar.ButtonItem()
        Me.ActionButtonTen = New DevComponents.DotNetBar.ButtonItem()
        Me.ActionButtonEleven = New DevComponents.DotNetBar.ButtonItem()
        Me.ActionButtonTwelve = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC5 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC6 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC7 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC8 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC9 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC10 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC11 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC12 = New DevComponents.DotNetBar.ButtonItem()
        Me.BI_KlejonaAOA = New DevComponents.DotNetBar.ButtonItem()
        Me.BI_ZeszytowaAWA = New DevComponents.DotNetBar.ButtonItem()
        Me.BI_SzytoKlejona = New DevComponents.DotNetBar.ButtonItem()
        Me.BI_KlejonaANA = New DevComponents.DotNetBar.ButtonItem()
        Me.BI_ZeszytowaANA = New DevComponents.DotNetBar.ButtonItem()
        Me.BI_StronyPowielone = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS2 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS3 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS4 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS5 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS6 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS7 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS8 = New DevComponents.DotNetBar.ButtonItem()
        Me.BI_4Powielone = New DevComponents.DotNetBar.ButtonItem()
        Me.BI_KartkiPowieloneK = New DevComponents.DotNetBar.ButtonItem()
        Me.BI_SzytoKlejona4 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC1 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC2 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC3 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC4 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS1 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PrzerzucDoNastepnej = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PrzerzucDoPoprzedniej = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PrzerzucDoPoprzedniej_Wew = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PrzerzucDoPoprzedniej_Zew = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PrzerzucDoNastepnej_Wew = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PrzerzucDoNastepnej_Zew = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PolozenieSkladkiNiekompletnej = New DevComponents.DotNetBar.ButtonItem()
        Me.ChB_SpadyRowne_m = New DevComponents.DotNetBar.CheckBoxItem()
        Me.Label_Gorny_m = New DevComponents.DotNetBar.LabelItem()
        Me.Label_Dolny_m = New DevComponents.DotNetBar.LabelItem()
        Me.Lbl_ArkuszeFalcowane = New DevComponents.DotNetBar.LabelItem()
        Me.Lbl_ArkuszeNieFalcowane = New DevComponents.DotNetBar.LabelItem()
        Me.RibbonBar11 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem10 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_StartNakladacz1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem22 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem25 = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_EAN13_v2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem13 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem26 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem27 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem33 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Dodatkowe = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem7 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem8 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem16 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem17 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem18 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem19 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem20 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem21 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_StartNakladacz3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem12 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_StartNakladacz2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem15 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem23 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem28 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem9 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem11 = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_EAN13EAN8 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem32 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar3 = New DevComponents.DotNetBar.RibbonBar()
        Me.Button_TrimOryginal = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_TrimOryginal0Spad = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_TrimOryginal3Spad = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_TrimKorekta0Spad = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_TrimKorekta3Spad = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.Button_Ustawienia = New DevComponents.DotNetBar.ButtonItem()
        Me.ZapiszWstegaImpo = New DevComponents.DotNetBar.ButtonItem()
        Me.ZapiszWstegaMulti = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonBialy2014 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonCzarny2014 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonSzary2014 = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_OtworzMyPrinera = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_OProgramie = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_Aktywacja = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelItemPS = New DevComponents.DotNetBar.LabelItem()
        Me.RibbonPanel_Prinera = New DevComponents.DotNetBar.RibbonPanel()
        Me.RibbonPanel_MultiPrinera = New DevComponents.DotNetBar.RibbonPanel()
        Me.RibbonPanel_Narzedzia = New DevComponents.DotNetBar.RibbonPanel()
        Me.RibbonTabItem_PRINERA = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonTabItem_MULTI = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonTabItem_Narzedzia = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonControl1 = New DevComponents.DotNetBar.RibbonControl()
        Me.Office2007StartButton1 = New DevComponents.DotNetBar.Office2007StartButton()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.LabelX_Status = New DevComponents.DotNetBar.LabelItem()
        Me.Label_nazwa = New DevComponents.DotNetBar.LabelItem()
        Me.Lbl_StatusLicencji = New DevComponents.DotNetBar.LabelItem()
        Me.lbl_Trial = New DevComponents.DotNetBar.LabelItem()
        Me.EduLabelItem = New DevComponents.DotNetBar.LabelItem()
        Me.Split_MonoMulti = New System.Windows.Forms.SplitContainer()
        Me.CMD_WczytajPlikzLastPDFFIle = New DevComponents.DotNetBar.Command()
        Me.CMD_UsunNiedostepnePDFzlisty = New DevComponents.DotNetBar.Command()
        Me.CMD_WczytajPlikzLastPROJEKT = New DevComponents.DotNetBar.Command()
        Me.CMD_UsunNiedostepnePRzlisty = New DevComponents.DotNetBar.Command()
        Me.CMD_ButtonX_2 = New DevComponents.DotNetBar.Command()
        Me.CMD_ButtonX_4 = New DevComponents.DotNetBar.Command()
        Me.CMD_ButtonX_8 = New DevComponents.DotNetBar.Command()
        Me.CMD_ButtonX_12 = New DevComponents.DotNetBar.Command()
        Me.CMD_ButtonX_16 = New DevComponents.DotNetBar.Command()
        Me.CMD_BI_KlejonaAOA = New DevComponents.DotNetBar.Command()
        Me.CMD_BI_ZeszytowaAWA = New DevComponents.DotNetBar.Command()
        Me.CMD_BI_SzytoKlejona = New DevComponents.DotNetBar.Command()
        Me.CMD_BI_KlejonaANA = New DevComponents.DotNetBar.Command()
        Me.CMD_BI_StronyPowielone = New DevComponents.DotNetBar.Command()
        Me.CMD_BI_KartkiPowieloneK = New DevComponents.DotNetBar.Command()
        Me.CMD_BI_ZeszytowaANA = New DevComponents.DotNetBar.Command()
        Me.CMD_BI_4Powielone = New DevComponents.DotNetBar.Command()
        Me.CMD_BI_SzytoKlejona4 = New DevComponents.DotNetBar.Command()
        Me.CMD_ZmienSchematFalcowania = New DevComponents.DotNetBar.Command()
        Me.CMD_MonoZA_DNMC = New DevComponents.DotNetBar.Command()
        Me.CMD_MonoZA_DNMB = New DevComponents.DotNetBar.Command()
        Me.CMD_MonoObrotUzytka0 = New DevComponents.DotNetBar.Command()
        Me.CMD_MonoZA_J = New DevComponents.DotNetBar.Command()
        Me.CMD_MonoZA_DPMB = New DevComponents.DotNetBar.Command()
        Me.CMD_MonoZA_DPMC = New DevComponents.DotNetBar.Command()
        Me.ButtonX_SkopiujDoAkcydensów = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Wyzeruj = New DevComponents.DotNetBar.ButtonX()
        Me.SuwakWiersz = New DevComponents.DotNetBar.ButtonItem()
        Me.SliderWiersz = New DevComponents.DotNetBar.SliderItem()
        Me.SuwakKolumna = New DevComponents.DotNetBar.ButtonItem()
        Me.SliderKolumna = New DevComponents.DotNetBar.SliderItem()
        Me.CMD_TworzenieItemRozmiaryPapieruCyfra = New DevComponents.DotNetBar.Command()
        Me.CMD_OdtwarzanieBrakujacychPlikow = New DevComponents.DotNetBar.Command()
        Me.ReadMarksCommand = New DevComponents.DotNetBar.Command()
        Me.CMD_ZmianaPolaZadrukuOffset = New DevComponents.DotNetBar.Command()
        Me.CMD_VieweryI_Fit = New DevComponents.DotNetBar.Command()
        Me.CMD_VieweryM_Fit = New DevComponents.DotNetBar.Command()
        Me.CMD_ZmianaZestawuCO = New DevComponents.DotNetBar.Command()
        Me.StyleManager = New DevComponents.DotNetBar.StyleManager()
        Me.CMD_RibbonTabItem_MULTI_Click = New DevComponents.DotNetBar.Command()
        Me.CMD_RibbonTabItem_MONO_Click = New DevComponents.DotNetBar.Command()
        Me.SaveFileDialogUstawienia = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialogUstawienia = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog1 = New OpenFileDialog()
        Me.OpenFileDialog1.Multiselect = True
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TLP_OpenPDF_i.Name = "TLP_OpenPDF_i"
        Me.TLP_OpenPDF_i.ColumnCount = 2
        Me.TLP_OpenPDF_i.RowCount = 2
        Me.TLP_OpenPDF_i.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CP_PagePDF_i.Name = "CP_PagePDF_i"
        Me.CP_PagePDF_i.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CP_FilePDF_i.Name = "CP_FilePDF_i"
        Me.CP_FilePDF_i.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_OpenPDF_m.Name = "TLP_OpenPDF_m"
        Me.TLP_OpenPDF_m.ColumnCount = 2
        Me.TLP_OpenPDF_m.RowCount = 2
        Me.TLP_OpenPDF_m.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CP_PagePDF_m.Name = "CP_PagePDF_m"
        Me.CP_PagePDF_m.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CP_FilePDF_m.Name = "CP_FilePDF_m"
        Me.CP_FilePDF_m.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_ZoomViewerI.Name = "tlp_ZoomViewerI"
        Me.tlp_ZoomViewerI.ColumnCount = 12
        Me.tlp_ZoomViewerI.RowCount = 1
        Me.tlp_ZoomViewerI.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp_ZoomViewerI.Height = 30
        Me.btn_Zoom100_I.Name = "btn_Zoom100_I"
        Me.btn_Zoom100_I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Zoom100_I.Text = "Zoom 100 I"
        Me.btn_ZoomPlus30_I.Name = "btn_ZoomPlus30_I"
        Me.btn_ZoomPlus30_I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_ZoomPlus30_I.Text = "Zoom Plus 30 I"
        Me.btn_ZoomMinus30_I.Name = "btn_ZoomMinus30_I"
        Me.btn_ZoomMinus30_I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_ZoomMinus30_I.Text = "Zoom Minus 30 I"
        Me.btn_ViewerSzerokosc_I.Name = "btn_ViewerSzerokosc_I"
        Me.btn_ViewerSzerokosc_I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_ViewerSzerokosc_I.Text = "Viewer Szerokosc I"
        Me.btn_ViewerWysokosc_I.Name = "btn_ViewerWysokosc_I"
        Me.btn_ViewerWysokosc_I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_ViewerWysokosc_I.Text = "Viewer Wysokosc I"
        Me.btn_PaneleRowne_I.Name = "btn_PaneleRowne_I"
        Me.btn_PaneleRowne_I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_PaneleRowne_I.Text = "Panele Rowne I"
        Me.btn_PreviewTrueI.Name = "btn_PreviewTrueI"
        Me.btn_PreviewTrueI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_PreviewTrueI.Text = "Preview True I"
        Me.btn_WorkMode_I.Name = "btn_WorkMode_I"
        Me.btn_WorkMode_I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_WorkMode_I.Text = "Work Mode I"
        Me.btn_Lupka_I.Name = "btn_Lupka_I"
        Me.btn_Lupka_I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Lupka_I.Text = "Lupka I"
        Me.btn_SIATKA_I.Name = "btn_SIATKA_I"
        Me.btn_SIATKA_I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_SIATKA_I.Text = "SIATKA I"
        Me.btn_OznaczeniaArkuszy_I.Name = "btn_OznaczeniaArkuszy_I"
        Me.btn_OznaczeniaArkuszy_I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_OznaczeniaArkuszy_I.Text = "Oznaczenia Arkuszy I"
        Me.btn_PokazSpadyI.Name = "btn_PokazSpadyI"
        Me.btn_PokazSpadyI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_PokazSpadyI.Text = "Pokaz Spady I"
        Me.tlp_ZoomViewerM.Name = "tlp_ZoomViewerM"
        Me.tlp_ZoomViewerM.ColumnCount = 12
        Me.tlp_ZoomViewerM.RowCount = 1
        Me.tlp_ZoomViewerM.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp_ZoomViewerM.Height = 30
        Me.btn_Zoom100_M.Name = "btn_Zoom100_M"
        Me.btn_Zoom100_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Zoom100_M.Text = "Zoom 100 M"
        Me.btn_ZoomPlus30_M.Name = "btn_ZoomPlus30_M"
        Me.btn_ZoomPlus30_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_ZoomPlus30_M.Text = "Zoom Plus 30 M"
        Me.btn_ZoomMinus30_M.Name = "btn_ZoomMinus30_M"
        Me.btn_ZoomMinus30_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_ZoomMinus30_M.Text = "Zoom Minus 30 M"
        Me.btn_ViewerSzerokosc_M.Name = "btn_ViewerSzerokosc_M"
        Me.btn_ViewerSzerokosc_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_ViewerSzerokosc_M.Text = "Viewer Szerokosc M"
        Me.btn_ViewerWysokosc_M.Name = "btn_ViewerWysokosc_M"
        Me.btn_ViewerWysokosc_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_ViewerWysokosc_M.Text = "Viewer Wysokosc M"
        Me.btn_PaneleRowne_M.Name = "btn_PaneleRowne_M"
        Me.btn_PaneleRowne_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_PaneleRowne_M.Text = "Panele Rowne M"
        Me.btn_PreviewTrueM.Name = "btn_PreviewTrueM"
        Me.btn_PreviewTrueM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_PreviewTrueM.Text = "Preview True M"
        Me.btn_WorkMode_M.Name = "btn_WorkMode_M"
        Me.btn_WorkMode_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_WorkMode_M.Text = "Work Mode M"
        Me.btn_Lupka_M.Name = "btn_Lupka_M"
        Me.btn_Lupka_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Lupka_M.Text = "Lupka M"
        Me.btn_Lupka_I.AutoCheckOnClick = True : Me.btn_Lupka_M.AutoCheckOnClick = True
        Me.btn_WorkMode_I.AutoCheckOnClick = True : Me.btn_WorkMode_M.AutoCheckOnClick = True
        Me.btn_SIATKA_M.Name = "btn_SIATKA_M"
        Me.btn_SIATKA_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_SIATKA_M.Text = "SIATKA M"
        Me.btn_OznaczeniaArkuszy_M.Name = "btn_OznaczeniaArkuszy_M"
        Me.btn_OznaczeniaArkuszy_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_OznaczeniaArkuszy_M.Text = "Oznaczenia Arkuszy M"
        Me.btn_PokazSpadyM.Name = "btn_PokazSpadyM"
        Me.btn_PokazSpadyM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_PokazSpadyM.Text = "Pokaz Spady M"
        Me.sc_VieweryI.Name = "sc_VieweryI"
        Me.sc_VieweryI.ColumnCount = 2
        Me.sc_VieweryI.RowCount = 1
        Me.sc_VieweryI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Viewer1I.Name = "Viewer1I"
        Me.Viewer1I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Viewer2I.Name = "Viewer2I"
        Me.Viewer2I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc_VieweryM.Name = "sc_VieweryM"
        Me.sc_VieweryM.ColumnCount = 2
        Me.sc_VieweryM.RowCount = 1
        Me.sc_VieweryM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Viewer1M.Name = "Viewer1M"
        Me.Viewer1M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Viewer2M.Name = "Viewer2M"
        Me.Viewer2M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Znaczniki.Name = "TLP_Znaczniki"
        Me.TLP_Znaczniki.ColumnCount = 15
        Me.TLP_Znaczniki.RowCount = 1
        Me.TLP_Znaczniki.Dock = System.Windows.Forms.DockStyle.Top
        Me.TLP_Znaczniki.Height = 30
        Me.ButtonX_ZnacznikiNetto.Name = "ButtonX_ZnacznikiNetto"
        Me.ButtonX_ZnacznikiNetto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiNetto.Text = "Znaczniki Netto"
        Me.ButtonX_ZnacznikiWycinka.Name = "ButtonX_ZnacznikiWycinka"
        Me.ButtonX_ZnacznikiWycinka.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiWycinka.Text = "Znaczniki Wycinka"
        Me.ButtonX_ZnacznikiMarginesy.Name = "ButtonX_ZnacznikiMarginesy"
        Me.ButtonX_ZnacznikiMarginesy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiMarginesy.Text = "Znaczniki Marginesy"
        Me.ButtonX_ZnacznikiOpis.Name = "ButtonX_ZnacznikiOpis"
        Me.ButtonX_ZnacznikiOpis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiOpis.Text = "Znaczniki Opis"
        Me.ButtonX_ZnacznikiPaski.Name = "ButtonX_ZnacznikiPaski"
        Me.ButtonX_ZnacznikiPaski.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiPaski.Text = "Znaczniki Paski"
        Me.ButtonX_ZnacznikiRedukcja.Name = "ButtonX_ZnacznikiRedukcja"
        Me.ButtonX_ZnacznikiRedukcja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiRedukcja.Text = "Znaczniki Redukcja"
        Me.ButtonX_ZnacznikiSygnaturaG.Name = "ButtonX_ZnacznikiSygnaturaG"
        Me.ButtonX_ZnacznikiSygnaturaG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiSygnaturaG.Text = "Znaczniki Sygnatura G"
        Me.ButtonX_ZnacznikiFalcowanie.Name = "ButtonX_ZnacznikiFalcowanie"
        Me.ButtonX_ZnacznikiFalcowanie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiFalcowanie.Text = "Znaczniki Falcowanie"
        Me.ButtonX_ZnacznikiPasery.Name = "ButtonX_ZnacznikiPasery"
        Me.ButtonX_ZnacznikiPasery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiPasery.Text = "Znaczniki Pasery"
        Me.ButtonX_ZnacznikiBrutto.Name = "ButtonX_ZnacznikiBrutto"
        Me.ButtonX_ZnacznikiBrutto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiBrutto.Text = "Znaczniki Brutto"
        Me.ButtonX_ZnacznikiCrop.Name = "ButtonX_ZnacznikiCrop"
        Me.ButtonX_ZnacznikiCrop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiCrop.Text = "Znaczniki Crop"
        Me.ButtonX_ZnacznikiWycinarek.Name = "ButtonX_ZnacznikiWycinarek"
        Me.ButtonX_ZnacznikiWycinarek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiWycinarek.Text = "Znaczniki Wycinarek"
        Me.ButtonX_ZnacznikiPasery2.Name = "ButtonX_ZnacznikiPasery2"
        Me.ButtonX_ZnacznikiPasery2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiPasery2.Text = "Znaczniki Pasery 2"
        Me.ButtonX_ZnacznikiUniversal.Name = "ButtonX_ZnacznikiUniversal"
        Me.ButtonX_ZnacznikiUniversal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiUniversal.Text = "Znaczniki Universal"
        Me.ButtonX_ZnacznikiOpcje.Name = "ButtonX_ZnacznikiOpcje"
        Me.ButtonX_ZnacznikiOpcje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZnacznikiOpcje.Text = "Znaczniki Opcje"
        Me.Tlp_Arkusze.Name = "Tlp_Arkusze"
        Me.Tlp_Arkusze.ColumnCount = 5
        Me.Tlp_Arkusze.RowCount = 1
        Me.Tlp_Arkusze.Dock = System.Windows.Forms.DockStyle.Top
        Me.Tlp_Arkusze.Height = 30
        Me.ButtonX_DodajArkusz.Name = "ButtonX_DodajArkusz"
        Me.ButtonX_DodajArkusz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_DodajArkusz.Text = "Dodaj Arkusz"
        Me.ButtonX_UsunArkusz.Name = "ButtonX_UsunArkusz"
        Me.ButtonX_UsunArkusz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_UsunArkusz.Text = "Usun Arkusz"
        Me.btn_KompletLeft.Name = "btn_KompletLeft"
        Me.btn_KompletLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_KompletLeft.Text = "Komplet Left"
        Me.btn_KompletRight.Name = "btn_KompletRight"
        Me.btn_KompletRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_KompletRight.Text = "Komplet Right"
        Me.ButtonX_UzytekWieloarkuszowy.Name = "ButtonX_UzytekWieloarkuszowy"
        Me.ButtonX_UzytekWieloarkuszowy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_UzytekWieloarkuszowy.Text = "Uzytek Wieloarkuszowy"
        Me.TLP_PrzesuniecieParzystej_I.Name = "TLP_PrzesuniecieParzystej_I"
        Me.TLP_PrzesuniecieParzystej_I.ColumnCount = 2
        Me.TLP_PrzesuniecieParzystej_I.RowCount = 2
        Me.TLP_PrzesuniecieParzystej_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.TLP_PrzesuniecieParzystej_I.Height = 66
        Me.DI_X_Parzysta.Name = "DI_X_Parzysta"
        Me.DI_X_Parzysta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_Y_Parzysta.Name = "DI_Y_Parzysta"
        Me.DI_Y_Parzysta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_PrzesuniecieNieparzystej_I.Name = "TLP_PrzesuniecieNieparzystej_I"
        Me.TLP_PrzesuniecieNieparzystej_I.ColumnCount = 2
        Me.TLP_PrzesuniecieNieparzystej_I.RowCount = 2
        Me.TLP_PrzesuniecieNieparzystej_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.TLP_PrzesuniecieNieparzystej_I.Height = 66
        Me.DI_X_Nieparzysta.Name = "DI_X_Nieparzysta"
        Me.DI_X_Nieparzysta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_Y_Nieparzysta.Name = "DI_Y_Nieparzysta"
        Me.DI_Y_Nieparzysta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_Wiersz.Name = "tlp_Wiersz"
        Me.tlp_Wiersz.ColumnCount = 2
        Me.tlp_Wiersz.RowCount = 2
        Me.tlp_Wiersz.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp_Wiersz.Height = 66
        Me.PageHeightNumeric.Name = "PageHeightNumeric"
        Me.PageHeightNumeric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageWidthNumeric.Name = "PageWidthNumeric"
        Me.PageWidthNumeric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_Centrowanie.Name = "tlp_Centrowanie"
        Me.tlp_Centrowanie.ColumnCount = 2
        Me.tlp_Centrowanie.RowCount = 4
        Me.tlp_Centrowanie.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp_Centrowanie.Height = 126
        Me.btn_Centrowanie.Name = "btn_Centrowanie"
        Me.btn_Centrowanie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Centrowanie.Text = "Centrowanie"
        Me.rb_Centruj.Name = "rb_Centruj"
        Me.rb_Centruj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rb_Centruj.Text = "Centruj"
        Me.rb_Przesun.Name = "rb_Przesun"
        Me.rb_Przesun.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rb_Przesun.Text = "Przesun"
        Me.nud_Centrowanie.Name = "nud_Centrowanie"
        Me.nud_Centrowanie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_PZPapier_I.Name = "TLP_PZPapier_I"
        Me.TLP_PZPapier_I.ColumnCount = 2
        Me.TLP_PZPapier_I.RowCount = 5
        Me.TLP_PZPapier_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.TLP_PZPapier_I.Height = 156
        Me.sb_PoleZadruku.Name = "sb_PoleZadruku"
        Me.sb_PoleZadruku.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_PoleZadruku.Command = Me.CMD_ZmianaPolaZadrukuOffset
        Me.sb_PoleZadruku.CommandParameter = 1
        Me.sb_PoleZadruku.Text = "Pole Zadruku"
        Me.sb_PoleZadrukuChwyt.Name = "sb_PoleZadrukuChwyt"
        Me.sb_PoleZadrukuChwyt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_PoleZadrukuChwyt.Command = Me.CMD_ZmianaPolaZadrukuOffset
        Me.sb_PoleZadrukuChwyt.CommandParameter = 2
        Me.sb_PoleZadrukuChwyt.Text = "Pole Zadruku Chwyt"
        Me.sb_RozmiarPapieru.Name = "sb_RozmiarPapieru"
        Me.sb_RozmiarPapieru.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_RozmiarPapieru.Command = Me.CMD_ZmianaPolaZadrukuOffset
        Me.sb_RozmiarPapieru.CommandParameter = 3
        Me.sb_RozmiarPapieru.Text = "Rozmiar Papieru"
        Me.sb_RozmiarPapieruChwyt.Name = "sb_RozmiarPapieruChwyt"
        Me.sb_RozmiarPapieruChwyt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_RozmiarPapieruChwyt.Command = Me.CMD_ZmianaPolaZadrukuOffset
        Me.sb_RozmiarPapieruChwyt.CommandParameter = 4
        Me.sb_RozmiarPapieruChwyt.Text = "Rozmiar Papieru Chwyt"
        Me.sb_RozmiarPlyty.Name = "sb_RozmiarPlyty"
        Me.sb_RozmiarPlyty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_RozmiarPlyty.Command = Me.CMD_ZmianaPolaZadrukuOffset
        Me.sb_RozmiarPlyty.CommandParameter = 5
        Me.sb_RozmiarPlyty.Text = "Rozmiar Plyty"
        Me.TLP_Makieta.Name = "TLP_Makieta"
        Me.TLP_Makieta.ColumnCount = 2
        Me.TLP_Makieta.RowCount = 3
        Me.TLP_Makieta.Dock = System.Windows.Forms.DockStyle.Top
        Me.TLP_Makieta.Height = 96
        Me.sb_RozmiarMakiety.Name = "sb_RozmiarMakiety"
        Me.sb_RozmiarMakiety.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_RozmiarMakiety.Command = Me.CMD_ZmianaPolaZadrukuOffset
        Me.sb_RozmiarMakiety.CommandParameter = 6
        Me.sb_RozmiarMakiety.Text = "Rozmiar Makiety"
        Me.SB_DodajMakieteCyfra.Name = "SB_DodajMakieteCyfra"
        Me.SB_DodajMakieteCyfra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SB_DodajMakieteCyfra.Text = "Dodaj Makiete Cyfra"
        Me.RB_MakietaCyfraNajwyzej.Name = "RB_MakietaCyfraNajwyzej"
        Me.RB_MakietaCyfraNajwyzej.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RB_MakietaCyfraNajwyzej.Text = "Makieta Cyfra Najwyzej"
        Me.Tlp_GenerujPlikiPogladowe.Name = "Tlp_GenerujPlikiPogladowe"
        Me.Tlp_GenerujPlikiPogladowe.ColumnCount = 2
        Me.Tlp_GenerujPlikiPogladowe.RowCount = 2
        Me.Tlp_GenerujPlikiPogladowe.Dock = System.Windows.Forms.DockStyle.Top
        Me.Tlp_GenerujPlikiPogladowe.Height = 66
        Me.ChB_GenerujPrevJpg.Name = "ChB_GenerujPrevJpg"
        Me.ChB_GenerujPrevJpg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChB_GenerujPrevJpg.Text = "Generuj Prev Jpg"
        Me.cb_GenerujPrevPpi.Name = "cb_GenerujPrevPpi"
        Me.cb_GenerujPrevPpi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Wspolny.Name = "TLP_Wspolny"
        Me.TLP_Wspolny.ColumnCount = 2
        Me.TLP_Wspolny.RowCount = 6
        Me.TLP_Wspolny.Dock = System.Windows.Forms.DockStyle.Top
        Me.TLP_Wspolny.Height = 186
        Me.sb_PoleZadruku_ZMB.Name = "sb_PoleZadruku_ZMB"
        Me.sb_PoleZadruku_ZMB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_PoleZadruku_ZMB.Text = "Pole Zadruku ZMB"
        Me.sb_PoleZadrukuChwyt_ZMB.Name = "sb_PoleZadrukuChwyt_ZMB"
        Me.sb_PoleZadrukuChwyt_ZMB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_PoleZadrukuChwyt_ZMB.Text = "Pole Zadruku Chwyt ZMB"
        Me.sb_RozmiarPapieru_ZMB.Name = "sb_RozmiarPapieru_ZMB"
        Me.sb_RozmiarPapieru_ZMB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_RozmiarPapieru_ZMB.Text = "Rozmiar Papieru ZMB"
        Me.sb_RozmiarPapieruChwyt_ZMB.Name = "sb_RozmiarPapieruChwyt_ZMB"
        Me.sb_RozmiarPapieruChwyt_ZMB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_RozmiarPapieruChwyt_ZMB.Text = "Rozmiar Papieru Chwyt ZMB"
        Me.sb_RozmiarPlyty_ZMB.Name = "sb_RozmiarPlyty_ZMB"
        Me.sb_RozmiarPlyty_ZMB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_RozmiarPlyty_ZMB.Text = "Rozmiar Plyty ZMB"
        Me.sb_RozmiarMakiety_ZMB.Name = "sb_RozmiarMakiety_ZMB"
        Me.sb_RozmiarMakiety_ZMB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_RozmiarMakiety_ZMB.Text = "Rozmiar Makiety ZMB"
        Me.Tlp_NPArkusze.Name = "Tlp_NPArkusze"
        Me.Tlp_NPArkusze.ColumnCount = 2
        Me.Tlp_NPArkusze.RowCount = 2
        Me.Tlp_NPArkusze.Dock = System.Windows.Forms.DockStyle.Top
        Me.Tlp_NPArkusze.Height = 66
        Me.sb_PokazujArkusz.Name = "sb_PokazujArkusz"
        Me.sb_PokazujArkusz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_PokazujArkusz.Text = "Pokazuj Arkusz"
        Me.sb_PominKrancowe.Name = "sb_PominKrancowe"
        Me.sb_PominKrancowe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_PominKrancowe.Text = "Pomin Krancowe"
        Me.GP_PrzesuniecieParzystej_I.Name = "GP_PrzesuniecieParzystej_I"
        Me.GP_PrzesuniecieParzystej_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.GP_PrzesuniecieParzystej_I.Height = 96
        Me.GP_PrzesuniecieParzystej_I.Text = "Przesuniecie Parzystej I"
        Me.exp_PrzesunieciePolaZadruku_I.Name = "exp_PrzesunieciePolaZadruku_I"
        Me.exp_PrzesunieciePolaZadruku_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.exp_PrzesunieciePolaZadruku_I.Height = 388
        Me.exp_PrzesunieciePolaZadruku_I.Text = "Przesuniecie Pola Zadruku I"
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX1.Height = 26
        Me.ButtonX1.Text = "Button X1"
        Me.btn_DefiniujPolozenieZMB.Name = "btn_DefiniujPolozenieZMB"
        Me.btn_DefiniujPolozenieZMB.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_DefiniujPolozenieZMB.Height = 26
        Me.btn_DefiniujPolozenieZMB.Text = "Definiuj Polozenie ZMB"
        Me.sb_ParzystaNiezaleznie.Name = "sb_ParzystaNiezaleznie"
        Me.sb_ParzystaNiezaleznie.Dock = System.Windows.Forms.DockStyle.Top
        Me.sb_ParzystaNiezaleznie.Height = 26
        Me.sb_ParzystaNiezaleznie.Text = "Parzysta Niezaleznie"
        Me.sb_PrzesuniecieWierszy.Name = "sb_PrzesuniecieWierszy"
        Me.sb_PrzesuniecieWierszy.Dock = System.Windows.Forms.DockStyle.Top
        Me.sb_PrzesuniecieWierszy.Height = 26
        Me.sb_PrzesuniecieWierszy.Text = "Przesuniecie Wierszy"
        Me.sb_PrzesuniecieOnOff.Name = "sb_PrzesuniecieOnOff"
        Me.sb_PrzesuniecieOnOff.Dock = System.Windows.Forms.DockStyle.Top
        Me.sb_PrzesuniecieOnOff.Height = 26
        Me.sb_PrzesuniecieOnOff.Text = "Przesuniecie On Off"
        Me.GB_Offset_I.Name = "GB_Offset_I"
        Me.GB_Offset_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_Offset_I.Height = 804
        Me.GB_Offset_I.Text = "Offset I"
        Me.KeyPoint.Name = "KeyPoint"
        Me.KeyPoint.Dock = System.Windows.Forms.DockStyle.Top
        Me.KeyPoint.Height = 26
        Me.ButtonX_Zamiana.Name = "ButtonX_Zamiana"
        Me.ButtonX_Zamiana.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_Zamiana.Height = 26
        Me.ButtonX_Zamiana.Text = "Zamiana"
        Me.LabelX_PZ_I.Name = "LabelX_PZ_I"
        Me.LabelX_PZ_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX_PZ_I.Height = 26
        Me.LabelX_PZ_I.Text = "PZ I"
        Me.sb_OsiePapieru.Name = "sb_OsiePapieru"
        Me.sb_OsiePapieru.Dock = System.Windows.Forms.DockStyle.Top
        Me.sb_OsiePapieru.Height = 26
        Me.sb_OsiePapieru.Text = "Osie Papieru"
        Me.ChB_CentrujOsPozioma_I.Name = "ChB_CentrujOsPozioma_I"
        Me.ChB_CentrujOsPozioma_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChB_CentrujOsPozioma_I.Height = 26
        Me.ChB_CentrujOsPozioma_I.Text = "Centruj Os Pozioma I"
        Me.ChB_PasekKontrolnyPlyty_I.Name = "ChB_PasekKontrolnyPlyty_I"
        Me.ChB_PasekKontrolnyPlyty_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChB_PasekKontrolnyPlyty_I.Height = 26
        Me.ChB_PasekKontrolnyPlyty_I.Text = "Pasek Kontrolny Plyty I"
        Me.NUD_MarginesDolny_I.Name = "NUD_MarginesDolny_I"
        Me.NUD_MarginesDolny_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_MarginesDolny_I.Height = 26
        Me.NUD_Lapki_I.Name = "NUD_Lapki_I"
        Me.NUD_Lapki_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_Lapki_I.Height = 26
        Me.NUD_RPapieru_Wys_I.Name = "NUD_RPapieru_Wys_I"
        Me.NUD_RPapieru_Wys_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_RPapieru_Wys_I.Height = 26
        Me.NUD_RPapieru_Szer_I.Name = "NUD_RPapieru_Szer_I"
        Me.NUD_RPapieru_Szer_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_RPapieru_Szer_I.Height = 26
        Me.CB_papier_I.Name = "CB_papier_I"
        Me.CB_papier_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.CB_papier_I.Height = 26
        Me.NUD_RPlyty_Wys_I.Name = "NUD_RPlyty_Wys_I"
        Me.NUD_RPlyty_Wys_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_RPlyty_Wys_I.Height = 26
        Me.NUD_RPlyty_Szer_I.Name = "NUD_RPlyty_Szer_I"
        Me.NUD_RPlyty_Szer_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_RPlyty_Szer_I.Height = 26
        Me.CB_plyty_I.Name = "CB_plyty_I"
        Me.CB_plyty_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.CB_plyty_I.Height = 26
        Me.GB_CyfraI.Name = "GB_CyfraI"
        Me.GB_CyfraI.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_CyfraI.Height = 346
        Me.GB_CyfraI.Text = "Cyfra I"
        Me.CB_template_cyfra.Name = "CB_template_cyfra"
        Me.CB_template_cyfra.Dock = System.Windows.Forms.DockStyle.Top
        Me.CB_template_cyfra.Height = 26
        Me.ChB_Cyfra_DodajParzysta.Name = "ChB_Cyfra_DodajParzysta"
        Me.ChB_Cyfra_DodajParzysta.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChB_Cyfra_DodajParzysta.Height = 26
        Me.ChB_Cyfra_DodajParzysta.Text = "Cyfra Dodaj Parzysta"
        Me.SB_PZ_CyfraPapier.Name = "SB_PZ_CyfraPapier"
        Me.SB_PZ_CyfraPapier.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_PZ_CyfraPapier.Height = 26
        Me.SB_PZ_CyfraPapier.Text = "PZ Cyfra Papier"
        Me.NUD_RPapieru_Wys_Cyfra.Name = "NUD_RPapieru_Wys_Cyfra"
        Me.NUD_RPapieru_Wys_Cyfra.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_RPapieru_Wys_Cyfra.Height = 26
        Me.NUD_RPapieru_Szer_Cyfra.Name = "NUD_RPapieru_Szer_Cyfra"
        Me.NUD_RPapieru_Szer_Cyfra.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_RPapieru_Szer_Cyfra.Height = 26
        Me.CB_papier_cyfra.Name = "CB_papier_cyfra"
        Me.CB_papier_cyfra.Dock = System.Windows.Forms.DockStyle.Top
        Me.CB_papier_cyfra.Height = 26
        Me.exp_PlytyPapieryOffset_I.Name = "exp_PlytyPapieryOffset_I"
        Me.exp_PlytyPapieryOffset_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.exp_PlytyPapieryOffset_I.Height = 1206
        Me.exp_PlytyPapieryOffset_I.Text = "Plyty Papiery Offset I"
        Me.RB_TrybOffsetowy.Name = "RB_TrybOffsetowy"
        Me.RB_TrybOffsetowy.Dock = System.Windows.Forms.DockStyle.Top
        Me.RB_TrybOffsetowy.Height = 26
        Me.RB_TrybOffsetowy.Text = "Tryb Offsetowy"
        Me.exp_OpcjeDodatkowe_I.Name = "exp_OpcjeDodatkowe_I"
        Me.exp_OpcjeDodatkowe_I.Dock = System.Windows.Forms.DockStyle.Top
        Me.exp_OpcjeDodatkowe_I.Height = 164
        Me.exp_OpcjeDodatkowe_I.Text = "Opcje Dodatkowe I"
        Me.nud_OstatniaScinka.Name = "nud_OstatniaScinka"
        Me.nud_OstatniaScinka.Dock = System.Windows.Forms.DockStyle.Top
        Me.nud_OstatniaScinka.Height = 26
        Me.sb_OstatniaScinka.Name = "sb_OstatniaScinka"
        Me.sb_OstatniaScinka.Dock = System.Windows.Forms.DockStyle.Top
        Me.sb_OstatniaScinka.Height = 26
        Me.sb_OstatniaScinka.Text = "Ostatnia Scinka"
        Me.GroupPanel_PRINERA.Name = "GroupPanel_PRINERA"
        Me.GroupPanel_PRINERA.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel_PRINERA.Height = 548
        Me.GroupPanel_PRINERA.Text = "Group Panel PRINERA"
        Me.NUD_Sd_i.Name = "NUD_Sd_i"
        Me.NUD_Sd_i.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_Sd_i.Height = 26
        Me.NUD_Sg_i.Name = "NUD_Sg_i"
        Me.NUD_Sg_i.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_Sg_i.Height = 26
        Me.NUD_Sp_i.Name = "NUD_Sp_i"
        Me.NUD_Sp_i.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_Sp_i.Height = 26
        Me.NUD_Sl_i.Name = "NUD_Sl_i"
        Me.NUD_Sl_i.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_Sl_i.Height = 26
        Me.ButtonX_DwustronnyNiepelnyC.Name = "ButtonX_DwustronnyNiepelnyC"
        Me.ButtonX_DwustronnyNiepelnyC.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_DwustronnyNiepelnyC.Height = 26
        Me.ButtonX_DwustronnyNiepelnyC.Command = Me.CMD_MonoZA_DNMC
        Me.ButtonX_DwustronnyNiepelnyC.Text = "Dwustronny Niepelny C"
        Me.ButtonX_DwustronnyNiepelnyB.Name = "ButtonX_DwustronnyNiepelnyB"
        Me.ButtonX_DwustronnyNiepelnyB.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_DwustronnyNiepelnyB.Height = 26
        Me.ButtonX_DwustronnyNiepelnyB.Command = Me.CMD_MonoZA_DNMB
        Me.ButtonX_DwustronnyNiepelnyB.Text = "Dwustronny Niepelny B"
        Me.ButtonX_DwustronnyPelnyC.Name = "ButtonX_DwustronnyPelnyC"
        Me.ButtonX_DwustronnyPelnyC.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_DwustronnyPelnyC.Height = 26
        Me.ButtonX_DwustronnyPelnyC.Text = "Dwustronny Pelny C"
        Me.ButtonX_DwustronnyPelnyB.Name = "ButtonX_DwustronnyPelnyB"
        Me.ButtonX_DwustronnyPelnyB.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_DwustronnyPelnyB.Height = 26
        Me.ButtonX_DwustronnyPelnyB.Text = "Dwustronny Pelny B"
        Me.ButtonX_Jednostronny.Name = "ButtonX_Jednostronny"
        Me.ButtonX_Jednostronny.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_Jednostronny.Height = 26
        Me.ButtonX_Jednostronny.Text = "Jednostronny"
        Me.ButtonX_Jednostronny.Command = Me.CMD_MonoZA_J
        Me.ButtonX_DwustronnyPelnyB.Command = Me.CMD_MonoZA_DPMB
        Me.ButtonX_DwustronnyPelnyC.Command = Me.CMD_MonoZA_DPMC
        Me.ButtonX_DodatkowyObrot.Name = "ButtonX_DodatkowyObrot"
        Me.ButtonX_DodatkowyObrot.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_DodatkowyObrot.Height = 26
        Me.ButtonX_DodatkowyObrot.Text = "Dodatkowy Obrot"
        Me.Btn_Obrot_Uzytka90.Name = "Btn_Obrot_Uzytka90"
        Me.Btn_Obrot_Uzytka90.Dock = System.Windows.Forms.DockStyle.Top
        Me.Btn_Obrot_Uzytka90.Height = 26
        Me.Btn_Obrot_Uzytka90.Text = "Obrot Uzytka 90"
        Me.NUD_VNetto_i.Name = "NUD_VNetto_i"
        Me.NUD_VNetto_i.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_VNetto_i.Height = 26
        Me.NUD_HNetto_i.Name = "NUD_HNetto_i"
        Me.NUD_HNetto_i.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_HNetto_i.Height = 26
        For Each n In {Me.NUD_HNetto_i, Me.NUD_VNetto_i, Me.NUD_HNetto_m, Me.NUD_VNetto_m, Me.NUD_RPapieru_Szer_I, Me.NUD_RPapieru_Wys_I, Me.NUD_RPlyty_Szer_I, Me.NUD_RPlyty_Wys_I, Me.NUD_RPapieru_Szer_Cyfra, Me.NUD_RPapieru_Wys_Cyfra} : n.Maximum = 5000000 : n.DecimalPlaces = 1 : Next
        Me.NUD_UzytkiWiersze.Name = "NUD_UzytkiWiersze"
        Me.NUD_UzytkiWiersze.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_UzytkiWiersze.Height = 26
        Me.NUD_UzytkiKolumny.Name = "NUD_UzytkiKolumny"
        Me.NUD_UzytkiKolumny.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_UzytkiKolumny.Height = 26
        Me.Panel_ParametryI.Name = "Panel_ParametryI"
        Me.Panel_ParametryI.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_ParametryI.Width = 330
        Me.Panel_ParametryI.AutoScroll = True
        Me.TableLayoutPanelFortyEight.Name = "TableLayoutPanelFortyEight"
        Me.TableLayoutPanelFortyEight.ColumnCount = 2
        Me.TableLayoutPanelFortyEight.RowCount = 5
        Me.TableLayoutPanelFortyEight.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanelFortyEight.Height = 156
        Me.ButtonX_2.Name = "ButtonX_2"
        Me.ButtonX_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_2.Command = Me.CMD_ButtonX_2
        Me.ButtonX_2.Text = "2"
        Me.ButtonX_4.Name = "ButtonX_4"
        Me.ButtonX_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_4.Command = Me.CMD_ButtonX_4
        Me.ButtonX_4.Text = "4"
        Me.ButtonX_8.Name = "ButtonX_8"
        Me.ButtonX_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_8.Command = Me.CMD_ButtonX_8
        Me.ButtonX_8.Text = "8"
        Me.ButtonX_12.Name = "ButtonX_12"
        Me.ButtonX_12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_12.Command = Me.CMD_ButtonX_12
        Me.ButtonX_12.Text = "12"
        Me.ButtonX_16.Name = "ButtonX_16"
        Me.ButtonX_16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_16.Command = Me.CMD_ButtonX_16
        Me.ButtonX_16.Text = "16"
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.ColumnCount = 2
        Me.TableLayoutPanel14.RowCount = 4
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel14.Height = 126
        Me.ButtonX_RodzajOprawy.Name = "ButtonX_RodzajOprawy"
        Me.ButtonX_RodzajOprawy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_RodzajOprawy.Text = "Rodzaj Oprawy"
        Me.ButtonX_RodzajOprawy.AutoExpandOnClick = True
        Me.CBox_SchematFalcowania.Name = "CBox_SchematFalcowania"
        Me.CBox_SchematFalcowania.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZapiszDomyslnySchematFalcowania.Name = "ButtonX_ZapiszDomyslnySchematFalcowania"
        Me.ButtonX_ZapiszDomyslnySchematFalcowania.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_ZapiszDomyslnySchematFalcowania.Text = "Zapisz Domyslny Schemat Falcowania"
        Me.rm_Marki.Name = "rm_Marki"
        Me.rm_Marki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_ParametryM.Name = "Panel_ParametryM"
        Me.Panel_ParametryM.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_ParametryM.Width = 330
        Me.Panel_ParametryM.AutoScroll = True
        Me.DataGridView_Obroty_M.Name = "DataGridView_Obroty_M"
        Me.DataGridView_Obroty_M.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridView_Obroty_M.Height = 160
        Me.DataGridView_Obroty_M.AllowUserToAddRows = False
        Me.DataGridView_Skladka_M.Name = "DataGridView_Skladka_M"
        Me.DataGridView_Skladka_M.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridView_Skladka_M.Height = 160
        Me.DataGridView_Skladka_M.AllowUserToAddRows = False
        Me.NUD_Sd_m.Name = "NUD_Sd_m"
        Me.NUD_Sd_m.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_Sd_m.Height = 26
        Me.NUD_Sg_m.Name = "NUD_Sg_m"
        Me.NUD_Sg_m.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_Sg_m.Height = 26
        Me.NUD_Sw_m.Name = "NUD_Sw_m"
        Me.NUD_Sw_m.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_Sw_m.Height = 26
        Me.NUD_Sz_m.Name = "NUD_Sz_m"
        Me.NUD_Sz_m.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_Sz_m.Height = 26
        Me.NUD_VNetto_m.Name = "NUD_VNetto_m"
        Me.NUD_VNetto_m.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_VNetto_m.Height = 26
        Me.NUD_HNetto_m.Name = "NUD_HNetto_m"
        Me.NUD_HNetto_m.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_HNetto_m.Height = 26
        Me.GP_ListaStronMono.Name = "GP_ListaStronMono"
        Me.GP_ListaStronMono.Dock = System.Windows.Forms.DockStyle.Left
        Me.GP_ListaStronMono.Width = 300
        Me.GP_ListaStronMono.Text = "Lista Stron Mono"
        Me.DGW_ListaPlikowI.Name = "DGW_ListaPlikowI"
        Me.DGW_ListaPlikowI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGW_ListaPlikowI.AllowUserToAddRows = False
        Me.DGW_ListaPlikowI.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ColumnLpTwoI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnLpTwoI", .HeaderText = "Lp"}
        Me.ColumnPageTwoI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPageTwoI", .HeaderText = "Strona"}
        Me.ColumnFileNameTwoI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnFileNameTwoI", .HeaderText = "Plik"}
        Me.ColumnPdfWidthMmTwoI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPdfWidthMmTwoI", .HeaderText = "Szer. mm"}
        Me.ColumnPdfHeightMmTwoI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPdfHeightMmTwoI", .HeaderText = "Wys. mm"}
        Me.ColumnPageCountTwoI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPageCountTwoI", .HeaderText = "Stron", .Visible = False}
        Me.ColumnFullNameTwoI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnFullNameTwoI", .HeaderText = "Sciezka", .Visible = False}
        Me.ColumnPdfWidthPtTwoI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPdfWidthPtTwoI", .HeaderText = "Szer. pt", .Visible = False}
        Me.ColumnPdfHeightPtTwoI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPdfHeightPtTwoI", .HeaderText = "Wys. pt", .Visible = False}
        Me.ColumnUsedI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnUsedI", .HeaderText = "Uzyty", .Visible = False}
        Me.ColumnTempHNameI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnTempHNameI", .HeaderText = "Trim szer.", .Visible = False}
        Me.ColumnTempVNameI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnTempVNameI", .HeaderText = "Trim wys.", .Visible = False}
        Me.ColumnCropLjmNameI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnCropLjmNameI", .HeaderText = "Crop L", .Visible = False}
        Me.ColumnCropHnpNameI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnCropHnpNameI", .HeaderText = "Crop P", .Visible = False}
        Me.ColumnCropVngNameI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnCropVngNameI", .HeaderText = "Crop G", .Visible = False}
        Me.ColumnCropVndNameI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnCropVndNameI", .HeaderText = "Crop D", .Visible = False}
        Me.ColumnModifiedI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnModifiedI", .HeaderText = "Orientacja", .Visible = False}
        Me.ColumnVerificationI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnVerificationI", .HeaderText = "Weryfikacja", .Visible = False}
        Me.ColumnRotatePageI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnRotatePageI", .HeaderText = "Obrot", .Visible = False}
        Me.ColumnPdfXI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPdfXI", .HeaderText = "PDF/X", .Visible = False}
        Me.ColumnPdfXVisibleI = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPdfXVisibleI", .HeaderText = "PDF/X"}
        Me.DGW_ListaPlikowI.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnLpTwoI, Me.ColumnPageTwoI, Me.ColumnFileNameTwoI, Me.ColumnPdfWidthMmTwoI, Me.ColumnPdfHeightMmTwoI, Me.ColumnPageCountTwoI, Me.ColumnFullNameTwoI, Me.ColumnPdfWidthPtTwoI, Me.ColumnPdfHeightPtTwoI, Me.ColumnUsedI, Me.ColumnTempHNameI, Me.ColumnTempVNameI, Me.ColumnCropLjmNameI, Me.ColumnCropHnpNameI, Me.ColumnCropVngNameI, Me.ColumnCropVndNameI, Me.ColumnModifiedI, Me.ColumnVerificationI, Me.ColumnRotatePageI, Me.ColumnPdfXI, Me.ColumnPdfXVisibleI})
        Me.ButtonX_SkopiujDoKsiazek.Name = "ButtonX_SkopiujDoKsiazek"
        Me.ButtonX_SkopiujDoKsiazek.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonX_SkopiujDoKsiazek.Height = 30
        Me.ButtonX_SkopiujDoKsiazek.Text = "Skopiuj Do Ksiazek"
        Me.btn_Zapisz_I.Name = "btn_Zapisz_I"
        Me.btn_Zapisz_I.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btn_Zapisz_I.Height = 30
        Me.btn_Zapisz_I.Text = "Zapisz I"
        Me.ButtonX_WykonajIMakieteI.Name = "ButtonX_WykonajIMakieteI"
        Me.ButtonX_WykonajIMakieteI.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonX_WykonajIMakieteI.Height = 30
        Me.ButtonX_WykonajIMakieteI.Text = "Wykonaj IMakiete I"
        Me.ButtonX3_WykonajImpozycje.Name = "ButtonX3_WykonajImpozycje"
        Me.ButtonX3_WykonajImpozycje.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonX3_WykonajImpozycje.Height = 30
        Me.ButtonX3_WykonajImpozycje.Text = "Wykonaj Impozycje"
        Me.ButtonX3_WykonajImpozycje_I.Name = "ButtonX3_WykonajImpozycje_I"
        Me.ButtonX3_WykonajImpozycje_I.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonX3_WykonajImpozycje_I.Height = 30
        Me.ButtonX3_WykonajImpozycje_I.Text = "Wykonaj Impozycje I"
        Me.ListaPlikow.Name = "ListaPlikow"
        Me.ListaPlikow.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListaPlikow.Height = 40
        Me.ListaPlikow.Visible = False
        Me.GP_ListaStronMulti.Name = "GP_ListaStronMulti"
        Me.GP_ListaStronMulti.Dock = System.Windows.Forms.DockStyle.Left
        Me.GP_ListaStronMulti.Width = 300
        Me.GP_ListaStronMulti.Text = "Lista Stron Multi"
        Me.DGW_ListaPlikowM.Name = "DGW_ListaPlikowM"
        Me.DGW_ListaPlikowM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGW_ListaPlikowM.AllowUserToAddRows = False
        Me.DGW_ListaPlikowM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ColumnLpTwoM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnLpTwoM", .HeaderText = "Lp"}
        Me.ColumnPageTwoM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPageTwoM", .HeaderText = "Strona"}
        Me.ColumnFileNameTwoM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnFileNameTwoM", .HeaderText = "Plik"}
        Me.ColumnPdfWidthMmTwoM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPdfWidthMmTwoM", .HeaderText = "Szer. mm"}
        Me.ColumnPdfHeightMmTwoM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPdfHeightMmTwoM", .HeaderText = "Wys. mm"}
        Me.ColumnPageCountTwoM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPageCountTwoM", .HeaderText = "Stron", .Visible = False}
        Me.ColumnFullNameTwoM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnFullNameTwoM", .HeaderText = "Sciezka", .Visible = False}
        Me.ColumnPdfWidthPtTwoM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPdfWidthPtTwoM", .HeaderText = "Szer. pt", .Visible = False}
        Me.ColumnPdfHeightPtTwoM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPdfHeightPtTwoM", .HeaderText = "Wys. pt", .Visible = False}
        Me.ColumnUsedM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnUsedM", .HeaderText = "Uzyty", .Visible = False}
        Me.ColumnTempHNameM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnTempHNameM", .HeaderText = "Trim szer.", .Visible = False}
        Me.ColumnTempVNameM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnTempVNameM", .HeaderText = "Trim wys.", .Visible = False}
        Me.ColumnCropLjmNameM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnCropLjmNameM", .HeaderText = "Crop L", .Visible = False}
        Me.ColumnCropHnpNameM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnCropHnpNameM", .HeaderText = "Crop P", .Visible = False}
        Me.ColumnCropVngNameM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnCropVngNameM", .HeaderText = "Crop G", .Visible = False}
        Me.ColumnCropVndNameM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnCropVndNameM", .HeaderText = "Crop D", .Visible = False}
        Me.ColumnModifiedM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnModifiedM", .HeaderText = "Orientacja", .Visible = False}
        Me.ColumnVerificationM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnVerificationM", .HeaderText = "Weryfikacja", .Visible = False}
        Me.ColumnRotatePageM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnRotatePageM", .HeaderText = "Obrot", .Visible = False}
        Me.ColumnPdfXM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPdfXM", .HeaderText = "PDF/X", .Visible = False}
        Me.ColumnPdfXVisibleM = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "ColumnPdfXVisibleM", .HeaderText = "PDF/X"}
        Me.DGW_ListaPlikowM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnLpTwoM, Me.ColumnPageTwoM, Me.ColumnFileNameTwoM, Me.ColumnPdfWidthMmTwoM, Me.ColumnPdfHeightMmTwoM, Me.ColumnPageCountTwoM, Me.ColumnFullNameTwoM, Me.ColumnPdfWidthPtTwoM, Me.ColumnPdfHeightPtTwoM, Me.ColumnUsedM, Me.ColumnTempHNameM, Me.ColumnTempVNameM, Me.ColumnCropLjmNameM, Me.ColumnCropHnpNameM, Me.ColumnCropVngNameM, Me.ColumnCropVndNameM, Me.ColumnModifiedM, Me.ColumnVerificationM, Me.ColumnRotatePageM, Me.ColumnPdfXM, Me.ColumnPdfXVisibleM})
        Me.btn_Zapisz_M.Name = "btn_Zapisz_M"
        Me.btn_Zapisz_M.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btn_Zapisz_M.Height = 30
        Me.btn_Zapisz_M.Text = "Zapisz M"
        Me.ButtonX_WykonajIMakieteM.Name = "ButtonX_WykonajIMakieteM"
        Me.ButtonX_WykonajIMakieteM.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonX_WykonajIMakieteM.Height = 30
        Me.ButtonX_WykonajIMakieteM.Text = "Wykonaj IMakiete M"
        Me.ButtonX3_WykonajImpozycje_M.Name = "ButtonX3_WykonajImpozycje_M"
        Me.ButtonX3_WykonajImpozycje_M.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonX3_WykonajImpozycje_M.Height = 30
        Me.ButtonX3_WykonajImpozycje_M.Text = "Wykonaj Impozycje M"
        Me.GP_Arkusze_Prinera.Name = "GP_Arkusze_Prinera"
        Me.GP_Arkusze_Prinera.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GP_Arkusze_Prinera.Height = 170
        Me.GP_Arkusze_Prinera.Text = "Arkusze Prinera"
        Me.DGW_Arkusze.Name = "DGW_Arkusze"
        Me.DGW_Arkusze.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGW_Arkusze.AllowUserToAddRows = False
        Me.DGW_Arkusze.Columns.Add("1", "1")
        Me.DGW_Arkusze.RowCount = 1
        Me.PanelExI_podklad.Name = "PanelExI_podklad"
        Me.PanelExI_podklad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelExI_podklad.Text = "Panel Ex I podklad"
        Me.PanelExM_podklad.Name = "PanelExM_podklad"
        Me.PanelExM_podklad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelExM_podklad.Text = "Panel Ex M podklad"
        Me.DiesExpandablePanel.Name = "DiesExpandablePanel"
        Me.DiesExpandablePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.DiesExpandablePanel.Height = 90
        Me.DiesExpandablePanel.Text = "Dies Expandable Panel"
        Me.sb_PokazujWykrojnik = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_PokazujWykrojnik.Name = "sb_PokazujWykrojnik"
        Me.sb_PokazujWykrojnik.Dock = System.Windows.Forms.DockStyle.Top
        Me.DieCutText = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.DieCutText.Name = "DieCutText"
        Me.DieCutText.Dock = System.Windows.Forms.DockStyle.Top
        Me.DiesExpandablePanel.Controls.Add(Me.DieCutText)
        Me.DiesExpandablePanel.Controls.Add(Me.sb_PokazujWykrojnik)
        Me.exp_OpcjeWykonczeniowe.Name = "exp_OpcjeWykonczeniowe"
        Me.exp_OpcjeWykonczeniowe.Dock = System.Windows.Forms.DockStyle.Right
        Me.exp_OpcjeWykonczeniowe.Width = 260
        Me.exp_OpcjeWykonczeniowe.AutoScroll = True
        Me.exp_OpcjeWykonczeniowe.Text = "Opcje Wykonczeniowe"
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button_Zapisz.Height = 26
        Me.Button_Zapisz.Text = "Zapisz"
        Me.Label2.Name = "Label2"
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Height = 26
        Me.Label2.Text = "Label 2"
        Me.Label1.Name = "Label1"
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Height = 26
        Me.Label1.Text = "Label 1"
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX4.Height = 26
        Me.LabelX4.Text = "Label X4"
        Me.SB_Perfector.Name = "SB_Perfector"
        Me.SB_Perfector.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_Perfector.Height = 26
        Me.SB_Perfector.Text = "Perfector"
        Me.SB_DodajTrimBox.Name = "SB_DodajTrimBox"
        Me.SB_DodajTrimBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_DodajTrimBox.Height = 26
        Me.SB_DodajTrimBox.Text = "Dodaj Trim Box"
        Me.sb_PrzetworzPloterownica.Name = "sb_PrzetworzPloterownica"
        Me.sb_PrzetworzPloterownica.Dock = System.Windows.Forms.DockStyle.Top
        Me.sb_PrzetworzPloterownica.Height = 26
        Me.sb_PrzetworzPloterownica.Text = "Przetworz Ploterownica"
        Me.ChB_OtworzOstatniFolder.Name = "ChB_OtworzOstatniFolder"
        Me.ChB_OtworzOstatniFolder.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChB_OtworzOstatniFolder.Height = 26
        Me.ChB_OtworzOstatniFolder.Text = "Otworz Ostatni Folder"
        Me.ChB_OtworzOstatniPlik.Name = "ChB_OtworzOstatniPlik"
        Me.ChB_OtworzOstatniPlik.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChB_OtworzOstatniPlik.Height = 26
        Me.ChB_OtworzOstatniPlik.Text = "Otworz Ostatni Plik"
        Me.ChB_Optymalizacja.Name = "ChB_Optymalizacja"
        Me.ChB_Optymalizacja.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChB_Optymalizacja.Height = 26
        Me.ChB_Optymalizacja.Text = "Optymalizacja"
        Me.sb_DodajSummary.Name = "sb_DodajSummary"
        Me.sb_DodajSummary.Dock = System.Windows.Forms.DockStyle.Top
        Me.sb_DodajSummary.Height = 26
        Me.sb_DodajSummary.Text = "Dodaj Summary"
        Me.SB_PytajZakres2.Name = "SB_PytajZakres2"
        Me.SB_PytajZakres2.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_PytajZakres2.Height = 26
        Me.SB_PytajZakres2.Text = "Pytaj Zakres 2"
        Me.SB_PytajONazwe2.Name = "SB_PytajONazwe2"
        Me.SB_PytajONazwe2.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_PytajONazwe2.Height = 26
        Me.SB_PytajONazwe2.Text = "Pytaj ONazwe 2"
        Me.ButtonX_CO.Name = "ButtonX_CO"
        Me.ButtonX_CO.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_CO.Height = 26
        Me.ButtonX_CO.Text = "CO"
        Me.ButtonX_LaczeniePlikow.Name = "ButtonX_LaczeniePlikow"
        Me.ButtonX_LaczeniePlikow.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_LaczeniePlikow.Height = 26
        Me.ButtonX_LaczeniePlikow.Text = "Laczenie Plikow"
        Me.MenuPK_Prinera.Name = "MenuPK_Prinera"
        Me.MenuPK_Prinera.Text = "Menu PK Prinera"
        Me.MenuLabelImp.Name = "MenuLabelImp"
        Me.MenuLabelImp.Text = "Menu Label Imp"
        Me.Item_Wyczysc_uzytek.Name = "Item_Wyczysc_uzytek"
        Me.Item_Wyczysc_uzytek.Text = "Wyczysc uzytek"
        Me.Item_Wyczysc_wiersz.Name = "Item_Wyczysc_wiersz"
        Me.Item_Wyczysc_wiersz.Text = "Wyczysc wiersz"
        Me.Item_WyczyscKolumne.Name = "Item_WyczyscKolumne"
        Me.Item_WyczyscKolumne.Text = "Wyczysc Kolumne"
        Me.Item_Wyczysc_wszystkie_uzytki.Name = "Item_Wyczysc_wszystkie_uzytki"
        Me.Item_Wyczysc_wszystkie_uzytki.Text = "Wyczysc wszystkie uzytki"
        Me.Item_Wyczysc_wszystkie_uzytki_all.Name = "Item_Wyczysc_wszystkie_uzytki_all"
        Me.Item_Wyczysc_wszystkie_uzytki_all.Text = "Wyczysc wszystkie uzytki all"
        Me.Item_UmiescNaUzytkach.Name = "Item_UmiescNaUzytkach"
        Me.Item_UmiescNaUzytkach.Text = "Umiesc Na Uzytkach"
        Me.Item_UmiescNaUzytkachWiersz.Name = "Item_UmiescNaUzytkachWiersz"
        Me.Item_UmiescNaUzytkachWiersz.Text = "Umiesc Na Uzytkach Wiersz"
        Me.Item_UmiescNaUzytkachKolumna.Name = "Item_UmiescNaUzytkachKolumna"
        Me.Item_UmiescNaUzytkachKolumna.Text = "Umiesc Na Uzytkach Kolumna"
        Me.Item_Plus90.Name = "Item_Plus90"
        Me.Item_Plus90.Text = "Plus 90"
        Me.Item_Plus180.Name = "Item_Plus180"
        Me.Item_Plus180.Text = "Plus 180"
        Me.Item_Plus180Rzad.Name = "Item_Plus180Rzad"
        Me.Item_Plus180Rzad.Text = "Plus 180Rzad"
        Me.Item_Plus180Kolumna.Name = "Item_Plus180Kolumna"
        Me.Item_Plus180Kolumna.Text = "Plus 180Kolumna"
        Me.Item_AutoWypelnianiePelne.Name = "Item_AutoWypelnianiePelne"
        Me.Item_AutoWypelnianiePelne.Text = "Auto Wypelnianie Pelne"
        Me.Item_ObliczIloscUzytkow.Name = "Item_ObliczIloscUzytkow"
        Me.Item_ObliczIloscUzytkow.Text = "Oblicz Ilosc Uzytkow"
        Me.Centralnie_Item.Name = "Centralnie_Item"
        Me.Centralnie_Item.Text = "Centralnie Item"
        Me.LewegoGórnego_Item.Name = "LewegoGórnego_Item"
        Me.LewegoGórnego_Item.Text = "Lewego Górnego Item"
        Me.LewegoDolnego_Item.Name = "LewegoDolnego_Item"
        Me.LewegoDolnego_Item.Text = "Lewego Dolnego Item"
        Me.PrawegoGórnego_Item.Name = "PrawegoGórnego_Item"
        Me.PrawegoGórnego_Item.Text = "Prawego Górnego Item"
        Me.PrawegoDolnego_Item.Name = "PrawegoDolnego_Item"
        Me.PrawegoDolnego_Item.Text = "Prawego Dolnego Item"
        Me.MenuPK_Kreator.Name = "MenuPK_Kreator"
        Me.MenuPK_Kreator.Text = "Menu PK Kreator"
        Me.MenuLabelKreator.Name = "MenuLabelKreator"
        Me.MenuLabelKreator.Text = "Menu Label Kreator"
        Me.Item_Wyczysc_uzytekKreator.Name = "Item_Wyczysc_uzytekKreator"
        Me.Item_Wyczysc_uzytekKreator.Text = "Wyczysc uzytek Kreator"
        Me.Item_Wyczysc_wszystkie_uzytkiKreator.Name = "Item_Wyczysc_wszystkie_uzytkiKreator"
        Me.Item_Wyczysc_wszystkie_uzytkiKreator.Text = "Wyczysc wszystkie uzytki Kreator"
        Me.Item_Wyczysc_wszystkie_uzytkiAllKreator.Name = "Item_Wyczysc_wszystkie_uzytkiAllKreator"
        Me.Item_Wyczysc_wszystkie_uzytkiAllKreator.Text = "Wyczysc wszystkie uzytki All Kreator"
        Me.Item_Plus180Kreator.Name = "Item_Plus180Kreator"
        Me.Item_Plus180Kreator.Text = "Plus 180Kreator"
        Me.Btn_Podzielna2.Name = "Btn_Podzielna2"
        Me.Btn_Podzielna2.Text = "Podzielna 2"
        Me.Btn_Podzielna3.Name = "Btn_Podzielna3"
        Me.Btn_Podzielna3.Text = "Podzielna 3"
        Me.Btn_UsunPodzial.Name = "Btn_UsunPodzial"
        Me.Btn_UsunPodzial.Text = "Usun Podzial"
        Me.Menu_Arkusze.Name = "Menu_Arkusze"
        Me.Menu_Arkusze.Text = "Menu Arkusze"
        Me.btn_WykonajBezTegoArkusza.Name = "btn_WykonajBezTegoArkusza"
        Me.btn_WykonajBezTegoArkusza.Text = "Wykonaj Bez Tego Arkusza"
        Me.btn_WykonajTylkoTenArkusz.Name = "btn_WykonajTylkoTenArkusz"
        Me.btn_WykonajTylkoTenArkusz.Text = "Wykonaj Tylko Ten Arkusz"
        Me.ImpozycjaCzastkowa0.Name = "ImpozycjaCzastkowa0"
        Me.ImpozycjaCzastkowa0.Text = "Impozycja Czastkowa 0"
        Me.ImpozycjaCzastkowa1.Name = "ImpozycjaCzastkowa1"
        Me.ImpozycjaCzastkowa1.Text = "Impozycja Czastkowa 1"
        Me.ImpozycjaCzastkowa2.Name = "ImpozycjaCzastkowa2"
        Me.ImpozycjaCzastkowa2.Text = "Impozycja Czastkowa 2"
        Me.MenuOpcjeiUstawienia.Name = "MenuOpcjeiUstawienia"
        Me.MenuOpcjeiUstawienia.Text = "Menu Opcjei Ustawienia"
        Me.ButtonItem5.Name = "ButtonItem5"
        Me.ButtonItem5.Text = "Button Item 5"
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Text = "Button Item 2"
        Me.MenuPK_TabelaStron.Name = "MenuPK_TabelaStron"
        Me.MenuPK_TabelaStron.Text = "Menu PK Tabela Stron"
        Me.Item_Powiel.Name = "Item_Powiel"
        Me.Item_Powiel.Text = "Powiel"
        Me.ItemPrzeksztacStrone.Name = "ItemPrzeksztacStrone"
        Me.ItemPrzeksztacStrone.Text = "Item Przeksztac Strone"
        Me.ItemZmienRozmiar.Name = "ItemZmienRozmiar"
        Me.ItemZmienRozmiar.Text = "Item Zmien Rozmiar"
        Me.ItemObroc.Name = "ItemObroc"
        Me.ItemObroc.Text = "Item Obroc"
        Me.ItemDodajSpady.Name = "ItemDodajSpady"
        Me.ItemDodajSpady.Text = "Item Dodaj Spady"
        Me.Item_ZaznaczZeStrona.Name = "Item_ZaznaczZeStrona"
        Me.Item_ZaznaczZeStrona.Text = "Zaznacz Ze Strona"
        Me.Item_SkopiujZaznaczoneDoTabeli.Name = "Item_SkopiujZaznaczoneDoTabeli"
        Me.Item_SkopiujZaznaczoneDoTabeli.Text = "Skopiuj Zaznaczone Do Tabeli"
        Me.Item_EdytujWiersz.Name = "Item_EdytujWiersz"
        Me.Item_EdytujWiersz.Text = "Edytuj Wiersz"
        Me.Item_ZamienPlik.Name = "Item_ZamienPlik"
        Me.Item_ZamienPlik.Text = "Zamien Plik"
        Me.Item_OdwrocZaznaczenie.Name = "Item_OdwrocZaznaczenie"
        Me.Item_OdwrocZaznaczenie.Text = "Odwroc Zaznaczenie"
        Me.Item_ZaznaczNieujete.Name = "Item_ZaznaczNieujete"
        Me.Item_ZaznaczNieujete.Text = "Zaznacz Nieujete"
        Me.Item_ZaznaczUjete.Name = "Item_ZaznaczUjete"
        Me.Item_ZaznaczUjete.Text = "Zaznacz Ujete"
        Me.Iten_ZaznaczParzyste.Name = "Iten_ZaznaczParzyste"
        Me.Iten_ZaznaczParzyste.Text = "Zaznacz Parzyste"
        Me.Item_ZaznaczNieparzyste.Name = "Item_ZaznaczNieparzyste"
        Me.Item_ZaznaczNieparzyste.Text = "Zaznacz Nieparzyste"
        Me.Item_ZaznaczWszystko.Name = "Item_ZaznaczWszystko"
        Me.Item_ZaznaczWszystko.Text = "Zaznacz Wszystko"
        Me.Item_WierszPrzed.Name = "Item_WierszPrzed"
        Me.Item_WierszPrzed.Text = "Wiersz Przed"
        Me.Item_WyczyscWiersz.Name = "Item_WyczyscWiersz"
        Me.Item_WyczyscWiersz.Text = "Wyczysc Wiersz"
        Me.Item_WierszPo.Name = "Item_WierszPo"
        Me.Item_WierszPo.Text = "Wiersz Po"
        Me.Item_WstawPlikPRZED.Name = "Item_WstawPlikPRZED"
        Me.Item_WstawPlikPRZED.Text = "Wstaw Plik PRZED"
        Me.Item_WstawPilkPO.Name = "Item_WstawPilkPO"
        Me.Item_WstawPilkPO.Text = "Wstaw Pilk PO"
        Me.Item_ZapiszZaznaczone.Name = "Item_ZapiszZaznaczone"
        Me.Item_ZapiszZaznaczone.Text = "Zapisz Zaznaczone"
        Me.Item_SzerokoscWysokosc.Name = "Item_SzerokoscWysokosc"
        Me.Item_SzerokoscWysokosc.Text = "Szerokosc Wysokosc"
        Me.Item_Kopiuj.Name = "Item_Kopiuj"
        Me.Item_Kopiuj.Text = "Kopiuj"
        Me.Item_Wytnij.Name = "Item_Wytnij"
        Me.Item_Wytnij.Text = "Wytnij"
        Me.Item_Wklej.Name = "Item_Wklej"
        Me.Item_Wklej.Text = "Wklej"
        Me.Item_UsunWiersz.Name = "Item_UsunWiersz"
        Me.Item_UsunWiersz.Text = "Usun Wiersz"
        Me.Item_UsunStronyZPlikiem.Name = "Item_UsunStronyZPlikiem"
        Me.Item_UsunStronyZPlikiem.Text = "Usun Strony ZPlikiem"
        Me.Item_UsunWakaty.Name = "Item_UsunWakaty"
        Me.Item_UsunWakaty.Text = "Usun Wakaty"
        Me.Item_OtworzAcrobat.Name = "Item_OtworzAcrobat"
        Me.Item_OtworzAcrobat.Text = "Otworz Acrobat"
        Me.item_JedenDoGory.Name = "item_JedenDoGory"
        Me.item_JedenDoGory.Text = "Jeden Do Gory"
        Me.item_JedenDodolu.Name = "item_JedenDodolu"
        Me.item_JedenDodolu.Text = "Jeden Dodolu"
        Me.Item_ZnajdzStrone.Name = "Item_ZnajdzStrone"
        Me.Item_ZnajdzStrone.Text = "Znajdz Strone"
        Me.KorygujToolStripMenuItem.Name = "KorygujToolStripMenuItem"
        Me.KorygujToolStripMenuItem.Text = "Koryguj Tool Strip Menu Item"
        Me.Ustaw_parametry_uzytka.Name = "Ustaw_parametry_uzytka"
        Me.Ustaw_parametry_uzytka.Text = "Ustaw parametry uzytka"
        Me.itemLeft.Name = "itemLeft"
        Me.itemLeft.Text = "item Left"
        Me.itemTop.Name = "itemTop"
        Me.itemTop.Text = "item Top"
        Me.itemRight.Name = "itemRight"
        Me.itemRight.Text = "item Right"
        Me.itemBottom.Name = "itemBottom"
        Me.itemBottom.Text = "item Bottom"
        Me.BrandC.Name = "BrandC"
        Me.BrandC.Text = "rm MC"
        Me.BrandB.Name = "BrandB"
        Me.BrandB.Text = "rm MB"
        Me.RibbonBar5.Name = "RibbonBar5"
        Me.RibbonBar5.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar5.Width = 420
        Me.RibbonBar5.Text = "Ribbon Bar 5"
        Me.Button_WczytajPDF.Name = "Button_WczytajPDF"
        Me.Button_WczytajPDF.SplitButton = True
        Me.Button_WczytajPDF.Text = "Wczytaj PDF"
        Me.Button_WczytajPR.Name = "Button_WczytajPR"
        Me.Button_WczytajPR.SplitButton = True
        Me.Button_WczytajPR.Text = "Wczytaj PR"
        Me.ButtonItem_NowaImpozycja2.Name = "ButtonItem_NowaImpozycja2"
        Me.ButtonItem_NowaImpozycja2.Text = "Nowa Impozycja 2"
        Me.ButtonItem_WczytajUstawienia2.Name = "ButtonItem_WczytajUstawienia2"
        Me.ButtonItem_WczytajUstawienia2.Text = "Wczytaj Ustawienia 2"
        Me.ButtonItem_ZapiszUstawienia2.Name = "ButtonItem_ZapiszUstawienia2"
        Me.ButtonItem_ZapiszUstawienia2.Text = "Zapisz Ustawienia 2"
        Me.ButtonItem_ZapiszUstawieniaJako2.Name = "ButtonItem_ZapiszUstawieniaJako2"
        Me.ButtonItem_ZapiszUstawieniaJako2.Text = "Zapisz Ustawienia Jako 2"
        Me.ButtonItem_ZamknijProgram2.Name = "ButtonItem_ZamknijProgram2"
        Me.ButtonItem_ZamknijProgram2.Text = "Zamknij Program 2"
        Me.RibbonBar_Uzytek_i.Name = "RibbonBar_Uzytek_i"
        Me.RibbonBar_Uzytek_i.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonBar_Uzytek_i.Text = "Ribbon Bar Uzytek i"
        Me.Kreator_Start.Name = "Kreator_Start"
        Me.Kreator_Start.Text = "Kreator Start"
        Me.Kreator_End.Name = "Kreator_End"
        Me.Kreator_End.Text = "Kreator End"
        Me.Btn_AutoObliczanie.Name = "Btn_AutoObliczanie"
        Me.Btn_AutoObliczanie.Text = "Auto Obliczanie"
        Me.btn_WlasnyRozmiarUzytka.Name = "btn_WlasnyRozmiarUzytka"
        Me.btn_WlasnyRozmiarUzytka.Text = "Wlasny Rozmiar Uzytka"
        Me.btnWykonajSzablon.Name = "btnWykonajSzablon"
        Me.btnWykonajSzablon.Text = "btn Wykonaj Szablon"
        Me.CB_template_I.Name = "CB_template_I"
        Me.CB_template_I.Text = "template I"
        Me.RB_MakietaNajwyzej.Name = "RB_MakietaNajwyzej"
        Me.RB_MakietaNajwyzej.Text = "Makieta Najwyzej"
        Me.ChB_SpadyRowne_i.Name = "ChB_SpadyRowne_i"
        Me.ChB_SpadyRowne_i.Text = "Spady Rowne i"
        Me.NUD_KorektaRozmiaruPlyty.Name = "NUD_KorektaRozmiaruPlyty"
        Me.NUD_KorektaRozmiaruPlyty.Text = "Korekta Rozmiaru Plyty"
        Me.btn_KolejnoscDomyslna.Name = "btn_KolejnoscDomyslna"
        Me.btn_KolejnoscDomyslna.Text = "Kolejnosc Domyslna"
        Me.btn_PolozenieArkuszyNiepelnych.Name = "btn_PolozenieArkuszyNiepelnych"
        Me.btn_PolozenieArkuszyNiepelnych.Text = "Polozenie Arkuszy Niepelnych"
        Me.Button_UsunNieaktywne.Name = "Button_UsunNieaktywne"
        Me.Button_UsunNieaktywne.Text = "Usun Nieaktywne"
        Me.Label_Gorny_i.Name = "Label_Gorny_i"
        Me.Label_Gorny_i.Text = "Gorny i"
        Me.Label_Dolny_i.Name = "Label_Dolny_i"
        Me.Label_Dolny_i.Text = "Dolny i"
        Me.RibbonBar4.Name = "RibbonBar4"
        Me.RibbonBar4.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar4.Width = 300
        Me.RibbonBar4.Text = "Ribbon Bar 4"
        Me.Button_WczytajPDF3.Name = "Button_WczytajPDF3"
        Me.Button_WczytajPDF3.Text = "Wczytaj PDF3"
        Me.ButtonItem_NowaImpozycja3.Name = "ButtonItem_NowaImpozycja3"
        Me.ButtonItem_NowaImpozycja3.Text = "Nowa Impozycja 3"
        Me.ButtonItem_ZapiszUstawienia3.Name = "ButtonItem_ZapiszUstawienia3"
        Me.ButtonItem_ZapiszUstawienia3.Text = "Zapisz Ustawienia 3"
        Me.ButtonItem_ZapiszUstawieniaJako3.Name = "ButtonItem_ZapiszUstawieniaJako3"
        Me.ButtonItem_ZapiszUstawieniaJako3.Text = "Zapisz Ustawienia Jako 3"
        Me.RibbonBar_Uzytek_m.Name = "RibbonBar_Uzytek_m"
        Me.RibbonBar_Uzytek_m.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonBar_Uzytek_m.Text = "Ribbon Bar Uzytek m"
        Me.btn_OnOff.Name = "btn_OnOff"
        Me.btn_OnOff.Text = "On Off"
        Me.btn_OffAll.Name = "btn_OffAll"
        Me.btn_OffAll.Text = "Off All"
        Me.btn_OnAll.Name = "btn_OnAll"
        Me.btn_OnAll.Text = "On All"
        Me.ActionButtonNine.Name = "ActionButtonNine"
        Me.ActionButtonTen.Name = "ActionButtonTen"
        Me.ActionButtonEleven.Name = "ActionButtonEleven"
        Me.ActionButtonTwelve.Name = "ActionButtonTwelve"
        Me.AWSC5.Name = "AWSC5"
        Me.AWSC6.Name = "AWSC6"
        Me.AWSC7.Name = "AWSC7"
        Me.AWSC8.Name = "AWSC8"
        Me.AWSC9.Name = "AWSC9"
        Me.AWSC10.Name = "AWSC10"
        Me.AWSC11.Name = "AWSC11"
        Me.AWSC12.Name = "AWSC12"
        Me.BI_KlejonaAOA.Name = "BI_KlejonaAOA"
        Me.BI_KlejonaAOA.Command = Me.CMD_BI_KlejonaAOA
        Me.BI_KlejonaAOA.Text = "Klejona • AOA"
        Me.BI_ZeszytowaAWA.Name = "BI_ZeszytowaAWA"
        Me.BI_ZeszytowaAWA.Command = Me.CMD_BI_ZeszytowaAWA
        Me.BI_ZeszytowaAWA.Text = "Zeszytowa • AWA"
        Me.BI_SzytoKlejona.Name = "BI_SzytoKlejona"
        Me.BI_SzytoKlejona.Command = Me.CMD_BI_SzytoKlejona
        Me.BI_SzytoKlejona.Text = "Szyto klejona • arkusze"
        Me.BI_KlejonaANA.Name = "BI_KlejonaANA"
        Me.BI_KlejonaANA.Command = Me.CMD_BI_KlejonaANA
        Me.BI_KlejonaANA.Text = "Klejona • ANA"
        Me.BI_ZeszytowaANA.Name = "BI_ZeszytowaANA"
        Me.BI_ZeszytowaANA.Command = Me.CMD_BI_ZeszytowaANA
        Me.BI_ZeszytowaANA.Text = "Zeszytowa • ANA"
        Me.BI_StronyPowielone.Name = "BI_StronyPowielone"
        Me.BI_StronyPowielone.Command = Me.CMD_BI_StronyPowielone
        Me.BI_StronyPowielone.Text = "Strony • powielone"
        Me.AWS2.Name = "AWS2"
        Me.AWS3.Name = "AWS3"
        Me.AWS4.Name = "AWS4"
        Me.AWS5.Name = "AWS5"
        Me.AWS6.Name = "AWS6"
        Me.AWS7.Name = "AWS7"
        Me.AWS8.Name = "AWS8"
        Me.BI_4Powielone.Name = "BI_4Powielone"
        Me.BI_4Powielone.Command = Me.CMD_BI_4Powielone
        Me.BI_4Powielone.Text = "4 • powielone"
        Me.BI_KartkiPowieloneK.Name = "BI_KartkiPowieloneK"
        Me.BI_KartkiPowieloneK.Command = Me.CMD_BI_KartkiPowieloneK
        Me.BI_KartkiPowieloneK.Text = "Kartki powielone • K"
        Me.BI_SzytoKlejona4.Name = "BI_SzytoKlejona4"
        Me.BI_SzytoKlejona4.Command = Me.CMD_BI_SzytoKlejona4
        Me.BI_SzytoKlejona4.Text = "Szyto klejona • kartki"
        Me.AWSC1.Name = "AWSC1"
        Me.AWSC2.Name = "AWSC2"
        Me.AWSC3.Name = "AWSC3"
        Me.AWSC4.Name = "AWSC4"
        Me.AWS1.Name = "AWS1"
        Me.btn_PrzerzucDoNastepnej.Name = "btn_PrzerzucDoNastepnej"
        Me.btn_PrzerzucDoNastepnej.Text = "Przerzuc Do Nastepnej"
        Me.btn_PrzerzucDoPoprzedniej.Name = "btn_PrzerzucDoPoprzedniej"
        Me.btn_PrzerzucDoPoprzedniej.Text = "Przerzuc Do Poprzedniej"
        Me.btn_PrzerzucDoPoprzedniej_Wew.Name = "btn_PrzerzucDoPoprzedniej_Wew"
        Me.btn_PrzerzucDoPoprzedniej_Wew.Text = "Przerzuc Do Poprzedniej Wew"
        Me.btn_PrzerzucDoPoprzedniej_Zew.Name = "btn_PrzerzucDoPoprzedniej_Zew"
        Me.btn_PrzerzucDoPoprzedniej_Zew.Text = "Przerzuc Do Poprzedniej Zew"
        Me.btn_PrzerzucDoNastepnej_Wew.Name = "btn_PrzerzucDoNastepnej_Wew"
        Me.btn_PrzerzucDoNastepnej_Wew.Text = "Przerzuc Do Nastepnej Wew"
        Me.btn_PrzerzucDoNastepnej_Zew.Name = "btn_PrzerzucDoNastepnej_Zew"
        Me.btn_PrzerzucDoNastepnej_Zew.Text = "Przerzuc Do Nastepnej Zew"
        Me.btn_PolozenieSkladkiNiekompletnej.Name = "btn_PolozenieSkladkiNiekompletnej"
        Me.btn_PolozenieSkladkiNiekompletnej.Text = "Polozenie Skladki Niekompletnej"
        Me.ChB_SpadyRowne_m.Name = "ChB_SpadyRowne_m"
        Me.ChB_SpadyRowne_m.Text = "Spady Rowne m"
        Me.Label_Gorny_m.Name = "Label_Gorny_m"
        Me.Label_Gorny_m.Text = "Gorny m"
        Me.Label_Dolny_m.Name = "Label_Dolny_m"
        Me.Label_Dolny_m.Text = "Dolny m"
        Me.Lbl_ArkuszeFalcowane.Name = "Lbl_ArkuszeFalcowane"
        Me.Lbl_ArkuszeFalcowane.Text = "Arkusze Falcowane"
        Me.Lbl_ArkuszeNieFalcowane.Name = "Lbl_ArkuszeNieFalcowane"
        Me.Lbl_ArkuszeNieFalcowane.Text = "Arkusze Nie Falcowane"
        Me.RibbonBar11.Name = "RibbonBar11"
        Me.RibbonBar11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonBar11.Text = "Ribbon Bar 11"
        Me.ButtonItem10.Name = "ButtonItem10"
        Me.ButtonItem10.Text = "Button Item 10"
        Me.btn_StartNakladacz1.Name = "btn_StartNakladacz1"
        Me.btn_StartNakladacz1.Text = "Start Nakladacz 1"
        Me.ButtonItem22.Name = "ButtonItem22"
        Me.ButtonItem22.Text = "Button Item 22"
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.Text = "Button Item 3"
        Me.ButtonItem25.Name = "ButtonItem25"
        Me.ButtonItem25.Text = "Button Item 25"
        Me.Button_EAN13_v2.Name = "Button_EAN13_v2"
        Me.Button_EAN13_v2.Text = "EAN13 v 2"
        Me.ButtonItem13.Name = "ButtonItem13"
        Me.ButtonItem13.Text = "Button Item 13"
        Me.ButtonItem26.Name = "ButtonItem26"
        Me.ButtonItem26.Text = "Button Item 26"
        Me.ButtonItem27.Name = "ButtonItem27"
        Me.ButtonItem27.Text = "Button Item 27"
        Me.ButtonItem33.Name = "ButtonItem33"
        Me.ButtonItem33.Text = "Button Item 33"
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "Button Item 1"
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.Text = "Button Item 4"
        Me.btn_Dodatkowe.Name = "btn_Dodatkowe"
        Me.btn_Dodatkowe.Text = "Dodatkowe"
        Me.ButtonItem7.Name = "ButtonItem7"
        Me.ButtonItem7.Text = "Button Item 7"
        Me.ButtonItem8.Name = "ButtonItem8"
        Me.ButtonItem8.Text = "Button Item 8"
        Me.ButtonItem16.Name = "ButtonItem16"
        Me.ButtonItem16.Text = "Button Item 16"
        Me.ButtonItem17.Name = "ButtonItem17"
        Me.ButtonItem17.Text = "Button Item 17"
        Me.ButtonItem18.Name = "ButtonItem18"
        Me.ButtonItem18.Text = "Button Item 18"
        Me.ButtonItem19.Name = "ButtonItem19"
        Me.ButtonItem19.Text = "Button Item 19"
        Me.ButtonItem20.Name = "ButtonItem20"
        Me.ButtonItem20.Text = "Button Item 20"
        Me.ButtonItem21.Name = "ButtonItem21"
        Me.ButtonItem21.Text = "Button Item 21"
        Me.btn_StartNakladacz3.Name = "btn_StartNakladacz3"
        Me.btn_StartNakladacz3.Text = "Start Nakladacz 3"
        Me.ButtonItem12.Name = "ButtonItem12"
        Me.ButtonItem12.Text = "Button Item 12"
        Me.btn_StartNakladacz2.Name = "btn_StartNakladacz2"
        Me.btn_StartNakladacz2.Text = "Start Nakladacz 2"
        Me.ButtonItem15.Name = "ButtonItem15"
        Me.ButtonItem15.Text = "Button Item 15"
        Me.ButtonItem23.Name = "ButtonItem23"
        Me.ButtonItem23.Text = "Button Item 23"
        Me.ButtonItem28.Name = "ButtonItem28"
        Me.ButtonItem28.Text = "Button Item 28"
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.Text = "Button Item 6"
        Me.ButtonItem9.Name = "ButtonItem9"
        Me.ButtonItem9.Text = "Button Item 9"
        Me.ButtonItem11.Name = "ButtonItem11"
        Me.ButtonItem11.Text = "Button Item 11"
        Me.Button_EAN13EAN8.Name = "Button_EAN13EAN8"
        Me.Button_EAN13EAN8.Text = "EAN13EAN8"
        Me.ButtonItem32.Name = "ButtonItem32"
        Me.ButtonItem32.Text = "Button Item 32"
        Me.RibbonBar3.Name = "RibbonBar3"
        Me.RibbonBar3.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar3.Width = 300
        Me.RibbonBar3.Text = "Ribbon Bar 3"
        Me.Button_TrimOryginal.Name = "Button_TrimOryginal"
        Me.Button_TrimOryginal.Text = "Trim Oryginal"
        Me.Button_TrimOryginal0Spad.Name = "Button_TrimOryginal0Spad"
        Me.Button_TrimOryginal0Spad.Text = "Trim Oryginal 0Spad"
        Me.Button_TrimOryginal3Spad.Name = "Button_TrimOryginal3Spad"
        Me.Button_TrimOryginal3Spad.Text = "Trim Oryginal 3Spad"
        Me.Button_TrimKorekta0Spad.Name = "Button_TrimKorekta0Spad"
        Me.Button_TrimKorekta0Spad.Text = "Trim Korekta 0Spad"
        Me.Button_TrimKorekta3Spad.Name = "Button_TrimKorekta3Spad"
        Me.Button_TrimKorekta3Spad.Text = "Trim Korekta 3Spad"
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar1.Width = 420
        Me.RibbonBar1.Text = "Ribbon Bar 1"
        Me.Button_Ustawienia.Name = "Button_Ustawienia"
        Me.Button_Ustawienia.Text = "Ustawienia"
        Me.ZapiszWstegaImpo.Name = "ZapiszWstegaImpo"
        Me.ZapiszWstegaImpo.Text = "Zapisz Wstega Impo"
        Me.ZapiszWstegaMulti.Name = "ZapiszWstegaMulti"
        Me.ZapiszWstegaMulti.Text = "Zapisz Wstega Multi"
        Me.buttonBialy2014.Name = "buttonBialy2014"
        Me.buttonBialy2014.Text = "button Bialy 2014"
        Me.buttonCzarny2014.Name = "buttonCzarny2014"
        Me.buttonCzarny2014.Text = "button Czarny 2014"
        Me.buttonSzary2014.Name = "buttonSzary2014"
        Me.buttonSzary2014.Text = "button Szary 2014"
        Me.Button_OtworzMyPrinera.Name = "Button_OtworzMyPrinera"
        Me.Button_OtworzMyPrinera.Text = "Otworz My Prinera"
        Me.Button_OProgramie.Name = "Button_OProgramie"
        Me.Button_OProgramie.Text = "OProgramie"
        Me.Button_Aktywacja.Name = "Button_Aktywacja"
        Me.Button_Aktywacja.Text = "Aktywacja"
        Me.LabelItemPS.Name = "LabelItemPS"
        Me.LabelItemPS.Text = "Label Item PS"
        Me.RibbonPanel_Prinera.Name = "RibbonPanel_Prinera"
        Me.RibbonPanel_Prinera.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel_MultiPrinera.Name = "RibbonPanel_MultiPrinera"
        Me.RibbonPanel_MultiPrinera.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel_Narzedzia.Name = "RibbonPanel_Narzedzia"
        Me.RibbonPanel_Narzedzia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonTabItem_PRINERA.Name = "RibbonTabItem_PRINERA"
        Me.RibbonTabItem_PRINERA.Panel = Me.RibbonPanel_Prinera
        Me.RibbonTabItem_PRINERA.Command = Me.CMD_RibbonTabItem_MONO_Click
        Me.RibbonTabItem_PRINERA.Text = "Ribbon Tab Item PRINERA"
        Me.RibbonTabItem_MULTI.Name = "RibbonTabItem_MULTI"
        Me.RibbonTabItem_MULTI.Panel = Me.RibbonPanel_MultiPrinera
        Me.RibbonTabItem_MULTI.Command = Me.CMD_RibbonTabItem_MULTI_Click
        Me.RibbonTabItem_MULTI.Text = "Ribbon Tab Item MULTI"
        Me.RibbonTabItem_Narzedzia.Name = "RibbonTabItem_Narzedzia"
        Me.RibbonTabItem_Narzedzia.Panel = Me.RibbonPanel_Narzedzia
        Me.RibbonTabItem_Narzedzia.Text = "Ribbon Tab Item Narzedzia"
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonControl1.Height = 150
        Me.Office2007StartButton1.Name = "Office2007StartButton1"
        Me.Office2007StartButton1.Text = "Office 2007Start Button 1"
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelX_Status.Name = "LabelX_Status"
        Me.LabelX_Status.Text = "Status"
        Me.Label_nazwa.Name = "Label_nazwa"
        Me.Label_nazwa.Text = "nazwa"
        Me.Lbl_StatusLicencji.Name = "Lbl_StatusLicencji"
        Me.Lbl_StatusLicencji.Text = "Status Licencji"
        Me.lbl_Trial.Name = "lbl_Trial"
        Me.lbl_Trial.Text = "Trial"
        Me.EduLabelItem.Name = "EduLabelItem"
        Me.EduLabelItem.Text = "Edu Label Item"
        Me.Split_MonoMulti.Name = "Split_MonoMulti"
        Me.Split_MonoMulti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CMD_WczytajPlikzLastPDFFIle.Name = "CMD_WczytajPlikzLastPDFFIle"
        Me.CMD_UsunNiedostepnePDFzlisty.Name = "CMD_UsunNiedostepnePDFzlisty"
        Me.CMD_WczytajPlikzLastPROJEKT.Name = "CMD_WczytajPlikzLastPROJEKT"
        Me.CMD_UsunNiedostepnePRzlisty.Name = "CMD_UsunNiedostepnePRzlisty"
        Me.CMD_ButtonX_2.Name = "CMD_ButtonX_2"
        Me.CMD_ButtonX_4.Name = "CMD_ButtonX_4"
        Me.CMD_ButtonX_8.Name = "CMD_ButtonX_8"
        Me.CMD_ButtonX_12.Name = "CMD_ButtonX_12"
        Me.CMD_ButtonX_16.Name = "CMD_ButtonX_16"
        Me.CMD_BI_KlejonaAOA.Name = "CMD_BI_KlejonaAOA"
        Me.CMD_BI_ZeszytowaAWA.Name = "CMD_BI_ZeszytowaAWA"
        Me.CMD_BI_SzytoKlejona.Name = "CMD_BI_SzytoKlejona"
        Me.CMD_BI_KlejonaANA.Name = "CMD_BI_KlejonaANA"
        Me.CMD_BI_StronyPowielone.Name = "CMD_BI_StronyPowielone"
        Me.CMD_BI_KartkiPowieloneK.Name = "CMD_BI_KartkiPowieloneK"
        Me.CMD_BI_ZeszytowaANA.Name = "CMD_BI_ZeszytowaANA"
        Me.CMD_BI_4Powielone.Name = "CMD_BI_4Powielone"
        Me.CMD_BI_SzytoKlejona4.Name = "CMD_BI_SzytoKlejona4"
        Me.CMD_ZmienSchematFalcowania.Name = "CMD_ZmienSchematFalcowania"
        Me.CMD_MonoZA_DNMC.Name = "CMD_MonoZA_DNMC"
        Me.CMD_MonoZA_DNMB.Name = "CMD_MonoZA_DNMB"
        Me.CMD_MonoObrotUzytka0.Name = "CMD_MonoObrotUzytka0"
        Me.CMD_MonoZA_J.Name = "CMD_MonoZA_J"
        Me.CMD_MonoZA_DPMB.Name = "CMD_MonoZA_DPMB"
        Me.CMD_MonoZA_DPMC.Name = "CMD_MonoZA_DPMC"
        Me.ButtonX_SkopiujDoAkcydensów.Name = "ButtonX_SkopiujDoAkcydensów"
        Me.ButtonX_SkopiujDoAkcydensów.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonX_SkopiujDoAkcydensów.Height = 30
        Me.ButtonX_SkopiujDoAkcydensów.Text = "Skopiuj Do Akcydensow"
        Me.ButtonX_Wyzeruj.Name = "ButtonX_Wyzeruj"
        Me.ButtonX_Wyzeruj.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_Wyzeruj.Height = 26
        Me.ButtonX_Wyzeruj.Text = "Wyzeruj"
        Me.SuwakWiersz.Name = "SuwakWiersz"
        Me.SuwakWiersz.Text = "Suwak Wiersz"
        Me.SliderWiersz.Name = "SliderWiersz"
        Me.SuwakWiersz.SubItems.Add(Me.SliderWiersz)
        Me.SuwakKolumna.Name = "SuwakKolumna"
        Me.SuwakKolumna.Text = "Suwak Kolumna"
        Me.SliderKolumna.Name = "SliderKolumna"
        Me.SuwakKolumna.SubItems.Add(Me.SliderKolumna)
        Me.CMD_TworzenieItemRozmiaryPapieruCyfra.Name = "CMD_TworzenieItemRozmiaryPapieruCyfra"
        Me.CMD_OdtwarzanieBrakujacychPlikow.Name = "CMD_OdtwarzanieBrakujacychPlikow"
        Me.ReadMarksCommand.Name = "ReadMarksCommand"
        Me.CMD_ZmianaPolaZadrukuOffset.Name = "CMD_ZmianaPolaZadrukuOffset"
        Me.CMD_VieweryI_Fit.Name = "CMD_VieweryI_Fit"
        Me.CMD_VieweryM_Fit.Name = "CMD_VieweryM_Fit"
        Me.CMD_ZmianaZestawuCO.Name = "CMD_ZmianaZestawuCO"
        Me.CMD_RibbonTabItem_MULTI_Click.Name = "CMD_RibbonTabItem_MULTI_Click"
        Me.CMD_RibbonTabItem_MONO_Click.Name = "CMD_RibbonTabItem_MONO_Click"
        Me.TLP_OpenPDF_i.Controls.Add(Me.CP_PagePDF_i, 0, 1)
        Me.TLP_OpenPDF_i.Controls.Add(Me.CP_FilePDF_i, 1, 1)
        Me.TLP_OpenPDF_m.Controls.Add(Me.CP_PagePDF_m, 0, 1)
        Me.TLP_OpenPDF_m.Controls.Add(Me.CP_FilePDF_m, 1, 1)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_Zoom100_I, 0, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_ZoomPlus30_I, 1, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_ZoomMinus30_I, 2, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_ViewerSzerokosc_I, 3, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_ViewerWysokosc_I, 4, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_PaneleRowne_I, 5, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_PreviewTrueI, 6, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_WorkMode_I, 7, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_Lupka_I, 8, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_SIATKA_I, 9, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_OznaczeniaArkuszy_I, 10, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_PokazSpadyI, 11, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_Zoom100_M, 0, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_ZoomPlus30_M, 1, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_ZoomMinus30_M, 2, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_ViewerSzerokosc_M, 3, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_ViewerWysokosc_M, 4, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_PaneleRowne_M, 5, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_PreviewTrueM, 6, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_WorkMode_M, 7, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_Lupka_M, 8, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_SIATKA_M, 9, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_OznaczeniaArkuszy_M, 10, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_PokazSpadyM, 11, 0)
        Me.sc_VieweryI.Controls.Add(Me.Viewer1I, 0, 0)
        Me.sc_VieweryI.Controls.Add(Me.Viewer2I, 1, 0)
        Me.sc_VieweryM.Controls.Add(Me.Viewer1M, 0, 0)
        Me.sc_VieweryM.Controls.Add(Me.Viewer2M, 1, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiNetto, 0, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiWycinka, 1, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiMarginesy, 2, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiOpis, 3, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiPaski, 4, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiRedukcja, 5, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiSygnaturaG, 6, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiFalcowanie, 7, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiPasery, 8, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiBrutto, 9, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiCrop, 10, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiWycinarek, 11, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiPasery2, 12, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiUniversal, 13, 0)
        Me.TLP_Znaczniki.Controls.Add(Me.ButtonX_ZnacznikiOpcje, 14, 0)
        Me.Tlp_Arkusze.Controls.Add(Me.ButtonX_DodajArkusz, 0, 0)
        Me.Tlp_Arkusze.Controls.Add(Me.ButtonX_UsunArkusz, 1, 0)
        Me.Tlp_Arkusze.Controls.Add(Me.btn_KompletLeft, 2, 0)
        Me.Tlp_Arkusze.Controls.Add(Me.btn_KompletRight, 3, 0)
        Me.Tlp_Arkusze.Controls.Add(Me.ButtonX_UzytekWieloarkuszowy, 4, 0)
        Me.TLP_PrzesuniecieParzystej_I.Controls.Add(Me.DI_X_Parzysta, 1, 0)
        Me.TLP_PrzesuniecieParzystej_I.Controls.Add(New System.Windows.Forms.Label() With {.Text = "X Parzysta", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 0, 0)
        Me.TLP_PrzesuniecieParzystej_I.Controls.Add(Me.DI_Y_Parzysta, 1, 1)
        Me.TLP_PrzesuniecieParzystej_I.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Y Parzysta", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 0, 1)
        Me.TLP_PrzesuniecieNieparzystej_I.Controls.Add(Me.DI_X_Nieparzysta, 1, 0)
        Me.TLP_PrzesuniecieNieparzystej_I.Controls.Add(New System.Windows.Forms.Label() With {.Text = "X Nieparzysta", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 0, 0)
        Me.TLP_PrzesuniecieNieparzystej_I.Controls.Add(Me.DI_Y_Nieparzysta, 1, 1)
        Me.TLP_PrzesuniecieNieparzystej_I.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Y Nieparzysta", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 0, 1)
        Me.tlp_Wiersz.Controls.Add(Me.PageHeightNumeric, 1, 0)
        Me.tlp_Wiersz.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Row Position Numeric", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 0, 0)
        Me.tlp_Wiersz.Controls.Add(Me.PageWidthNumeric, 1, 1)
        Me.tlp_Wiersz.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Column Position Numeric", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 0, 1)
        Me.tlp_Centrowanie.Controls.Add(Me.btn_Centrowanie, 0, 0)
        Me.tlp_Centrowanie.Controls.Add(Me.rb_Centruj, 0, 1)
        Me.tlp_Centrowanie.Controls.Add(Me.rb_Przesun, 0, 2)
        Me.tlp_Centrowanie.Controls.Add(Me.nud_Centrowanie, 1, 3)
        Me.tlp_Centrowanie.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Centrowanie", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 0, 3)
        Me.TLP_PZPapier_I.Controls.Add(Me.sb_PoleZadruku, 0, 0)
        Me.TLP_PZPapier_I.Controls.Add(Me.sb_PoleZadrukuChwyt, 0, 1)
        Me.TLP_PZPapier_I.Controls.Add(Me.sb_RozmiarPapieru, 0, 2)
        Me.TLP_PZPapier_I.Controls.Add(Me.sb_RozmiarPapieruChwyt, 0, 3)
        Me.TLP_PZPapier_I.Controls.Add(Me.sb_RozmiarPlyty, 0, 4)
        Me.TLP_Makieta.Controls.Add(Me.sb_RozmiarMakiety, 0, 0)
        Me.TLP_Makieta.Controls.Add(Me.SB_DodajMakieteCyfra, 0, 1)
        Me.TLP_Makieta.Controls.Add(Me.RB_MakietaCyfraNajwyzej, 0, 2)
        Me.Tlp_GenerujPlikiPogladowe.Controls.Add(Me.ChB_GenerujPrevJpg, 0, 0)
        Me.Tlp_GenerujPlikiPogladowe.Controls.Add(Me.cb_GenerujPrevPpi, 1, 1)
        Me.Tlp_GenerujPlikiPogladowe.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Generuj Prev Ppi", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 0, 1)
        Me.TLP_Wspolny.Controls.Add(Me.sb_PoleZadruku_ZMB, 0, 0)
        Me.TLP_Wspolny.Controls.Add(Me.sb_PoleZadrukuChwyt_ZMB, 0, 1)
        Me.TLP_Wspolny.Controls.Add(Me.sb_RozmiarPapieru_ZMB, 0, 2)
        Me.TLP_Wspolny.Controls.Add(Me.sb_RozmiarPapieruChwyt_ZMB, 0, 3)
        Me.TLP_Wspolny.Controls.Add(Me.sb_RozmiarPlyty_ZMB, 0, 4)
        Me.TLP_Wspolny.Controls.Add(Me.sb_RozmiarMakiety_ZMB, 0, 5)
        Me.Tlp_NPArkusze.Controls.Add(Me.sb_PokazujArkusz, 0, 0)
        Me.Tlp_NPArkusze.Controls.Add(Me.sb_PominKrancowe, 0, 1)
        Me.GP_PrzesuniecieParzystej_I.Controls.Add(Me.TLP_PrzesuniecieParzystej_I)
        Me.exp_PrzesunieciePolaZadruku_I.Controls.Add(Me.ButtonX1)
        Me.exp_PrzesunieciePolaZadruku_I.Controls.Add(Me.btn_DefiniujPolozenieZMB)
        Me.exp_PrzesunieciePolaZadruku_I.Controls.Add(Me.sb_ParzystaNiezaleznie)
        Me.exp_PrzesunieciePolaZadruku_I.Controls.Add(Me.GP_PrzesuniecieParzystej_I)
        Me.exp_PrzesunieciePolaZadruku_I.Controls.Add(Me.TLP_PrzesuniecieNieparzystej_I)
        Me.exp_PrzesunieciePolaZadruku_I.Controls.Add(Me.tlp_Wiersz)
        Me.exp_PrzesunieciePolaZadruku_I.Controls.Add(Me.ButtonX_Wyzeruj)
        Dim barSuwaki As New DevComponents.DotNetBar.Bar() With {.Name = "barSuwaki", .Dock = System.Windows.Forms.DockStyle.Top}
        barSuwaki.Items.Add(Me.SuwakWiersz) : barSuwaki.Items.Add(Me.SuwakKolumna)
        Me.exp_PrzesunieciePolaZadruku_I.Controls.Add(barSuwaki)
        Me.exp_PrzesunieciePolaZadruku_I.Controls.Add(Me.sb_PrzesuniecieWierszy)
        Me.exp_PrzesunieciePolaZadruku_I.Controls.Add(Me.sb_PrzesuniecieOnOff)
        Me.GB_Offset_I.Controls.Add(Me.tlp_Centrowanie)
        Me.GB_Offset_I.Controls.Add(Me.TLP_PZPapier_I)
        Me.GB_Offset_I.Controls.Add(Me.KeyPoint)
        Me.GB_Offset_I.Controls.Add(Me.ButtonX_Zamiana)
        Me.GB_Offset_I.Controls.Add(Me.LabelX_PZ_I)
        Me.GB_Offset_I.Controls.Add(Me.sb_OsiePapieru)
        Me.GB_Offset_I.Controls.Add(Me.ChB_CentrujOsPozioma_I)
        Me.GB_Offset_I.Controls.Add(Me.ChB_PasekKontrolnyPlyty_I)
        Me.GB_Offset_I.Controls.Add(Me.NUD_MarginesDolny_I)
        Me.GB_Offset_I.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Margines Dolny I", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GB_Offset_I.Controls.Add(Me.NUD_Lapki_I)
        Me.GB_Offset_I.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Lapki I", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GB_Offset_I.Controls.Add(Me.NUD_RPapieru_Wys_I)
        Me.GB_Offset_I.Controls.Add(New System.Windows.Forms.Label() With {.Text = "RPapieru Wys I", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GB_Offset_I.Controls.Add(Me.NUD_RPapieru_Szer_I)
        Me.GB_Offset_I.Controls.Add(New System.Windows.Forms.Label() With {.Text = "RPapieru Szer I", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GB_Offset_I.Controls.Add(Me.CB_papier_I)
        Me.GB_Offset_I.Controls.Add(New System.Windows.Forms.Label() With {.Text = "papier I", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GB_Offset_I.Controls.Add(Me.NUD_RPlyty_Wys_I)
        Me.GB_Offset_I.Controls.Add(New System.Windows.Forms.Label() With {.Text = "RPlyty Wys I", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GB_Offset_I.Controls.Add(Me.NUD_RPlyty_Szer_I)
        Me.GB_Offset_I.Controls.Add(New System.Windows.Forms.Label() With {.Text = "RPlyty Szer I", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GB_Offset_I.Controls.Add(Me.CB_plyty_I)
        Me.GB_Offset_I.Controls.Add(New System.Windows.Forms.Label() With {.Text = "plyty I", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.KeyPoint.Items.Add(Me.itemLeft)
        Me.KeyPoint.Items.Add(Me.itemTop)
        Me.KeyPoint.Items.Add(Me.itemRight)
        Me.KeyPoint.Items.Add(Me.itemBottom)
        Me.GB_CyfraI.Controls.Add(Me.TLP_Makieta)
        Me.GB_CyfraI.Controls.Add(Me.CB_template_cyfra)
        Me.GB_CyfraI.Controls.Add(New System.Windows.Forms.Label() With {.Text = "template cyfra", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GB_CyfraI.Controls.Add(Me.ChB_Cyfra_DodajParzysta)
        Me.GB_CyfraI.Controls.Add(Me.SB_PZ_CyfraPapier)
        Me.GB_CyfraI.Controls.Add(Me.NUD_RPapieru_Wys_Cyfra)
        Me.GB_CyfraI.Controls.Add(New System.Windows.Forms.Label() With {.Text = "RPapieru Wys Cyfra", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GB_CyfraI.Controls.Add(Me.NUD_RPapieru_Szer_Cyfra)
        Me.GB_CyfraI.Controls.Add(New System.Windows.Forms.Label() With {.Text = "RPapieru Szer Cyfra", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GB_CyfraI.Controls.Add(Me.CB_papier_cyfra)
        Me.GB_CyfraI.Controls.Add(New System.Windows.Forms.Label() With {.Text = "papier cyfra", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.exp_PlytyPapieryOffset_I.Controls.Add(Me.GB_CyfraI)
        Me.exp_PlytyPapieryOffset_I.Controls.Add(Me.GB_Offset_I)
        Me.exp_PlytyPapieryOffset_I.Controls.Add(Me.RB_TrybOffsetowy)
        Me.exp_OpcjeDodatkowe_I.Controls.Add(Me.Tlp_NPArkusze)
        Me.exp_OpcjeDodatkowe_I.Controls.Add(Me.nud_OstatniaScinka)
        Me.exp_OpcjeDodatkowe_I.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Ostatnia Scinka", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.exp_OpcjeDodatkowe_I.Controls.Add(Me.sb_OstatniaScinka)
        Me.GroupPanel_PRINERA.Controls.Add(Me.NUD_Sd_i)
        Me.GroupPanel_PRINERA.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Spacing DIInput", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GroupPanel_PRINERA.Controls.Add(Me.NUD_Sg_i)
        Me.GroupPanel_PRINERA.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Spacing GIInput", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GroupPanel_PRINERA.Controls.Add(Me.NUD_Sp_i)
        Me.GroupPanel_PRINERA.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Spacing PIInput", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GroupPanel_PRINERA.Controls.Add(Me.NUD_Sl_i)
        Me.GroupPanel_PRINERA.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Spacing LIInput", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GroupPanel_PRINERA.Controls.Add(Me.ButtonX_DwustronnyNiepelnyC)
        Me.GroupPanel_PRINERA.Controls.Add(Me.ButtonX_DwustronnyNiepelnyB)
        Me.GroupPanel_PRINERA.Controls.Add(Me.ButtonX_DwustronnyPelnyC)
        Me.GroupPanel_PRINERA.Controls.Add(Me.ButtonX_DwustronnyPelnyB)
        Me.GroupPanel_PRINERA.Controls.Add(Me.ButtonX_Jednostronny)
        Me.GroupPanel_PRINERA.Controls.Add(Me.ButtonX_DodatkowyObrot)
        Me.GroupPanel_PRINERA.Controls.Add(Me.Btn_Obrot_Uzytka90)
        Me.GroupPanel_PRINERA.Controls.Add(New DevComponents.DotNetBar.ButtonX() With {.Name = "Btn_Obrot_Uzytka0", .Text = "Obrot Uzytka 0", .Command = Me.CMD_MonoObrotUzytka0, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 26})
        Me.GroupPanel_PRINERA.Controls.Add(Me.NUD_VNetto_i)
        Me.GroupPanel_PRINERA.Controls.Add(New System.Windows.Forms.Label() With {.Text = "VNetto i", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GroupPanel_PRINERA.Controls.Add(Me.NUD_HNetto_i)
        Me.GroupPanel_PRINERA.Controls.Add(New System.Windows.Forms.Label() With {.Text = "HNetto i", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GroupPanel_PRINERA.Controls.Add(Me.NUD_UzytkiWiersze)
        Me.GroupPanel_PRINERA.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Uzytki Wiersze", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GroupPanel_PRINERA.Controls.Add(Me.NUD_UzytkiKolumny)
        Me.GroupPanel_PRINERA.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Uzytki Kolumny", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.Panel_ParametryI.Controls.Add(Me.exp_OpcjeDodatkowe_I)
        Me.Panel_ParametryI.Controls.Add(Me.exp_PrzesunieciePolaZadruku_I)
        Me.Panel_ParametryI.Controls.Add(Me.exp_PlytyPapieryOffset_I)
        Me.Panel_ParametryI.Controls.Add(Me.GroupPanel_PRINERA)
        Me.TableLayoutPanelFortyEight.Controls.Add(Me.ButtonX_2, 0, 0)
        Me.TableLayoutPanelFortyEight.Controls.Add(Me.ButtonX_4, 0, 1)
        Me.TableLayoutPanelFortyEight.Controls.Add(Me.ButtonX_8, 0, 2)
        Me.TableLayoutPanelFortyEight.Controls.Add(Me.ButtonX_12, 0, 3)
        Me.TableLayoutPanelFortyEight.Controls.Add(Me.ButtonX_16, 0, 4)
        Me.TableLayoutPanel14.Controls.Add(Me.ButtonX_RodzajOprawy, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.CBox_SchematFalcowania, 1, 1)
        Me.TableLayoutPanel14.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Schemat Falcowania", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.ButtonX_ZapiszDomyslnySchematFalcowania, 0, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.rm_Marki, 0, 3)
        Me.rm_Marki.Items.Add(Me.BrandC)
        Me.rm_Marki.Items.Add(Me.BrandB)
        Me.Panel_ParametryM.Controls.Add(Me.DataGridView_Obroty_M)
        Me.Panel_ParametryM.Controls.Add(Me.DataGridView_Skladka_M)
        Me.Panel_ParametryM.Controls.Add(Me.TableLayoutPanel14)
        Me.Panel_ParametryM.Controls.Add(Me.TableLayoutPanelFortyEight)
        Me.Panel_ParametryM.Controls.Add(Me.NUD_Sd_m)
        Me.Panel_ParametryM.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Spacing DMInput", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.Panel_ParametryM.Controls.Add(Me.NUD_Sg_m)
        Me.Panel_ParametryM.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Spacing GMInput", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.Panel_ParametryM.Controls.Add(Me.NUD_Sw_m)
        Me.Panel_ParametryM.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Spacing WMInput", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.Panel_ParametryM.Controls.Add(Me.NUD_Sz_m)
        Me.Panel_ParametryM.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Spacing ZMInput", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.Panel_ParametryM.Controls.Add(Me.NUD_VNetto_m)
        Me.Panel_ParametryM.Controls.Add(New System.Windows.Forms.Label() With {.Text = "VNetto m", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.Panel_ParametryM.Controls.Add(Me.NUD_HNetto_m)
        Me.Panel_ParametryM.Controls.Add(New System.Windows.Forms.Label() With {.Text = "HNetto m", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GP_ListaStronMono.Controls.Add(Me.TLP_OpenPDF_i)
        Me.TLP_OpenPDF_i.Controls.Add(Me.DGW_ListaPlikowI, 0, 0)
        Me.TLP_OpenPDF_i.SetColumnSpan(Me.DGW_ListaPlikowI, 2)
        Me.GP_ListaStronMono.Controls.Add(Me.ButtonX_SkopiujDoKsiazek)
        Me.GP_ListaStronMono.Controls.Add(Me.btn_Zapisz_I)
        Me.GP_ListaStronMono.Controls.Add(Me.ButtonX_WykonajIMakieteI)
        Me.GP_ListaStronMono.Controls.Add(Me.ButtonX3_WykonajImpozycje)
        Me.GP_ListaStronMono.Controls.Add(Me.ButtonX3_WykonajImpozycje_I)
        Me.GP_ListaStronMono.Controls.Add(Me.ListaPlikow)
        Me.GP_ListaStronMulti.Controls.Add(Me.TLP_OpenPDF_m)
        Me.TLP_OpenPDF_m.Controls.Add(Me.DGW_ListaPlikowM, 0, 0)
        Me.TLP_OpenPDF_m.SetColumnSpan(Me.DGW_ListaPlikowM, 2)
        Me.GP_ListaStronMulti.Controls.Add(Me.ButtonX_SkopiujDoAkcydensów)
        Me.GP_ListaStronMulti.Controls.Add(Me.btn_Zapisz_M)
        Me.GP_ListaStronMulti.Controls.Add(Me.ButtonX_WykonajIMakieteM)
        Me.GP_ListaStronMulti.Controls.Add(Me.ButtonX3_WykonajImpozycje_M)
        Me.GP_Arkusze_Prinera.Controls.Add(Me.DGW_Arkusze)
        Me.GP_Arkusze_Prinera.Controls.Add(Me.Tlp_Arkusze)
        Me.PanelExI_podklad.Controls.Add(Me.sc_VieweryI)
        Me.PanelExI_podklad.Controls.Add(Me.tlp_ZoomViewerI)
        Me.PanelExI_podklad.Controls.Add(Me.GP_Arkusze_Prinera)
        Me.PanelExI_podklad.Controls.Add(Me.Panel_ParametryI)
        Me.PanelExI_podklad.Controls.Add(Me.GP_ListaStronMono)
        Me.PanelExM_podklad.Controls.Add(Me.sc_VieweryM)
        Me.PanelExM_podklad.Controls.Add(Me.tlp_ZoomViewerM)
        Me.PanelExM_podklad.Controls.Add(Me.Panel_ParametryM)
        Me.PanelExM_podklad.Controls.Add(Me.GP_ListaStronMulti)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.DiesExpandablePanel)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.Button_Zapisz)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.Tlp_GenerujPlikiPogladowe)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.TLP_Wspolny)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.Label2)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.Label1)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.LabelX4)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.SB_Perfector)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.SB_DodajTrimBox)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.sb_PrzetworzPloterownica)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.ChB_OtworzOstatniFolder)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.ChB_OtworzOstatniPlik)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.ChB_Optymalizacja)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.sb_DodajSummary)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.SB_PytajZakres2)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.SB_PytajONazwe2)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.ButtonX_CO)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.ButtonX_LaczeniePlikow)
        Me.MenuPK_Prinera.SubItems.Add(Me.MenuLabelImp)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_Wyczysc_uzytek)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_Wyczysc_wiersz)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_WyczyscKolumne)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_Wyczysc_wszystkie_uzytki)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_Wyczysc_wszystkie_uzytki_all)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_UmiescNaUzytkach)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_UmiescNaUzytkachWiersz)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_UmiescNaUzytkachKolumna)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_Plus90)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_Plus180)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_Plus180Rzad)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_Plus180Kolumna)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_AutoWypelnianiePelne)
        Me.MenuPK_Prinera.SubItems.Add(Me.Item_ObliczIloscUzytkow)
        Me.MenuPK_Prinera.SubItems.Add(Me.Centralnie_Item)
        Me.MenuPK_Prinera.SubItems.Add(Me.LewegoGórnego_Item)
        Me.MenuPK_Prinera.SubItems.Add(Me.LewegoDolnego_Item)
        Me.MenuPK_Prinera.SubItems.Add(Me.PrawegoGórnego_Item)
        Me.MenuPK_Prinera.SubItems.Add(Me.PrawegoDolnego_Item)
        Me.MenuPK_Kreator.SubItems.Add(Me.MenuLabelKreator)
        Me.MenuPK_Kreator.SubItems.Add(Me.Item_Wyczysc_uzytekKreator)
        Me.MenuPK_Kreator.SubItems.Add(Me.Item_Wyczysc_wszystkie_uzytkiKreator)
        Me.MenuPK_Kreator.SubItems.Add(Me.Item_Wyczysc_wszystkie_uzytkiAllKreator)
        Me.MenuPK_Kreator.SubItems.Add(Me.Item_Plus180Kreator)
        Me.MenuPK_Kreator.SubItems.Add(Me.Btn_Podzielna2)
        Me.MenuPK_Kreator.SubItems.Add(Me.Btn_Podzielna3)
        Me.MenuPK_Kreator.SubItems.Add(Me.Btn_UsunPodzial)
        Me.Menu_Arkusze.SubItems.Add(Me.btn_WykonajBezTegoArkusza)
        Me.Menu_Arkusze.SubItems.Add(Me.btn_WykonajTylkoTenArkusz)
        Me.Menu_Arkusze.SubItems.Add(Me.ImpozycjaCzastkowa0)
        Me.Menu_Arkusze.SubItems.Add(Me.ImpozycjaCzastkowa1)
        Me.Menu_Arkusze.SubItems.Add(Me.ImpozycjaCzastkowa2)
        Me.MenuOpcjeiUstawienia.SubItems.Add(Me.ButtonItem5)
        Me.MenuOpcjeiUstawienia.SubItems.Add(Me.ButtonItem2)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_Powiel)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.ItemPrzeksztacStrone)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.ItemZmienRozmiar)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.ItemObroc)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.ItemDodajSpady)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_ZaznaczZeStrona)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_SkopiujZaznaczoneDoTabeli)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_EdytujWiersz)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_ZamienPlik)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_OdwrocZaznaczenie)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_ZaznaczNieujete)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_ZaznaczUjete)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Iten_ZaznaczParzyste)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_ZaznaczNieparzyste)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_ZaznaczWszystko)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_WierszPrzed)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_WyczyscWiersz)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_WierszPo)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_WstawPlikPRZED)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_WstawPilkPO)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_ZapiszZaznaczone)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_SzerokoscWysokosc)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_Kopiuj)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_Wytnij)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_Wklej)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_UsunWiersz)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_UsunStronyZPlikiem)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_UsunWakaty)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_OtworzAcrobat)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.item_JedenDoGory)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.item_JedenDodolu)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Item_ZnajdzStrone)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.KorygujToolStripMenuItem)
        Me.MenuPK_TabelaStron.SubItems.Add(Me.Ustaw_parametry_uzytka)
        Me.ContextMenuBar1.Items.Add(Me.MenuPK_TabelaStron)
        Me.ContextMenuBar1.Items.Add(Me.MenuPK_Prinera)
        Me.ContextMenuBar1.Items.Add(Me.MenuPK_Kreator)
        Me.ContextMenuBar1.Items.Add(Me.Menu_Arkusze)
        Me.ContextMenuBar1.Items.Add(Me.MenuOpcjeiUstawienia)
        Me.RibbonBar5.Items.Add(Me.Button_WczytajPDF)
        Me.RibbonBar5.Items.Add(Me.Button_WczytajPR)
        Me.RibbonBar5.Items.Add(Me.ButtonItem_NowaImpozycja2)
        Me.RibbonBar5.Items.Add(Me.ButtonItem_WczytajUstawienia2)
        Me.RibbonBar5.Items.Add(Me.ButtonItem_ZapiszUstawienia2)
        Me.RibbonBar5.Items.Add(Me.ButtonItem_ZapiszUstawieniaJako2)
        Me.RibbonBar5.Items.Add(Me.ButtonItem_ZamknijProgram2)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.Kreator_Start)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.Kreator_End)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.Btn_AutoObliczanie)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.btn_WlasnyRozmiarUzytka)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.btnWykonajSzablon)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.CB_template_I)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.RB_MakietaNajwyzej)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.ChB_SpadyRowne_i)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.NUD_KorektaRozmiaruPlyty)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.btn_KolejnoscDomyslna)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.btn_PolozenieArkuszyNiepelnych)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.Button_UsunNieaktywne)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.Label_Gorny_i)
        Me.RibbonBar_Uzytek_i.Items.Add(Me.Label_Dolny_i)
        Me.RibbonBar4.Items.Add(Me.Button_WczytajPDF3)
        Me.RibbonBar4.Items.Add(Me.ButtonItem_NowaImpozycja3)
        Me.RibbonBar4.Items.Add(Me.ButtonItem_ZapiszUstawienia3)
        Me.RibbonBar4.Items.Add(Me.ButtonItem_ZapiszUstawieniaJako3)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.btn_OnOff)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.btn_OffAll)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.btn_OnAll)
        Me.ButtonX_RodzajOprawy.SubItems.Add(Me.BI_KlejonaAOA)
        Me.ButtonX_RodzajOprawy.SubItems.Add(Me.BI_ZeszytowaAWA)
        Me.ButtonX_RodzajOprawy.SubItems.Add(Me.BI_SzytoKlejona)
        Me.ButtonX_RodzajOprawy.SubItems.Add(Me.BI_KlejonaANA)
        Me.ButtonX_RodzajOprawy.SubItems.Add(Me.BI_ZeszytowaANA)
        Me.ButtonX_RodzajOprawy.SubItems.Add(Me.BI_StronyPowielone)
        Me.ButtonX_RodzajOprawy.SubItems.Add(Me.BI_4Powielone)
        Me.ButtonX_RodzajOprawy.SubItems.Add(Me.BI_KartkiPowieloneK)
        Me.ButtonX_RodzajOprawy.SubItems.Add(Me.BI_SzytoKlejona4)
        ' The sheets (AWS) and leaves (AWSC) per section run their binding's command with the count as parameter.
        Dim sheetsPerSection = {Me.AWS1, Me.AWS2, Me.AWS3, Me.AWS4, Me.AWS5, Me.AWS6, Me.AWS7, Me.AWS8, Me.ActionButtonNine, Me.ActionButtonTen, Me.ActionButtonEleven, Me.ActionButtonTwelve}
        Dim leavesPerSection = {Me.AWSC1, Me.AWSC2, Me.AWSC3, Me.AWSC4, Me.AWSC5, Me.AWSC6, Me.AWSC7, Me.AWSC8, Me.AWSC9, Me.AWSC10, Me.AWSC11, Me.AWSC12}
        For i As Integer = 0 To 11
            With sheetsPerSection(i) : .Text = CStr(i + 1) : .Command = Me.CMD_BI_SzytoKlejona : .CommandParameter = i + 1 : End With
            With leavesPerSection(i) : .Text = CStr(i + 1) : .Command = Me.CMD_BI_SzytoKlejona4 : .CommandParameter = i + 1 : End With
        Next
        Me.BI_SzytoKlejona.SubItems.AddRange(sheetsPerSection)
        Me.BI_SzytoKlejona4.SubItems.AddRange(leavesPerSection)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.btn_PrzerzucDoNastepnej)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.btn_PrzerzucDoPoprzedniej)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.btn_PrzerzucDoPoprzedniej_Wew)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.btn_PrzerzucDoPoprzedniej_Zew)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.btn_PrzerzucDoNastepnej_Wew)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.btn_PrzerzucDoNastepnej_Zew)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.btn_PolozenieSkladkiNiekompletnej)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.ChB_SpadyRowne_m)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.Label_Gorny_m)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.Label_Dolny_m)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.Lbl_ArkuszeFalcowane)
        Me.RibbonBar_Uzytek_m.Items.Add(Me.Lbl_ArkuszeNieFalcowane)
        Me.RibbonBar11.Items.Add(Me.ButtonItem10)
        Me.RibbonBar11.Items.Add(Me.btn_StartNakladacz1)
        Me.RibbonBar11.Items.Add(Me.ButtonItem22)
        Me.RibbonBar11.Items.Add(Me.ButtonItem3)
        Me.RibbonBar11.Items.Add(Me.ButtonItem25)
        Me.RibbonBar11.Items.Add(Me.Button_EAN13_v2)
        Me.RibbonBar11.Items.Add(Me.ButtonItem13)
        Me.RibbonBar11.Items.Add(Me.ButtonItem26)
        Me.RibbonBar11.Items.Add(Me.ButtonItem27)
        Me.RibbonBar11.Items.Add(Me.ButtonItem33)
        Me.RibbonBar11.Items.Add(Me.ButtonItem1)
        Me.RibbonBar11.Items.Add(Me.ButtonItem4)
        Me.RibbonBar11.Items.Add(Me.btn_Dodatkowe)
        Me.RibbonBar11.Items.Add(Me.ButtonItem7)
        Me.RibbonBar11.Items.Add(Me.ButtonItem8)
        Me.RibbonBar11.Items.Add(Me.ButtonItem16)
        Me.RibbonBar11.Items.Add(Me.ButtonItem17)
        Me.RibbonBar11.Items.Add(Me.ButtonItem18)
        Me.RibbonBar11.Items.Add(Me.ButtonItem19)
        Me.RibbonBar11.Items.Add(Me.ButtonItem20)
        Me.RibbonBar11.Items.Add(Me.ButtonItem21)
        Me.RibbonBar11.Items.Add(Me.btn_StartNakladacz3)
        Me.RibbonBar11.Items.Add(Me.ButtonItem12)
        Me.RibbonBar11.Items.Add(Me.btn_StartNakladacz2)
        Me.RibbonBar11.Items.Add(Me.ButtonItem15)
        Me.RibbonBar11.Items.Add(Me.ButtonItem23)
        Me.RibbonBar11.Items.Add(Me.ButtonItem28)
        Me.RibbonBar11.Items.Add(Me.ButtonItem6)
        Me.RibbonBar11.Items.Add(Me.ButtonItem9)
        Me.RibbonBar11.Items.Add(Me.ButtonItem11)
        Me.RibbonBar11.Items.Add(Me.Button_EAN13EAN8)
        Me.RibbonBar11.Items.Add(Me.ButtonItem32)
        Me.RibbonBar3.Items.Add(Me.Button_TrimOryginal)
        Me.RibbonBar3.Items.Add(Me.Button_TrimOryginal0Spad)
        Me.RibbonBar3.Items.Add(Me.Button_TrimOryginal3Spad)
        Me.RibbonBar3.Items.Add(Me.Button_TrimKorekta0Spad)
        Me.RibbonBar3.Items.Add(Me.Button_TrimKorekta3Spad)
        Me.RibbonBar1.Items.Add(Me.Button_Ustawienia)
        Me.RibbonBar1.Items.Add(Me.ZapiszWstegaImpo)
        Me.RibbonBar1.Items.Add(Me.ZapiszWstegaMulti)
        Me.RibbonBar1.Items.Add(Me.buttonBialy2014)
        Me.RibbonBar1.Items.Add(Me.buttonCzarny2014)
        Me.RibbonBar1.Items.Add(Me.buttonSzary2014)
        Me.RibbonBar1.Items.Add(Me.Button_OtworzMyPrinera)
        Me.RibbonBar1.Items.Add(Me.Button_OProgramie)
        Me.RibbonBar1.Items.Add(Me.Button_Aktywacja)
        Me.RibbonBar1.Items.Add(Me.LabelItemPS)
        Me.RibbonPanel_Prinera.Controls.Add(Me.RibbonBar_Uzytek_i)
        Me.RibbonPanel_Prinera.Controls.Add(Me.RibbonBar5)
        Me.RibbonPanel_MultiPrinera.Controls.Add(Me.RibbonBar_Uzytek_m)
        Me.RibbonPanel_MultiPrinera.Controls.Add(Me.RibbonBar4)
        Me.RibbonPanel_Narzedzia.Controls.Add(Me.RibbonBar11)
        Me.RibbonPanel_Narzedzia.Controls.Add(Me.RibbonBar3)
        Me.RibbonPanel_Narzedzia.Controls.Add(Me.RibbonBar1)
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel_Prinera)
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel_MultiPrinera)
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel_Narzedzia)
        Me.RibbonControl1.Items.Add(Me.Office2007StartButton1)
        Me.RibbonControl1.Items.Add(Me.RibbonTabItem_PRINERA)
        Me.RibbonControl1.Items.Add(Me.RibbonTabItem_MULTI)
        Me.RibbonControl1.Items.Add(Me.RibbonTabItem_Narzedzia)
        Me.Bar1.Items.Add(Me.LabelX_Status)
        Me.Bar1.Items.Add(Me.Label_nazwa)
        Me.Bar1.Items.Add(Me.Lbl_StatusLicencji)
        Me.Bar1.Items.Add(Me.lbl_Trial)
        Me.Bar1.Items.Add(Me.EduLabelItem)
        For i As Integer = 1 To 2 : Me.TLP_OpenPDF_i.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Next
        Me.TLP_OpenPDF_i.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100)) : Me.TLP_OpenPDF_i.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 0))
        For i As Integer = 1 To 2 : Me.TLP_OpenPDF_m.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Next
        Me.TLP_OpenPDF_m.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100)) : Me.TLP_OpenPDF_m.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 0))
        For i As Integer = 1 To 12 : Me.tlp_ZoomViewerI.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8)) : Next
        For i As Integer = 1 To 12 : Me.tlp_ZoomViewerM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8)) : Next
        For i As Integer = 1 To 2 : Me.sc_VieweryI.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Next
        For i As Integer = 1 To 2 : Me.sc_VieweryM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Next
        For i As Integer = 1 To 15 : Me.TLP_Znaczniki.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6)) : Next
        For i As Integer = 1 To 5 : Me.Tlp_Arkusze.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20)) : Next
        Me.TLP_PrzesuniecieParzystej_I.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Me.TLP_PrzesuniecieParzystej_I.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.TLP_PrzesuniecieNieparzystej_I.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Me.TLP_PrzesuniecieNieparzystej_I.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.tlp_Wiersz.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Me.tlp_Wiersz.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.tlp_Centrowanie.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Me.tlp_Centrowanie.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.tlp_Centrowanie.SetColumnSpan(Me.btn_Centrowanie, 2)
        Me.tlp_Centrowanie.SetColumnSpan(Me.rb_Centruj, 2)
        Me.tlp_Centrowanie.SetColumnSpan(Me.rb_Przesun, 2)
        Me.TLP_PZPapier_I.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Me.TLP_PZPapier_I.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.TLP_PZPapier_I.SetColumnSpan(Me.sb_PoleZadruku, 2)
        Me.TLP_PZPapier_I.SetColumnSpan(Me.sb_PoleZadrukuChwyt, 2)
        Me.TLP_PZPapier_I.SetColumnSpan(Me.sb_RozmiarPapieru, 2)
        Me.TLP_PZPapier_I.SetColumnSpan(Me.sb_RozmiarPapieruChwyt, 2)
        Me.TLP_PZPapier_I.SetColumnSpan(Me.sb_RozmiarPlyty, 2)
        Me.TLP_Makieta.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Me.TLP_Makieta.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.TLP_Makieta.SetColumnSpan(Me.sb_RozmiarMakiety, 2)
        Me.TLP_Makieta.SetColumnSpan(Me.SB_DodajMakieteCyfra, 2)
        Me.TLP_Makieta.SetColumnSpan(Me.RB_MakietaCyfraNajwyzej, 2)
        Me.Tlp_GenerujPlikiPogladowe.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Me.Tlp_GenerujPlikiPogladowe.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.Tlp_GenerujPlikiPogladowe.SetColumnSpan(Me.ChB_GenerujPrevJpg, 2)
        Me.TLP_Wspolny.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Me.TLP_Wspolny.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.TLP_Wspolny.SetColumnSpan(Me.sb_PoleZadruku_ZMB, 2)
        Me.TLP_Wspolny.SetColumnSpan(Me.sb_PoleZadrukuChwyt_ZMB, 2)
        Me.TLP_Wspolny.SetColumnSpan(Me.sb_RozmiarPapieru_ZMB, 2)
        Me.TLP_Wspolny.SetColumnSpan(Me.sb_RozmiarPapieruChwyt_ZMB, 2)
        Me.TLP_Wspolny.SetColumnSpan(Me.sb_RozmiarPlyty_ZMB, 2)
        Me.TLP_Wspolny.SetColumnSpan(Me.sb_RozmiarMakiety_ZMB, 2)
        Me.Tlp_NPArkusze.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Me.Tlp_NPArkusze.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.Tlp_NPArkusze.SetColumnSpan(Me.sb_PokazujArkusz, 2)
        Me.Tlp_NPArkusze.SetColumnSpan(Me.sb_PominKrancowe, 2)
        Me.TableLayoutPanelFortyEight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Me.TableLayoutPanelFortyEight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.TableLayoutPanelFortyEight.SetColumnSpan(Me.ButtonX_2, 2)
        Me.TableLayoutPanelFortyEight.SetColumnSpan(Me.ButtonX_4, 2)
        Me.TableLayoutPanelFortyEight.SetColumnSpan(Me.ButtonX_8, 2)
        Me.TableLayoutPanelFortyEight.SetColumnSpan(Me.ButtonX_12, 2)
        Me.TableLayoutPanelFortyEight.SetColumnSpan(Me.ButtonX_16, 2)
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.TableLayoutPanel14.SetColumnSpan(Me.ButtonX_RodzajOprawy, 2)
        Me.TableLayoutPanel14.SetColumnSpan(Me.ButtonX_ZapiszDomyslnySchematFalcowania, 2)
        Me.TableLayoutPanel14.SetColumnSpan(Me.rm_Marki, 2)
        Me.Split_MonoMulti.Panel1.Controls.Add(Me.PanelExI_podklad)
        ' Each preview shows its own PDF document, which GetViewer*Document hand out to be loaded and closed.
        For Each v In {Me.Viewer1I, Me.Viewer2I, Me.Viewer1M, Me.Viewer2M} : v.Document = New O2S.Components.PDFView4NET.PDFDocument(Me.Components) : Next
        Me.ContextMenuBar1.SetContextMenuEx(Me.DGW_ListaPlikowI, Me.MenuPK_TabelaStron)
        Me.ContextMenuBar1.SetContextMenuEx(Me.DGW_ListaPlikowM, Me.MenuPK_TabelaStron)
        Me.ContextMenuBar1.SetContextMenuEx(Me.DGW_Arkusze, Me.Menu_Arkusze)
        Me.Split_MonoMulti.Panel2.Controls.Add(Me.PanelExM_podklad)
        Me.ClientSize = New System.Drawing.Size(1200, 750)
        Me.KeyPreview = True
        Me.Text = "Prinera"
        Me.Name = "Form_Glowna"
        Me.Controls.Add(Me.Split_MonoMulti)
        Me.Controls.Add(Me.exp_OpcjeWykonczeniowe)
        Me.Controls.Add(Me.TLP_Znaczniki)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
