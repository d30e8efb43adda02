' Fills the imposition sheets automatically in stack order. First, values from the first cell of
' each DGW_ListaPlikowI row are collected into a sequence, each repeated NUD_IloscPowtorzen times.
' The one- or two-sided switch, the RB options and Sb_PolozenieParzystychNaKoncu decide which rows
' enter the sequence and in what order. The corner switches and the two half-plate modes then set
' the range and direction of the two grid-position loops, and sb_KierunekWypelnianiaKolumny picks
' which of those loops is outer. Sequence entries are handed out position by position across all
' DGW_Arkusze sheets through ZajmijUzytek, and in two-sided modes a back value derived from each
' front value may be placed at a mirrored position. The method reads ilosc_stron_mnoznikF5, tabela
' and ImpositionState as they stand, and leaves ostatni_ujety and ImpositionState.ActiveSheetIndex
' changed.
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Public Sub AutowypelnianieArkuszaStos()
        Dim licznik As Integer

        ' The upper bound ilosc_stron_mnoznikF5 stays in effect for the one-sided RB_All branch.
        ' The two-sided branch and the other one-sided branches replace the array with ReDim,
        ' which discards earlier contents. Writing starts at index 1, and the placement loops
        ' increment i before reading, so element 0 stays 0 and is never read.
        Dim tablica_kolejnosci_z_powtorzeniami(ilosc_stron_mnoznikF5) As Integer

        Dim licznik_tablica_kolejnosci_z_powtorzeniami As Integer
        Dim i As Integer
        licznik_tablica_kolejnosci_z_powtorzeniami = 1


        ' Autowypełnianie arkusza Jenostronny
        '###################################################################################
        '###################################################################################
        If ButtonX_Jednostronny.Checked = True And Dodatkowe_Autowypelnianie.RB_All.Checked = True Then 'KolejnoscJednostkowaJ

            ' The bound includes RowCount, one past the last row. On that final pass the i <
            ' RowCount check blocks the write, but licznik_tablica_kolejnosci_z_powtorzeniami
            ' still advances by the repeat count, so the counter ends that many entries past the
            ' last written one.
            For i = 0 To DGW_ListaPlikowI.RowCount
                For licznik = 1 To CInt(Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value)
                    If i < DGW_ListaPlikowI.RowCount Then
                        ' The cell value is converted to Integer on assignment. The sequence holds
                        ' these numbers, and the back placement later adds PrzesunieciePowtorzenia
                        ' to them.
                        tablica_kolejnosci_z_powtorzeniami(licznik_tablica_kolejnosci_z_powtorzeniami) = DGW_ListaPlikowI.Rows(i).Cells(0).Value
                    End If

                    licznik_tablica_kolejnosci_z_powtorzeniami = licznik_tablica_kolejnosci_z_powtorzeniami + 1
                Next
            Next
        End If

        If ButtonX_Jednostronny.Checked = False Then
            ' In two-sided mode the sequence holds only front values, whatever RB option is
            ' chosen; backs are derived from them during placement. The upper bound is the number
            ' of front rows, half of the rows rounded up, times the repeat count.
            ReDim tablica_kolejnosci_z_powtorzeniami(((DGW_ListaPlikowI.RowCount + 1) \ 2) * CInt(Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value))
            ' Alternating rows 0, 2, 4 and so on enter the sequence, each one repeated. With 5
            ' rows and a repeat count of 2, entries 1 to 6 hold the values of rows 0, 0, 2, 2, 4,
            ' 4. The loop never reaches RowCount, so the guard always passes here.
            If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = False Then

                For i = 0 To DGW_ListaPlikowI.RowCount - 1 Step 2
                    For licznik = 1 To CInt(Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value)
                        If i < DGW_ListaPlikowI.RowCount Then
                            tablica_kolejnosci_z_powtorzeniami(licznik_tablica_kolejnosci_z_powtorzeniami) = DGW_ListaPlikowI.Rows(i).Cells(0).Value
                        End If
                        licznik_tablica_kolejnosci_z_powtorzeniami = licznik_tablica_kolejnosci_z_powtorzeniami + 1
                    Next
                Next
            End If

            If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = True Then

                ' Rounds RowCount up to an even number: 7 gives 8, and 6 stays 6. It stays 0 for
                ' an empty list.
                Dim ZAOKRAGLENIE_PARZYSTE As Integer = 0
                If DGW_ListaPlikowI.RowCount Mod 2 = 0 Then
                    ZAOKRAGLENIE_PARZYSTE = DGW_ListaPlikowI.RowCount
                End If
                If DGW_ListaPlikowI.RowCount Mod 2 = 1 Then
                    ZAOKRAGLENIE_PARZYSTE = DGW_ListaPlikowI.RowCount + 1
                End If

                ' Takes the first half of the rows, rounded up. A rounded count of 8 gives (8 - 1)
                ' \ 2 = 3, so 7 rows yield rows 0 to 3, and 6 rows yield rows 0 to 2. With no rows
                ' the bound is (0 - 1) \ 2 = 0, so one pass runs at i = 0 and the guard keeps it
                ' from writing.
                For i = 0 To (ZAOKRAGLENIE_PARZYSTE - 1) \ 2 Step +1
                    For licznik = 1 To CInt(Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value)
                        If i < DGW_ListaPlikowI.RowCount Then
                            tablica_kolejnosci_z_powtorzeniami(licznik_tablica_kolejnosci_z_powtorzeniami) = DGW_ListaPlikowI.Rows(i).Cells(0).Value
                        End If
                        licznik_tablica_kolejnosci_z_powtorzeniami = licznik_tablica_kolejnosci_z_powtorzeniami + 1
                    Next
                Next
            End If
        End If

        If ButtonX_Jednostronny.Checked = True And Dodatkowe_Autowypelnianie.RB_Nieparzyste.Checked = True Then
            ' The size uses floating division and CInt, which rounds halves to even. A multiplier
            ' of 10 gives 5.5 and an upper bound of 6, while 8 gives 4.5 and an upper bound of 4.
            ReDim tablica_kolejnosci_z_powtorzeniami(CInt((ilosc_stron_mnoznikF5 - 1) / 2 + 1))
            If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = False Then

                ' Takes rows 0, 2, 4 and so on, the same choice as the two-sided alternating
                ' branch.
                For i = 0 To DGW_ListaPlikowI.RowCount - 1 Step 2
                    For licznik = 1 To CInt(Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value)
                        If i < DGW_ListaPlikowI.RowCount Then
                            tablica_kolejnosci_z_powtorzeniami(licznik_tablica_kolejnosci_z_powtorzeniami) = DGW_ListaPlikowI.Rows(i).Cells(0).Value
                        End If
                        licznik_tablica_kolejnosci_z_powtorzeniami = licznik_tablica_kolejnosci_z_powtorzeniami + 1
                    Next
                Next
            End If

            If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = True Then

                ' Takes the first half of the rows rounded up, the same range the two-sided half
                ' branch computes through ZAOKRAGLENIE_PARZYSTE. 7 rows give rows 0 to 3, and 6
                ' rows give rows 0 to 2.
                For i = 0 To (DGW_ListaPlikowI.RowCount - 1) \ 2 Step +1
                    For licznik = 1 To CInt(Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value)
                        If i < DGW_ListaPlikowI.RowCount Then
                            tablica_kolejnosci_z_powtorzeniami(licznik_tablica_kolejnosci_z_powtorzeniami) = DGW_ListaPlikowI.Rows(i).Cells(0).Value
                        End If
                        licznik_tablica_kolejnosci_z_powtorzeniami = licznik_tablica_kolejnosci_z_powtorzeniami + 1
                    Next
                Next
            End If
        End If

        If ButtonX_Jednostronny.Checked = True And Dodatkowe_Autowypelnianie.RB_Parzyste.Checked = True Then
            ' Sized as in the odd branch; the rows taken below never outnumber the rows that
            ' branch takes.
            ReDim tablica_kolejnosci_z_powtorzeniami(CInt((ilosc_stron_mnoznikF5 - 1) / 2 + 1))
            If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = False Then

                ' Takes rows 1, 3, 5 and so on. With a single row the loop does not run and
                ' nothing is written.
                For i = 1 To DGW_ListaPlikowI.RowCount - 1 Step 2
                    For licznik = 1 To CInt(Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value)
                        If i < DGW_ListaPlikowI.RowCount Then
                            tablica_kolejnosci_z_powtorzeniami(licznik_tablica_kolejnosci_z_powtorzeniami) = DGW_ListaPlikowI.Rows(i).Cells(0).Value
                        End If
                        licznik_tablica_kolejnosci_z_powtorzeniami = licznik_tablica_kolejnosci_z_powtorzeniami + 1
                    Next
                Next
            End If

            If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = True Then
                Dim ZAOKRAGLENIE_PARZYSTE As Integer = 0
                If DGW_ListaPlikowI.RowCount Mod 2 = 0 Then
                    ZAOKRAGLENIE_PARZYSTE = DGW_ListaPlikowI.RowCount
                End If
                If DGW_ListaPlikowI.RowCount Mod 2 = 1 Then
                    ZAOKRAGLENIE_PARZYSTE = DGW_ListaPlikowI.RowCount + 1
                End If


                ' Starts where the first half taken by the odd branch ends, so the two halves
                ' together cover every row once. 7 rows give rows 4 to 6, and 6 rows give rows 3
                ' to 5.
                For i = ZAOKRAGLENIE_PARZYSTE \ 2 To DGW_ListaPlikowI.RowCount - 1 Step +1
                    For licznik = 1 To CInt(Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value)
                        If i < DGW_ListaPlikowI.RowCount Then
                            tablica_kolejnosci_z_powtorzeniami(licznik_tablica_kolejnosci_z_powtorzeniami) = DGW_ListaPlikowI.Rows(i).Cells(0).Value
                        End If
                        licznik_tablica_kolejnosci_z_powtorzeniami = licznik_tablica_kolejnosci_z_powtorzeniami + 1
                    Next
                Next
            End If
        End If

        '###################################################################################
        '###################################################################################


        '##############################################################################################################################################

        Dim PrzesunieciePowtorzenia As Integer = 1

        ' With the second half placed at the end, a back value lies half of tabela.Rows.Count
        ' further on instead of being the next value. The half is rounded up to match the first
        ' half, so 7 rows give 4 and 9 rows give 5.
        If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = True Then
            PrzesunieciePowtorzenia = (tabela.Rows.Count + 1) \ 2
        End If

        Dim ILOSC_POWTORZEN As Integer
        ILOSC_POWTORZEN = CInt(Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value)

        ' start_lewy_biezacy and start_prawy_biezacy serve as the first and last value of the
        ' first coordinate, which ranges within PlateColumnsCount. nastepny_prawy_biezacy and
        ' nastepny_lewy_biezacy serve as the first and last value of the second coordinate, within
        ' PlateRowCount. The two rozpoczecie_petli values are their steps.
        Dim start_lewy_biezacy As Integer = 0
        Dim start_prawy_biezacy As Integer = 0
        Dim nastepny_prawy_biezacy As Integer = 0
        Dim nastepny_lewy_biezacy As Integer = 0
        Dim rozpoczecie_petli_lewy_biezacy As Integer = 1
        Dim rozpoczecie_petli_prawy_biezacy As Integer = 1

        ' Each corner block overwrites all six bounds, so if several switches are checked the last
        ' block wins. A step of -1 walks that coordinate down from PlateColumnsCount or
        ' PlateRowCount to 1. If no switch is checked, every bound stays 0 and each position loop
        ' makes a single pass at 0.
        If ButtonX_Jednostronny.Checked = True Or ButtonX_DwustronnyPelnyB.Checked = True Or ButtonX_DwustronnyPelnyC.Checked = True Then
            ' Both coordinates ascend: the first from 1 to PlateColumnsCount, the second from 1 to
            ' PlateRowCount.
            If Dodatkowe_Autowypelnianie.sb_LG.Checked = True Then

                start_lewy_biezacy = 1
                start_prawy_biezacy = ImpositionState.PlateColumnsCount
                nastepny_prawy_biezacy = 1
                nastepny_lewy_biezacy = ImpositionState.PlateRowCount
                rozpoczecie_petli_lewy_biezacy = 1
                rozpoczecie_petli_prawy_biezacy = 1
            End If

            ' The first coordinate descends from PlateColumnsCount to 1, and the second ascends.
            If Dodatkowe_Autowypelnianie.sb_PG.Checked = True Then
                start_lewy_biezacy = ImpositionState.PlateColumnsCount
                start_prawy_biezacy = 1
                nastepny_prawy_biezacy = 1
                nastepny_lewy_biezacy = ImpositionState.PlateRowCount
                rozpoczecie_petli_lewy_biezacy = -1
                rozpoczecie_petli_prawy_biezacy = 1
            End If

            ' The first coordinate ascends, and the second descends from PlateRowCount to 1.
            If Dodatkowe_Autowypelnianie.sb_LD.Checked = True Then
                start_lewy_biezacy = 1
                start_prawy_biezacy = ImpositionState.PlateColumnsCount
                nastepny_prawy_biezacy = ImpositionState.PlateRowCount
                nastepny_lewy_biezacy = 1
                rozpoczecie_petli_lewy_biezacy = 1
                rozpoczecie_petli_prawy_biezacy = -1
            End If

            ' Both coordinates descend.
            If Dodatkowe_Autowypelnianie.sb_PD.Checked = True Then
                start_lewy_biezacy = ImpositionState.PlateColumnsCount
                start_prawy_biezacy = 1
                nastepny_prawy_biezacy = ImpositionState.PlateRowCount
                nastepny_lewy_biezacy = 1
                rozpoczecie_petli_lewy_biezacy = -1
                rozpoczecie_petli_prawy_biezacy = -1
            End If

        End If

        ' Only half of the column range is walked, which leaves the other half for the mirrored
        ' backs while the row range stays full. With 6 columns, the fronts use columns 1 to 3 when
        ' starting from column 1, or 6 down to 4 when starting from PlateColumnsCount.
        If ButtonX_DwustronnyNiepelnyB.Checked = True Then
            If Dodatkowe_Autowypelnianie.sb_LG.Checked = True Then

                start_lewy_biezacy = 1
                start_prawy_biezacy = CInt(ImpositionState.PlateColumnsCount / 2)
                nastepny_prawy_biezacy = 1
                nastepny_lewy_biezacy = ImpositionState.PlateRowCount
                rozpoczecie_petli_lewy_biezacy = 1
                rozpoczecie_petli_prawy_biezacy = 1
            End If

            If Dodatkowe_Autowypelnianie.sb_PG.Checked = True Then
                start_lewy_biezacy = ImpositionState.PlateColumnsCount
                ' CInt rounds halves to even. With 5 columns the ascending range is 1 to 2, since
                ' 2.5 becomes 2, and the descending range is 5 to 4, since 3.5 becomes 4.
                start_prawy_biezacy = CInt(ImpositionState.PlateColumnsCount / 2 + 1)
                nastepny_prawy_biezacy = 1
                nastepny_lewy_biezacy = ImpositionState.PlateRowCount
                rozpoczecie_petli_lewy_biezacy = -1
                rozpoczecie_petli_prawy_biezacy = 1
            End If

            If Dodatkowe_Autowypelnianie.sb_LD.Checked = True Then
                start_lewy_biezacy = 1
                start_prawy_biezacy = CInt(ImpositionState.PlateColumnsCount / 2)
                nastepny_prawy_biezacy = ImpositionState.PlateRowCount
                nastepny_lewy_biezacy = 1
                rozpoczecie_petli_lewy_biezacy = 1
                rozpoczecie_petli_prawy_biezacy = -1
            End If

            If Dodatkowe_Autowypelnianie.sb_PD.Checked = True Then
                start_lewy_biezacy = ImpositionState.PlateColumnsCount
                start_prawy_biezacy = CInt(ImpositionState.PlateColumnsCount / 2 + 1)
                nastepny_prawy_biezacy = ImpositionState.PlateRowCount
                nastepny_lewy_biezacy = 1
                rozpoczecie_petli_lewy_biezacy = -1
                rozpoczecie_petli_prawy_biezacy = -1
            End If

        End If

        ' The same split is applied to the row range instead. The first coordinate stays full, and
        ' with 6 rows the second walks 1 to 3 ascending or 6 down to 4 descending.
        If ButtonX_DwustronnyNiepelnyC.Checked = True Then
            If Dodatkowe_Autowypelnianie.sb_LG.Checked = True Then

                start_lewy_biezacy = 1
                start_prawy_biezacy = ImpositionState.PlateColumnsCount
                nastepny_prawy_biezacy = 1
                nastepny_lewy_biezacy = CInt(ImpositionState.PlateRowCount / 2)
                rozpoczecie_petli_lewy_biezacy = 1
                rozpoczecie_petli_prawy_biezacy = 1
            End If

            If Dodatkowe_Autowypelnianie.sb_PG.Checked = True Then
                start_lewy_biezacy = ImpositionState.PlateColumnsCount
                start_prawy_biezacy = 1
                nastepny_prawy_biezacy = 1
                nastepny_lewy_biezacy = CInt(ImpositionState.PlateRowCount / 2)
                rozpoczecie_petli_lewy_biezacy = -1
                rozpoczecie_petli_prawy_biezacy = 1
            End If

            If Dodatkowe_Autowypelnianie.sb_LD.Checked = True Then
                start_lewy_biezacy = 1
                start_prawy_biezacy = ImpositionState.PlateColumnsCount
                nastepny_prawy_biezacy = ImpositionState.PlateRowCount
                nastepny_lewy_biezacy = CInt(ImpositionState.PlateRowCount / 2 + 1)
                rozpoczecie_petli_lewy_biezacy = 1
                rozpoczecie_petli_prawy_biezacy = -1
            End If

            If Dodatkowe_Autowypelnianie.sb_PD.Checked = True Then
                start_lewy_biezacy = ImpositionState.PlateColumnsCount
                start_prawy_biezacy = 1
                nastepny_prawy_biezacy = ImpositionState.PlateRowCount
                nastepny_lewy_biezacy = CInt(ImpositionState.PlateRowCount / 2 + 1)
                rozpoczecie_petli_lewy_biezacy = -1
                rozpoczecie_petli_prawy_biezacy = -1
            End If

        End If

        ' ostatni_ujety is declared outside this method. The value it holds when the method
        ' returns, either the last sequence entry read or 0, stays visible to other code.
        ostatni_ujety = 0


        If Dodatkowe_Autowypelnianie.sb_KierunekWypelnianiaKolumny.Value = False Then
            ' i now counts through the sequence instead of the rows. It is incremented before each
            ' read, so the first entry read is index 1.
            i = 0
            ' Stack fill: the sheet loop is innermost and i advances once per sheet, so
            ' consecutive sequence entries go to the same grid position on successive sheets
            ' before the position moves. With 3 sheets, entries 1, 2 and 3 land on the first
            ' position of sheets 1, 2 and 3, and entry 4 starts the next position. Here the second
            ' coordinate, which ranges within PlateRowCount, is the outer loop, so the first
            ' coordinate runs through its whole range before the second one steps.
            For licznik_pole_prawe_biezace_SL = nastepny_prawy_biezacy To nastepny_lewy_biezacy Step rozpoczecie_petli_prawy_biezacy
                ' This inner position loop walks the first coordinate, within PlateColumnsCount,
                ' using its own step.
                For licznik_pole_lewe_biezace_SL = start_lewy_biezacy To start_prawy_biezacy Step rozpoczecie_petli_lewy_biezacy

                    ' ImpositionState.ActiveSheetIndex is itself the loop variable, so each sheet
                    ' takes one sequence entry. When the loop ends, the field is left at
                    ' DGW_Arkusze.ColumnCount + 1.
                    For ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                        i += 1
                        ' GetLength(0) is the upper bound plus one, so entries run out once i
                        ' passes the upper bound, and every remaining position on every sheet then
                        ' receives 0. With an upper bound of 8, reads cover i = 1 to 8, and i = 9
                        ' onward gives 0.
                        If i < tablica_kolejnosci_z_powtorzeniami.GetLength(0) Then
                            ostatni_ujety = tablica_kolejnosci_z_powtorzeniami(i)
                        Else
                            ostatni_ujety = 0
                        End If
                        '##############################################################################################################################################
                        'NoweSkladanie
                        'Jednostronny=Przod
                        If ButtonX_Jednostronny.Checked = True Then
                            ' One-sided mode places only the front, passing 0 as the fourth
                            ' argument, whatever RB option is chosen; the sequence already
                            ' reflects that option.
                            ZajmijUzytek(licznik_pole_lewe_biezace_SL, licznik_pole_prawe_biezace_SL, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety)
                        End If

                        'DrukNieparzystych
                        If ButtonX_Jednostronny.Checked = False Then             'DrukNieparzystych
                            ' In two-sided mode the front is placed for RB_Nieparzyste and RB_All.
                            ' With RB_Parzyste alone, only the backs below are placed, still
                            ' driven by the front values in the sequence.
                            If Dodatkowe_Autowypelnianie.RB_Nieparzyste.Checked = True Or Dodatkowe_Autowypelnianie.RB_All.Checked = True Then
                                ZajmijUzytek(licznik_pole_lewe_biezace_SL, licznik_pole_prawe_biezace_SL, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety)
                            End If
                        End If

                        'DrukParzystych
                        If ButtonX_Jednostronny.Checked = False Then             'DrukParzystych
                            ' The back value is the front value plus PrzesunieciePowtorzenia. It
                            ' is placed only if the front is positive, which also skips positions
                            ' past the end of the sequence, and only if the back does not exceed
                            ' the row count. With 7 rows holding 1 to 7 in alternating order,
                            ' fronts 1, 3, 5 and 7 get backs 2, 4 and 6, and 7 gets none because 8
                            ' exceeds 7.
                            If Dodatkowe_Autowypelnianie.RB_Parzyste.Checked = True Or Dodatkowe_Autowypelnianie.RB_All.Checked = True Then
                                ' Half-plate mode B mirrors the first coordinate within
                                ' PlateColumnsCount and keeps the second. With 6 columns, a front
                                ' in column 2 has its back at 6 - 2 + 1 = 5, in the half the front
                                ' loop leaves free.
                                If ButtonX_DwustronnyNiepelnyB.Checked = True Then
                                    If ostatni_ujety + PrzesunieciePowtorzenia <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0 Then
                                        ZajmijUzytek(ImpositionState.PlateColumnsCount - licznik_pole_lewe_biezace_SL + 1, licznik_pole_prawe_biezace_SL, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety + PrzesunieciePowtorzenia)
                                    End If
                                End If
                                If ButtonX_DwustronnyNiepelnyC.Checked = True Then
                                    If ostatni_ujety + PrzesunieciePowtorzenia <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0 Then
                                        ' The back mirrors the second coordinate within
                                        ' PlateRowCount. With 6 copies, rows 1 to 3 map to 6 to 4,
                                        ' the half the front loop for this mode leaves free.
                                        ZajmijUzytek(licznik_pole_lewe_biezace_SL, ImpositionState.PlateRowCount - licznik_pole_prawe_biezace_SL + 1, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety + PrzesunieciePowtorzenia)
                                    End If
                                End If
                                ' Full-plate mode C mirrors the second coordinate within
                                ' PlateRowCount, as half-plate mode C does, but passes 1 as the
                                ' fourth argument where the half-plate modes pass 0.
                                If ButtonX_DwustronnyPelnyC.Checked = True Then
                                    If ostatni_ujety + PrzesunieciePowtorzenia <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0 Then
                                        ZajmijUzytek(licznik_pole_lewe_biezace_SL, ImpositionState.PlateRowCount - licznik_pole_prawe_biezace_SL + 1, ImpositionState.ActiveSheetIndex, 1, ostatni_ujety + PrzesunieciePowtorzenia)
                                    End If
                                End If

                                ' Full-plate mode B mirrors the first coordinate, as half-plate
                                ' mode B does, again passing 1 as the fourth argument.
                                If ButtonX_DwustronnyPelnyB.Checked = True Then
                                    If ostatni_ujety + PrzesunieciePowtorzenia <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0 Then
                                        ZajmijUzytek(ImpositionState.PlateColumnsCount - licznik_pole_lewe_biezace_SL + 1, licznik_pole_prawe_biezace_SL, ImpositionState.ActiveSheetIndex, 1, ostatni_ujety + PrzesunieciePowtorzenia)
                                    End If
                                End If
                            End If
                        End If
                        '##############################################################################################################################################
                    Next



                Next
            Next
        End If

        ' Column-direction fill: the first coordinate is now the outer loop, so the second
        ' coordinate runs through its whole range before the first one steps. Sheet stacking and
        ' the sequence index work as in the other branch.
        If Dodatkowe_Autowypelnianie.sb_KierunekWypelnianiaKolumny.Value = True Then
            i = 0
            For licznik_pole_lewe_biezace_SL = start_lewy_biezacy To start_prawy_biezacy Step rozpoczecie_petli_lewy_biezacy
                For licznik_pole_prawe_biezace_SL = nastepny_prawy_biezacy To nastepny_lewy_biezacy Step rozpoczecie_petli_prawy_biezacy

                    For ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                        i += 1
                        If i < tablica_kolejnosci_z_powtorzeniami.GetLength(0) Then
                            ostatni_ujety = tablica_kolejnosci_z_powtorzeniami(i)
                        Else
                            ostatni_ujety = 0
                        End If
                        '##############################################################################################################################################
                        'NoweSkladanie
                        'Jednostronny=Przod
                        If ButtonX_Jednostronny.Checked = True Then
                            ZajmijUzytek(licznik_pole_lewe_biezace_SL, licznik_pole_prawe_biezace_SL, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety)
                        End If

                        'DrukNieparzystych
                        If ButtonX_Jednostronny.Checked = False Then             'DrukNieparzystych
                            If Dodatkowe_Autowypelnianie.RB_Nieparzyste.Checked = True Or Dodatkowe_Autowypelnianie.RB_All.Checked = True Then
                                ZajmijUzytek(licznik_pole_lewe_biezace_SL, licznik_pole_prawe_biezace_SL, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety)
                            End If
                        End If

                        'DrukParzystych
                        If ButtonX_Jednostronny.Checked = False Then             'DrukParzystych
                            ' The placement below repeats the rules of the row-outer branch case
                            ' by case, so any change to either branch must be made in both.
                            If Dodatkowe_Autowypelnianie.RB_Parzyste.Checked = True Or Dodatkowe_Autowypelnianie.RB_All.Checked = True Then
                                If ButtonX_DwustronnyNiepelnyB.Checked = True Then
                                    If ostatni_ujety + PrzesunieciePowtorzenia <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0 Then
                                        ZajmijUzytek(ImpositionState.PlateColumnsCount - licznik_pole_lewe_biezace_SL + 1, licznik_pole_prawe_biezace_SL, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety + PrzesunieciePowtorzenia)
                                    End If
                                End If
                                If ButtonX_DwustronnyNiepelnyC.Checked = True Then
                                    If ostatni_ujety + PrzesunieciePowtorzenia <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0 Then
                                        ZajmijUzytek(licznik_pole_lewe_biezace_SL, ImpositionState.PlateRowCount - licznik_pole_prawe_biezace_SL + 1, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety + PrzesunieciePowtorzenia)
                                    End If
                                End If
                                If ButtonX_DwustronnyPelnyC.Checked = True Then
                                    If ostatni_ujety + PrzesunieciePowtorzenia <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0 Then
                                        ZajmijUzytek(licznik_pole_lewe_biezace_SL, ImpositionState.PlateRowCount - licznik_pole_prawe_biezace_SL + 1, ImpositionState.ActiveSheetIndex, 1, ostatni_ujety + PrzesunieciePowtorzenia)
                                    End If
                                End If

                                If ButtonX_DwustronnyPelnyB.Checked = True Then
                                    If ostatni_ujety + PrzesunieciePowtorzenia <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0 Then
                                        ZajmijUzytek(ImpositionState.PlateColumnsCount - licznik_pole_lewe_biezace_SL + 1, licznik_pole_prawe_biezace_SL, ImpositionState.ActiveSheetIndex, 1, ostatni_ujety + PrzesunieciePowtorzenia)
                                    End If
                                End If
                            End If
                        End If
                        '##############################################################################################################################################
                    Next

                Next
            Next
        End If


    End Sub
End Class
End Namespace
