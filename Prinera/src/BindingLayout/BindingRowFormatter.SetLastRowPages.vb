' Writes the eight integer arguments into the last row of the main form's DataGridView_Skladka_M,
' each in a column whose name comes from StringTable.StringTable.LookupString. It then reads those
' same eight cells back and stores them in row 1 of Imposition.LayoutCalculator.GridB. All writes
' finish before any read, so GridB receives what the cells hold after assignment. The grid must
' already contain at least one row.
Namespace BindingLayout
    Partial Module BindingRowFormatter

        ''' <summary>
        ''' Ustawia wskazane dane w ostatnim wierszu DataGridView_Skladka_M
        ''' Uzupełnia wskazane kolumny wartością d/e/i/k/o/r/s/w, a następnie kopiuje wszystkie do Imposition.LayoutCalculator.GridB
        ''' </summary>
        Public Sub SetLastRowPages(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer, ByVal o As Integer, ByVal r As Integer, ByVal s As Integer, ByVal w As Integer)
            ' The row index is RowCount - 1, recomputed in every statement. With an empty grid it
            ' is -1 and the DataGridView indexer throws, so a row has to exist before this is
            ' called. Column keys step by 20, from 49008 for d up to 49148 for w.
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = d
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = e
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49048), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49068), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k
            ' Argument o goes to the fifth key, 49088, which GridB(1, 5) reads back below.
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49088), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = o
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49108), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = r
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49128), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = s
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49148), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = w

            ' Each GridB(1, n) takes the n-th argument in parameter order (d is 1, w is 8), read
            ' back through the same column key used above. For example, with d = 4 the 49008 cell
            ' becomes 4 and then GridB(1, 1) becomes 4. CInt turns the cell's Object value back
            ' into an Integer.
            Imposition.LayoutCalculator.GridB(1, 1) = CInt(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            Imposition.LayoutCalculator.GridB(1, 2) = CInt(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            Imposition.LayoutCalculator.GridB(1, 3) = CInt(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49048), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            Imposition.LayoutCalculator.GridB(1, 4) = CInt(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49068), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            Imposition.LayoutCalculator.GridB(1, 5) = CInt(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49088), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            Imposition.LayoutCalculator.GridB(1, 6) = CInt(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49108), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            Imposition.LayoutCalculator.GridB(1, 7) = CInt(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49128), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            ' Column 8 pairs with key 49148 and argument w. GridB's first index stays 1 in all
            ' eight statements, so only that row of GridB changes here.
            Imposition.LayoutCalculator.GridB(1, 8) = CInt(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49148), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
        End Sub

    End Module

End Namespace
