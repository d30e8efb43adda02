Option Strict On
Option Explicit On


Namespace My.Resources
	
	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
	 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
	 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
	Friend Module ResourceStrings
		
		Private resourceMan As Global.System.Resources.ResourceManager
		
		Private resourceCulture As Global.System.Globalization.CultureInfo
		
		'<summary>
		'  Returns the cached ResourceManager instance used by this class.
		'</summary>
		<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
			Get
				If Object.ReferenceEquals(resourceMan, Nothing) Then
					Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(StringTable.LookupString(6128), GetType(ResourceStrings).Assembly)
					resourceMan = temp
				End If
				Return resourceMan
			End Get
		End Property
		
		'<summary>
		'  Overrides the current thread's CurrentUICulture property for all
		'  resource lookups using this strongly typed resource class.
		'</summary>
		<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Friend Property Culture() As Global.System.Globalization.CultureInfo
			Get
				Return resourceCulture
			End Get
			Set
				resourceCulture = value
			End Set
		End Property
		
		Friend ReadOnly Property LocalizedTextAN() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6166), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LocalizedTextAP() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6174), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LocalizedTextC() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6182), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LocalizedTextCC() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6188), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LocalizedTextD() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6196), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property EndTrial() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6202), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LocalizedTextG() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6222), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property komunikat_o_skladce_z_inna_marka() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6228), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LocalizedTextL() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6296), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LocalizedTextLD() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6302), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LocalizedTextLG() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6310), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LiczbaKolumnDNMB() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6318), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LiczbaWierszyDNMC() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6354), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LocalizedTextP() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6392), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LocalizedTextPD() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6398), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LocalizedTextPG() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6406), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property LocalizedTextSK() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6414), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property SkopiujZaznaczoneDoAkcydensów() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6422), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property SkopiujZaznaczoneDoKsiazek() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6484), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property skrotBruttoKoryguj() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6540), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property skrotMB() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6580), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property skrotMC() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6598), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property skrotNettoKoryguj() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6616), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property skrotSkladkaKompletna() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6654), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property skrotSkladkaNiekompletna() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6700), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property TrybDemonstracyjny() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6752), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Form_Notatka() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6792), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Kolor_apli() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6828), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_KomunikatPrzedReset() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6860), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Nie_mozna_ustalic_rozmiaru1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6910), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Plik_uszkodzony1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(6976), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Plik_zabezpieczony1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7020), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Podaj_nazwe_plyty() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7070), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Przynajmniej_jeden_rozmiar_rozny() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7116), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_SkrotKolumna() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7192), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_skrotWiersz() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7228), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Sprawdz_kolor_kostek() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7262), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_StronyWPdfObrocone() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7314), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_StronyWPdfObrocone2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7362), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Test_zakonczony() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7412), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Uzytek_pionowy() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7454), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Uzytek_poziomy() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7494), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Wiersz_jest_bledny() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7534), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Zaden_zajety() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7582), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtAkcydensy_rozne_spady1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7618), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtAkcydensySzablon1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7672), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtAkcydensySzablon2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7716), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtAkcydensySzablon3() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7760), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtAkcydensySzablon4() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7804), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtAktywnych() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7848), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtAlert() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7876), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtAllRightReserved() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7896), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtAnuluj() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7938), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtArkusz() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7960), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtArkusz_specjalny() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(7982), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtArkusze() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8024), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtArkusze_falcowane() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8048), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtArkusze_niefalcowane() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8092), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtArkuszy_w_skladce() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8142), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBez_nazwy() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8186), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBlad() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8214), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBlad_korekty_1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8232), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBlad_korekty_2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8270), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBlad_wyswietlania1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8308), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBladNaStronie() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8354), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBladWeryfikacji() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8390), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBledna_nazwa_koloru() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8430), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBledna_sekwencja() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8478), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBledna_wartosc_w_definicji_zakresu_stron() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8520), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBrak_opisu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8610), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBrak_temp() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8640), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBrak_wyboru() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8668), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBrakPlikowWTabeli() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8700), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBrakPlikuNakladacz() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8744), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBrakWykronika() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8790), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtBrutto() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8826), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtChwyt_A() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8848), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtChwyt_B() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8872), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtCzekaj_trwa_laczenie_plikow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8896), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtCzekaj_trwa_usuwanie() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(8960), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtCzekaj_zapisywanie_pliku() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9010), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtCzekajDodawanieZnacznikowPloterownica() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9068), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtCzy_przywrocic_poinstalacyjne() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9152), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtCzy_zamienic_sciezke() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9220), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtCzyZapisacRozklad() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9270), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDane_w_pliku_tekstowym() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9314), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDefinicja_znacznika() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9368), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDefnicje_papierow_zastapione() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9416), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDefnicje_plyt_zastapione() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9482), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDJ() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9540), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDlugosc_paska() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9554), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDo_konca_waznosci_licencji_pozostało_dni() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9590), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDodaj_nowa_definicje_papieru() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9680), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDodaj_nowa_definicje_plyty() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9746), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDodaj_pionowy_pasek_kontrolny() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9808), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDodaj_pionowy_pasek_kontrolny_brak() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9876), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDodaj_poziomy_pasek_kontrolny() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(9954), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDodaj_poziomy_pasek_kontrolny_brak() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10022), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDokument_nie_jest_zgodny() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10100), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDomyslneSchematyFalcowania() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10158), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDruk() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10220), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtEAN_Adnotacje() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10238), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtEAN13_1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10274), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtEAN13_2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10298), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtEAN13_3() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10322), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtEAN8_1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10346), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtEAN8_2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10368), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtEAN8_3() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10390), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtEdycja_definicji_papieru() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10412), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtEdycja_definicji_plyty() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10470), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtError1FormGlowna_load() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10524), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtError3FormGlowna_load() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10576), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtError5FormGlowna_load() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10628), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtError6FormGlowna_load() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10680), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtErrorMerge() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10732), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtESC() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10762), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtFalc() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10778), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtFalcownica_pyt1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10796), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtFalcownica_pyt2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10836), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtFont() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10876), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtFraza_impozycja() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10894), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtFraza_podsumowanie() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10934), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtFrez_wiekszy_od_0a() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(10980), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtGeneruje_plik() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11026), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtGrubosc_markera() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11062), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtIgnoruj() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11102), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtIlosc_arkuszy() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11126), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtIlosc_markerow_w_osi_X() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11162), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtIlosc_skladek() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11216), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtIlosc_stref() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11252), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtIlosc_stron_mniejsza_4() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11284), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtIlosc_stron_nieparzysta() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11338), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtIlosc_stron_niepodzielna_przez_4() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11394), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtIlosc_stron_w_dokumencie() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11468), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtInformacja() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11526), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtInna_wartosc_12_w_C1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11556), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtInna_wartosc_chwytu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11606), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtInny_stan_przelacznika_Obrot1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11654), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtJ() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11722), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtJedenPlikWTabeli() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11734), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtJedenUzytekNaArkuszu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11776), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtJest_uszkodzony1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11826), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtJest_zabezpieczony_haslem() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11868), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtJezeli_plik_poprawny() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11928), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtK_ANA() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11978), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtK_AOA() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(11998), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtK_KP() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12018), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtK_N() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12036), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtK_SP() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12052), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKart_w_skladce() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12070), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKatObrotu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12108), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKK_blad_fonty() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12136), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKK_blad_miesiace() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12172), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKK_blad_swieta() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12214), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKK_blad_tydzien() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12252), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKlejona_ANA() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12292), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKlejona_ANA_kartki_powielone() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12324), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKlejona_ANA_strony_powielone() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12390), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKlejona_AOA() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12456), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKolejno_zamiast_Stos() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12488), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKolejnosc_arkuszy() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12538), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKolor() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12582), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKolor_kodu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12602), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKolor_liter() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12632), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKolor_tekstu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12664), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKolor_tla() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12698), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKolumna() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12726), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKolumnyWiersze_not_0() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12750), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKomplet_Skrot() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12800), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKomunikat() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12836), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKomunikatOptymalizacjaON() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12864), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKomunikatParzysta() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12922), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKomunikatUchida() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(12966), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKoniec_trial1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13006), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKontur() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13042), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKontynuowac() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13064), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKreator() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13096), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKreator_kalendarzy() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13120), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKreator_podzialu_arkusza() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13166), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKtora_umiescic() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13224), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtLaczenie_plikow_wynikowych() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13262), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtLaczenie_stron() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13324), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtLicencja() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13362), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtLicencja_z_ograniczona_iloscia_uruchomien() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13388), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtLicencjadla() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13480), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtLicencje_mozna_kupic() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13512), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtLicencjobiorca() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13562), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtLiczba_wynikowych_plikow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13600), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtLicznik_uruchomien() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13658), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtListaPlikow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13704), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtMakieta_przykladowa() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13736), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtMaksymalna_liczba_arkuszy() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13784), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtMB() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13844), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtMC() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13858), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtMimo_to_umiescic() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13872), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtMontaz_z_marka_czolowa() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13914), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtMontaz_z_marka_czolowa2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(13968), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtMozesz_pominac_strone() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14024), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtMozesz_uzyc() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14076), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNadpisacUzytkiZajete() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14108), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNazwa_zajeta() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14158), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNB() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14192), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNC() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14206), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNetto() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14220), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14240), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_dodac_spadow_do_strony1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14256), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_odczytac_paska() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14332), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_poprawnie_zapisac_pliku() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14390), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_poprawnie_zapisac_pliku_b() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14466), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_poprawnie_zapisac_pliku_c() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14546), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_poprawnie_zapisac_pliku_d() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14626), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_poprawnie_zapisac_pliku_e() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14706), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_usunac_pliku() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14786), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_utworzyc_folderu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14840), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_utworzyc_pliku() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14902), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_uzyskac_dostepu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(14960), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_zapisac_definicji_kolorow_dodatkowych() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15020), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_zapisac_papierow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15124), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_zapisac_plyt() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15186), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_zapisac_sm() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15240), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_zapisac_ustawien() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15290), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_mozna_zapisac_ustawien_do_pliku() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15352), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNie_wszystkie_ujete() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15432), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNiedozwolona_sekwencja_znakow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15480), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNiedozwolony_znak_w_definicji_zakresu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15548), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNieistniejacePliki() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15632), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNieparzysta() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15678), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNieparzyste() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15710), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNieprawidlowy_znak() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15742), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNieprawidlowy_znakQR() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15788), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNiezarejestrowana() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15838), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNiezgodnosc_wymiarow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15882), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNnawias() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15932), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNr() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15956), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNs() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15970), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNskladka() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(15984), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtObroc() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16010), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOczko() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16030), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOczkowator1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16050), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOczkowator2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16082), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOdcien() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16114), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOdczytany_rozmiar_netto() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16136), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOdleglosc_markerow_w_osi_X() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16192), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOdleglosc_markerow_w_osi_Y() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16254), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtodstępyGD() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16316), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtodstępyLP() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16344), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOffOn() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16372), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOnOff() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16392), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOpis_makiety() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16412), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOpisNiemozliwy() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16446), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOryg() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16484), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOstatni_arkusz_pelny() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16502), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOstrzezenie() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16552), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOstrzezenieOUniewaznieniu1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16584), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOstrzezenieOUniewaznieniu2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16646), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOstrzezenieWakat() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16708), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOtworz() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16750), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOtworz_folder() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16772), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOtworz_folder_z_programem() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16808), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtP_N() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16868), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPapier_C_czy_O() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16884), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPapier_C_ObaRozmiaryNa0() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16922), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPapier_istnieje() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(16978), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPapier_O_NiedozwolonyRozmiar0() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17018), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtParzysta() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17086), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtParzyste() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17112), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPB() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17138), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPC() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17152), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPDF_przetwarzany() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17166), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPionowa() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17208), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPlik() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17232), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPlik_nie_Prinera_33() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17250), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPlik_nie_istnieje() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17308), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPlik_nie_Nakladacz() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17352), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPlik_txt() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17398), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPlik_txt_rekordow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17424), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPlik_z_nowszej_wersji() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17468), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPlik_zajety_inna_aplikacja() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17520), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPlik_ze_starszej_wersji1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17582), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPlik_ze_starszej_wersji2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17640), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPlikow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17698), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPloterOdlegloscMX() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17720), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPloterOdlegloscMY() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17764), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPLOTEROWNICA() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17808), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPloterownicaRozmiarPionowy() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17842), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPloterownicaTytul() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17904), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPlyta_istnieje() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17948), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPNG_przeplot1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(17986), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPo_tej_dacie_uruchomienie_programu_nie_bedzie_mozliwe() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18022), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPodaj_inna_nazwa_pliku() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18138), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPodaj_nazwe_papieru() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18192), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPodaj_numery_stron_do_przetworzenia() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18240), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPodglad() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18320), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPodziel_na_2x() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18344), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPokaz() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18380), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPomin() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18400), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPomin_strone() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18420), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPomin_wczytywanie() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18454), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPominKrancoweDolne() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18498), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPominKrancowePrawe() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18544), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPonow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18590), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPozioma() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18610), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPozostaloUruchomien() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18634), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPozostawWybrane() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18682), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPracaBezInternetu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18722), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPrawdopodobnie_only_read() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18766), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPrawdziwy() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18824), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtProblem_Run1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18852), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtProblem_Run2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18886), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtProblem_z_wczytaniem1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18920), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtProgram_nie_moze_polaczyc1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(18972), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtProgram_nie_moze_ustalic_rozmiaru() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19034), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtProgram_nie_moze_wyswietlic_strony() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19110), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtProgram_probuje_utworzyc_plik() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19188), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtProgram_probuje_utworzyc_plik_2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19256), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPrzekladka() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19328), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPrzerwac_dzialanie_modulu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19358), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPrzerwac_wczytywanie() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19418), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPrzerwac_wczytywanie2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19468), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPrzerwac_wykonywanie_impozycji() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19520), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPrzerwanie_czastkowej() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19590), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPrzerwij() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19642), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPrzywroconoPoinstalacyjne() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19668), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPytanie() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19728), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPZ() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19752), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtQR_1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19766), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtQR_2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19784), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtR() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19802), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtRedukcja_szerokosci_modulu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19814), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtRok() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19876), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtRozcinacz_ilosc_czesci() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19892), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtRozcinanie_bez_sensu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19946), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtRozmiar_pierwszej_strony() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(19996), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtRozmiar_pola_zadruku() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20054), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtRozmiary_strony() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20104), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtRozmiary_wynikowego_PDF() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20144), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtRoznaIloscStronWPlikach() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20200), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtRozneSpadyOstrzezenie() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20256), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtS() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20308), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSchematyczny() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20320), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSchowek_niedostepny() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20354), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSiatka_centymetrowa() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20402), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSiatka_milimetrowa() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20450), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSiatka_uzytkow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20496), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSK() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20534), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSK4() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20548), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSkladka() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20564), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSpadDG_rozne_1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20588), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSpadDG_rozne_2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20626), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSpady() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20664), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSprawdz_plik() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20684), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSprawdzam_strone() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20718), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSprawdzanie_licencji() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20760), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSproboj_podzielic_plik() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20810), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtStos_blad() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20864), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtStosUzupelnienieWakatami() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20892), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtStron() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20950), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtStron_na_skladkach_niepelnych() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(20970), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtStrona() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21038), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtStrony() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21060), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtStrony_z_pliku() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21082), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSymbol_Klejona() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21120), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSymbol_SzytoKlejona() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21158), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSymbol_Zeszytowa() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21206), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSzerokosc() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21248), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSzerokosc_strefy() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21276), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSzerokosc_znacznika() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21318), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSzyto_klejona() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21366), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtTabela_stron_pusta() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21402), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtTak() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21448), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtTasowacz_blad1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21464), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtTasowacz_blad2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21502), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtTIF_kompresja() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21540), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtTrwa_konwertowanie_plikow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21576), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtTymczasowy() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21636), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtUaktualnij_program() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21666), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtUkryj() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21712), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtUstalony_rozmiar_uzytka() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21732), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtUsun_niedostepne() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21788), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtUsun_wszystkie_wiersze_z_plikiem() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21830), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtUsunAll() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21904), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtUzytek() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21928), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtUzytek_Skrot() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21950), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtUzywanaNazwaPliku() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(21984), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtW_F() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22028), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtwakat() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22044), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWieloarkuszowyWlaczony() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22064), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWiersz() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22118), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWskaz_folder_z_bitmapami() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22140), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWskaz_font() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22198), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWskaz_inny_folder() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22228), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWskaz_zmienne_tekstowe() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22272), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWszystkich() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22326), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWybierz_2_pliki() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22356), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWybierz_inny_plik() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22396), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWybierz_jeden_format() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22440), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWybierz_plik_do_przekladania() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22490), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWybierz_plik_do_przetworzenia() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22556), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWybierz_plik_przekladki() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22624), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWybierz_tylko_jeden_wiersz() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22680), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWycinka_LK() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22742), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWycinka_NW() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22772), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWycinka_PK() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22802), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWycinka_PW() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22832), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWyczerpanie_zasobow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22862), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWydzielacz_blad1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22910), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWydzielacz_blad2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22952), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWykonaj_impozycje() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(22994), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWykonajMontazNaArkuszu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23038), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWykonanie_niemozliwe() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23092), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWykonywanieModuluZostaniePrzerwane() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23142), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWymiary_markera() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23220), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWymiary_poziome() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23260), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWyslijAnonimowo() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23300), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWysokosc() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23340), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWysrodkuj_os_pozioma() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23366), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWystapil_blad1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23416), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWyzerowac_przesuniecia() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23454), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWZA_ALL_I() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23508), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWZA_ALL_M() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23536), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWZA_Wybor_zakresu_arkuszyI() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23564), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWZA_Wybor_zakresu_arkuszyM() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23626), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWZA_Zakres_arkuszyI() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23688), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWZA_Zakres_arkuszyM() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23736), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWZA_Zakres_I() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23784), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWZA_Zakres_M() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23818), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZ() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23852), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZ_4P() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23864), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZ_ANA() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23882), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZ_AWA() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23902), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZa_dlugi_kodQR() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23922), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZakoncz_kreator() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(23960), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZamiana_plikow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24000), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZamiana_plikow1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24038), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZamianaPliku() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24078), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZamien_na() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24112), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZamien_wszystkie_wiersze_z_plikiem() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24140), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZamknij() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24218), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZapisuje_strone() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24242), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZerowanieObrotowWyrownan() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24282), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZeszytowa_ANA() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24340), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZeszytowa_ANA_karty_powielone() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24376), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZeszytowa_AWA() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24444), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZeszytowa_niemozliwa() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24480), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZlaDlugoscKoduEAN13() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24530), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZlaDlugoscKoduEAN8() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24578), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZly_rozmiar_makiety() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24624), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZly_rozmiar_strony_nr() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24672), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZmianaSpadowNarowne1() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24724), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZmianaSpadowNarowne2() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24774), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZmien_rdzen() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24824), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZnajdzStroneNaArkuszu() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24856), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZostal_utworzony() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24908), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZwolnij_plik_iponow() As String
			Get
				Return ResourceManager.GetString(StringTable.LookupString(24950), resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property Arkusze() As String
			Get
				Return ResourceManager.GetString("Arkusze", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property Brakuje() As String
			Get
				Return ResourceManager.GetString("Brakuje", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property ImgWarningMsg() As String
			Get
				Return ResourceManager.GetString("ImgWarningMsg", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property InficjacjaFormy() As String
			Get
				Return ResourceManager.GetString("InficjacjaFormy", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property NaArkuszu() As String
			Get
				Return ResourceManager.GetString("NaArkuszu", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property NaDobre1() As String
			Get
				Return ResourceManager.GetString("NaDobre1", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property NaDobre2() As String
			Get
				Return ResourceManager.GetString("NaDobre2", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property Pokazane() As String
			Get
				Return ResourceManager.GetString("Pokazane", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property PozycjeW() As String
			Get
				Return ResourceManager.GetString("PozycjeW", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property TitleOpen_FileDialog() As String
			Get
				Return ResourceManager.GetString("TitleOpen_FileDialog", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property Znaczniki_Sygnatura_StringZ1() As String
			Get
				Return ResourceManager.GetString("Znaczniki_Sygnatura_StringZ1", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property _2enter() As String
			Get
				Return ResourceManager.GetString("_2enter", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property arkuszy() As String
			Get
				Return ResourceManager.GetString("arkuszy", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property bpozostalo() As String
			Get
				Return ResourceManager.GetString("bpozostalo", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property [do]() As String
			Get
				Return ResourceManager.GetString("do", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property dwukropekSpacja() As String
			Get
				Return ResourceManager.GetString("dwukropekSpacja", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property mamNowaLinie() As String
			Get
				Return ResourceManager.GetString("mamNowaLinie", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property nawiasZamykajacy() As String
			Get
				Return ResourceManager.GetString("nawiasZamykajacy", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property nie_ma_skladki() As String
			Get
				Return ResourceManager.GetString("nie_ma_skladki", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property skrotOkladkaNiekompletna() As String
			Get
				Return ResourceManager.GetString("skrotOkladkaNiekompletna", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property slash() As String
			Get
				Return ResourceManager.GetString("slash", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property str1() As String
			Get
				Return ResourceManager.GetString("str1", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property str_rozklad_arkusza_impozycji() As String
			Get
				Return ResourceManager.GetString("str_rozklad_arkusza_impozycji", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property szt() As String
			Get
				Return ResourceManager.GetString("szt", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property trTemporaryfilename() As String
			Get
				Return ResourceManager.GetString("trTemporaryfilename", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt2Nwl() As String
			Get
				Return ResourceManager.GetString("txt2Nwl", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtArkusz2_RO() As String
			Get
				Return ResourceManager.GetString("txtArkusz2_RO", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtArkusz2_RO2() As String
			Get
				Return ResourceManager.GetString("txtArkusz2_RO2", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtArkusz2_RP() As String
			Get
				Return ResourceManager.GetString("txtArkusz2_RP", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtArkusz4_RO() As String
			Get
				Return ResourceManager.GetString("txtArkusz4_RO", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtArkusz4_RP() As String
			Get
				Return ResourceManager.GetString("txtArkusz4_RP", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtArkusz8_RP() As String
			Get
				Return ResourceManager.GetString("txtArkusz8_RP", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtArkusz_M() As String
			Get
				Return ResourceManager.GetString("txtArkusz_M", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtCMYK0() As String
			Get
				Return ResourceManager.GetString("txtCMYK0", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtCMYK1() As String
			Get
				Return ResourceManager.GetString("txtCMYK1", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtCMYK2() As String
			Get
				Return ResourceManager.GetString("txtCMYK2", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtCMYK3() As String
			Get
				Return ResourceManager.GetString("txtCMYK3", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtClose() As String
			Get
				Return ResourceManager.GetString("txtClose", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDrukOmKomp() As String
			Get
				Return ResourceManager.GetString("txtDrukOmKomp", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtDruk_M() As String
			Get
				Return ResourceManager.GetString("txtDruk_M", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtGeneruje() As String
			Get
				Return ResourceManager.GetString("txtGeneruje", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtID() As String
			Get
				Return ResourceManager.GetString("txtID", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtJpg() As String
			Get
				Return ResourceManager.GetString("txtJpg", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKolorSpotowy() As String
			Get
				Return ResourceManager.GetString("txtKolorSpotowy", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKrzyznowa() As String
			Get
				Return ResourceManager.GetString("txtKrzyznowa", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtKulki() As String
			Get
				Return ResourceManager.GetString("txtKulki", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtMM() As String
			Get
				Return ResourceManager.GetString("txtMM", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNieDostepna() As String
			Get
				Return ResourceManager.GetString("txtNieDostepna", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNiewybrany() As String
			Get
				Return ResourceManager.GetString("txtNiewybrany", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtNowyAkapit() As String
			Get
				Return ResourceManager.GetString("txtNowyAkapit", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOK() As String
			Get
				Return ResourceManager.GetString("txtOK", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtObrocona_zostanie_przy_optymalizacji() As String
			Get
				Return ResourceManager.GetString("txtObrocona_zostanie_przy_optymalizacji", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOdPrzedstawiciela() As String
			Get
				Return ResourceManager.GetString("txtOdPrzedstawiciela", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtOkl() As String
			Get
				Return ResourceManager.GetString("txtOkl", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPageIn() As String
			Get
				Return ResourceManager.GetString("txtPageIn", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPages() As String
			Get
				Return ResourceManager.GetString("txtPages", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPersonalizowany() As String
			Get
				Return ResourceManager.GetString("txtPersonalizowany", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPion() As String
			Get
				Return ResourceManager.GetString("txtPion", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPng() As String
			Get
				Return ResourceManager.GetString("txtPng", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPopioly() As String
			Get
				Return ResourceManager.GetString("txtPopioly", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPoziom() As String
			Get
				Return ResourceManager.GetString("txtPoziom", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtProcent() As String
			Get
				Return ResourceManager.GetString("txtProcent", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtProgram_nie_moze_polaczyc2() As String
			Get
				Return ResourceManager.GetString("txtProgram_nie_moze_polaczyc2", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPrzezN() As String
			Get
				Return ResourceManager.GetString("txtPrzezN", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtPrzezNondObojetnie() As String
			Get
				Return ResourceManager.GetString("txtPrzezNondObojetnie", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtRegistrationColorDeutsch() As String
			Get
				Return ResourceManager.GetString("txtRegistrationColorDeutsch", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtSkladka_M() As String
			Get
				Return ResourceManager.GetString("txtSkladka_M", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtStrNiep() As String
			Get
				Return ResourceManager.GetString("txtStrNiep", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtStrNiepParz() As String
			Get
				Return ResourceManager.GetString("txtStrNiepParz", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtStrParz() As String
			Get
				Return ResourceManager.GetString("txtStrParz", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtStrona_M() As String
			Get
				Return ResourceManager.GetString("txtStrona_M", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtTif() As String
			Get
				Return ResourceManager.GetString("txtTif", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtTrwa_generowanie_okladek() As String
			Get
				Return ResourceManager.GetString("txtTrwa_generowanie_okladek", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtUczestnik_napis() As String
			Get
				Return ResourceManager.GetString("txtUczestnik_napis", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWK_BoczSpad() As String
			Get
				Return ResourceManager.GetString("txtWK_BoczSpad", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWydzielony_fragment() As String
			Get
				Return ResourceManager.GetString("txtWydzielony_fragment", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWykrojnik() As String
			Get
				Return ResourceManager.GetString("txtWykrojnik", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtWymiaryStrony() As String
			Get
				Return ResourceManager.GetString("txtWymiaryStrony", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZapisywanie_projektu() As String
			Get
				Return ResourceManager.GetString("txtZapisywanie_projektu", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtZaznaczoneFiltry() As String
			Get
				Return ResourceManager.GetString("txtZaznaczoneFiltry", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Dodaj_Wczytane_z_pliku() As String
			Get
				Return ResourceManager.GetString("txt_Dodaj_Wczytane_z_pliku", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_ObrocTwierdzenieNapis() As String
			Get
				Return ResourceManager.GetString("txt_ObrocTwierdzenieNapis", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txt_Szt() As String
			Get
				Return ResourceManager.GetString("txt_Szt", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtnaBokach() As String
			Get
				Return ResourceManager.GetString("txtnaBokach", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtnaRogach() As String
			Get
				Return ResourceManager.GetString("txtnaRogach", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtrelatywnie() As String
			Get
				Return ResourceManager.GetString("txtrelatywnie", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtst() As String
			Get
				Return ResourceManager.GetString("txtst", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtwBloki() As String
			Get
				Return ResourceManager.GetString("txtwBloki", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtwKolumneNaCalymArkuszu() As String
			Get
				Return ResourceManager.GetString("txtwKolumneNaCalymArkuszu", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtwKolumnie() As String
			Get
				Return ResourceManager.GetString("txtwKolumnie", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property txtwWierszu() As String
			Get
				Return ResourceManager.GetString("txtwWierszu", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property [while]() As String
			Get
				Return ResourceManager.GetString("while", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property witam() As String
			Get
				Return ResourceManager.GetString("witam", resourceCulture)
			End Get
		End Property
		
		Friend ReadOnly Property zTblanki() As String
			Get
				Return ResourceManager.GetString("zTblanki", resourceCulture)
			End Get
		End Property
		
	End Module
End Namespace
