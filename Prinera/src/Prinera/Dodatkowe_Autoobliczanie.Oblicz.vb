' Splits a list of print jobs across a chosen number of sheets. It picks a run length for each
' sheet and the number of copies of each job to place on it, shows the result in the DGWX grid and
' stores it in FinalnaTablicaRozkladow. Quantities in grid column 2 are first divided by NWD_true,
' and a greedy pass fills sheets from the last to the first. The quantities and runs are then
' scaled back and passed through the WykonajKorekte1–6 passes in a fixed order. The job rows are 0
' to maxwierszy-1, and the five rows after them are read-only summary rows.
Namespace Prinera
Partial Class Dodatkowe_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    Sub Oblicz(IloscArkuszy As Integer)
        Me.Cursor = Cursors.WaitCursor
        ' CanUpdate is held False only while the numeric control is set from code, then restored.
        CanUpdate = False
        NUD_IloscArkuszy.Value = IloscArkuszy
        CanUpdate = True
        LabelStatus.Text = "Oblicz wybraną liczbę arkuszy tj.: " & IloscArkuszy & " ......"
        ' Cutting back to three columns removes every K, spad, odpad and odX column left from an
        ' earlier run before they are added again.
        DGWX.ColumnCount = 3
        'generuje gotowca na arkusz
        For i = 0 To maxwierszy - 1
            DGWX.Item(2, i).Value = DGWX.Item(2, i).Value / NWD_true
            NakladyPrac(i) = DGWX.Item(2, i).Value
            If DGWX.Item(2, i).Value > maxnaklad Then maxnaklad = DGWX.Item(2, i).Value
            If DGWX.Item(2, i).Value < minnaklad Then minnaklad = DGWX.Item(2, i).Value
            RunCount += DGWX.Item(2, i).Value
        Next
        DGWX.Item(2, maxwierszy).Value = RunCount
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
        ' The total is rebuilt from zero, because the sum above was added on top of whatever
        ' RunCount already held.
        RunCount = 0
        For s = 0 To maxwierszy - 1
            RunCount += DGWX.Item(2, s).Value
            NakladyPrac(s) = DGWX.Item(2, s).Value
        Next
        DGWX.Item(2, maxwierszy).Value = RunCount
        ' This is the fewest sheets that can hold one slot per job. For example, 7 jobs at 4 slots
        ' per sheet give Ceiling(1.75) = 2.
        MinimalnaIloscArkuszy = Math.Ceiling(maxwierszy / UsagePerSheet)

        Dim nnj_sprawdzenie(maxwierszy - 1) As Integer
        Dim reszta(maxwierszy - 1) As Integer
        Dim reszta_procentowy_udzial_na_arkuszu(maxwierszy - 1) As Integer
        Dim priorytet(maxwierszy - 1) As Integer
        ReDim NakladyArkuszy(IloscArkuszy)
        'generuje pojedyńcze kolumny do rozbiorki
        For p = 1 To IloscArkuszy
            DGWX.Columns.Add("K" & p, "Kolumna " & p)
            DGWX.Columns("K" & p).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGWX.Columns("K" & p).SortMode = DataGridViewColumnSortMode.NotSortable
            DGWX.Columns("K" & p).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGWX.Columns("K" & p).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DGWX.Columns("K" & p).ReadOnly = True
            DGWX.Columns("K" & p).DefaultCellStyle.BackColor = Color.White
            DGWX.Columns("K" & p).DefaultCellStyle.ForeColor = Color.Black
        Next
        ' Sheets are filled from the last to the first. Each assigned job is zeroed in
        ' NakladyPrac, so the earlier sheets only see what is left.
        For t = IloscArkuszy To 1 Step -1
            Dim suma_arkusz_maszyny As Integer = 0
            ' The first run length nak that fits is kept, so each sheet gets the shortest run
            ' whose slot total fits the space that is left. If none fits, NakladyArkuszy(t) stays
            ' 0.
            For nak = 1 To maxnaklad
                lblDiag1.Text = nak
                suma_arkusz_maszyny = 0
                For s = 0 To maxwierszy - 1
                    'oblicza ilości gotowca na arkuszach
                    If NakladyPrac(s) <> 0 Then
                        ' This is the number of slots a job needs on a sheet printed nak times,
                        ' plus its overprint. For example, 5 at nak 2 gives 3 slots, overprint 1,
                        ' 20%, and 10 at nak 2 gives 5 slots, 0%.
                        nnj_sprawdzenie(s) = Math.Ceiling(NakladyPrac(s) / nak)
                        reszta(s) = (nnj_sprawdzenie(s) * nak) - NakladyPrac(s)
                        reszta_procentowy_udzial_na_arkuszu(s) = Math.Round((reszta(s) / NakladyPrac(s)) * 100, 0)
                        suma_arkusz_maszyny += nnj_sprawdzenie(s)
                    End If
                Next
                Dim tmp_uzyt As Integer
                ' The capacity of the t sheets still open loses one slot unless the sheet count
                ' equals the minimum. With 4 slots and t 2 at the minimum, jobs 5 and 10 need 15
                ' slots at nak 1 and 8 at nak 2, so nak 2 fits.
                If IloscArkuszy = MinimalnaIloscArkuszy Then
                    tmp_uzyt = UsagePerSheet * t
                Else
                    tmp_uzyt = (UsagePerSheet * t) - 1
                End If
                If suma_arkusz_maszyny <= tmp_uzyt Then
                    Me.NakladyArkuszy(t) = nak
                    DGWX.Columns("K" & t).HeaderText = "Arkusz " & t & vbNewLine & "Nakład:" & NakladyArkuszy(t)
                    ' For sheet 1 only the run length and header are set here, and its column
                    ' cells are not filled in this loop.
                    If t <= 1 Then Exit For
                    Dim posortowane(maxwierszy - 1) As Integer
                    For i = 0 To maxwierszy - 1
                        posortowane(i) = reszta_procentowy_udzial_na_arkuszu(i)
                        priorytet(i) = -1
                    Next
                    ' Jobs are ranked by overprint percentage from lowest to highest, and equal
                    ' percentages are ranked in row order. In the example, job 10 gets rank 0 and
                    ' job 5 gets rank 1.
                    System.Array.Sort(posortowane)
                    Dim porownaj As Integer = 0
                    Dim polowki As Integer = 0
                    For g = 0 To maxwierszy - 1
                        porownaj = posortowane(g)
                        For h = 0 To maxwierszy - 1
                            If reszta_procentowy_udzial_na_arkuszu(h) = porownaj And priorytet(h) = -1 Then
                                priorytet(h) = polowki
                                polowki += 1
                            End If
                        Next
                    Next
                    suma_arkusz_maszyny = 0
                    For l = 0 To maxwierszy - 1
                        For s = 0 To maxwierszy - 1
                            If priorytet(s) = l Then
                                ' A job that needs more slots than one sheet holds is skipped and
                                ' does not add to the sum. In the example, job 10 needs 5 slots
                                ' and job 5 needs 3, so only job 5 is placed.
                                If nnj_sprawdzenie(s) <> 0 And nnj_sprawdzenie(s) <= UsagePerSheet Then
                                    suma_arkusz_maszyny += nnj_sprawdzenie(s)
                                    ' The sum is raised before this check and is never lowered, so
                                    ' once one job overflows, no lower-ranked job is placed on
                                    ' this sheet.
                                    If suma_arkusz_maszyny <= UsagePerSheet Then
                                        DGWX.Item("K" & t, s).Value = nnj_sprawdzenie(s)
                                        nnj_sprawdzenie(s) = 0
                                        NakladyPrac(s) = 0
                                    End If
                                End If
                            End If
                        Next
                    Next
                    Exit For
                End If
            Next
        Next

        DGWX.Columns.Add("spad", "Spad")
        DGWX.Columns.Add("odpad", "Odpad" & vbNewLine & "szt.")
        DGWX.Columns.Add("odX", "Odpad" & vbNewLine & "[%]")
        DGWX.Columns("spad").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DGWX.Columns("odpad").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DGWX.Columns("odX").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


        DGWX.Columns("spad").SortMode = DataGridViewColumnSortMode.NotSortable
        DGWX.Columns("odpad").SortMode = DataGridViewColumnSortMode.NotSortable
        DGWX.Columns("odX").SortMode = DataGridViewColumnSortMode.NotSortable

        DGWX.Columns("spad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGWX.Columns("odpad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGWX.Columns("odX").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGWX.Columns("spad").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGWX.Columns("odpad").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGWX.Columns("odX").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


        DGWX.Columns("spad").ReadOnly = True
        DGWX.Columns("odpad").ReadOnly = True
        DGWX.Columns("odX").ReadOnly = True

        DGWX.Columns("spad").DefaultCellStyle.ForeColor = Color.Black
        DGWX.Columns("odpad").DefaultCellStyle.ForeColor = Color.Black
        DGWX.Columns("odX").DefaultCellStyle.ForeColor = Color.Black
        RunCount = 0
        For s = 0 To maxwierszy - 1
            DGWX.Item(2, s).Value = DGWX.Item(2, s).Value * NWD_true
            NakladyPrac(s) = NakladyPrac(s) * NWD_true
            RunCount += DGWX.Item(2, s).Value
        Next
        DGWX.Item(2, maxwierszy).Value = RunCount

        For f = 0 To NakladyArkuszy.Length - 1
            NakladyArkuszy(f) = NakladyArkuszy(f) * NWD_true
        Next
        ' The correction passes run in a fixed order, each on the grid as the previous one left
        ' it.
        Podsumowanie_Bez_Formatowania(IloscArkuszy)

        lblDiag2.Text = "przygotowuję do obliczeń"
        WykonajKorekte1(IloscArkuszy)

        lblDiag2.Text = "Optymalizuję pierwszeństwo obrabiania prac"
        WykonajKorekte2(IloscArkuszy)

        lblDiag2.Text = "Nadmiarowe drukowanie szczytowe...."
        WykonajKorekte3(IloscArkuszy)

        lblDiag2.Text = "Nadmiarowe drukowanie końcowe...."
        WykonajKorekte4(IloscArkuszy)
        'teraz sprawdz czy jest pusty arkusz
        Dim pusty As Integer = 0
        ' Passes 3 and 4 are repeated for as long as any sheet still has a run of zero.
        Do
            pusty = 0
            For ff = 1 To IloscArkuszy
                If NakladyArkuszy(ff) = 0 Then
                    pusty = ff
                End If
            Next
            If pusty > 0 Then
                lblDiag2.Text = "Nadmiarowe drukowanie szczytowe...."
                WykonajKorekte3(IloscArkuszy)
                lblDiag2.Text = "Nadmiarowe drukowanie końcowe...."
                WykonajKorekte4(IloscArkuszy)
            End If
        Loop While pusty > 0

        lblDiag2.Text = "Zmniejszam iloscki gotowca jesli to mozliwe..."
        WykonajKorekte1(IloscArkuszy)

        lblDiag2.Text = "Zmniejszam ilość arkuszy..."
        WykonajKorekte2(IloscArkuszy)

        lblDiag2.Text = "Optymalizuję pierwszeństwo obrabiania seri..."
        WykonajKorekte5(IloscArkuszy)


        lblDiag2.Text = "Końcowa optymalizacja rozbijania..."
        WykonajKorekte6(IloscArkuszy)


        Podsumowanie(IloscArkuszy)

        ' For each sheet, index 0 of the last dimension holds the column header and index w+1
        ' holds grid row w, so the summary rows are stored too.
        For n As Integer = 1 To IloscArkuszy
            For w As Integer = 0 To DGWX.Rows.Count - 1
                FinalnaTablicaRozkladow(IloscArkuszy, n, w + 1) = DGWX.Item("K" & n, w).Value
            Next
            FinalnaTablicaRozkladow(IloscArkuszy, n, 0) = DGWX.Columns("K" & n).HeaderText
        Next
        For n As Integer = 1 To IloscArkuszy
            For w As Integer = 0 To DGWX.Rows.Count - 1
                FinalnaTablicaRozkladow(IloscArkuszy, n, w + 1) = DGWX.Item("K" & n, w).Value
            Next
            FinalnaTablicaRozkladow(IloscArkuszy, n, 0) = DGWX.Columns("K" & n).HeaderText
        Next
        ' The last three positions of the second dimension hold the spad, odpad and odX columns
        ' for this sheet count.
        For w As Integer = 0 To DGWX.Rows.Count - 1
            FinalnaTablicaRozkladow(IloscArkuszy, FinalnaTablicaRozkladow.GetLength(1) - 3, w + 1) = DGWX.Item("spad", w).Value
            FinalnaTablicaRozkladow(IloscArkuszy, FinalnaTablicaRozkladow.GetLength(1) - 2, w + 1) = DGWX.Item("odpad", w).Value
            FinalnaTablicaRozkladow(IloscArkuszy, FinalnaTablicaRozkladow.GetLength(1) - 1, w + 1) = DGWX.Item("odX", w).Value

        Next
        ' The stored result for this sheet count is marked as computed.
        ObliczonyRozkladTAKNIE(IloscArkuszy) = True

        lblDiag2.Text = ""
        lblDiag1.Text = ""
        LabelStatus.Text = ""

        ' Pending window messages are processed first, so a cancel request made during the
        ' calculation is seen here.
        Application.DoEvents()
        If _cancelRequested = True Then
            ' On OK the method returns after restoring the cursor. Otherwise the request is
            ' cleared and the method ends normally.
            If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                _cancelRequested = False
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

End Class
End Namespace
