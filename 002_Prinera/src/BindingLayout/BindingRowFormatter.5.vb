Namespace BindingLayout
    Partial Module BindingRowFormatter

        ''' <summary>
        ''' Ustawia wskazane dane w ostatnim wierszu DataGridView_Skladka_M
        ''' Uzupełnia wskazane kolumny wartością d/e/i/k/o/r/s/w, a następnie kopiuje wszystkie do Imposition.LayoutCalculator.GridB
        ''' </summary>
        Public Sub AppendPremiumRow(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer, ByVal o As Integer, ByVal r As Integer, ByVal s As Integer, ByVal w As Integer)
            ' The row index is recomputed as RowCount - 1 on every line. With an empty grid it is
            ' -1, and the first write throws ArgumentOutOfRangeException. A column name from the
            ' string table that matches no column also throws. In both cases GridB is left
            ' unchanged.
            Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = d
            Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = e
            Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49048), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
            Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49068), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k
            Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49088), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = o
            Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49108), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = r
            Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49128), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = s
            Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49148), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = w

            ' GridB is filled from the cells, not from the parameters, so the grid writes above
            ' must run first. Each string ID must stay paired with the same GridB slot as in the
            ' writes: slots 1 to 8 follow the parameter order d, e, i, k, o, r, s, w. Only row 1
            ' of GridB is set. CInt gives 0 for an empty (Nothing) cell.
            Imposition.LayoutCalculator.GridB(1, 1) = CInt(Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            Imposition.LayoutCalculator.GridB(1, 2) = CInt(Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            Imposition.LayoutCalculator.GridB(1, 3) = CInt(Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49048), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            Imposition.LayoutCalculator.GridB(1, 4) = CInt(Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49068), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            Imposition.LayoutCalculator.GridB(1, 5) = CInt(Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49088), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            Imposition.LayoutCalculator.GridB(1, 6) = CInt(Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49108), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            Imposition.LayoutCalculator.GridB(1, 7) = CInt(Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49128), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
            Imposition.LayoutCalculator.GridB(1, 8) = CInt(Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49148), Ui.AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value)
        End Sub

    End Module

End Namespace
