' Runs a dialog that takes a fixed list of print runs and a sheet count, and then either shows a
' stored layout of pieces on each sheet or computes a cost for that count. ResetCalculator runs
' when the form is shown. It fills DGWX with three run rows, a total row and four summary rows,
' works out the minimum sheet count and sets up the sheet-count spinner. ShowDistributionTable
' handles changes to that spinner. It branches on ObliczonyRozkladTAKNIE: one branch lays out
' FinalnaTablicaRozkladow as extra grid columns, the other calls Oblicz and records and ranks a
' cost in DGWKoszt. All handlers share the CanUpdate flag, which stops spinner changes made during
' setup from running either branch, and the price handlers throw away results computed with an old
' price.
Namespace Prinera
Partial Public Class Dodatkowe_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Runs on Shown, so the grids and spinners already exist. Both grids are rebuilt from scratch,
    ''' so any earlier distribution columns or costs are discarded.
    ''' </summary>
    Private Sub ResetCalculator(ByVal d As Object, ByVal e As System.EventArgs) Handles Me.Shown
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)

        nud_IloscProb.Enabled = ch_RozkladNonFull.Checked

        RunCount = 0

        DGWKoszt.Rows.Clear()
        DGWX.Rows.Clear()
        ' Keeps only the first three columns, which drops any sheet and summary columns added by
        ' ShowDistributionTable.
        DGWX.ColumnCount = 3

        TLP_PokazujRozklad.Enabled = False
        Me.Refresh()
        DGWX.BackgroundColor = Me.BackColor
        DGWKoszt.BackgroundColor = Me.BackColor

        Bar1.BackColor = Color.Gainsboro

        UsagePerSheet = nud_Uzytki.Value
        Me.Text = MyBase.TitleText & UsagePerSheet

        DGWKoszt.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DGWKoszt.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGWX.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DGWX.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGWX.Columns("Column2").HeaderText = "Nakład"

        DGWX.Columns("Column2").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        DGWX.Columns("Column2").DefaultCellStyle.BackColor = Color.LightGray

        ' The three run rows are hardcoded, and every later row index is relative to this: rows 0
        ' to 2 hold runs, row 3 the total and rows 4 to 7 the summary values.
        maxwierszy = 3

        ' naklady gets indexes 0 to 2, while NakladyPrac gets 0 to 3; the loop below fills only 0
        ' to 2 of each.
        ReDim naklady(maxwierszy - 1)
        ReDim NakladyPrac(maxwierszy)

        ' Kept False so that changing Maximum, which can clamp Value and raise ValueChanged, does
        ' not run ShowDistributionTable mid-setup.
        CanUpdate = False
        NUD_IloscArkuszy.Maximum = maxwierszy

        ' Three run rows plus five rows for the total and summaries gives eight rows.
        DGWX.RowCount = maxwierszy + 5

        DGWX.RowCount = maxwierszy + 5


        ' Fills runs of 1000, 2000 and 3000, reads each back from its cell and sums them, so
        ' RunCount ends at 6000.
        For w = 0 To maxwierszy - 1
            naklady(w) = (w + 1) * 1000

            DGWX("Column2", w).Value = naklady(w)
            DGWX(StringTable.StringTable.LookupString(37592), w).Value = "Arkusz " & w + 1

            NakladyPrac(w) = DGWX("Column2", w).Value
            DGWX.Rows(w).HeaderCell.Value = CStr(w + 1)
            RunCount += DGWX("Column2", w).Value
        Next

        DGWX("Column2", maxwierszy).Value = RunCount

        ' Headers are counted back from the last row; with eight rows they fall on rows 7 down to
        ' 3, so the total row written above also carries the 'Ilość sztuk rozcinanych' header. Any
        ' exception here is swallowed and the setup carries on.
        Try
            DGWX.Rows(DGWX.RowCount - 1).HeaderCell.Value = "Rozcinanka"
            DGWX.Rows(DGWX.RowCount - 2).HeaderCell.Value = "Ilość sztuk na profil"
            DGWX.Rows(DGWX.RowCount - 3).HeaderCell.Value = "Rozstaw sztuk w profilu"
            DGWX.Rows(DGWX.RowCount - 4).HeaderCell.Value = "Ilość powtórzeń profilu"
            DGWX.Rows(DGWX.RowCount - 5).HeaderCell.Value = "Ilość sztuk rozcinanych"
        Catch ex As Exception

        End Try

        ' Scrolls so that row 6 is the first visible row.
        DGWX.FirstDisplayedScrollingRowIndex = maxwierszy + 3

        ' The total and summary rows are read-only; only row 4 gets a light background, and the
        ' others are dim gray with white text.
        With DGWX.Rows(maxwierszy)
            .DefaultCellStyle.BackColor = Color.DimGray
            .ReadOnly = True
            .DefaultCellStyle.ForeColor = Color.White
        End With

        With DGWX.Rows(maxwierszy + 1)
            .DefaultCellStyle.BackColor = Color.LightGray
            .DefaultCellStyle.ForeColor = Color.Black
            .ReadOnly = True
        End With

        With DGWX.Rows(maxwierszy + 2)
            .DefaultCellStyle.BackColor = Color.DimGray
            .DefaultCellStyle.ForeColor = Color.White
            .ReadOnly = True
        End With

        With DGWX.Rows(maxwierszy + 3)
            .DefaultCellStyle.BackColor = Color.DimGray
            .DefaultCellStyle.ForeColor = Color.White
            .ReadOnly = True
        End With

        With DGWX.Rows(maxwierszy + 4)
            .DefaultCellStyle.BackColor = Color.DimGray
            .DefaultCellStyle.ForeColor = Color.White
            .ReadOnly = True
        End With

        ' The summary rows start at zero until a distribution is shown.
        DGWX("Column2", maxwierszy + 1).Value = 0
        DGWX("Column2", maxwierszy + 2).Value = 0
        DGWX("Column2", maxwierszy + 3).Value = 0
        DGWX("Column2", maxwierszy + 4).Value = 0

        ' Derived from the row count maxwierszy, not from RunCount. With 3 rows and 2 uses per
        ' sheet, 3/2 = 1.5 rounds up to 2 sheets; with 4 per sheet it gives 1.
        MinimalnaIloscArkuszy = CInt(Math.Ceiling((maxwierszy / UsagePerSheet)))
        ' Writes the row count into the looked-up column of row 3.
        DGWX(StringTable.StringTable.LookupString(37592), DGWX.RowCount - 5).Value = maxwierszy

        CanUpdate = False
        LabelX4.Text = "Aby zmieścić nakład potrzeba minimum: " & MinimalnaIloscArkuszy & " arkuszy 70x100 podzielnych przez " & UsagePerSheet & " (ilość sztuk w zakładce 'Rozmieszczenie/Ilość').'"
        ' Minimum and Value change while CanUpdate is still False, so any ValueChanged they raise
        ' is ignored. Only after CanUpdate becomes True does a user change run
        ' ShowDistributionTable.
        NUD_IloscArkuszy.Minimum = MinimalnaIloscArkuszy
        NUD_IloscArkuszy.Value = MinimalnaIloscArkuszy
        TLP_PokazujRozklad.Enabled = False

        CanUpdate = True
        Me.Refresh()


        SettingsExport.SettingsExporter.ShowMessageDialog("Liczba użytków na arkuszu: " & UsagePerSheet & " sztuk. Wpisz maksymalną wielkość rozpatrywanego nakładu i naciśnij ok.", My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

    End Sub


    ''' <summary>
    ''' Fires on each change of the sheet count once CanUpdate is True. ObliczonyRozkladTAKNIE for
    ''' that count chooses between showing the stored distribution and computing a cost.
    ''' </summary>
    Private Sub ShowDistributionTable(ByVal d As Object, ByVal e As System.EventArgs) Handles NUD_IloscArkuszy.ValueChanged
        If CanUpdate = True Then
            If ObliczonyRozkladTAKNIE(NUD_IloscArkuszy.Value) = True Then
                ' Drops the previous sheet and summary columns first, so repeated changes do not
                ' pile up columns.
                DGWX.ColumnCount = 3
                TLP_PokazujRozklad.Enabled = False
                Me.Refresh()
                With DGWX
                    For i As Integer = 1 To NUD_IloscArkuszy.Value
                        .Columns.Add("RozkladNumer" & i, "Arkusz " & i)
                        .Columns("RozkladNumer" & i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns("RozkladNumer" & i).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns("RozkladNumer" & i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Columns("RozkladNumer" & i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                        .Columns("RozkladNumer" & i).ReadOnly = True
                        .Columns("RozkladNumer" & i).DefaultCellStyle.BackColor = SystemColors.Window
                        .Columns("RozkladNumer" & i).DefaultCellStyle.ForeColor = SystemColors.ControlText
                    Next
                End With

                ' FinalnaTablicaRozkladow is indexed by sheet count, column and row. Row index 0
                ' holds the column header, and grid row y reads index y+1; zero entries stay blank
                ' instead of showing 0.
                For i As Integer = 1 To NUD_IloscArkuszy.Value
                    For y = 0 To DGWX.Rows.Count - 1
                        If FinalnaTablicaRozkladow(NUD_IloscArkuszy.Value, i, y + 1) <> 0 Then
                            DGWX("RozkladNumer" & i, y).Value = FinalnaTablicaRozkladow(NUD_IloscArkuszy.Value, i, y + 1)
                        End If
                    Next
                    DGWX.Columns("RozkladNumer" & i).HeaderText = FinalnaTablicaRozkladow(NUD_IloscArkuszy.Value, i, 0)
                Next

                DGWX.Columns.Add("IloscPowt", "Ilość powtórzeń")
                DGWX.Columns.Add("IloscSztWP", "Ilość szt. w profilu")
                DGWX.Columns.Add("RozstawSztWP", "Rozstaw szt. w profilu (mm)")

                DGWX.Columns("IloscPowt").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                DGWX.Columns("IloscSztWP").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                DGWX.Columns("RozstawSztWP").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                DGWX.Columns("IloscPowt").SortMode = DataGridViewColumnSortMode.NotSortable
                DGWX.Columns("IloscSztWP").SortMode = DataGridViewColumnSortMode.NotSortable
                DGWX.Columns("RozstawSztWP").SortMode = DataGridViewColumnSortMode.NotSortable

                DGWX.Columns("IloscPowt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DGWX.Columns("IloscSztWP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DGWX.Columns("RozstawSztWP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                DGWX.Columns("IloscPowt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DGWX.Columns("IloscSztWP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DGWX.Columns("RozstawSztWP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                DGWX.Columns("IloscPowt").ReadOnly = True
                DGWX.Columns("IloscSztWP").ReadOnly = True
                DGWX.Columns("RozstawSztWP").ReadOnly = True

                DGWX.Columns("IloscPowt").DefaultCellStyle.ForeColor = Color.Black
                DGWX.Columns("IloscSztWP").DefaultCellStyle.ForeColor = Color.Black
                DGWX.Columns("RozstawSztWP").DefaultCellStyle.ForeColor = Color.Black

                ' Gives the run rows a light gray background in the three added columns.
                For y = 0 To maxwierszy - 1
                    DGWX("IloscSztWP", y).Style.BackColor = Color.LightGray
                    DGWX("RozstawSztWP", y).Style.BackColor = Color.LightGray
                    DGWX("IloscPowt", y).Style.BackColor = Color.LightGray
                Next

                ' Marks the IloscSztWP cell in rows 5 to 7 in dark red, also when selected.
                DGWX("IloscSztWP", maxwierszy + 2).Style.BackColor = Color.DarkRed
                DGWX("IloscSztWP", maxwierszy + 2).Style.ForeColor = Color.White
                DGWX("IloscSztWP", maxwierszy + 3).Style.BackColor = Color.DarkRed
                DGWX("IloscSztWP", maxwierszy + 3).Style.ForeColor = Color.White
                DGWX("IloscSztWP", maxwierszy + 4).Style.BackColor = Color.DarkRed
                DGWX("IloscSztWP", maxwierszy + 4).Style.ForeColor = Color.White

                DGWX("IloscSztWP", maxwierszy + 2).Style.SelectionBackColor = Color.DarkRed
                DGWX("IloscSztWP", maxwierszy + 3).Style.SelectionBackColor = Color.DarkRed
                DGWX("IloscSztWP", maxwierszy + 4).Style.SelectionBackColor = Color.DarkRed

                ' Sets the Column2 text in row 4 to that row's own light gray background and in
                ' row 7 to its dim gray, which hides those values.
                DGWX("Column2", DGWX.RowCount - 4).Style.ForeColor = Color.LightGray
                DGWX("Column2", DGWX.RowCount - 1).Style.ForeColor = Color.DimGray

                ' The last three indexes of the second dimension hold repeats, pieces per profile
                ' and spacing; for example, if GetLength(1) is 8, they are 5, 6 and 7.
                For y = 0 To DGWX.Rows.Count - 1
                    DGWX("IloscPowt", y).Value = FinalnaTablicaRozkladow(NUD_IloscArkuszy.Value, FinalnaTablicaRozkladow.GetLength(1) - 3, y + 1)
                    DGWX("IloscSztWP", y).Value = FinalnaTablicaRozkladow(NUD_IloscArkuszy.Value, FinalnaTablicaRozkladow.GetLength(1) - 2, y + 1)
                    DGWX("RozstawSztWP", y).Value = FinalnaTablicaRozkladow(NUD_IloscArkuszy.Value, FinalnaTablicaRozkladow.GetLength(1) - 1, y + 1)
                Next

                LabelStatus.Text = ""
                TLP_PokazujRozklad.Enabled = True
            Else

                Oblicz(NUD_IloscArkuszy.Value)
                Dim pozycjazminimalna As Integer = 0

                ' Uses NadmiarArkuszy as it stands after Oblicz. Cost is surplus sheets times
                ' sheet price, plus tool price for each sheet beyond the minimum. For example, 10
                ' surplus sheets at 0.5 with a tool price of 100 and one sheet over the minimum
                ' gives 5 + 100 = 105.
                Dim koszt As Single = NadmiarArkuszy * CenaArkusza + (CenaNarzadu * (NUD_IloscArkuszy.Value - MinimalnaIloscArkuszy))

                ' Seeds the running minimum from row 0, which holds the minimum sheet count.
                Dim wartosc As Single = DGWKoszt(0, 0).Value
                ' The row index is the count minus the minimum, so each sheet count has its own
                ' row and the minimum count lands in row 0.
                DGWKoszt(0, CInt(NUD_IloscArkuszy.Value - MinimalnaIloscArkuszy)).Value = koszt
                ' Selects all cells and then deselects each in the loop, so only the cheapest cell
                ' stays selected.
                DGWKoszt.SelectAll()
                For w = 0 To DGWKoszt.Rows.Count - 1
                    DGWKoszt(0, w).Selected = False
                    ' Cells holding "-" are skipped. Strict less-than means that on a tie the
                    ' earlier row, with fewer sheets, wins; if nothing is cheaper than row 0, row
                    ' 0 is marked.
                    If CStr(DGWKoszt(0, w).Value) <> "-" Then
                        If DGWKoszt(0, w).Value < wartosc Then
                            wartosc = DGWKoszt(0, w).Value
                            pozycjazminimalna = w
                        End If
                    End If
                    DGWKoszt(0, w).Style.BackColor = Color.White
                    DGWKoszt(0, w).Style.ForeColor = Color.Black
                Next
                DGWKoszt(0, pozycjazminimalna).Style.BackColor = Color.DarkRed
                DGWKoszt(0, pozycjazminimalna).Style.ForeColor = Color.White
                DGWKoszt(0, pozycjazminimalna).Selected = True

                LabelStatus.Text = ""
                TLP_PokazujRozklad.Enabled = True
                Me.Refresh()
            End If

            DGWX.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' The price is stored even while CanUpdate is False, so later costs use it. When updates are
    ''' live, the shown distribution columns and all cost rows are dropped because they used the old
    ''' price.
    ''' </summary>
    Private Sub OnSheetPriceChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles NUD_CenaArkusza.ValueChanged
        CenaArkusza = NUD_CenaArkusza.Value
        If CanUpdate = True Then
            DGWX.ColumnCount = 3
            TLP_PokazujRozklad.Enabled = False
            RunCount = 0
            ' Clearing DGWKoszt removes the rows that the cost branch of ShowDistributionTable
            ' writes into by index, so that branch needs them to exist again.
            DGWKoszt.Rows.Clear()
        End If


    End Sub

    ''' <summary>
    ''' Works like the sheet price handler; the tool price is charged once for each sheet beyond the
    ''' minimum.
    ''' </summary>
    Private Sub OnToolPriceChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles NUD_CenaNarzadu.ValueChanged
        CenaNarzadu = NUD_CenaNarzadu.Value
        If CanUpdate = True Then
            DGWX.ColumnCount = 3
            TLP_PokazujRozklad.Enabled = False
            RunCount = 0
            DGWKoszt.Rows.Clear()
        End If

    End Sub


End Class
End Namespace
