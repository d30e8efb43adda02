' Appends rows to DataGridView_Skladka_M and DataGridView_Obroty_M, one row to each grid per step,
' and fills each Skladka_M row from page numbers. FillPairingRows first builds
' LayoutCalculator.FourPageGroupTable for whichever mode checkbox on Form_Glowna is checked, then
' adds two rows for each table column. AddDuplicatedPageRows adds two rows for each step of two
' pages, and its turnover values and suffix depend on LayoutCalculator.Mode. Both methods number a
' row by reading the row above it, so rows must be appended in order and rows already in the grid
' carry on the count. UpdateRoundCounter only adjusts LayoutCalculator counters.
Imports Imposition
Imports SettingsExport

Namespace App.ColorPatterns
Partial Module BindingColorizer
    Public Sub FillPairingRows(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Boolean)

        ' o is the last FourPageGroupTable column that the row loop reads. It stays 0 when no mode
        ' checkbox is checked, so then the loop adds no rows unless d is below 1.
        Dim o As Integer = 0
        LayoutCalculator.LastRowIndex = 0
        ' PageSlot1 is the first column that the row loop reads. It starts as d and is changed
        ' only by the BI_SzytoKlejona4 block.
        LayoutCalculator.PageSlot1 = d
        LayoutCalculator.PageSlot6 = e
        Dim r As Integer = 0
        Dim s As Integer = 0
        Dim w As Integer = 0

        If Form_Glowna.BI_4Powielone.Checked Then
            ' The array bounds run from 0, but only rows 1 to 4 and columns from 1 up are used.
            ' Each column r holds two leading pages and two trailing pages. For e = 16, column 1
            ' holds 1, 2, 15, 16 and column 4 holds 7, 8, 9, 10, so the e \ 4 columns cover every
            ' page once.
            LayoutCalculator.FourPageGroupTable = New Integer(4, e \ 4) {}
            For r = 1 To e \ 4
                LayoutCalculator.FourPageGroupTable(1, r) = 2 * r - 2 + 1
                LayoutCalculator.FourPageGroupTable(2, r) = 2 * r - 2 + 2
                LayoutCalculator.FourPageGroupTable(3, r) = e - 2 * r + 1
                LayoutCalculator.FourPageGroupTable(4, r) = e - 2 * r + 2
            Next
            o = e \ 4
        End If
        If Form_Glowna.BI_SzytoKlejona4.Checked Then  ' szyto-klejóna naokładkę
            ' This array is sized from d and e, so it holds the columns 1 to o that the loop
            ' below reads.
            LayoutCalculator.FourPageGroupTable = New Integer(4, (e - d + 1) \ 4) {}
            ' Here the pages start at d. For d = 5 and e = 20 there are 16 pages and o = 4. Column
            ' 1 holds 5, 6, 19, 20 and column 4 holds 11, 12, 13, 14.
            For r = 1 To (e - d + 1) \ 4
                LayoutCalculator.FourPageGroupTable(1, r) = 2 * r - 2 + 0 + d
                LayoutCalculator.FourPageGroupTable(2, r) = 2 * r - 2 + 1 + d
                LayoutCalculator.FourPageGroupTable(3, r) = e - 2 * r + 1
                LayoutCalculator.FourPageGroupTable(4, r) = e - 2 * r + 2
            Next
            o = (e - d + 1) \ 4
            ' The table columns start at 1 whatever d is, so the row loop must also start at 1 and
            ' not at d.
            LayoutCalculator.PageSlot1 = 1
        End If

        ' The mode blocks run in order. If more than one mode is checked, the last one that runs
        ' replaces FourPageGroupTable and o.
        If Form_Glowna.BI_KartkiPowieloneK.Checked Then
            ' With e \ 2 columns and the same formulas, the second half of the table mirrors the
            ' first. For e = 8, column 1 is 1, 2, 7, 8 and column 4 is 7, 8, 1, 2, so each page
            ' shows up twice.
            LayoutCalculator.FourPageGroupTable = New Integer(4, e \ 2) {}
            For r = 1 To e \ 2
                LayoutCalculator.FourPageGroupTable(1, r) = 2 * r - 2 + 1
                LayoutCalculator.FourPageGroupTable(2, r) = 2 * r - 2 + 2
                LayoutCalculator.FourPageGroupTable(3, r) = e - 2 * r + 1
                LayoutCalculator.FourPageGroupTable(4, r) = e - 2 * r + 2
            Next
            o = e \ 2
        End If
        For r = LayoutCalculator.PageSlot1 To o
            For w = 1 To 2
                ' Both grids grow together so that their row indexes stay matched. The row being
                ' filled is always RowCount - 1.
                Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
                Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

                ' Row numbering: a row added to an empty grid gets 1. After that, the first row of
                ' a pair adds 1 to the value in the row above, and the second row copies it,
                ' giving 1, 1, 2, 2 and so on. Val reads the cell above as text, so an empty cell
                ' there counts as 0.
                If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                    Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1
                Else
                    Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    If w = 1 Then
                        Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1
                    End If
                    If w = 2 Then
                        Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)
                    End If

                    ' In BI_SzytoKlejona4 mode, the value set just above is replaced by the column
                    ' number r, so both rows of a column carry r.
                    If Form_Glowna.BI_SzytoKlejona4.Checked Then
                        Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = r
                    End If
                End If

                ' k chooses between the bare number i and i followed by the txtNskladka suffix.
                If k = True Then
                    Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(81086), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
                Else
                    Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(81086), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i & My.Resources.ResourceStrings.txtNskladka
                End If

                Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(101676), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
                Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = w
                Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "-" & My.Resources.ResourceStrings.skrotMB

                ' Within this block w is already 1, so the inner If always passes. First rows get
                ' 27 for all six turnover values, and second rows get 91.
                If w = 1 Then
                    SetRowBackColors(Color.Gold, Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Goldenrod)
                    '  kolor slabszy
                    If w = 1 Then SetTurnoverRowValues(27, 27, 27, 27, 27, 27)

                    ' The first row of a pair takes FourPageGroupTable rows 1 and 4, and the second takes
                    ' rows 2 and 3. For e = 16 and r = 1 the rows show 1|16 and then 2|15.
                    SetRowValues(LayoutCalculator.FourPageGroupTable(1, r), LayoutCalculator.FourPageGroupTable(1, r), LayoutCalculator.FourPageGroupTable(1, r), LayoutCalculator.FourPageGroupTable(4, r), LayoutCalculator.FourPageGroupTable(4, r), LayoutCalculator.FourPageGroupTable(4, r))

                End If

                If w = 2 Then
                    SetRowBackColors(Color.Gold, Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Goldenrod)
                    '  kolor slabszy
                    If w = 2 Then SetTurnoverRowValues(91, 91, 91, 91, 91, 91)

                    SetRowValues(LayoutCalculator.FourPageGroupTable(2, r), LayoutCalculator.FourPageGroupTable(2, r), LayoutCalculator.FourPageGroupTable(2, r), LayoutCalculator.FourPageGroupTable(3, r), LayoutCalculator.FourPageGroupTable(3, r), LayoutCalculator.FourPageGroupTable(3, r))

                End If

                ' CInt rounds GroupSize / 2 to the nearest even number when it ends in .5, so 3
                ' gives 2 and 5 gives 2. The cells are those named "1" upward. This step runs
                ' after the color and value calls, so it copies whatever BackColor each cell has
                ' by then, and a selected row then looks the same as an unselected one.
                For s = 1 To CInt(LayoutCalculator.GroupSize / 2)
                    Form_Glowna.DataGridView_Skladka_M(s.ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M(s.ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
                    Form_Glowna.DataGridView_Skladka_M(s.ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
                Next

            Next
        Next
    End Sub

    Public Sub AddDuplicatedPageRows()
        LayoutCalculator.PageSlot1 = 1
        ' The loop steps d by 2, and the two rows of each pass take pages d and d + 1. A PageCount
        ' of 8 gives rows for pages 1 to 8. With an odd PageCount such as 7, the last pass, d = 7,
        ' still adds a row for page 8.
        LayoutCalculator.PageSlot6 = LayoutCalculator.PageCount  'ilosc stron podwojnych

        Dim d As Integer = 0
        Dim e As Integer = 0
        Dim i As Integer = 0

        For d = LayoutCalculator.PageSlot1 To LayoutCalculator.PageSlot6 Step 2
            For i = 1 To 2
                Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
                Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

                ' Rows are numbered as in FillPairingRows (1, 1, 2, 2 and so on), and the count
                ' carries on from any rows already in the grid.
                If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                    Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1
                Else
                    Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    If i = 1 Then
                        Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1
                    End If
                    If i = 2 Then
                        Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)
                    End If
                End If

                Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(101676), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
                Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i

                ' Every row gets Gold six times, and its page number (d or d + 1) is passed six
                ' times.
                SetRowBackColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                If i = 1 Then SetRowValues(d, d, d, d, d, d)

                If i = 2 Then SetRowValues(d + 1, d + 1, d + 1, d + 1, d + 1, d + 1)

                ' Mode is compared with three looked-up strings. The first and third cases give
                ' the opposite split of 27 and 91 across the six values for each row. The middle
                ' case gives 27 for all six values on first rows and 91 on second rows, and it
                ' writes only the skrotMB suffix. If Mode matches none of the three, the turnover
                ' values and this column are left unset for the row.
                Select Case LayoutCalculator.Mode
                    Case StringTable.StringTable.LookupString(77282)
                        If i = 1 Then SetTurnoverRowValues(27, 27, 27, 91, 91, 91)
                        If i = 2 Then SetTurnoverRowValues(91, 91, 91, 27, 27, 27)

                        Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Chr(45) & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC

                    Case StringTable.StringTable.LookupString(77304)
                        If i = 1 Then SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
                        If i = 2 Then SetTurnoverRowValues(91, 91, 91, 91, 91, 91)

                        Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Chr(45) & My.Resources.ResourceStrings.skrotMB

                    Case StringTable.StringTable.LookupString(77326)
                        If i = 1 Then SetTurnoverRowValues(91, 91, 91, 27, 27, 27)
                        If i = 2 Then SetTurnoverRowValues(27, 27, 27, 91, 91, 91)

                        Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Chr(45) & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
                End Select

                ' e is reused here only as a column counter. The step does the same job as in
                ' FillPairingRows.
                For e = 1 To CInt(LayoutCalculator.GroupSize / 2)
                    Form_Glowna.DataGridView_Skladka_M(e.ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M(e.ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
                    Form_Glowna.DataGridView_Skladka_M(e.ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
                Next

            Next
        Next
    End Sub

    Public Sub UpdateRoundCounter(ByVal d As Integer, ByVal e As Integer, ByVal i As String)
        ' IndexA counts pages d to e inclusive, so d = 5 and e = 20 give 16.
        LayoutCalculator.IndexA = e - d + 1
        ' When the count divides evenly, for example 16 with GroupSize 8, ExtraSheets is set to 0,
        ' and adding it leaves ItemCount unchanged. A remainder of 4, or any other remainder,
        ' changes nothing here.
        Select Case LayoutCalculator.IndexA Mod LayoutCalculator.GroupSize
            Case 0
                LayoutCalculator.ExtraSheets = 0
                LayoutCalculator.ItemCount += LayoutCalculator.ExtraSheets
            Case Is = 4
        End Select
    End Sub
End Module
End Namespace
