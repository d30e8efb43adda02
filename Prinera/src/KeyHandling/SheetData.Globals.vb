Namespace KeyHandling
''' <summary>
''' Further shared state of the sheet layout (wizard formats, page sizes, flags and per-slot arrays), declared from
''' what the forms and modules read and write.
''' </summary>
Partial Module SheetData

    Public A1_jest As Boolean
    Public A2_kreator(0, 0, 1) As Boolean
    Public A_4kolumnowe(0, 0, 1) As Boolean
    Public A_kolumnyCzeroka(0, 0, 1) As Boolean
    Public A_kreator(0, 0, 1) As Boolean
    Public A_mimija(0, 0, 1) As Boolean
    Public A_Octo(0, 0, 1) As Boolean
    Public A_polozenie As Integer
    Public A_Quattro(0, 0, 1) As Boolean
    Public A_wielokrotnosc(0, 0, 1) As Boolean
    Public aktualnaStrona As Integer
    Public aktywne_paserowanie(0, 0, 1) As Boolean
    Public aktywne_pasery(0, 0, 1) As Boolean
    Public aktywne_perforacja(0, 0, 1) As Boolean
    Public aktywne_rozstaw(0, 0, 1) As Boolean
    Public aktywne_summary(0, 0, 1) As Boolean
    Public aktywne_summary_imp(0, 0, 1) As Boolean
    Public aktywne_uchida(0, 0, 1) As Boolean
    Public aktywne_wycinarki(0, 0, 1) As Boolean
    Public AktywujRozkladKladki As Boolean
    Public ArkuszyDoWykonania As Integer
    Public Ax9ax As Double
    Public Ay9ay As Double
    Public BackPageCount As Integer
    Public BaseSizeIndex As Integer
    Public BoundsBottomA1(0, 0, 1) As Integer
    Public BoundsBottomA2(0, 0, 1) As Integer
    Public BoundsBottomA3(0, 0, 1) As Integer
    Public BoundsBottomA4(0, 0, 1) As Integer
    Public BoundsBottomA5(0, 0, 1) As Integer
    Public BoundsBottomA6(0, 0, 1) As Integer
    Public BoundsBottomA7(0, 0, 1) As Integer
    Public BoundsBottomDL(0, 0, 1) As Integer
    Public BoundsLeftA1(0, 0, 1) As Integer
    Public BoundsLeftA2(0, 0, 1) As Integer
    Public BoundsLeftA3(0, 0, 1) As Integer
    Public BoundsLeftA4(0, 0, 1) As Integer
    Public BoundsLeftA5(0, 0, 1) As Integer
    Public BoundsLeftA6(0, 0, 1) As Integer
    Public BoundsLeftA7(0, 0, 1) As Integer
    Public BoundsLeftDL(0, 0, 1) As Integer
    Public BoundsRightA1(0, 0, 1) As Integer
    Public BoundsRightA2(0, 0, 1) As Integer
    Public BoundsRightA3(0, 0, 1) As Integer
    Public BoundsRightA4(0, 0, 1) As Integer
    Public BoundsRightA5(0, 0, 1) As Integer
    Public BoundsRightA6(0, 0, 1) As Integer
    Public BoundsRightA7(0, 0, 1) As Integer
    Public BoundsRightDL(0, 0, 1) As Integer
    Public BoundsTopA1(0, 0, 1) As Integer
    Public BoundsTopA2(0, 0, 1) As Integer
    Public BoundsTopA3(0, 0, 1) As Integer
    Public BoundsTopA4(0, 0, 1) As Integer
    Public BoundsTopA5(0, 0, 1) As Integer
    Public BoundsTopA6(0, 0, 1) As Integer
    Public BoundsTopA7(0, 0, 1) As Integer
    Public BoundsTopDL(0, 0, 1) As Integer
    Public bWartosc_paginy(0, 0, 1) As Boolean
    Public bWartosc_paginy1(0, 0, 1) As Boolean
    Public bWartosc_paginyA(0, 0, 1) As Boolean
    Public bWartosc_paginyA1(0, 0, 1) As Boolean
    Public bWartosc_paginyA4(0, 0, 1) As Boolean
    Public BxAx9bxbax As Double
    Public ByAy9byay As Double
    Public ColorMode As Boolean
    Public ColorsA1(0, 0, 1, 10) As Color
    Public ColorsA2(0, 0, 1, 10) As Color
    Public ColorsA3(0, 0, 1, 10) As Color
    Public ColorsA4(0, 0, 1, 10) As Color
    Public ColorsA5(0, 0, 1, 10) As Color
    Public ColorsA6(0, 0, 1, 10) As Color
    Public ColorsA7(0, 0, 1, 10) As Color
    Public ColorsDL(0, 0, 1, 10) As Color
    Public ColumnPrinter As Boolean
    ' The sheet and the sheet count the wizard's end returns to: the first of one sheet, as a new imposition starts.
    Public ContinuousSheetCount As Integer = 1
    Public CustomSignatureMarks As Boolean
    Public Cx9cx As Double
    Public Cy9cy As Double
    Public Debuger As Boolean
    Public DivisionSeparator As String = ""
    Public DLm As Integer
    Public DLs As Integer
    Public DoubleSidedPartial As Boolean
    Public Dx9dx As Double
    Public Dy9dy As Double
    Public Ex9ex As Double
    Public Ey9ey As Double
    Public FManyimposeX As Double
    Public FManyimposeX2 As Double
    Public FManyimposeX3 As Double
    Public FManyimposeX4 As Double
    Public FManyimposeX5 As Double
    Public FManyimposeX6 As Double
    Public FManyimposeX7 As Double
    Public FManyimposeX8 As Double
    Public FManyimposeY As Double
    Public FManyimposeY2 As Double
    Public FManyimposeY3 As Double
    Public FManyimposeY4 As Double
    Public FManyimposeY5 As Double
    Public FManyimposeY6 As Double
    Public FManyimposeY7 As Double
    Public FManyimposeY8 As Double
    Public FoldOptionA As Boolean
    Public FoldOptionB As Boolean
    Public FoldOptionC As Boolean
    Public FoldOptionD As Boolean
    Public FoldOptionE As Boolean
    Public FoldType As Integer
    Public Format1Enabled As Boolean
    Public Format1Height As Double
    Public Format1Width As Double
    Public Format2Enabled As Boolean
    Public Format2Height As Double
    Public Format2Width As Double
    Public Format3Enabled As Boolean
    Public Format3Height As Double
    Public Format3Width As Double
    Public Format4Enabled As Boolean
    Public Format4Height As Double
    Public Format4Width As Double
    Public Format5Enabled As Boolean
    Public Format5Height As Double
    Public Format5Width As Double
    Public Format6Enabled As Boolean
    Public Format6Height As Double
    Public Format6Width As Double
    Public Format7Enabled As Boolean
    Public Format7Height As Double
    Public Format7Width As Double
    Public Format8Enabled As Boolean
    Public Format8Height As Double
    Public Format8Width As Double
    Public FormatIndex As Integer
    Public FormatName As String = ""
    Public FormatSeries As String = ""
    Public FormatX1 As Double
    Public FormatX2 As Double
    Public FormatX3 As Double
    Public FormatX4 As Double
    Public FormatX5 As Double
    Public FormatX6 As Double
    Public FormatX7 As Double
    Public FormatX8 As Double
    Public FormatY1 As Double
    Public FormatY2 As Double
    Public FormatY3 As Double
    Public FormatY4 As Double
    Public FormatY5 As Double
    Public FormatY6 As Double
    Public FormatY7 As Double
    Public FormatY8 As Double
    Public FrontPageCount As Integer
    Public Fx9fx As Double
    Public Fy9fy As Double
    Public G_SprawdzUtworzPlikPomiarowy As Integer
    Public ges10(0, 0, 1, 10) As String
    Public ges2(0, 0, 1, 10) As String
    Public ges3(0, 0, 1, 10) As String
    Public ges4(0, 0, 1, 10) As String
    Public ges5(0, 0, 1, 10) As String
    Public ges7(0, 0, 1, 10) As String
    Public ges8(0, 0, 1, 10) As String
    Public ges9(0, 0, 1, 10) As String
    Public GetCoPresentImp As Boolean
    Public Global_PDF_Skladka As Integer
    Public Grid1 As Double
    Public Grid2 As Double
    Public Grid3 As Double
    Public Grid4 As Double
    Public Grid5 As Double
    Public Grid6 As Double
    Public Grid7 As Double
    Public Grid8 As Double
    Public HandWriteImp As Boolean
    Public HasBoundsA1(0, 0, 1) As Integer
    Public HasBoundsA2(0, 0, 1) As Boolean
    Public HasBoundsA3(0, 0, 1) As Boolean
    Public HasBoundsA4(0, 0, 1) As Boolean
    Public HasBoundsA5(0, 0, 1) As Boolean
    Public HasBoundsA6(0, 0, 1) As Boolean
    Public HasBoundsA7(0, 0, 1) As Boolean
    Public HasBoundsDL(0, 0, 1) As Boolean
    Public horizontal_flip As Boolean
    Public HorizontalRollColumn As Boolean
    Public HorizontalSymmetry As Boolean
    Public iLast As Integer
    Public IleKolumnWKreatorzeImp As Integer
    Public ilosc_poziomow_powodnet As Integer
    Public IloscPlikowUklad_wielokrotnosc(0, 0, 1, 10) As Integer
    Public impozycja(0, 0, 1) As Boolean
    Public IsAppending As Boolean
    Public IsCustomFormat As Boolean
    Public IsDemoRunning As Boolean
    Public jobType As Integer
    Public kpaA1S As Double
    Public kpaA1W As Double
    Public kpaA2S As Double
    Public kpaA2W As Double
    Public kpaA3S As Double
    Public kpaA3W As Double
    Public kpaA4S As Double
    Public kpaA4W As Double
    Public kpaA5S As Double
    Public kpaA5W As Double
    Public kpaA6S As Double
    Public kpaA6W As Double
    Public kpaA7S As Double
    Public kpaA7W As Double
    Public kpaDLAS As Double
    Public kpaDLAW As Double
    Public Kreator_typ_produktu As Integer
    Public Kreator_Wariant As Integer
    Public L5m As Integer
    Public L5s As Integer
    Public LandscapeBaseA1(0, 0, 1) As Integer
    Public LandscapeBaseA2(0, 0, 1) As Integer
    Public LandscapeBaseA3(0, 0, 1) As Integer
    Public LandscapeBaseA4(0, 0, 1) As Integer
    Public LandscapeBaseA5(0, 0, 1) As Integer
    Public LandscapeBaseA6(0, 0, 1) As Integer
    Public LandscapeBaseA7(0, 0, 1) As Integer
    Public LandscapeBaseDL(0, 0, 1) As Integer
    Public LandscapeStateA1(0, 0, 1, 10) As Integer
    Public LandscapeStateA2(0, 0, 1, 10) As Integer
    Public LandscapeStateA3(0, 0, 1, 10) As Integer
    Public LandscapeStateA4(0, 0, 1, 10) As Integer
    Public LandscapeStateA5(0, 0, 1, 10) As Integer
    Public LandscapeStateA6(0, 0, 1, 10) As Integer
    Public LandscapeStateA7(0, 0, 1, 10) As Integer
    Public LandscapeStateDL(0, 0, 1, 10) As Integer
    Public LayoutCount As Integer
    Public LayoutLabel As Double
    Public LDm As Integer
    Public LDs As Integer
    Public Lgm As Integer
    Public Lgs As Integer
    Public LineTemplate As Boolean
    Public MirroredPartial As Boolean
    Public NettoA1_Pionowo As Double
    Public NettoA1_Poziomo As Double
    Public NettoA2_Pionowo As Double
    Public NettoA2_Poziomo As Double
    Public NettoA3_Pionowo As Double
    Public NettoA3_Poziomo As Double
    Public NettoA4_Pionowo As Double
    Public NettoA4_Poziomo As Double
    Public NettoA5_Pionowo As Double
    Public NettoA5_Poziomo As Double
    Public NettoA6_Pionowo As Double
    Public NettoA6_Poziomo As Double
    Public NettoA7_Pionowo As Double
    Public NettoA7_Poziomo As Double
    Public NettoDL_Pionowo As Double
    Public NettoDL_Poziomo As Double
    Public NettoPion_A1 As Double
    Public NettoPion_A2 As Double
    Public NettoPion_A3 As Double
    Public NettoPion_A4 As Double
    Public NettoPion_A5 As Double
    Public NettoPion_A6 As Double
    Public NettoPion_A7 As Double
    Public NettoPion_DL As Double
    Public NettoPoziom_A1 As Double
    Public NettoPoziom_A2 As Double
    Public NettoPoziom_A3 As Double
    Public NettoPoziom_A4 As Double
    Public NettoPoziom_A5 As Double
    Public NettoPoziom_A6 As Double
    Public NettoPoziom_A7 As Double
    Public NettoPoziom_DL As Double
    Public NewSewnThreadImp As Boolean
    Public NumbWrecordDT As Integer
    Public ObrotBigowanieKoniec(0, 0, 1, 10) As Integer
    Public ObrotBigowaniePoczatek(0, 0, 1, 10) As Integer
    Public ObrotBigowanieW(0, 0, 1, 10) As Integer
    Public ObrotCiecieRog3(0, 0, 1, 10) As Integer
    Public ObrotNozykPionKat1(0, 0, 1, 10) As Integer
    Public ObrotNozykPionKat2(0, 0, 1, 10) As Integer
    Public ObrotNozykPionKat3(0, 0, 1, 10) As Integer
    Public ObrotOknoKat1(0, 0, 1, 10) As Integer
    Public ObrotOknoKat2(0, 0, 1, 10) As Integer
    Public ObrotOknoKat3(0, 0, 1, 10) As Integer
    Public ObrotOknoPerforacja1(0, 0, 1, 10) As Integer
    Public ObrotOknoPerforacja2(0, 0, 1, 10) As Integer
    Public ObrotOknoPerforacja3(0, 0, 1, 10) As Integer
    Public ObrotWyciecieUzytku(0, 0, 1, 10) As Integer
    Public ObrotWycisniecieBlokKoniec(0, 0, 1, 10) As Integer
    Public ObrotWycisniecieBlokStart(0, 0, 1, 10) As Integer
    Public ObrotWycisniecieBlokW(0, 0, 1, 10) As Integer
    Public ObrotWykrojnikKoniec(0, 0, 1, 10) As Integer
    Public ObrotWykrojnikPoczatek(0, 0, 1, 10) As Integer
    Public ObrotWykrojnikW(0, 0, 1, 10) As Integer
    Public ObrotZaokraglijMaks(0, 0, 1, 10) As Integer
    Public ObrotZaokraglijMin(0, 0, 1, 10) As Integer
    Public ObrotZaokraglijRog1(0, 0, 1, 10) As Integer
    Public ObrotZaokraglijRog2(0, 0, 1, 10) As Integer
    Public OdstepKlejH_A1 As Double
    Public OdstepKlejH_A2 As Double
    Public OdstepKlejH_A3 As Double
    Public OdstepKlejH_A4 As Double
    Public OdstepKlejH_A5 As Double
    Public OdstepKlejH_A6 As Double
    Public OdstepKlejH_A7 As Double
    Public OdstepKlejH_DL As Double
    Public OdstepKlejV_A1 As Double
    Public OdstepKlejV_A2 As Double
    Public OdstepKlejV_A3 As Double
    Public OdstepKlejV_A4 As Double
    Public OdstepKlejV_A5 As Double
    Public OdstepKlejV_A6 As Double
    Public OdstepKlejV_A7 As Double
    Public OdstepKlejV_DL As Double
    Public oN_sumarry1_I(,,) As Boolean
    Public oN_sumarry2_I(,,) As Boolean
    Public oP_sumarry1_I(,,) As Boolean
    Public oP_sumarry2_I(,,) As Boolean
    Public P5m As Integer
    Public P5s As Integer
    Public pages_colored(0, 0, 1) As Boolean
    Public pages_cutlines_h(0, 0, 1) As Boolean
    Public pages_cutlines_v(0, 0, 1) As Boolean
    Public pages_cutmarks(0, 0, 1) As Boolean
    Public pages_grid(0, 0, 1) As Boolean
    Public PairHorizontal As Boolean
    Public PairVertical As Boolean
    Public PaperFilePath As Integer
    Public PaperFormat As Integer
    Public PartialDoubleSided As Boolean
    Public PartialDoubleSidedB As Boolean
    Public PartialDoubleSidedC As Boolean
    Public PartialMirrored As Boolean
    Public Pd As Integer
    Public PDm As Integer
    Public PDs As Integer
    Public Perfector As Boolean
    Public Pgm As Integer
    Public Pgs As Integer
    Public Pm As Integer
    Public portable As Boolean
    Public PortraitBaseA1(0, 0, 1) As Integer
    Public PortraitBaseA2(0, 0, 1) As Integer
    Public PortraitBaseA3(0, 0, 1) As Integer
    Public PortraitBaseA4(0, 0, 1) As Integer
    Public PortraitBaseA5(0, 0, 1) As Integer
    Public PortraitBaseA6(0, 0, 1) As Integer
    Public PortraitBaseA7(0, 0, 1) As Integer
    Public PortraitBaseDL(0, 0, 1) As Integer
    Public PortraitStateA1(0, 0, 1, 10) As Integer
    Public PortraitStateA2(0, 0, 1, 10) As Integer
    Public PortraitStateA3(0, 0, 1, 10) As Integer
    Public PortraitStateA4(0, 0, 1, 10) As Integer
    Public PortraitStateA5(0, 0, 1, 10) As Integer
    Public PortraitStateA6(0, 0, 1, 10) As Integer
    Public PortraitStateA7(0, 0, 1, 10) As Integer
    Public PortraitStateDL(0, 0, 1, 10) As Integer
    Public pWLASNY_UKLAD_POZIOMY_1_2 As Boolean
    Public Px9px As Double
    Public Py9py As Double
    Public refF2 As Boolean
    Public refF3 As Boolean
    Public refF4 As Boolean
    Public refF9 As Boolean
    Public RefHeight1 As Double
    Public RefHeight2 As Double
    Public RefHeight3 As Double
    Public RefHeight4 As Double
    Public RefHeight5 As Double
    Public RefHeight6 As Double
    Public RefHeight7 As Double
    Public RefHeight8 As Double
    Public refShift As Boolean
    Public RefWidth1 As Double
    Public RefWidth2 As Double
    Public RefWidth3 As Double
    Public RefWidth4 As Double
    Public RefWidth5 As Double
    Public RefWidth6 As Double
    Public RefWidth7 As Double
    Public RefWidth8 As Double
    Public Rotation1A(0, 0, 1) As Double
    Public Rotation1B(0, 0, 1) As Double
    Public Rotation2A(0, 0, 1) As Double
    Public Rotation2B(0, 0, 1) As Double
    Public Rotation3A(0, 0, 1) As Double
    Public Rotation3B(0, 0, 1) As Double
    Public Rotation4A(0, 0, 1) As Double
    Public Rotation4B(0, 0, 1) As Double
    Public Rotation5A(0, 0, 1) As Double
    Public Rotation5B(0, 0, 1) As Double
    Public Rotation6A(0, 0, 1) As Double
    Public Rotation6B(0, 0, 1) As Double
    Public Rotation7A(0, 0, 1) As Double
    Public Rotation7B(0, 0, 1) As Double
    Public Rotation8A(0, 0, 1) As Double
    Public Rotation8B(0, 0, 1) As Double
    Public RotationLocked As Boolean
    Public RowCount As Integer
    Public rozstaw_uzytkow_A_I(,,) As Boolean
    Public rozstaw_uzytkow_B_I(,,) As Boolean
    Public rozstaw_uzytkow_C_I(,,) As Boolean
    Public rozstaw_uzytkow_I(,,) As Boolean
    Public s_wyk As Integer
    Public SelectedFormat As Integer
    Public SelectedPage As Integer
    Public SelectedWizard As Integer
    Public SeriesA1Enabled As Integer
    Public SheetCount As Integer = 1
    Public SheetLayout As Integer
    Public SheetRotation1A(0, 0, 1, 10) As Double
    Public SheetRotation1B(0, 0, 1, 10) As Double
    Public SheetRotation1C(0, 0, 1, 10) As Double
    Public SheetRotation2A(0, 0, 1, 10) As Double
    Public SheetRotation2B(0, 0, 1, 10) As Double
    Public SheetRotation2C(0, 0, 1, 10) As Double
    Public SheetRotation3A(0, 0, 1, 10) As Double
    Public SheetRotation3B(0, 0, 1, 10) As Double
    Public SheetRotation3C(0, 0, 1, 10) As Double
    Public SheetRotation4A(0, 0, 1, 10) As Double
    Public SheetRotation4B(0, 0, 1, 10) As Double
    Public SheetRotation4C(0, 0, 1, 10) As Double
    Public SheetRotation5A(0, 0, 1, 10) As Double
    Public SheetRotation5B(0, 0, 1, 10) As Double
    Public SheetRotation5C(0, 0, 1, 10) As Double
    Public SheetRotation6A(0, 0, 1, 10) As Double
    Public SheetRotation6B(0, 0, 1, 10) As Double
    Public SheetRotation6C(0, 0, 1, 10) As Double
    Public SheetRotation7A(0, 0, 1, 10) As Double
    Public SheetRotation7B(0, 0, 1, 10) As Double
    Public SheetRotation7C(0, 0, 1, 10) As Double
    Public SheetRotation8A(0, 0, 1, 10) As Double
    Public SheetRotation8B(0, 0, 1, 10) As Double
    Public SheetRotation8C(0, 0, 1, 10) As Double
    Public SignatureMarksHelp As Boolean
    Public SingleSided As Boolean
    Public SingleSidedMirrored As Boolean
    Public Sortowanie As String = ""
    Public SposOpr_A_Format_Brutto_Q1 As Integer
    Public StandardTemplate As Boolean
    Public StripSizeIndex As Integer
    Public SwapToPage As Boolean
    Public Sx9sx As Double
    Public Sy9sy As Double
    Public SymetriaKolumn As Boolean
    Public SymetriaWierszy As Boolean
    Public Szer_plyty_A1 As Double
    Public Szer_plyty_A2 As Double
    Public Szer_plyty_A3 As Double
    Public Szer_plyty_A4 As Double
    Public Szer_plyty_A5 As Double
    Public Szer_plyty_A6 As Double
    Public Szer_plyty_A7 As Double
    Public Szer_plyty_DL As Double
    Public TemplateHeight As Integer
    Public TemplateSheetsX As Integer
    Public TemplateSheetsY As Integer
    Public TemplateWidth As Integer
    Public TempPDFH As Double
    Public TempPDFW As Double
    Public tnace_uzytki_I(,,) As Boolean
    Public tnace_uzytki_P_I(,,) As Boolean
    Public tnace_uzytki_W_I(,,) As Boolean
    Public TrybStron As Integer
    Public Typ As Integer
    Public TYP_plyty As Double
    Public U_paser_mniejszy_l_v2_I(,,) As Boolean
    Public U_paser_mniejszy_r_v2_I(,,) As Boolean
    Public U_paser_wiekszy_l_v2_I(,,) As Boolean
    Public U_paser_wiekszy_r_v2_I(,,) As Boolean
    Public U_uzytki_A_I(,,) As Boolean
    Public U_uzytki_B_I(,,) As Boolean
    Public U_uzytki_C_I(,,) As Boolean
    Public U_uzytki_P1_I(,,) As Boolean
    Public U_uzytki_P2_I(,,) As Boolean
    Public U_uzytki_P3_I(,,) As Boolean
    Public U_uzytki_PA1_I(,,) As Boolean
    Public U_uzytki_PA2_I(,,) As Boolean
    Public U_uzytki_PC_I(,,) As Boolean
    Public U_uzytki_WC_I(,,) As Boolean
    Public U_uzytki_WX_I(,,) As Boolean
    Public U_uzytki_WY_I(,,) As Boolean
    Public Uchida_tnace_mniejsze_I(,,) As Boolean
    Public Uchida_tnace_rowne_I(,,) As Boolean
    Public Uchida_tnace_wieksze_I(,,) As Boolean
    Public Uchwyty_tnace_I(,,) As Boolean
    Public Uchwyty_tnace_uzytki_I(,,) As Boolean
    Public Uzytki(0, 0, 1) As Boolean
    Public UzytkiDL(0, 0, 1) As Boolean
    Public vertical_flip As Boolean
    Public VerticalFlipMode As Integer
    Public VerticalSymmetry As Boolean
    Public WybranyTyp As Integer
    Public Wydruk_CO As Boolean
    Public Wydruk_GrubyPapier As Boolean
    Public Wydruk_PDF As Boolean
    Public Wydruk_PDF_LokalnieWczytane As Boolean
    Public Wys_plyty_A1 As Double
    Public Wys_plyty_A2 As Double
    Public Wys_plyty_A3 As Double
    Public Wys_plyty_A4 As Double
    Public Wys_plyty_A5 As Double
    Public Wys_plyty_A6 As Double
    Public Wys_plyty_A7 As Double
    Public Wys_plyty_DL As Double
    Public xiA(0, 0, 1) As Integer
    Public xiB(0, 0, 1) As Integer
    Public xiC(0, 0, 1) As Integer
    Public xiD(0, 0, 1) As Integer
    Public xiE(0, 0, 1) As Integer
    Public xiF(0, 0, 1) As Integer
    Public xiG(0, 0, 1) As Integer
    Public xiH(0, 0, 1) As Integer
    Public xprawyiA(0, 0, 1) As Double
    Public xprawyiB(0, 0, 1) As Double
    Public xprawyiC(0, 0, 1) As Double
    Public xprawyiD(0, 0, 1) As Double
    Public xprawyiE(0, 0, 1) As Double
    Public xprawyiF(0, 0, 1) As Double
    Public xprawyiG(0, 0, 1) As Double
    Public xprawyiH(0, 0, 1) As Double
    Public yiA(0, 0, 1) As Integer
    Public yiB(0, 0, 1) As Integer
    Public yiC(0, 0, 1) As Integer
    Public yiD(0, 0, 1) As Integer
    Public yiE(0, 0, 1) As Integer
    Public yiF(0, 0, 1) As Integer
    Public yiG(0, 0, 1) As Integer
    Public yiH(0, 0, 1) As Integer
    Public yprawyiA(0, 0, 1) As Double
    Public yprawyiB(0, 0, 1) As Double
    Public yprawyiC(0, 0, 1) As Double
    Public yprawyiD(0, 0, 1) As Double
    Public yprawyiE(0, 0, 1) As Double
    Public yprawyiF(0, 0, 1) As Double
    Public yprawyiG(0, 0, 1) As Double
    Public yprawyiH(0, 0, 1) As Double
    Public ZaznaczonyFormat As Integer
    Public zmianaDwustronicowe As Boolean
    Public zmianaKolumnyCzeroka As Boolean
    Public zmianaMimija As Boolean
    Public zmianaOcto As Boolean
    Public zmianaQuattro As Boolean
    Public zmianaTrzystronicowe As Boolean
    Public zmianaTrójkolumnowe As Boolean
    Public zmianaWielokrotnosc As Boolean

End Module
End Namespace
