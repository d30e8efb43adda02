' Recolours and refills a six-entry row arrangement on the main form, driven by the current layout
' mode and the selected brand. ApplyBrandColors compares LayoutCalculator.Mode with seven strings
' from the string table, and rm_Marki.Symbol with the BrandB and BrandC symbols. Each matching
' pair runs one fixed recipe: SetRowBackColors, then SetRowValues with six PageSlot values from
' LayoutCalculator, then zeroing one cell in the last row of DataGridView_Skladka_M, then
' SetTurnoverRowValues. LayoutCalculator and the form's controls act as shared state, so they must
' be set before the method runs.
Namespace App.ColorPatterns
Partial Module BindingColorizer
    ''' <summary>
    ''' Every mode test and brand test is a separate If, not an ElseIf. When the mode matches none
    ''' of the seven strings, or the symbol matches neither brand, nothing is written and the grid
    ''' keeps what an earlier call left. If two looked-up strings were equal, or BrandB and BrandC
    ''' shared a symbol, several recipes would run in source order and the last would win.
    ''' </summary>
    Public Sub ApplyBrandColors(ByVal d As Integer)
        ' Within each mode, BrandC's colour list and PageSlot list are BrandB's lists in reverse
        ' order. Each colour therefore stays beside the same PageSlot at the mirrored index. Here,
        ' for example, Gold pairs with PageSlot2 at index 0 for BrandB and at index 5 for BrandC.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
            ' The form is reached through its My.Forms default instance, so all reads and writes
            ' go to that instance.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                ' A recipe whose colour list starts with Gold zeroes the column keyed 49108 and
                ' starts its turnover row with 91. One that starts with LightGray zeroes 49008 and
                ' starts with 27. Only the mode keyed 76676 starts with neither colour and uses
                ' its own column keys.
                SetRowBackColors(Color.Gold, Color.YellowGreen, Color.SkyBlue, Color.Goldenrod,
                                 Color.OliveDrab, Color.LightGray)
                ' The six values are read from LayoutCalculator at call time, so the PageSlot
                ' fields must already hold the current layout's numbers.
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3,
                             Imposition.LayoutCalculator.PageSlot10, Imposition.LayoutCalculator.PageSlot7,
                             Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot4)
                ' RowCount - 1 addresses the last row, so the grid needs at least one row; with
                ' none, the index is -1 and the DataGridView indexer throws. This write comes
                ' after SetRowValues, so the zero is what remains if that call also wrote this
                ' cell.
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49108), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                ' Turnover values are not reversed between the brands. This row reads the same in
                ' both directions, so BrandC instead gets every 91 exchanged for 27 and every 27
                ' for 91.
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.LightGray, Color.OliveDrab, Color.Goldenrod, Color.SkyBlue,
                                 Color.YellowGreen, Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot6,
                             Imposition.LayoutCalculator.PageSlot7, Imposition.LayoutCalculator.PageSlot10,
                             Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2)
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49008), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
        End If
        ' The PageSlot order, zeroed columns and turnover rows here match the mode keyed 76062.
        ' Only the colours differ: SteelBlue replaces OliveDrab, and SkyBlue and YellowGreen
        ' exchange places. Gold still pairs with PageSlot2, but SkyBlue now pairs with PageSlot3.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76650) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.Gold, Color.SkyBlue, Color.YellowGreen, Color.Goldenrod,
                                 Color.SteelBlue, Color.LightGray)
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3,
                             Imposition.LayoutCalculator.PageSlot10, Imposition.LayoutCalculator.PageSlot7,
                             Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot4)
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49108), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.LightGray, Color.SteelBlue, Color.Goldenrod, Color.YellowGreen,
                                 Color.SkyBlue, Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot6,
                             Imposition.LayoutCalculator.PageSlot7, Imposition.LayoutCalculator.PageSlot10,
                             Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2)
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49008), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
        End If
        ' This is the only mode that uses PageSlot9. It zeroes columns 49048 and 49068 instead
        ' of the 49108/49008 pair used elsewhere. BrandB starts its turnover row with 27 here, the
        ' reverse of the first two blocks.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76676) Then
            ' PageSlot9 takes the LightGray pairing that PageSlot4 has in the mode keyed 76650.
            ' The other five colour-to-slot pairs are unchanged from that mode: Gold with
            ' PageSlot2, SkyBlue with PageSlot3, YellowGreen with PageSlot10, Goldenrod with
            ' PageSlot7 and SteelBlue with PageSlot6.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.Goldenrod, Color.SteelBlue, Color.LightGray, Color.Gold,
                                 Color.SkyBlue, Color.YellowGreen)
                SetRowValues(Imposition.LayoutCalculator.PageSlot7, Imposition.LayoutCalculator.PageSlot6,
                             Imposition.LayoutCalculator.PageSlot9, Imposition.LayoutCalculator.PageSlot2,
                             Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot10)
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49048), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                ' This is BrandB's list reversed, so YellowGreen and PageSlot10 now lead while
                ' each pair is kept. The turnover row is again the 27/91 exchange of BrandB's row,
                ' since that row reads the same both ways.
                SetRowBackColors(Color.YellowGreen, Color.SkyBlue, Color.Gold, Color.LightGray,
                                 Color.SteelBlue, Color.Goldenrod)
                SetRowValues(Imposition.LayoutCalculator.PageSlot10, Imposition.LayoutCalculator.PageSlot3,
                             Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot9,
                             Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot7)
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49068), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
        End If
        ' This mode is the one keyed 76062 with the brands exchanged. BrandB here gets exactly
        ' what BrandC gets there, including column 49008 and a turnover row starting with 27, and
        ' BrandC here gets BrandB's recipe from there.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.LightGray, Color.OliveDrab, Color.Goldenrod, Color.SkyBlue,
                                 Color.YellowGreen, Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot6,
                             Imposition.LayoutCalculator.PageSlot7, Imposition.LayoutCalculator.PageSlot10,
                             Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2)
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49008), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.Gold, Color.YellowGreen, Color.SkyBlue, Color.Goldenrod,
                                 Color.OliveDrab, Color.LightGray)
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3,
                             Imposition.LayoutCalculator.PageSlot10, Imposition.LayoutCalculator.PageSlot7,
                             Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot4)
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49108), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
        End If
        ' This is likewise the mode keyed 76650 with the brands exchanged. BrandB receives the
        ' LightGray-first recipe with column 49008, and BrandC receives the Gold-first one with
        ' column 49108.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76702) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.LightGray, Color.SteelBlue, Color.Goldenrod, Color.YellowGreen,
                                 Color.SkyBlue, Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot6,
                             Imposition.LayoutCalculator.PageSlot7, Imposition.LayoutCalculator.PageSlot10,
                             Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2)
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49008), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.Gold, Color.SkyBlue, Color.YellowGreen, Color.Goldenrod,
                                 Color.SteelBlue, Color.LightGray)
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3,
                             Imposition.LayoutCalculator.PageSlot10, Imposition.LayoutCalculator.PageSlot7,
                             Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot4)
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49108), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
        End If
        ' PageSlot5 takes the end slot where the earlier blocks have PageSlot4. The turnover row
        ' is uniform: all 91 for BrandB, all 27 for BrandC.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76286) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.Gold, Color.SkyBlue, Color.YellowGreen, Color.Goldenrod,
                                 Color.SteelBlue, Color.LightGray)
                ' The colours are the same as BrandB's in the mode keyed 76650, but the slots are
                ' paired differently. SkyBlue now goes with PageSlot6, Goldenrod with PageSlot3
                ' and SteelBlue with PageSlot7, while Gold keeps PageSlot2 and YellowGreen keeps
                ' PageSlot10.
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot6,
                             Imposition.LayoutCalculator.PageSlot10, Imposition.LayoutCalculator.PageSlot3,
                             Imposition.LayoutCalculator.PageSlot7, Imposition.LayoutCalculator.PageSlot5)
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49108), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(91, 91, 91, 91, 91, 91)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.LightGray, Color.SteelBlue, Color.Goldenrod, Color.YellowGreen,
                                 Color.SkyBlue, Color.Gold)
                ' This is BrandB's list reversed, so PageSlot5 moves to the first position and
                ' stays paired with LightGray.
                SetRowValues(Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot7,
                             Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot10,
                             Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot2)
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49008), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
            End If
        End If
        ' Colours and turnover values are those of the block above with the brands exchanged. The
        ' value order is also that block's order reversed, with PageSlot4 in the slot where that
        ' block has PageSlot5.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76330) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.LightGray, Color.SteelBlue, Color.Goldenrod, Color.YellowGreen,
                                 Color.SkyBlue, Color.Gold)
                ' PageSlot4 leads and pairs with LightGray. The remaining pairs are those of the
                ' mode keyed 76286: SteelBlue with PageSlot7, Goldenrod with PageSlot3,
                ' YellowGreen with PageSlot10, SkyBlue with PageSlot6 and Gold with PageSlot2.
                SetRowValues(Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot7,
                             Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot10,
                             Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot2)
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49008), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.Gold, Color.SkyBlue, Color.YellowGreen, Color.Goldenrod,
                                 Color.SteelBlue, Color.LightGray)
                ' The pairs are Gold with PageSlot2, SkyBlue with PageSlot6, YellowGreen with
                ' PageSlot10, Goldenrod with PageSlot3, SteelBlue with PageSlot7 and LightGray
                ' with PageSlot4. These match BrandB's in the block above except for the final
                ' slot.
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot6,
                             Imposition.LayoutCalculator.PageSlot10, Imposition.LayoutCalculator.PageSlot3,
                             Imposition.LayoutCalculator.PageSlot7, Imposition.LayoutCalculator.PageSlot4)
                ' As in every Gold-first recipe, the column keyed 49108 is zeroed. This is the
                ' last block, so whichever recipe matched last defines the grid's final state.
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49108), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(91, 91, 91, 91, 91, 91)
            End If
        End If
    End Sub

End Module
End Namespace
