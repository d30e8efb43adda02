' Automatically fills every imposition sheet from the file list. The method first builds a 1-based
' array of values from column 0 of DGW_ListaPlikowI. Rows are picked by the one- or two-sided
' mode, the all/odd/even option and the "even at end" switch, and each is repeated
' NUD_IloscPowtorzen times. It then sets loop bounds from the chosen start corner and layout,
' walks each sheet of DGW_Arkusze cell by cell, and hands array entries in order to ZajmijUzytek.
' In double-sided layouts each front also places a back value at the mirrored column or row.
Imports DevComponents.DotNetBar
Imports System.Windows
Imports DevComponents.DotNetBar.Controls
Imports App.Geometry
Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Sub AutowypelnianieArkuszaKolejno()


        ' tablicaX holds one value per cell slot, starting at index 1. The size set from
        ' ilosc_stron_mnoznikF5 is kept only in the single-sided "all" case; the other branches
        ' ReDim it, which clears it.
        Dim tablicaX() As Integer
        ReDim tablicaX(ilosc_stron_mnoznikF5)
        ' licznik is the next free slot and keeps counting through the repeat loop, so 3 rows with
        ' 2 repeats fill slots 1–6 with rows 0,0,1,1,2,2.
        Dim licznik As Integer = 1

        ' Single-sided, all rows. The outer loop runs to RowCount itself; on that last pass the
        ' guard stops the grid read while licznik still moves on.
        If ButtonX_Jednostronny.Checked And Dodatkowe_Autowypelnianie.RB_All.Checked Then
            For e As Integer = 0 To DGW_ListaPlikowI.RowCount

                For k As Integer = 1 To Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value

                    If e < DGW_ListaPlikowI.RowCount Then _
                        tablicaX(licznik) = DGW_ListaPlikowI.Item(0, e).Value

                    licznik = licznik + 1

                Next

            Next
        End If

        If ButtonX_Jednostronny.Checked = False Then
            ' In double-sided layouts only the front pages are stored here; the back page is
            ' worked out later from the front. Room is kept for the rounded-up half of the rows,
            ' once per repeat, so 5 rows give 3 fronts.
            ReDim tablicaX(CInt(((DGW_ListaPlikowI.RowCount + 1) \ 2) * Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value))


            ' Fronts are rows 0, 2, 4…, so 5 rows with 2 repeats put rows 0,0,2,2,4,4 in slots
            ' 1–6. Each back is later the front value plus przeskok, which is 1 here.
            If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = False Then
                For e As Integer = 0 To DGW_ListaPlikowI.RowCount - 1 Step 2

                    For k As Integer = 1 To Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value

                        tablicaX(licznik) = DGW_ListaPlikowI.Item(0, e).Value
                        licznik = licznik + 1

                    Next

                Next
            End If

            If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = True Then
                Dim poczatekN As Integer = 0

                ' poczatekN is RowCount rounded up to even, so the loop takes the first half of
                ' the rows: 5 rows give poczatekN 6 and e = 0..2, and 4 rows give e = 0..1.
                If DGW_ListaPlikowI.RowCount Mod 2 = 0 Then poczatekN = DGW_ListaPlikowI.RowCount

                If DGW_ListaPlikowI.RowCount Mod 2 = 1 Then poczatekN = DGW_ListaPlikowI.RowCount + 1

                For e As Integer = 0 To (poczatekN - 1) \ 2

                    For k As Integer = 1 To Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value

                        tablicaX(licznik) = DGW_ListaPlikowI.Item(0, e).Value
                        licznik = licznik + 1

                    Next

                Next
            End If

        End If

        If ButtonX_Jednostronny.Checked And Dodatkowe_Autowypelnianie.RB_Nieparzyste.Checked = True Then

            ' Room for about half of ilosc_stron_mnoznikF5 (7 gives 4), since only odd or only
            ' even pages are listed.
            ReDim tablicaX(CInt((ilosc_stron_mnoznikF5 - 1) / 2 + 1))

            If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = False Then

                ' Odd option without the switch takes rows 0, 2, 4…, the same choice as the
                ' double-sided fronts.
                For e As Integer = 0 To DGW_ListaPlikowI.RowCount - 1 Step 2

                    For k As Integer = 1 To Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value

                        If e < DGW_ListaPlikowI.RowCount Then _
                            tablicaX(licznik) = DGW_ListaPlikowI.Item(0, e).Value
                        licznik = licznik + 1

                    Next

                Next
            End If

            If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = True Then

                ' With the switch the odd pages are the first half of the rows, 0 to (RowCount -
                ' 1) \ 2, e.g. rows 0–2 of 5.
                For e As Integer = 0 To (DGW_ListaPlikowI.RowCount - 1) \ 2

                    For k As Integer = 1 To Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value

                        If e < DGW_ListaPlikowI.RowCount Then _
                            tablicaX(licznik) = DGW_ListaPlikowI.Item(0, e).Value
                        licznik = licznik + 1

                    Next

                Next
            End If

        End If


        If ButtonX_Jednostronny.Checked And Dodatkowe_Autowypelnianie.RB_Parzyste.Checked = True Then
            ReDim tablicaX(CInt((ilosc_stron_mnoznikF5 - 1) / 2 + 1))

            If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = False Then

                ' Even option without the switch takes rows 1, 3, 5….
                For e As Integer = 1 To DGW_ListaPlikowI.RowCount - 1 Step 2

                    For k As Integer = 1 To Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value

                        If e < DGW_ListaPlikowI.RowCount Then _
                            tablicaX(licznik) = DGW_ListaPlikowI.Item(0, e).Value
                        licznik = licznik + 1

                    Next

                Next
            End If

            If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = True Then
                Dim poczatekN As Integer = 0
                If DGW_ListaPlikowI.RowCount Mod 2 = 0 Then poczatekN = DGW_ListaPlikowI.RowCount

                If DGW_ListaPlikowI.RowCount Mod 2 = 1 Then poczatekN = DGW_ListaPlikowI.RowCount + 1
                Dim WielkoscPo2 As Integer

                WielkoscPo2 = poczatekN \ 2


                ' WielkoscPo2 is RowCount / 2 rounded up, so the even pages are the second half: 5
                ' rows give rows 3–4, the complement of rows 0–2 taken by the odd option.
                For e As Integer = WielkoscPo2 To DGW_ListaPlikowI.RowCount - 1

                    For k As Integer = 1 To Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value

                        If e < DGW_ListaPlikowI.RowCount Then _
                            tablicaX(licznik) = DGW_ListaPlikowI.Item(0, e).Value
                        licznik = licznik + 1

                    Next

                Next
            End If

        End If

        Dim przeskok As Integer = 1
        ' The back-page offset is half of tabela's rows, rounded up: 7 rows give
        ' 4 and 5 give 3.
        If Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = True Then _
         przeskok = (tabela.Rows.Count + 1) \ 2

        Dim powtorzen As Integer = Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value


        ' The walk runs rows from LDw to LGk by SKY and columns from LGw to LDk by SKX. If no
        ' corner switch is checked these stay 0 and only cell (0, 0) is visited.
        Dim LGw As Integer = 0, LDw As Integer
        Dim PGw As Integer = 0, PDw As Integer

        Dim LGk As Integer = 0, LDk As Integer
        Dim PGk As Integer = 0, PDk As Integer

        Dim SKX As Integer = 1, SKY As Integer = 1

        ' One-sided and both full double-sided layouts walk the whole plate. The corner switch
        ' fixes the start and step signs: sb_LG starts at row 1, column 1 counting up; sb_PG
        ' starts at the last column counting down; sb_LD at the last row; sb_PD at both last ones.
        If ButtonX_Jednostronny.Checked Or ButtonX_DwustronnyPelnyB.Checked Or ButtonX_DwustronnyPelnyC.Checked Then
            If Dodatkowe_Autowypelnianie.sb_LG.Checked Then
                LGw = 1 : LDw = 1 : LGk = ImpositionState.PlateRowCount : LDk = ImpositionState.PlateColumnsCount : SKX = 1 : SKY = 1
            End If

            If Dodatkowe_Autowypelnianie.sb_PG.Checked Then
                LGw = ImpositionState.PlateColumnsCount : LDw = 1 : LGk = ImpositionState.PlateRowCount : LDk = 1 : SKX = -1 : SKY = 1
            End If

            If Dodatkowe_Autowypelnianie.sb_LD.Checked Then
                LGw = 1 : LDw = ImpositionState.PlateRowCount : LGk = 1 : LDk = ImpositionState.PlateColumnsCount : SKX = 1 : SKY = -1
            End If

            If Dodatkowe_Autowypelnianie.sb_PD.Checked Then
                LGw = ImpositionState.PlateColumnsCount : LDw = ImpositionState.PlateRowCount : LGk = 1 : LDk = 1 : SKX = -1 : SKY = -1
            End If

        End If

        ' Only half the columns are walked, since each back takes the mirrored column
        ' PlateColumnsCount - s + 1. With 4 columns, sb_LG covers 1–2 and sb_PG covers 4 down to
        ' 3. CInt rounds halves to even.
        If ButtonX_DwustronnyNiepelnyB.Checked Then

            If Dodatkowe_Autowypelnianie.sb_LG.Checked Then
                LGw = 1 : LDw = 1 : LGk = ImpositionState.PlateRowCount : LDk = CInt(ImpositionState.PlateColumnsCount / 2) : SKX = 1 : SKY = 1
            End If

            If Dodatkowe_Autowypelnianie.sb_PG.Checked Then
                LGw = ImpositionState.PlateColumnsCount : LDw = 1 : LGk = ImpositionState.PlateRowCount : LDk = CInt(ImpositionState.PlateColumnsCount / 2 + 1) : SKX = -1 : SKY = 1
            End If

            If Dodatkowe_Autowypelnianie.sb_LD.Checked Then
                LGw = 1 : LDw = ImpositionState.PlateRowCount : LGk = 1 : LDk = CInt(ImpositionState.PlateColumnsCount / 2) : SKX = 1 : SKY = -1
            End If

            If Dodatkowe_Autowypelnianie.sb_PD.Checked Then
                LGw = ImpositionState.PlateColumnsCount : LDw = ImpositionState.PlateRowCount : LGk = 1 : LDk = CInt(ImpositionState.PlateColumnsCount / 2 + 1) : SKX = -1 : SKY = -1
            End If


        End If

        ' Fronts fill only half the rows, and each back goes in the mirrored row PlateRowCount - w +
        ' 1.
        If ButtonX_DwustronnyNiepelnyC.Checked Then

            ' With 6 rows sb_LG covers rows 1–3 and sb_LD rows 6 down to 4. CInt rounds halves to
            ' even, so 2.5 becomes 2.
            If Dodatkowe_Autowypelnianie.sb_LG.Checked Then
                LGw = 1 : LDw = 1 : LGk = CInt(ImpositionState.PlateRowCount / 2) : LDk = ImpositionState.PlateColumnsCount : SKX = 1 : SKY = 1
            End If

            If Dodatkowe_Autowypelnianie.sb_PG.Checked Then
                LGw = ImpositionState.PlateColumnsCount : LDw = 1 : LGk = CInt(ImpositionState.PlateRowCount / 2) : LDk = 1 : SKX = -1 : SKY = 1
            End If

            If Dodatkowe_Autowypelnianie.sb_LD.Checked Then
                LGw = 1 : LDw = ImpositionState.PlateRowCount : LGk = CInt(ImpositionState.PlateRowCount / 2 + 1) : LDk = ImpositionState.PlateColumnsCount : SKX = 1 : SKY = -1
            End If

            If Dodatkowe_Autowypelnianie.sb_PD.Checked Then
                LGw = ImpositionState.PlateColumnsCount : LDw = ImpositionState.PlateRowCount : LGk = CInt(ImpositionState.PlateRowCount / 2 + 1) : LDk = 1 : SKX = -1 : SKY = -1
            End If


        End If

        ' ostatni_ujety is a field; it is reset here and ends holding the value of the last
        ' visited cell, or 0 if the list ran out.
        ostatni_ujety = 0
        ' Row-first order: within a sheet, every column of the current row is filled before the
        ' next row. licznik restarts at 0 and keeps going across sheets, so sheet 2 continues
        ' where sheet 1 stopped.
        If Dodatkowe_Autowypelnianie.sb_KierunekWypelnianiaKolumny.Value = False Then

            licznik = 0
            ' The shared ImpositionState.ActiveSheetIndex is the loop variable, so it tracks the
            ' sheet being filled and is left at ColumnCount + 1 afterwards.
            For ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                For w As Integer = LDw To LGk Step SKY
                    For s As Integer = LGw To LDk Step SKX
                        licznik += 1

                        ' GetLength(0) is the upper bound plus 1, so every slot from 1 up is used
                        ' and cells past the list get 0.
                        If licznik < tablicaX.GetLength(0) Then
                            ostatni_ujety = tablicaX(licznik)
                        Else
                            ostatni_ujety = 0
                        End If



                        ' Single-sided: each cell gets its value as a front with 0 as the fourth
                        ' argument, empty cells included.
                        If ButtonX_Jednostronny.Checked Then _
                            ZajmijUzytek(s, w, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety)

                        ' Double-sided with odd or all: the front goes into the walked cell
                        ' itself.
                        If ButtonX_Jednostronny.Checked = False And (Dodatkowe_Autowypelnianie.RB_Nieparzyste.Checked = True Or Dodatkowe_Autowypelnianie.RB_All.Checked) Then _
                                ZajmijUzytek(s, w, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety)

                        ' Double-sided with even or all: the back value is front + przeskok. It is
                        ' placed only if the front is non-zero and the back does not exceed
                        ' DGW_ListaPlikowI's row count: front 3 with przeskok 1 and 5 rows places
                        ' 4, while front 5 gives 6 and is skipped.
                        If ButtonX_Jednostronny.Checked = False And (Dodatkowe_Autowypelnianie.RB_Parzyste.Checked = True Or Dodatkowe_Autowypelnianie.RB_All.Checked) Then
                            ' B layouts mirror the column: with 4 columns a front in column 1
                            ' sends its back to column 4.
                            If ButtonX_DwustronnyNiepelnyB.Checked = True AndAlso (ostatni_ujety + przeskok <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0) Then _
                                ZajmijUzytek(ImpositionState.PlateColumnsCount - s + 1, w, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety + przeskok)
                            If ButtonX_DwustronnyNiepelnyC.Checked = True AndAlso (ostatni_ujety + przeskok <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0) Then _
                                ZajmijUzytek(s, ImpositionState.PlateRowCount - w + 1, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety + przeskok)

                            ' The full layouts pass 1 as the fourth argument for the back where
                            ' the half layouts pass 0. C layouts mirror the row, so with 6 rows a
                            ' front in row 2 sends its back to row 5.
                            If ButtonX_DwustronnyPelnyC.Checked = True AndAlso (ostatni_ujety + przeskok <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0) Then _
                                ZajmijUzytek(s, ImpositionState.PlateRowCount - w + 1, ImpositionState.ActiveSheetIndex, 1, ostatni_ujety + przeskok)

                            If ButtonX_DwustronnyPelnyB.Checked = True AndAlso (ostatni_ujety + przeskok <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0) Then _
                                ZajmijUzytek(ImpositionState.PlateColumnsCount - s + 1, w, ImpositionState.ActiveSheetIndex, 1, ostatni_ujety + przeskok)
                        End If

                    Next
                Next
            Next
        End If

        ' Column-first order with the same placement rules: each column runs through the whole row
        ' range before the next, so on a 2×2 plate from sb_LG column 1 takes slots 1–2 and column
        ' 2 slots 3–4.
        If Dodatkowe_Autowypelnianie.sb_KierunekWypelnianiaKolumny.Value = True Then

            licznik = 0
            For ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                For s As Integer = LGw To LDk Step SKX
                    For w As Integer = LDw To LGk Step SKY
                        licznik += 1

                        If licznik < tablicaX.GetLength(0) Then
                            ostatni_ujety = tablicaX(licznik)
                        Else
                            ostatni_ujety = 0
                        End If

                        If ButtonX_Jednostronny.Checked Then _
                            ZajmijUzytek(s, w, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety)

                        If ButtonX_Jednostronny.Checked = False And (Dodatkowe_Autowypelnianie.RB_Nieparzyste.Checked = True Or Dodatkowe_Autowypelnianie.RB_All.Checked) Then _
                            ZajmijUzytek(s, w, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety)

                        If ButtonX_Jednostronny.Checked = False And (Dodatkowe_Autowypelnianie.RB_Parzyste.Checked = True Or Dodatkowe_Autowypelnianie.RB_All.Checked) Then
                            If ButtonX_DwustronnyNiepelnyB.Checked = True AndAlso (ostatni_ujety + przeskok <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0) Then _
                                ZajmijUzytek(ImpositionState.PlateColumnsCount - s + 1, w, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety + przeskok)
                            If ButtonX_DwustronnyNiepelnyC.Checked = True AndAlso (ostatni_ujety + przeskok <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0) Then _
                                ZajmijUzytek(s, ImpositionState.PlateRowCount - w + 1, ImpositionState.ActiveSheetIndex, 0, ostatni_ujety + przeskok)

                            If ButtonX_DwustronnyPelnyC.Checked = True AndAlso (ostatni_ujety + przeskok <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0) Then _
                                ZajmijUzytek(s, ImpositionState.PlateRowCount - w + 1, ImpositionState.ActiveSheetIndex, 1, ostatni_ujety + przeskok)

                            If ButtonX_DwustronnyPelnyB.Checked = True AndAlso (ostatni_ujety + przeskok <= DGW_ListaPlikowI.RowCount And ostatni_ujety > 0) Then _
                                ZajmijUzytek(ImpositionState.PlateColumnsCount - s + 1, w, ImpositionState.ActiveSheetIndex, 1, ostatni_ujety + przeskok)
                        End If

                    Next
                Next
            Next
        End If

    End Sub
End Class
End Namespace
