' Fills the main form's Skladka_M grid with one row per page, walking pages in pairs from 1 to
' PageCount, and grows the Obroty_M grid by one row alongside each of them. Each row gets a
' running number, a counter shared by both rows of a pair, and a page number written through
' SetLastRowPages. It also gets gold colours from ApplyRowColors and, depending on BlankCellText
' and LayoutCalculator.Mode, an AppendTurnoverRow call and a label. It reads the shared
' LayoutCalculator fields PageCount, Mode and GroupSize, so these must be set before the call. It
' rewrites LastRowIndex, PageSlot1 and PageSlot6.
Namespace BindingLayout
Partial Module BindingRowFormatter

    Sub FillGridRows()
        ' LastRowIndex is reset to 0 on every fill, before any row is added or any helper below
        ' runs.
        Imposition.LayoutCalculator.LastRowIndex = 0

        Imposition.LayoutCalculator.PageSlot1 = 1
        ' The shared PageSlot1 and PageSlot6 fields are overwritten with 1 and PageCount to
        ' serve as loop bounds, so later readers see these values.
        Imposition.LayoutCalculator.PageSlot6 = Imposition.LayoutCalculator.PageCount
        ' Steps by 2 so each pass handles a pair of pages, nowaStr and nowaStr + 1. With PageCount
        ' = 4 the passes are 1 and 3, giving pages 1 to 4. With an odd PageCount such as 5, the
        ' pass at 5 still adds a second row, for page 6.
        For nowaStr As Integer = Imposition.LayoutCalculator.PageSlot1 To Imposition.LayoutCalculator.PageSlot6 Step 2
            ' dla każdej strony broszury
            For nowaSt As Integer = 1 To 2

                ' Each inner pass grows both grids by exactly one row, so the row being filled is
                ' always RowCount - 1. Rows already in the grids are kept, not cleared.
                My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
                My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1
                ' Only the first row of an empty grid starts the counter at 1. Every later row
                ' derives its counter from the row above, so rows must be filled strictly in
                ' order.
                If My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(103346), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1
                Else
                    ' The running number equals the row's 1-based position in the grid.
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(103346),
                       My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value =
                       My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount
                    ' The counter rises only on the first row of a pair and is copied on the
                    ' second, so rows read 1, 1, 2, 2, 3, 3. Val turns the previous cell's value
                    ' back into a number before adding 1.
                    If nowaSt = 1 Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1
                    If nowaSt = 2 Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)
                End If
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676),
               My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = nowaSt
                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                ' The first row of a pair carries page nowaStr and the second carries nowaStr + 1.
                ' The same page number is passed for all eight slots.
                If nowaSt = 1 Then Call SetLastRowPages(nowaStr, nowaStr, nowaStr, nowaStr, nowaStr, nowaStr, nowaStr, nowaStr)
                If nowaSt = 2 Then Call SetLastRowPages(nowaStr + 1, nowaStr + 1, nowaStr + 1, nowaStr + 1, nowaStr + 1, nowaStr + 1, nowaStr + 1, nowaStr + 1)
                ' A turnover row and a label are added only when BlankCellText matches one of the
                ' two looked-up values. Otherwise this row gets no label, even though Obroty_M has
                ' still grown by one row.
                If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                    Select Case Imposition.LayoutCalculator.Mode
                        Case StringTable.StringTable.LookupString(77282)
                            ' In this mode the second row's values are the first row's pattern
                            ' swapped, so 18, 0, 18, 0 becomes 0, 18, 0, 18, and the label ends
                            ' with skrotMC.
                            If nowaSt = 1 Then AppendTurnoverRow(18, 0, 18, 0, 18, 0, 18, 0)
                            If nowaSt = 2 Then AppendTurnoverRow(0, 18, 0, 18, 0, 18, 0, 18)
                            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77272) & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
                        Case StringTable.StringTable.LookupString(77304)
                            ' In this mode both rows pass all zeros, and the label omits skrotMC.
                            If nowaSt = 1 Then AppendTurnoverRow(0, 0, 0, 0, 0, 0, 0, 0)
                            If nowaSt = 2 Then AppendTurnoverRow(0, 0, 0, 0, 0, 0, 0, 0)
                            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77272) & My.Resources.ResourceStrings.skrotMB
                        Case StringTable.StringTable.LookupString(77326)
                            If nowaSt = 1 Then AppendTurnoverRow(0, 18, 0, 18, 0, 18, 0, 18)
                            If nowaSt = 2 Then AppendTurnoverRow(18, 0, 18, 0, 18, 0, 18, 0)
                            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77272) & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
                    End Select
                End If

                If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                    Select Case Imposition.LayoutCalculator.Mode
                        Case StringTable.StringTable.LookupString(77282)
                            ' Same pairing with 27 and 91: the first row's four-and-four split is
                            ' reversed for the second row of the pair.
                            If nowaSt = 1 Then AppendTurnoverRow(27, 27, 27, 27, 91, 91, 91, 91)
                            If nowaSt = 2 Then AppendTurnoverRow(91, 91, 91, 91, 27, 27, 27, 27)
                            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77272) & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
                        Case StringTable.StringTable.LookupString(77304)
                            ' Here each row is uniform, 27 on the first row of the pair and 91 on
                            ' the second, and the label again omits skrotMC.
                            If nowaSt = 1 Then AppendTurnoverRow(27, 27, 27, 27, 27, 27, 27, 27)
                            If nowaSt = 2 Then AppendTurnoverRow(91, 91, 91, 91, 91, 91, 91, 91)
                            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77272) & My.Resources.ResourceStrings.skrotMB
                        Case StringTable.StringTable.LookupString(77326)
                            If nowaSt = 1 Then AppendTurnoverRow(91, 91, 91, 91, 27, 27, 27, 27)
                            If nowaSt = 2 Then AppendTurnoverRow(27, 27, 27, 27, 91, 91, 91, 91)
                            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77272) & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
                    End Select
                End If

                ' Only columns named "1" up to CInt(GroupSize / 2) are restyled, and each must
                ' exist in the grid. CInt rounds halves to even, so GroupSize 5 gives 2 columns
                ' and GroupSize 7 gives 4.
                For pc As Integer = 1 To CInt(Imposition.LayoutCalculator.GroupSize / 2)
                    ' Copying BackColor into SelectionBackColor keeps the cell's own background
                    ' showing when it is selected, with black text on top.
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(pc), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(pc), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(pc), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
                Next

            Next
        Next
    End Sub

End Module
End Namespace
