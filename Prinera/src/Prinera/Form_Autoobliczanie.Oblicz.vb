' Lays out print jobs on a given number of sheets. Each job's run in the "##" column is divided by
' NWD_true, and sheets are then filled from the last to the first. Each sheet gets the smallest
' per-sheet run k at which the slots all remaining jobs need still fit the remaining capacity. At
' that k, jobs with the lowest percentage overrun are placed first, and a placed job leaves the
' pool. Runs are then scaled back, the correction and summary routines run in a fixed order, and
' the grid is copied into FinalnaTablicaRozkladow under the sheet count.
Namespace Prinera
Partial Public Class Form_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form


#Region "PĘTLE OBLICZENIOWE"
    ''' <summary>
    ''' Expects the grid to hold maxwierszy job rows and at least five more rows below them, because
    ''' rows maxwierszy to maxwierszy+4 are styled as summary rows. IloscArkuszy indexes
    ''' NakladyArkuszy, FinalnaTablicaRozkladow and ObliczonyRozkladTAKNIE.
    ''' </summary>
    Public Sub Oblicz(ByVal IloscArkuszy As Integer)
        Cursor = Cursors.WaitCursor

        ' Allowed is False only while the sheet-count control is set from code, and it is restored
        ' right after.
        Allowed = False
        NUD_IloscArkuszy.Value = IloscArkuszy
        Allowed = True
        LabelStatus.Text = "Poczekaj trwa składanie arkusza nr " & IloscArkuszy & "..."

        ' Cutting the grid back to its first three columns drops sheet and summary columns left by
        ' an earlier call, so the columns added below start fresh. The panel disabled next is not
        ' re-enabled in this method.
        DGWX.ColumnCount = 3
        TLP_PokazujRozklad.Enabled = False
        'wszystkie naklady dzielimy przez NWD
        'i otrzymujemy przyblizone naklady i-tego arkusza (chociaz nie calkiem
        'do konca)
        For i As Integer = 0 To maxwierszy - 1
            ' Example: with NWD_true 500, runs of 1500 and 2500 become 3 and 5, so the search
            ' below tries at most 5 runs instead of 2500.
            DGWX.Item("##", i).Value = DGWX.Item("##", i).Value / NWD_true
            NakladyPrac(i) = DGWX.Item("##", i).Value
            If DGWX.Item("##", i).Value > maxnaklad Then maxnaklad = DGWX.Item("##", i).Value
            If DGWX.Item("##", i).Value < minnaklad Then minnaklad = DGWX.Item("##", i).Value
            CostTotal += DGWX.Item("##", i).Value
        Next
        'wstawiamy naklad laczny pracy w nowo powstałej komorce w ostatnim wierszu
        'jako naklad polaczonych prac
        DGWX.Item("##", maxwierszy).Value = CostTotal
        DGWX.Rows(maxwierszy).DefaultCellStyle.BackColor = Color.DimGray
        DGWX.Rows(maxwierszy).ReadOnly = True
        DGWX.Rows(maxwierszy).DefaultCellStyle.ForeColor = Color.White


        DGWX.Rows(maxwierszy + 1).DefaultCellStyle.BackColor = Color.LightGray
        DGWX.Rows(maxwierszy + 1).DefaultCellStyle.ForeColor = Color.Black
        DGWX.Rows(maxwierszy + 1).ReadOnly = True


        DGWX.Rows(maxwierszy + 2).DefaultCellStyle.BackColor = Color.DimGray
        DGWX.Rows(maxwierszy + 2).DefaultCellStyle.ForeColor = Color.White
        DGWX.Rows(maxwierszy + 2).ReadOnly = True


        DGWX.Rows(maxwierszy + 3).DefaultCellStyle.BackColor = Color.DimGray
        DGWX.Rows(maxwierszy + 3).DefaultCellStyle.ForeColor = Color.White
        DGWX.Rows(maxwierszy + 3).ReadOnly = True


        DGWX.Rows(maxwierszy + 4).DefaultCellStyle.BackColor = Color.DimGray
        DGWX.Rows(maxwierszy + 4).DefaultCellStyle.ForeColor = Color.White
        DGWX.Rows(maxwierszy + 4).ReadOnly = True

        ' Recomputing from zero makes the total row hold the sum of the reduced runs only.
        CostTotal = 0
        For i As Integer = 0 To maxwierszy - 1
            CostTotal += DGWX.Item("##", i).Value
            NakladyPrac(i) = DGWX.Item("##", i).Value
        Next
        DGWX.Item("##", maxwierszy).Value = CostTotal
        'Minimalna ilosc arkuszy
        'dla naszego projektu wyznaczona zakladajac ze wszystkie ilosci
        'maja byc w arkuszu
        MinimalnaIloscArkuszy = Math.Ceiling(maxwierszy / (UsagePerSheet))


        Dim Wynik_Nakladu As Integer
        Dim NakladNaArkuszu(maxwierszy - 1) As Integer
        Dim YReszta(maxwierszy - 1) As Integer
        Dim ProcentReszty(maxwierszy - 1) As Integer
        Dim Posortowane(maxwierszy - 1) As Integer
        Dim SlotyPracy(maxwierszy - 1) As Integer

        ' Indexed by sheet number 1 to IloscArkuszy. The search never sets index 0.
        ReDim NakladyArkuszy(IloscArkuszy)

        ' One read-only column per sheet, named "## n". The search writes per-sheet slot counts
        ' into its cells and the chosen run into its header.
        For licznik_i As Integer = 1 To IloscArkuszy
            DGWX.Columns.Add("## " & licznik_i, "## " & licznik_i)
            DGWX.Columns("## " & licznik_i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGWX.Columns("## " & licznik_i).SortMode = DataGridViewColumnSortMode.NotSortable
            DGWX.Columns("## " & licznik_i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGWX.Columns("## " & licznik_i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DGWX.Columns("## " & licznik_i).ReadOnly = True
            DGWX.Columns("## " & licznik_i).DefaultCellStyle.BackColor = Color.White
            DGWX.Columns("## " & licznik_i).DefaultCellStyle.ForeColor = Color.Black
        Next

        '------------------------------------------------
        'Zasadnicza czesc programu
        '
        ' zewnetrzna pętla określająca ilość arkuszy
        For licznik_ivsiz As Integer = IloscArkuszy To 1 Step -1
            'pętla zwiekszajaca naklad przypadajacy na arkusz
            ' Runs are tried from 1 upward in reduced units, so the first run that fits is the
            ' smallest one. If none fits up to maxnaklad, the sheet keeps a run of 0.
            For licznik_k As Integer = 1 To maxnaklad Step 1

                lblDiag1.Text = licznik_k
                Wynik_Nakladu = 0


                ' Placed jobs have NakladyPrac 0 and are skipped here, so their SlotyPracy stays 0
                ' for every later k.
                For licznik_n As Integer = 0 To maxwierszy - 1
                    'ponizej definiujemy naklad na arkusze dla poszczegolnych prac
                    'naklad arkusza dla kazdej pracy jako naklad pracy / aktualny naklad arkuszowy
                    If NakladyPrac(licznik_n) <> 0 Then
                        'definiowanie nakladu arkuszy dla poszczególnych prac
                        NakladNaArkuszu(licznik_n) = Math.Ceiling(NakladyPrac(licznik_n) / licznik_k)
                        ' The overrun is measured against the reduced run in the grid cell, which
                        ' placement does not change. Example: a run of 10 at k = 4 needs
                        ' Ceiling(2.5) = 3 slots and prints 12, so the overrun is 2 and
                        ' ProcentReszty is 20.
                        YReszta(licznik_n) = (NakladNaArkuszu(licznik_n) * licznik_k - DGWX.Item("##", licznik_n).Value)
                        ProcentReszty(licznik_n) = Math.Round(YReszta(licznik_n) / DGWX.Item("##", licznik_n).Value * 100, 0)
                        'dodajemy kolejne x danego nakladu z poszczegolnych prac
                        Wynik_Nakladu += NakladNaArkuszu(licznik_n)
                        ' SlotyPracy keeps the slots each job needs at run k. It is read when
                        ' the sheet is filled and cleared once the job is placed.
                        SlotyPracy(licznik_n) = NakladNaArkuszu(licznik_n)
                    End If
                Next

                'Sprawdzenie - czy Nakład pracy nie przewyższa powierzchni jednego arkusza pomnożonej przez liczbę arkuszy

                Dim Uzytkownaarkuszuilescbierzemy As Integer

                ' Example: with UsagePerSheet 4 and 3 sheets still to fill, 12 slots are allowed
                ' when IloscArkuszy is the minimum and 11 otherwise.
                If IloscArkuszy = MinimalnaIloscArkuszy Then
                    Uzytkownaarkuszuilescbierzemy = UsagePerSheet * licznik_ivsiz
                Else
                    Uzytkownaarkuszuilescbierzemy = UsagePerSheet * licznik_ivsiz - 1
                End If

                ' The first k whose total slots fit becomes this sheet's run and is shown in its
                ' header, for example "## 3 4".
                If Wynik_Nakladu <= Uzytkownaarkuszuilescbierzemy Then
                    NakladyArkuszy(licznik_ivsiz) = licznik_k
                    DGWX.Columns("## " & licznik_ivsiz).HeaderText = "## " & licznik_ivsiz & " " & NakladyArkuszy(licznik_ivsiz)
                    'na przedostatnim
                    'wyszedl wynik = 0 i nie mozna bylo
                    'tego dalej liczyc
                    If licznik_ivsiz <= 1 Then Exit For

                    ' Sheet 1 stops before this point, so only sheets 2 and up get cells filled
                    ' here.
                    Dim Posortowaneyry(0 To YReszta.Length - 1) As Integer
                    For licznik_n As Integer = 0 To maxwierszy - 1
                        Posortowaneyry(licznik_n) = ProcentReszty(licznik_n)
                    Next
                    Array.Sort(Posortowaneyry)
                    Dim licznik_ma As Integer = 0
                    For licznik_n As Integer = 0 To maxwierszy - 1
                        Posortowane(licznik_n) = -1
                    Next
                    ' Posortowane(m) becomes job m's position when jobs are ordered by
                    ' ProcentReszty ascending. The first matching sorted value ranks every
                    ' unranked job with that value, so equal percentages get consecutive ranks in
                    ' row order. Example: percentages 20, 0, 20 give ranks 1, 0, 2.
                    For licznik_n As Integer = 0 To maxwierszy - 1
                        Dim ak_minimalna = Posortowaneyry(licznik_n)
                        For licznik_m As Integer = 0 To maxwierszy - 1
                            If ProcentReszty(licznik_m) = ak_minimalna And Posortowane(licznik_m) = -1 Then
                                Posortowane(licznik_m) = licznik_ma
                                licznik_ma += 1
                            End If
                        Next
                    Next

                    Wynik_Nakladu = 0
                    For sum As Integer = 0 To maxwierszy - 1
                        For licznik_n As Integer = 0 To maxwierszy - 1
                            ' Jobs are tried in rank order. A placed job still has a rank but is
                            ' skipped here because its SlotyPracy is 0, and a job needing more
                            ' slots than one sheet holds is never placed.
                            If Posortowane(licznik_n) = sum AndAlso (SlotyPracy(licznik_n) <> 0 And SlotyPracy(licznik_n) <= UsagePerSheet) Then
                                ' The running total grows even when a job does not fit, so after
                                ' the first overflow no later job is placed. Example: with
                                ' UsagePerSheet 4 and slots 2, 3, 1 by rank, the totals are 2, 5,
                                ' 6, so only the first job is placed.
                                Wynik_Nakladu += SlotyPracy(licznik_n)
                                If Wynik_Nakladu <= UsagePerSheet Then
                                    DGWX.Item("## " & licznik_ivsiz, licznik_n).Value = SlotyPracy(licznik_n)
                                    ' Zeroing both values removes the job from later sheets.
                                    ' NakladyPrac 0 skips it in the slot count, and SlotyPracy 0
                                    ' skips it in the fill.
                                    SlotyPracy(licznik_n) = 0
                                    NakladyPrac(licznik_n) = 0
                                End If
                            End If
                        Next
                    Next
                    ' Leaves the k search once this sheet is filled and moves on to the next lower
                    ' sheet.
                    Exit For
                End If
            Next
        Next

        '-------------------------------------------------------
        DGWX.Columns.Add("MIARA6", "1 mb")
        ' This method fills none of these three columns. Their cells are copied into the last
        ' three slots of FinalnaTablicaRozkladow at the end.
        DGWX.Columns.Add("##2", "##2")
        DGWX.Columns.Add("##3", "##3")
        DGWX.Columns("MIARA6").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DGWX.Columns("##2").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DGWX.Columns("##3").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DGWX.Columns("MIARA6").SortMode = DataGridViewColumnSortMode.NotSortable
        DGWX.Columns("##2").SortMode = DataGridViewColumnSortMode.NotSortable
        DGWX.Columns("##3").SortMode = DataGridViewColumnSortMode.NotSortable

        DGWX.Columns("MIARA6").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGWX.Columns("##2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGWX.Columns("##3").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGWX.Columns("MIARA6").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGWX.Columns("##2").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGWX.Columns("##3").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        DGWX.Columns("MIARA6").ReadOnly = True
        DGWX.Columns("##2").ReadOnly = True
        DGWX.Columns("##3").ReadOnly = True

        DGWX.Columns("MIARA6").DefaultCellStyle.ForeColor = Color.Black
        DGWX.Columns("##2").DefaultCellStyle.ForeColor = Color.Black
        DGWX.Columns("##3").DefaultCellStyle.ForeColor = Color.Black
        CostTotal = 0
        For licznik_n As Integer = 0 To maxwierszy - 1
            ' Sheet column cells hold slot counts rather than runs, so they are not multiplied
            ' back. Placed jobs have NakladyPrac 0 and stay 0.
            DGWX.Item("##", licznik_n).Value = DGWX.Item("##", licznik_n).Value * NWD_true
            NakladyPrac(licznik_n) = NakladyPrac(licznik_n) * NWD_true
            CostTotal += DGWX.Item("##", licznik_n).Value
        Next

        'wstawiamy naklad laczny pracy w nowo powstałej komorce w ostatnim wierszu
        'jako naklad polaczonych prac
        DGWX.Item("##", maxwierszy).Value = CostTotal

        For z As Integer = 0 To NakladyArkuszy.Length - 1
            ' Sheet runs return to full units, for example a reduced run of 4 with NWD_true 500
            ' becomes 2000. Index 0 is included.
            NakladyArkuszy(z) = NakladyArkuszy(z) * NWD_true
        Next

        Podsumowanie_Bez_Formatowania(IloscArkuszy)

        ' lblDiag2 shows the number of the correction step now running. The numbers 3 and 4 are
        ' shown again inside the loop below.
        lblDiag2.Text = 1
        WykonajKorekte1(IloscArkuszy)

        lblDiag2.Text = 2
        WykonajKorekte2(IloscArkuszy)

        lblDiag2.Text = 3
        WykonajKorekte3(IloscArkuszy)

        lblDiag2.Text = 4
        WykonajKorekte4(IloscArkuszy)

        Dim UstalZmienna As Integer = 0
        Do
            UstalZmienna = 0
            For nstp As Integer = 1 To IloscArkuszy
                ' For an Integer, Nothing compares as 0, so this finds sheets still without a run,
                ' and UstalZmienna ends as the highest such sheet. The loop repeats corrections 3
                ' and 4 until every sheet from 1 to IloscArkuszy has a non-zero run.
                If NakladyArkuszy(nstp) = Nothing Then
                    UstalZmienna = nstp
                End If
            Next
            If UstalZmienna > 0 Then
                lblDiag2.Text = 3
                WykonajKorekte3(IloscArkuszy)
                lblDiag2.Text = 4
                WykonajKorekte4(IloscArkuszy)
            End If
        Loop Until UstalZmienna <= 0

        'dodatkowa korekcja
        lblDiag2.Text = 5
        ' Corrections 1 and 2 run again after the gaps are closed, followed by 5, 6 and the final
        ' summary.
        WykonajKorekte1(IloscArkuszy)
        lblDiag2.Text = 6
        WykonajKorekte2(IloscArkuszy)

        lblDiag2.Text = 7
        WykonajKorekte5(IloscArkuszy)

        lblDiag2.Text = 8
        WykonajKorekte6(IloscArkuszy)
        Podsumowanie(IloscArkuszy)


        For LicznikVar As Integer = 1 To IloscArkuszy
            For LicznikVar2 As Integer = 0 To DGWX.Rows.Count - 1
                ' Slot 0 of the third dimension holds the sheet's header, that is its number and
                ' run. Slot r+1 holds grid row r, so rows are shifted by one.
                FinalnaTablicaRozkladow(IloscArkuszy, LicznikVar, LicznikVar2 + 1) = DGWX.Item("## " & LicznikVar, LicznikVar2).Value
            Next
            FinalnaTablicaRozkladow(IloscArkuszy, LicznikVar, 0) = DGWX.Columns("## " & LicznikVar).HeaderText
        Next

        For LicznikVar As Integer = 1 To IloscArkuszy
            For LicznikVar2 As Integer = 0 To DGWX.Rows.Count - 1
                FinalnaTablicaRozkladow(IloscArkuszy, LicznikVar, LicznikVar2 + 1) = DGWX.Item("## " & LicznikVar, LicznikVar2).Value
            Next
            FinalnaTablicaRozkladow(IloscArkuszy, LicznikVar, 0) = DGWX.Columns("## " & LicznikVar).HeaderText
        Next

        For LicznikVar As Integer = 0 To DGWX.Rows.Count - 1
            ' The last three positions of the second dimension hold the MIARA6, ##2 and ##3
            ' columns. To stay clear of sheets 1 to IloscArkuszy, that dimension must be at least
            ' IloscArkuszy + 4 long.
            FinalnaTablicaRozkladow(IloscArkuszy, FinalnaTablicaRozkladow.GetLength(1) - 3, LicznikVar + 1) = DGWX.Item("MIARA6", LicznikVar).Value
            FinalnaTablicaRozkladow(IloscArkuszy, FinalnaTablicaRozkladow.GetLength(1) - 2, LicznikVar + 1) = DGWX.Item("##2", LicznikVar).Value
            FinalnaTablicaRozkladow(IloscArkuszy, FinalnaTablicaRozkladow.GetLength(1) - 1, LicznikVar + 1) = DGWX.Item("##3", LicznikVar).Value
        Next




        ' Marks the layout for this sheet count as computed and stored.
        ObliczonyRozkladTAKNIE(IloscArkuszy) = True

        lblDiag2.Text = ""


        lblDiag1.Text = ""

        LabelStatus.Text = ""
        ' DoEvents lets a pending stop request arrive before StopRequested is read, which happens
        ' only after the layout is stored. Confirming returns with StopRequested still True, while
        ' declining clears it, and both paths restore the cursor.
        System.Windows.Forms.Application.DoEvents()
        If StopRequested = True Then
            If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                Cursor = Cursors.Default
                Exit Sub
            Else
                StopRequested = False
            End If
        End If
        Cursor = Cursors.Default
    End Sub
#End Region


End Class
End Namespace
