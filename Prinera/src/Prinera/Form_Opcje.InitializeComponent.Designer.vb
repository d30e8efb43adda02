Namespace Prinera
Partial Class Form_Opcje

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ZC_Parametry = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Button_KolorZnacznikaCiecia = New DevComponents.DotNetBar.ButtonX()
        Me.ZnacznikiCieciaOdleglosc = New NumericUpDown()
        Me.ZnacznikiCieciaGrubosc = New NumericUpDown()
        Me.GP_RoznicaRozmiarow = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.NUD_RoznicaRozmiarow = New NumericUpDown()
        Me.NavigationPanePanel1 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.SB_Linearyzacja = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_zmiana_rozmiaru = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_PrzeskladajAuto = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_fraza = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_ZapisujUstawienia = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_Nadpisuj = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_fraza2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_Wierszami = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_Ukryj = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_PdfVersion_16 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ChB_PdfVersion_15 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ChB_PdfVersion_14 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ChB_PdfVersion_13 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.NavigationPanePanel2 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.TextBoxX_Tytul = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX_Autor = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX_Temat = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX_Keywords = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.NavigationPanePanel3 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.ButtonX_UsunPapiery = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_EdytujPapiery = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DodajPapier = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_PrzywrocPapiery = New DevComponents.DotNetBar.ButtonX()
        Me.DGWX_RozmiaryPapierow = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.ButtonX_RozmiaryPodstawoweKreator = New DevComponents.DotNetBar.ButtonX()
        Me.NavigationPanePanel4 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.ButtonX_EdytujPlyty = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_PrzywrocPlyty = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DodajPlyte = New DevComponents.DotNetBar.ButtonX()
        Me.DGWX_RozmiaryPlyt = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.ButtonX_UsunPlyty = New DevComponents.DotNetBar.ButtonX()
        Me.NavigationPanePanel5 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.SB_UmiescMakiety = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_RysujSrodek12 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.NUD_Odstep12 = New NumericUpDown()
        Me.SB_KreatorDodajZnacznikiCiecia = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.PictureBoxA = New System.Windows.Forms.PictureBox()
        Me.PictureBoxB = New System.Windows.Forms.PictureBox()
        Me.SB_KreatorRoznicaRozmiarow = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_ChwytNew = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.NavigationPanePanel6 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.NUD_PolozenieKodu = New System.Windows.Forms.NumericUpDown()
        Me.NUD_PolozenieRamki = New System.Windows.Forms.NumericUpDown()
        Me.NUD_PolozenieNumeru = New System.Windows.Forms.NumericUpDown()
        Me.SB_RysujRamkeZNazwa = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Nud_Margines = New System.Windows.Forms.NumericUpDown()
        Me.Nud_KonturLineSize = New System.Windows.Forms.NumericUpDown()
        Me.Btn_KolorKonturLine = New DevComponents.DotNetBar.ButtonX()
        Me.SB_RysujNettoLine = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_RysujMargLine = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_RysujKod = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_RysujNr = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Nud_TekstSize = New System.Windows.Forms.NumericUpDown()
        Me.SB_RysujBruttoLine = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Btn_KolorTekst = New DevComponents.DotNetBar.ButtonX()
        Me.Nud_MargLineSize = New System.Windows.Forms.NumericUpDown()
        Me.SB_MargLineStyle = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Btn_KolorMargLine = New DevComponents.DotNetBar.ButtonX()
        Me.Nud_NettoLineSize = New System.Windows.Forms.NumericUpDown()
        Me.SB_NettoLineStyle = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Btn_KolorNettoLine = New DevComponents.DotNetBar.ButtonX()
        Me.SB_BruttoLineStyle = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Btn_KolorBruttoLine = New DevComponents.DotNetBar.ButtonX()
        Me.Nud_BruttoLineSize = New System.Windows.Forms.NumericUpDown()
        Me.NavigationPanePanel8 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.SB_OznaczenieSzerokosciArkuszaZMB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_PaskiDensytometryczneNad = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ValueSpinnerSecondary = New Windows.Forms.NumericUpDown()
        Me.ValueSpinnerPrimary = New Windows.Forms.NumericUpDown()
        Me.chb_ZMP_P_X = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chb_ZMP_P_R = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chb_ZMP_P_L = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chb_ZMP_P_LR = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.sb_ZMB_P_SYM = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.chb_ZMP_N_X = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chb_ZMP_N_R = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chb_ZMP_N_L = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chb_ZMP_N_LR = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.sb_ZMB_N_13 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.NavigationPanePanel9 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.NavigationPanePanel7 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.NavigationPane = New DevComponents.DotNetBar.NavigationPane()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem5 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem8 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem9 = New DevComponents.DotNetBar.ButtonItem()
        Me.SuwakNieparzysty = New DevComponents.DotNetBar.ButtonItem()
        Me.SuwakParzysty = New DevComponents.DotNetBar.ButtonItem()
        Me.SliderNieparzysty = New DevComponents.DotNetBar.SliderItem()
        Me.SliderParzysty = New DevComponents.DotNetBar.SliderItem()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonOK2 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.ZC_Parametry.Name = "ZC_Parametry"
        Me.ZC_Parametry.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZC_Parametry.Height = 140
        Me.ZC_Parametry.Text = "ZC Parametry"
        Me.Button_KolorZnacznikaCiecia.Name = "Button_KolorZnacznikaCiecia"
        Me.Button_KolorZnacznikaCiecia.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button_KolorZnacznikaCiecia.Height = 26
        Me.Button_KolorZnacznikaCiecia.Text = "Kolor Znacznika Ciecia"
        Me.ZnacznikiCieciaOdleglosc.Name = "ZnacznikiCieciaOdleglosc"
        Me.ZnacznikiCieciaOdleglosc.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZnacznikiCieciaOdleglosc.Height = 26
        Me.ZnacznikiCieciaGrubosc.Name = "ZnacznikiCieciaGrubosc"
        Me.ZnacznikiCieciaGrubosc.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZnacznikiCieciaGrubosc.Height = 26
        Me.GP_RoznicaRozmiarow.Name = "GP_RoznicaRozmiarow"
        Me.GP_RoznicaRozmiarow.Dock = System.Windows.Forms.DockStyle.Top
        Me.GP_RoznicaRozmiarow.Height = 72
        Me.GP_RoznicaRozmiarow.Text = "Roznica Rozmiarow"
        Me.NUD_RoznicaRozmiarow.Name = "NUD_RoznicaRozmiarow"
        Me.NUD_RoznicaRozmiarow.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_RoznicaRozmiarow.Height = 26
        Me.NavigationPanePanel1.Name = "NavigationPanePanel1"
        Me.NavigationPanePanel1.AutoScroll = True
        Me.NavigationPanePanel1.ParentItem = Me.ButtonItem1
        Me.NavigationPanePanel1.Text = "Navigation Pane Panel 1"
        Me.SB_Linearyzacja.Name = "SB_Linearyzacja"
        Me.SB_Linearyzacja.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_Linearyzacja.Height = 26
        Me.SB_Linearyzacja.Text = "Linearyzacja"
        Me.SB_zmiana_rozmiaru.Name = "SB_zmiana_rozmiaru"
        Me.SB_zmiana_rozmiaru.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_zmiana_rozmiaru.Height = 26
        Me.SB_zmiana_rozmiaru.Text = "zmiana rozmiaru"
        Me.SB_PrzeskladajAuto.Name = "SB_PrzeskladajAuto"
        Me.SB_PrzeskladajAuto.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_PrzeskladajAuto.Height = 26
        Me.SB_PrzeskladajAuto.Text = "Przeskladaj Auto"
        Me.SB_fraza.Name = "SB_fraza"
        Me.SB_fraza.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_fraza.Height = 26
        Me.SB_fraza.Text = "fraza"
        Me.SB_ZapisujUstawienia.Name = "SB_ZapisujUstawienia"
        Me.SB_ZapisujUstawienia.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_ZapisujUstawienia.Height = 26
        Me.SB_ZapisujUstawienia.Text = "Zapisuj Ustawienia"
        Me.SB_Nadpisuj.Name = "SB_Nadpisuj"
        Me.SB_Nadpisuj.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_Nadpisuj.Height = 26
        Me.SB_Nadpisuj.Text = "Nadpisuj"
        Me.SB_fraza2.Name = "SB_fraza2"
        Me.SB_fraza2.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_fraza2.Height = 26
        Me.SB_fraza2.Text = "fraza 2"
        Me.SB_Wierszami.Name = "SB_Wierszami"
        Me.SB_Wierszami.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_Wierszami.Height = 26
        Me.SB_Wierszami.Text = "Wierszami"
        Me.SB_Ukryj.Name = "SB_Ukryj"
        Me.SB_Ukryj.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_Ukryj.Height = 26
        Me.SB_Ukryj.Text = "Ukryj"
        Me.ChB_PdfVersion_16.Name = "ChB_PdfVersion_16"
        Me.ChB_PdfVersion_16.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChB_PdfVersion_16.Height = 26
        Me.ChB_PdfVersion_16.Text = "Pdf Version 16"
        Me.ChB_PdfVersion_15.Name = "ChB_PdfVersion_15"
        Me.ChB_PdfVersion_15.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChB_PdfVersion_15.Height = 26
        Me.ChB_PdfVersion_15.Text = "Pdf Version 15"
        Me.ChB_PdfVersion_14.Name = "ChB_PdfVersion_14"
        Me.ChB_PdfVersion_14.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChB_PdfVersion_14.Height = 26
        Me.ChB_PdfVersion_14.Text = "Pdf Version 14"
        Me.ChB_PdfVersion_13.Name = "ChB_PdfVersion_13"
        Me.ChB_PdfVersion_13.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChB_PdfVersion_13.Height = 26
        Me.ChB_PdfVersion_13.Text = "Pdf Version 13"
        Me.NavigationPanePanel2.Name = "NavigationPanePanel2"
        Me.NavigationPanePanel2.AutoScroll = True
        Me.NavigationPanePanel2.ParentItem = Me.ButtonItem2
        Me.NavigationPanePanel2.Text = "Navigation Pane Panel 2"
        Me.TextBoxX_Tytul.Name = "TextBoxX_Tytul"
        Me.TextBoxX_Tytul.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxX_Tytul.Height = 26
        Me.TextBoxX_Autor.Name = "TextBoxX_Autor"
        Me.TextBoxX_Autor.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxX_Autor.Height = 26
        Me.TextBoxX_Temat.Name = "TextBoxX_Temat"
        Me.TextBoxX_Temat.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxX_Temat.Height = 26
        Me.TextBoxX_Keywords.Name = "TextBoxX_Keywords"
        Me.TextBoxX_Keywords.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxX_Keywords.Height = 26
        Me.NavigationPanePanel3.Name = "NavigationPanePanel3"
        Me.NavigationPanePanel3.AutoScroll = True
        Me.NavigationPanePanel3.ParentItem = Me.ButtonItem3
        Me.NavigationPanePanel3.Text = "Navigation Pane Panel 3"
        Me.ButtonX_UsunPapiery.Name = "ButtonX_UsunPapiery"
        Me.ButtonX_UsunPapiery.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_UsunPapiery.Height = 26
        Me.ButtonX_UsunPapiery.Text = "Usun Papiery"
        Me.ButtonX_EdytujPapiery.Name = "ButtonX_EdytujPapiery"
        Me.ButtonX_EdytujPapiery.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_EdytujPapiery.Height = 26
        Me.ButtonX_EdytujPapiery.Text = "Edytuj Papiery"
        Me.ButtonX_DodajPapier.Name = "ButtonX_DodajPapier"
        Me.ButtonX_DodajPapier.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_DodajPapier.Height = 26
        Me.ButtonX_DodajPapier.Text = "Dodaj Papier"
        Me.ButtonX_PrzywrocPapiery.Name = "ButtonX_PrzywrocPapiery"
        Me.ButtonX_PrzywrocPapiery.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_PrzywrocPapiery.Height = 26
        Me.ButtonX_PrzywrocPapiery.Text = "Przywroc Papiery"
        Me.DGWX_RozmiaryPapierow.Name = "DGWX_RozmiaryPapierow"
        Me.DGWX_RozmiaryPapierow.Dock = System.Windows.Forms.DockStyle.Top
        Me.DGWX_RozmiaryPapierow.Height = 200
        Me.ButtonX_RozmiaryPodstawoweKreator.Name = "ButtonX_RozmiaryPodstawoweKreator"
        Me.ButtonX_RozmiaryPodstawoweKreator.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_RozmiaryPodstawoweKreator.Height = 26
        Me.ButtonX_RozmiaryPodstawoweKreator.Text = "Rozmiary Podstawowe Kreator"
        Me.NavigationPanePanel4.Name = "NavigationPanePanel4"
        Me.NavigationPanePanel4.AutoScroll = True
        Me.NavigationPanePanel4.ParentItem = Me.ButtonItem4
        Me.NavigationPanePanel4.Text = "Navigation Pane Panel 4"
        Me.ButtonX_EdytujPlyty.Name = "ButtonX_EdytujPlyty"
        Me.ButtonX_EdytujPlyty.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_EdytujPlyty.Height = 26
        Me.ButtonX_EdytujPlyty.Text = "Edytuj Plyty"
        Me.ButtonX_PrzywrocPlyty.Name = "ButtonX_PrzywrocPlyty"
        Me.ButtonX_PrzywrocPlyty.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_PrzywrocPlyty.Height = 26
        Me.ButtonX_PrzywrocPlyty.Text = "Przywroc Plyty"
        Me.ButtonX_DodajPlyte.Name = "ButtonX_DodajPlyte"
        Me.ButtonX_DodajPlyte.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_DodajPlyte.Height = 26
        Me.ButtonX_DodajPlyte.Text = "Dodaj Plyte"
        Me.DGWX_RozmiaryPlyt.Name = "DGWX_RozmiaryPlyt"
        Me.DGWX_RozmiaryPlyt.Dock = System.Windows.Forms.DockStyle.Top
        Me.DGWX_RozmiaryPlyt.Height = 200
        Me.ButtonX_UsunPlyty.Name = "ButtonX_UsunPlyty"
        Me.ButtonX_UsunPlyty.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonX_UsunPlyty.Height = 26
        Me.ButtonX_UsunPlyty.Text = "Usun Plyty"
        Me.NavigationPanePanel5.Name = "NavigationPanePanel5"
        Me.NavigationPanePanel5.AutoScroll = True
        Me.NavigationPanePanel5.ParentItem = Me.ButtonItem5
        Me.NavigationPanePanel5.Text = "Navigation Pane Panel 5"
        Me.SB_UmiescMakiety.Name = "SB_UmiescMakiety"
        Me.SB_UmiescMakiety.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_UmiescMakiety.Height = 26
        Me.SB_UmiescMakiety.Text = "Umiesc Makiety"
        Me.sb_RysujSrodek12.Name = "sb_RysujSrodek12"
        Me.sb_RysujSrodek12.Dock = System.Windows.Forms.DockStyle.Top
        Me.sb_RysujSrodek12.Height = 26
        Me.sb_RysujSrodek12.Text = "Rysuj Srodek 12"
        Me.NUD_Odstep12.Name = "NUD_Odstep12"
        Me.NUD_Odstep12.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_Odstep12.Height = 26
        Me.SB_KreatorDodajZnacznikiCiecia.Name = "SB_KreatorDodajZnacznikiCiecia"
        Me.SB_KreatorDodajZnacznikiCiecia.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_KreatorDodajZnacznikiCiecia.Height = 26
        Me.SB_KreatorDodajZnacznikiCiecia.Text = "Kreator Dodaj Znaczniki Ciecia"
        Me.PictureBoxA.Name = "PictureBoxA"
        Me.PictureBoxA.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBoxA.Height = 200
        Me.PictureBoxB.Name = "PictureBoxB"
        Me.PictureBoxB.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBoxB.Height = 200
        Me.SB_KreatorRoznicaRozmiarow.Name = "SB_KreatorRoznicaRozmiarow"
        Me.SB_KreatorRoznicaRozmiarow.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_KreatorRoznicaRozmiarow.Height = 26
        Me.SB_KreatorRoznicaRozmiarow.Text = "Kreator Roznica Rozmiarow"
        Me.SB_ChwytNew.Name = "SB_ChwytNew"
        Me.SB_ChwytNew.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_ChwytNew.Height = 26
        Me.SB_ChwytNew.Text = "Chwyt New"
        Me.NavigationPanePanel6.Name = "NavigationPanePanel6"
        Me.NavigationPanePanel6.AutoScroll = True
        Me.NavigationPanePanel6.ParentItem = Me.ButtonItem6
        Me.NavigationPanePanel6.Text = "Navigation Pane Panel 6"
        Me.NUD_PolozenieKodu.Name = "NUD_PolozenieKodu"
        Me.NUD_PolozenieKodu.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_PolozenieKodu.Height = 26
        Me.NUD_PolozenieRamki.Name = "NUD_PolozenieRamki"
        Me.NUD_PolozenieRamki.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_PolozenieRamki.Height = 26
        Me.NUD_PolozenieNumeru.Name = "NUD_PolozenieNumeru"
        Me.NUD_PolozenieNumeru.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_PolozenieNumeru.Height = 26
        Me.SB_RysujRamkeZNazwa.Name = "SB_RysujRamkeZNazwa"
        Me.SB_RysujRamkeZNazwa.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_RysujRamkeZNazwa.Height = 26
        Me.SB_RysujRamkeZNazwa.Text = "Rysuj Ramke ZNazwa"
        Me.Nud_Margines.Name = "Nud_Margines"
        Me.Nud_Margines.Dock = System.Windows.Forms.DockStyle.Top
        Me.Nud_Margines.Height = 26
        Me.Nud_KonturLineSize.Name = "Nud_KonturLineSize"
        Me.Nud_KonturLineSize.Dock = System.Windows.Forms.DockStyle.Top
        Me.Nud_KonturLineSize.Height = 26
        Me.Btn_KolorKonturLine.Name = "Btn_KolorKonturLine"
        Me.Btn_KolorKonturLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.Btn_KolorKonturLine.Height = 26
        Me.Btn_KolorKonturLine.Text = "Kolor Kontur Line"
        Me.SB_RysujNettoLine.Name = "SB_RysujNettoLine"
        Me.SB_RysujNettoLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_RysujNettoLine.Height = 26
        Me.SB_RysujNettoLine.Text = "Rysuj Netto Line"
        Me.SB_RysujMargLine.Name = "SB_RysujMargLine"
        Me.SB_RysujMargLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_RysujMargLine.Height = 26
        Me.SB_RysujMargLine.Text = "Rysuj Marg Line"
        Me.SB_RysujKod.Name = "SB_RysujKod"
        Me.SB_RysujKod.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_RysujKod.Height = 26
        Me.SB_RysujKod.Text = "Rysuj Kod"
        Me.SB_RysujNr.Name = "SB_RysujNr"
        Me.SB_RysujNr.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_RysujNr.Height = 26
        Me.SB_RysujNr.Text = "Rysuj Nr"
        Me.Nud_TekstSize.Name = "Nud_TekstSize"
        Me.Nud_TekstSize.Dock = System.Windows.Forms.DockStyle.Top
        Me.Nud_TekstSize.Height = 26
        Me.SB_RysujBruttoLine.Name = "SB_RysujBruttoLine"
        Me.SB_RysujBruttoLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_RysujBruttoLine.Height = 26
        Me.SB_RysujBruttoLine.Text = "Rysuj Brutto Line"
        Me.Btn_KolorTekst.Name = "Btn_KolorTekst"
        Me.Btn_KolorTekst.Dock = System.Windows.Forms.DockStyle.Top
        Me.Btn_KolorTekst.Height = 26
        Me.Btn_KolorTekst.Text = "Kolor Tekst"
        Me.Nud_MargLineSize.Name = "Nud_MargLineSize"
        Me.Nud_MargLineSize.Dock = System.Windows.Forms.DockStyle.Top
        Me.Nud_MargLineSize.Height = 26
        Me.SB_MargLineStyle.Name = "SB_MargLineStyle"
        Me.SB_MargLineStyle.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_MargLineStyle.Height = 26
        Me.SB_MargLineStyle.Text = "Marg Line Style"
        Me.Btn_KolorMargLine.Name = "Btn_KolorMargLine"
        Me.Btn_KolorMargLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.Btn_KolorMargLine.Height = 26
        Me.Btn_KolorMargLine.Text = "Kolor Marg Line"
        Me.Nud_NettoLineSize.Name = "Nud_NettoLineSize"
        Me.Nud_NettoLineSize.Dock = System.Windows.Forms.DockStyle.Top
        Me.Nud_NettoLineSize.Height = 26
        Me.SB_NettoLineStyle.Name = "SB_NettoLineStyle"
        Me.SB_NettoLineStyle.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_NettoLineStyle.Height = 26
        Me.SB_NettoLineStyle.Text = "Netto Line Style"
        Me.Btn_KolorNettoLine.Name = "Btn_KolorNettoLine"
        Me.Btn_KolorNettoLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.Btn_KolorNettoLine.Height = 26
        Me.Btn_KolorNettoLine.Text = "Kolor Netto Line"
        Me.SB_BruttoLineStyle.Name = "SB_BruttoLineStyle"
        Me.SB_BruttoLineStyle.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_BruttoLineStyle.Height = 26
        Me.SB_BruttoLineStyle.Text = "Brutto Line Style"
        Me.Btn_KolorBruttoLine.Name = "Btn_KolorBruttoLine"
        Me.Btn_KolorBruttoLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.Btn_KolorBruttoLine.Height = 26
        Me.Btn_KolorBruttoLine.Text = "Kolor Brutto Line"
        Me.Nud_BruttoLineSize.Name = "Nud_BruttoLineSize"
        Me.Nud_BruttoLineSize.Dock = System.Windows.Forms.DockStyle.Top
        Me.Nud_BruttoLineSize.Height = 26
        Me.NavigationPanePanel8.Name = "NavigationPanePanel8"
        Me.NavigationPanePanel8.AutoScroll = True
        Me.NavigationPanePanel8.ParentItem = Me.ButtonItem8
        Me.NavigationPanePanel8.Text = "Navigation Pane Panel 8"
        Me.SB_OznaczenieSzerokosciArkuszaZMB.Name = "SB_OznaczenieSzerokosciArkuszaZMB"
        Me.SB_OznaczenieSzerokosciArkuszaZMB.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_OznaczenieSzerokosciArkuszaZMB.Height = 26
        Me.SB_OznaczenieSzerokosciArkuszaZMB.Text = "Oznaczenie Szerokosci Arkusza ZMB"
        Me.SB_PaskiDensytometryczneNad.Name = "SB_PaskiDensytometryczneNad"
        Me.SB_PaskiDensytometryczneNad.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_PaskiDensytometryczneNad.Height = 26
        Me.SB_PaskiDensytometryczneNad.Text = "Paski Densytometryczne Nad"
        Me.ValueSpinnerSecondary.Name = "ValueSpinnerSecondary"
        Me.ValueSpinnerSecondary.Dock = System.Windows.Forms.DockStyle.Top
        Me.ValueSpinnerSecondary.Height = 26
        Me.ValueSpinnerPrimary.Name = "ValueSpinnerPrimary"
        Me.ValueSpinnerPrimary.Dock = System.Windows.Forms.DockStyle.Top
        Me.ValueSpinnerPrimary.Height = 26
        Me.chb_ZMP_P_X.Name = "chb_ZMP_P_X"
        Me.chb_ZMP_P_X.Dock = System.Windows.Forms.DockStyle.Top
        Me.chb_ZMP_P_X.Height = 26
        Me.chb_ZMP_P_X.Text = "ZMP P X"
        Me.chb_ZMP_P_R.Name = "chb_ZMP_P_R"
        Me.chb_ZMP_P_R.Dock = System.Windows.Forms.DockStyle.Top
        Me.chb_ZMP_P_R.Height = 26
        Me.chb_ZMP_P_R.Text = "ZMP P R"
        Me.chb_ZMP_P_L.Name = "chb_ZMP_P_L"
        Me.chb_ZMP_P_L.Dock = System.Windows.Forms.DockStyle.Top
        Me.chb_ZMP_P_L.Height = 26
        Me.chb_ZMP_P_L.Text = "ZMP P L"
        Me.chb_ZMP_P_LR.Name = "chb_ZMP_P_LR"
        Me.chb_ZMP_P_LR.Dock = System.Windows.Forms.DockStyle.Top
        Me.chb_ZMP_P_LR.Height = 26
        Me.chb_ZMP_P_LR.Text = "ZMP P LR"
        Me.sb_ZMB_P_SYM.Name = "sb_ZMB_P_SYM"
        Me.sb_ZMB_P_SYM.Dock = System.Windows.Forms.DockStyle.Top
        Me.sb_ZMB_P_SYM.Height = 26
        Me.sb_ZMB_P_SYM.Text = "ZMB P SYM"
        Me.chb_ZMP_N_X.Name = "chb_ZMP_N_X"
        Me.chb_ZMP_N_X.Dock = System.Windows.Forms.DockStyle.Top
        Me.chb_ZMP_N_X.Height = 26
        Me.chb_ZMP_N_X.Text = "ZMP N X"
        Me.chb_ZMP_N_R.Name = "chb_ZMP_N_R"
        Me.chb_ZMP_N_R.Dock = System.Windows.Forms.DockStyle.Top
        Me.chb_ZMP_N_R.Height = 26
        Me.chb_ZMP_N_R.Text = "ZMP N R"
        Me.chb_ZMP_N_L.Name = "chb_ZMP_N_L"
        Me.chb_ZMP_N_L.Dock = System.Windows.Forms.DockStyle.Top
        Me.chb_ZMP_N_L.Height = 26
        Me.chb_ZMP_N_L.Text = "ZMP N L"
        Me.chb_ZMP_N_LR.Name = "chb_ZMP_N_LR"
        Me.chb_ZMP_N_LR.Dock = System.Windows.Forms.DockStyle.Top
        Me.chb_ZMP_N_LR.Height = 26
        Me.chb_ZMP_N_LR.Text = "ZMP N LR"
        Me.sb_ZMB_N_13.Name = "sb_ZMB_N_13"
        Me.sb_ZMB_N_13.Dock = System.Windows.Forms.DockStyle.Top
        Me.sb_ZMB_N_13.Height = 26
        Me.sb_ZMB_N_13.Text = "ZMB N 13"
        Me.NavigationPanePanel9.Name = "NavigationPanePanel9"
        Me.NavigationPanePanel9.AutoScroll = True
        Me.NavigationPanePanel9.ParentItem = Me.ButtonItem9
        Me.NavigationPanePanel9.Text = "Navigation Pane Panel 9"
        Me.NavigationPanePanel7.Name = "NavigationPanePanel7"
        Me.NavigationPanePanel7.Text = "Navigation Pane Panel 7"
        Me.NavigationPane.Name = "NavigationPane"
        Me.NavigationPane.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPane.Size = New System.Drawing.Size(760, 526)
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "Button Item 1"
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Text = "Button Item 2"
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.Text = "Button Item 3"
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.Text = "Button Item 4"
        Me.ButtonItem5.Name = "ButtonItem5"
        Me.ButtonItem5.Text = "Button Item 5"
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.Text = "Button Item 6"
        Me.ButtonItem8.Name = "ButtonItem8"
        Me.ButtonItem8.Text = "Button Item 8"
        Me.ButtonItem9.Name = "ButtonItem9"
        Me.ButtonItem9.Text = "Button Item 9"
        Me.SuwakNieparzysty.Name = "SuwakNieparzysty"
        Me.SuwakNieparzysty.Text = "Suwak Nieparzysty"
        Me.SuwakParzysty.Name = "SuwakParzysty"
        Me.SuwakParzysty.Text = "Suwak Parzysty"
        Me.SliderNieparzysty.Name = "SliderNieparzysty"
        Me.SliderNieparzysty.Text = "Slider Nieparzysty"
        Me.SliderParzysty.Name = "SliderParzysty"
        Me.SliderParzysty.Text = "Slider Parzysty"
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel3.Height = 34
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Anuluj.Text = "Anuluj"
        Me.ButtonOK2.Name = "ButtonOK2"
        Me.ButtonOK2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonOK2.Text = "Button OK2"
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_OK.Text = "OK"
        Me.ZC_Parametry.Controls.Add(Me.Button_KolorZnacznikaCiecia)
        Me.ZC_Parametry.Controls.Add(Me.ZnacznikiCieciaOdleglosc)
        Me.ZC_Parametry.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Znaczniki Ciecia Odleglosc", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.ZC_Parametry.Controls.Add(Me.ZnacznikiCieciaGrubosc)
        Me.ZC_Parametry.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Znaczniki Ciecia Grubosc", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GP_RoznicaRozmiarow.Controls.Add(Me.NUD_RoznicaRozmiarow)
        Me.GP_RoznicaRozmiarow.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Roznica Rozmiarow", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel1.Controls.Add(Me.SB_Linearyzacja)
        Me.NavigationPanePanel1.Controls.Add(Me.SB_zmiana_rozmiaru)
        Me.NavigationPanePanel1.Controls.Add(Me.SB_PrzeskladajAuto)
        Me.NavigationPanePanel1.Controls.Add(Me.SB_fraza)
        Me.NavigationPanePanel1.Controls.Add(Me.SB_ZapisujUstawienia)
        Me.NavigationPanePanel1.Controls.Add(Me.SB_Nadpisuj)
        Me.NavigationPanePanel1.Controls.Add(Me.SB_fraza2)
        Me.NavigationPanePanel1.Controls.Add(Me.SB_Wierszami)
        Me.NavigationPanePanel1.Controls.Add(Me.SB_Ukryj)
        Me.NavigationPanePanel1.Controls.Add(Me.ChB_PdfVersion_16)
        Me.NavigationPanePanel1.Controls.Add(Me.ChB_PdfVersion_15)
        Me.NavigationPanePanel1.Controls.Add(Me.ChB_PdfVersion_14)
        Me.NavigationPanePanel1.Controls.Add(Me.ChB_PdfVersion_13)
        Me.NavigationPanePanel2.Controls.Add(Me.TextBoxX_Tytul)
        Me.NavigationPanePanel2.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Text Box X Tytul", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel2.Controls.Add(Me.TextBoxX_Autor)
        Me.NavigationPanePanel2.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Text Box X Autor", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel2.Controls.Add(Me.TextBoxX_Temat)
        Me.NavigationPanePanel2.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Text Box X Temat", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel2.Controls.Add(Me.TextBoxX_Keywords)
        Me.NavigationPanePanel2.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Text Box X Keywords", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel3.Controls.Add(Me.ButtonX_UsunPapiery)
        Me.NavigationPanePanel3.Controls.Add(Me.ButtonX_EdytujPapiery)
        Me.NavigationPanePanel3.Controls.Add(Me.ButtonX_DodajPapier)
        Me.NavigationPanePanel3.Controls.Add(Me.ButtonX_PrzywrocPapiery)
        Me.NavigationPanePanel3.Controls.Add(Me.DGWX_RozmiaryPapierow)
        Me.NavigationPanePanel3.Controls.Add(Me.ButtonX_RozmiaryPodstawoweKreator)
        Me.NavigationPanePanel4.Controls.Add(Me.ButtonX_EdytujPlyty)
        Me.NavigationPanePanel4.Controls.Add(Me.ButtonX_PrzywrocPlyty)
        Me.NavigationPanePanel4.Controls.Add(Me.ButtonX_DodajPlyte)
        Me.NavigationPanePanel4.Controls.Add(Me.DGWX_RozmiaryPlyt)
        Me.NavigationPanePanel4.Controls.Add(Me.ButtonX_UsunPlyty)
        Me.NavigationPanePanel5.Controls.Add(Me.SB_UmiescMakiety)
        Me.NavigationPanePanel5.Controls.Add(Me.sb_RysujSrodek12)
        Me.NavigationPanePanel5.Controls.Add(Me.NUD_Odstep12)
        Me.NavigationPanePanel5.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Odstep 12", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel5.Controls.Add(Me.ZC_Parametry)
        Me.NavigationPanePanel5.Controls.Add(Me.SB_KreatorDodajZnacznikiCiecia)
        Me.NavigationPanePanel5.Controls.Add(Me.GP_RoznicaRozmiarow)
        Me.NavigationPanePanel5.Controls.Add(Me.PictureBoxA)
        Me.NavigationPanePanel5.Controls.Add(Me.PictureBoxB)
        Me.NavigationPanePanel5.Controls.Add(Me.SB_KreatorRoznicaRozmiarow)
        Me.NavigationPanePanel5.Controls.Add(Me.SB_ChwytNew)
        Me.NavigationPanePanel6.Controls.Add(Me.NUD_PolozenieKodu)
        Me.NavigationPanePanel6.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Polozenie Kodu", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel6.Controls.Add(Me.NUD_PolozenieRamki)
        Me.NavigationPanePanel6.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Polozenie Ramki", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel6.Controls.Add(Me.NUD_PolozenieNumeru)
        Me.NavigationPanePanel6.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Polozenie Numeru", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel6.Controls.Add(Me.SB_RysujRamkeZNazwa)
        Me.NavigationPanePanel6.Controls.Add(Me.Nud_Margines)
        Me.NavigationPanePanel6.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Margines", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel6.Controls.Add(Me.Nud_KonturLineSize)
        Me.NavigationPanePanel6.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Kontur Line Size", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel6.Controls.Add(Me.Btn_KolorKonturLine)
        Me.NavigationPanePanel6.Controls.Add(Me.SB_RysujNettoLine)
        Me.NavigationPanePanel6.Controls.Add(Me.SB_RysujMargLine)
        Me.NavigationPanePanel6.Controls.Add(Me.SB_RysujKod)
        Me.NavigationPanePanel6.Controls.Add(Me.SB_RysujNr)
        Me.NavigationPanePanel6.Controls.Add(Me.Nud_TekstSize)
        Me.NavigationPanePanel6.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Tekst Size", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel6.Controls.Add(Me.SB_RysujBruttoLine)
        Me.NavigationPanePanel6.Controls.Add(Me.Btn_KolorTekst)
        Me.NavigationPanePanel6.Controls.Add(Me.Nud_MargLineSize)
        Me.NavigationPanePanel6.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Marg Line Size", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel6.Controls.Add(Me.SB_MargLineStyle)
        Me.NavigationPanePanel6.Controls.Add(Me.Btn_KolorMargLine)
        Me.NavigationPanePanel6.Controls.Add(Me.Nud_NettoLineSize)
        Me.NavigationPanePanel6.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Netto Line Size", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel6.Controls.Add(Me.SB_NettoLineStyle)
        Me.NavigationPanePanel6.Controls.Add(Me.Btn_KolorNettoLine)
        Me.NavigationPanePanel6.Controls.Add(Me.SB_BruttoLineStyle)
        Me.NavigationPanePanel6.Controls.Add(Me.Btn_KolorBruttoLine)
        Me.NavigationPanePanel6.Controls.Add(Me.Nud_BruttoLineSize)
        Me.NavigationPanePanel6.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Brutto Line Size", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel8.Controls.Add(Me.SB_OznaczenieSzerokosciArkuszaZMB)
        Me.NavigationPanePanel8.Controls.Add(Me.SB_PaskiDensytometryczneNad)
        Me.NavigationPanePanel8.Controls.Add(Me.ValueSpinnerSecondary)
        Me.NavigationPanePanel8.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Value Spinner Secondary", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel8.Controls.Add(Me.ValueSpinnerPrimary)
        Me.NavigationPanePanel8.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Value Spinner Primary", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.NavigationPanePanel8.Controls.Add(Me.chb_ZMP_P_X)
        Me.NavigationPanePanel8.Controls.Add(Me.chb_ZMP_P_R)
        Me.NavigationPanePanel8.Controls.Add(Me.chb_ZMP_P_L)
        Me.NavigationPanePanel8.Controls.Add(Me.chb_ZMP_P_LR)
        Me.NavigationPanePanel8.Controls.Add(Me.sb_ZMB_P_SYM)
        Me.NavigationPanePanel8.Controls.Add(Me.chb_ZMP_N_X)
        Me.NavigationPanePanel8.Controls.Add(Me.chb_ZMP_N_R)
        Me.NavigationPanePanel8.Controls.Add(Me.chb_ZMP_N_L)
        Me.NavigationPanePanel8.Controls.Add(Me.chb_ZMP_N_LR)
        Me.NavigationPanePanel8.Controls.Add(Me.sb_ZMB_N_13)
        Me.NavigationPane.Items.Add(Me.ButtonItem1)
        Me.NavigationPane.Items.Add(Me.ButtonItem2)
        Me.NavigationPane.Items.Add(Me.ButtonItem3)
        Me.NavigationPane.Items.Add(Me.ButtonItem4)
        Me.NavigationPane.Items.Add(Me.ButtonItem5)
        Me.NavigationPane.Items.Add(Me.ButtonItem6)
        Me.NavigationPane.Items.Add(Me.ButtonItem8)
        Me.NavigationPane.Items.Add(Me.ButtonItem9)
        Me.NavigationPane.Items.Add(Me.SuwakNieparzysty)
        Me.NavigationPane.Items.Add(Me.SuwakParzysty)
        Me.NavigationPane.Controls.Add(Me.NavigationPanePanel1)
        Me.NavigationPane.Controls.Add(Me.NavigationPanePanel2)
        Me.NavigationPane.Controls.Add(Me.NavigationPanePanel3)
        Me.NavigationPane.Controls.Add(Me.NavigationPanePanel4)
        Me.NavigationPane.Controls.Add(Me.NavigationPanePanel5)
        Me.NavigationPane.Controls.Add(Me.NavigationPanePanel6)
        Me.NavigationPane.Controls.Add(Me.NavigationPanePanel7)
        Me.NavigationPane.Controls.Add(Me.NavigationPanePanel8)
        Me.NavigationPane.Controls.Add(Me.NavigationPanePanel9)
        Me.NavigationPanePanel1.BringToFront()
        Me.SuwakNieparzysty.SubItems.Add(Me.SliderNieparzysty)
        Me.SuwakParzysty.SubItems.Add(Me.SliderParzysty)
        Me.TableLayoutPanel3.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonOK2, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btn_OK, 2, 0)
        For i As Integer = 1 To 3 : Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33)) : Next
        Me.ClientSize = New System.Drawing.Size(760, 560)
        Me.Text = "Opcje"
        Me.Name = "Form_Opcje"
        Me.Controls.Add(Me.NavigationPane)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
