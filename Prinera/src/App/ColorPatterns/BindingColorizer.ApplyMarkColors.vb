' Recolours and refills six rows according to the current layout mode and the selected brand.
' ApplyMarkColors compares LayoutCalculator.Mode with seven strings fetched from StringTable by
' number. It then compares the Symbol of rm_Marki on Form_Glowna with BrandB and BrandC. A
' matching pair makes three calls with six arguments each: SetRowBackColors picks Gold or
' Goldenrod per row, SetRowValues fills the same positions with PageSlot2 or PageSlot3, and
' SetTurnoverRowValues writes 91 or 27. The slot arguments are whatever PageSlot2 and PageSlot3
' hold when the method runs, so LayoutCalculator must be prepared before it is called.
Namespace App.ColorPatterns
Partial Module BindingColorizer


    ''' <summary>
    ''' Each mode test is a separate If rather than ElseIf, and none has an Else. If Mode matches
    ''' none of the seven strings, or the brand is neither BrandB nor BrandC, no helper is called
    ''' and the rows keep their earlier colours and values. If two tests ever matched, the later
    ''' block would overwrite the earlier one.
    ''' </summary>
    Public Sub ApplyMarkColors()

        ' This mode and the next share one pattern: for BrandB, rows alternate starting with Gold
        ' and PageSlot2; for BrandC, they alternate starting with Goldenrod and PageSlot3.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                ' The three calls for one brand must stay in step. In every block, a Gold row gets
                ' PageSlot2 and a Goldenrod row gets PageSlot3, position by position.
                SetRowBackColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3)
                ' The turnover list does not alternate like the colours. Positions 3 and 4 both
                ' get 91, so position 4, a Goldenrod row with PageSlot3, is paired with 91 rather
                ' than 27. Edit each of the three lists on its own terms.
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
            ' Within each mode, BrandC mirrors BrandB: the colours are swapped, PageSlot2 and
            ' PageSlot3 are swapped, and 91 and 27 are swapped.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
        End If

        ' Same three calls as the previous mode, argument for argument, but written out
        ' separately, so a change to one mode's pattern is not picked up by the other.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76650) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3)
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
        End If

        ' From this mode through the one looked up by 76702, the brands swap roles compared with
        ' the first two modes. BrandB now starts with Goldenrod, PageSlot3 and 27, and BrandC
        ' starts with Gold, PageSlot2 and 91.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76676) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2)
                ' The list keeps the same shape as in the earlier modes with 91 and 27 exchanged,
                ' so position 4 again repeats position 3 instead of following the colour.
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3)
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
        End If

        ' Identical to the previous mode for both brands.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3)
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
        End If

        ' Also identical to the two modes before it: the third copy of the swapped pattern.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76702) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3)
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
        End If

        ' The last two modes split the rows into halves instead of alternating. Positions 1 to 3
        ' get one colour and slot, and positions 4 to 6 get the other.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76286) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.Gold, Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Goldenrod)
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot3)
                ' All six turnover values are 91 although rows 4 to 6 are Goldenrod with
                ' PageSlot3. In these two modes, the turnover value depends on brand and mode, not
                ' on the row.
                SetTurnoverRowValues(91, 91, 91, 91, 91, 91)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.Goldenrod, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Gold, Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
            End If
        End If

        ' Mirror of the previous mode. For BrandB, the Goldenrod and PageSlot3 half comes first
        ' and every turnover value is 27. BrandC gets the Gold and PageSlot2 half first, with 91
        ' throughout.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76330) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.Goldenrod, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Gold, Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.Gold, Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Goldenrod)
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot3)
                ' Example: with Mode equal to the string from 76330 and BrandC selected, rows 1 to
                ' 3 become Gold holding PageSlot2, rows 4 to 6 become Goldenrod holding PageSlot3,
                ' and every row's turnover value is 91.
                SetTurnoverRowValues(91, 91, 91, 91, 91, 91)
            End If
        End If

    End Sub

End Module
End Namespace
