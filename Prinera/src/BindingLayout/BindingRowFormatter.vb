' Adds one row to each of the two grids on the main form and fills the new folding-grid row from
' layout state shared through Imposition.LayoutCalculator. AddGridRow first works out the row's
' two page slots from the row number and the checked binding option, and stores them back in
' LayoutCalculator. It then writes the row number, fixed texts and the caller's strings, and
' colors the leading cells. Depending on ImpositionState.BlankCellText and LayoutCalculator.Mode,
' it then passes colors, a slot order and turnover values to ApplyRowColors, SetLastRowPages and
' AppendTurnoverRow. Last, it gives selected cells the same colors as unselected ones.
Namespace BindingLayout
Partial Module BindingRowFormatter


    ''' <summary>
    ''' Only d, i and k are read here. d - 1 becomes LastRowIndex, so d counts from one. For
    ''' example, d = 3 with AOA checked gives slots 3 and 4. i and k are written to two text
    ''' columns, and i may be overwritten further down.
    ''' </summary>
    Public Sub AddGridRow(ByVal d As Integer, ByVal e As Integer, ByVal i As String, ByVal k As String, ByVal o As String)
        ' This must be set before the slot formulas below, which add it as an offset.
        Imposition.LayoutCalculator.LastRowIndex = d - 1

        'wyrównaj sekwencję
        If Form_Glowna.BI_KlejonaANA.Checked = True Then
            ' Example: PageCount 16, first row gives PageSlot1 8 and PageSlot2 9; the second row
            ' gives 9 and 10. If neither binding box is checked, the previous pair stays in use.
            Imposition.LayoutCalculator.PageSlot1 = (Imposition.LayoutCalculator.PageCount / 2) + Imposition.LayoutCalculator.LastRowIndex
            Imposition.LayoutCalculator.PageSlot2 = Imposition.LayoutCalculator.PageSlot1 + 1
        End If

        ' This is checked after ANA, so if both boxes are checked the AOA pair is the one kept.
        If Form_Glowna.BI_KlejonaAOA.Checked = True Then
            Imposition.LayoutCalculator.PageSlot1 = 1 + Imposition.LayoutCalculator.LastRowIndex
            Imposition.LayoutCalculator.PageSlot2 = 2 + Imposition.LayoutCalculator.LastRowIndex
        End If

        ' Both grids grow together, so their row counts stay in step. Every later RowCount - 1
        ' addresses the row just added.
        Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1
        Dim a As Integer = 0

        ' The first cell holds the 1-based row number: the third row added gets 3.
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount

        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak


        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(81086), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77364)

        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77272) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC

        ' For either ANA option, the value written from i a few lines up is replaced by a running
        ' number plus a suffix.
        If Form_Glowna.BI_KlejonaANA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
            ' The + binds before the &, so the previous number plus one is joined to the suffix.
            ' Val reads the leading digits of the previous row's text, so a previous value
            ' starting with 4 gives 5 and then the suffix. The first row always starts at 1.
            If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1 & StringTable.StringTable.LookupString(110082) Else Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CInt(Val(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1 & StringTable.StringTable.LookupString(110082)
        End If

        ' Column 0 becomes gold and columns 1 to 4 light gray before the mode-specific calls below
        ' run.
        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold

        For a = 1 To 4
            Form_Glowna.DataGridView_Skladka_M.Item(a, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
        Next a

        ' Each mode group below passes SetLastRowPages one of two mirrored slot orders and puts
        ' the turnover value 18 on either the first or the last four positions. If BlankCellText
        ' matches neither value, none of these helper calls run for the new row.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76728) Or Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76780) Or Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76754) Or Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76806) Or Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76998) Then
                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SetLastRowPages(Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1)
                AppendTurnoverRow(18, 18, 18, 18, 0, 0, 0, 0)

            End If

            ' This group uses the mirror of the group above: the slot order is swapped and the 18s
            ' move to the last four positions.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76832) Or Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76884) Or Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76858) Or Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76910) Or Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77024) Then
                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SetLastRowPages(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2)
                AppendTurnoverRow(0, 0, 0, 0, 18, 18, 18, 18)
            End If

            ' This mode uses the same three calls as the first group, and also rewrites the column
            ' first filled at the start of the row.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76936) Then
                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SetLastRowPages(Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1)
                AppendTurnoverRow(18, 18, 18, 18, 0, 0, 0, 0)
                Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77272) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC

            End If
        End If

        ' For this value the swapped slot order and the alternating turnover values 91 and 27 are
        ' applied whatever the mode is.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
            ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
            SetLastRowPages(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2)
            AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)
            ' For these two modes the same three calls run again, with the same arguments as the
            ' unconditional ones just above.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77154) Then
                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SetLastRowPages(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77188) Then
                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SetLastRowPages(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)
            End If
        End If


        Dim w As Integer
        ' CInt rounds halves to even. GroupSize 8 gives 4, GroupSize 5 (2.5) gives 2, and
        ' GroupSize 7 (3.5) gives 4.
        w = CInt(Imposition.LayoutCalculator.GroupSize / 2)

        ' Columns are looked up by the names "1" to w. If a column with one of these names does
        ' not exist, the indexer throws.
        For a = 1 To w
            ' Copying the current back color into the selection color means a selected cell keeps
            ' its normal look. This has to run after the color calls above so it copies their
            ' final color.
            Form_Glowna.DataGridView_Skladka_M.Item(CStr(a).ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(CStr(a).ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            Form_Glowna.DataGridView_Skladka_M.Item(CStr(a).ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
        Next a

        ' Column 0 was set to gold earlier, so its selection colors are set to match that gold
        ' directly.
        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Gold
        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black


    End Sub


End Module
End Namespace
