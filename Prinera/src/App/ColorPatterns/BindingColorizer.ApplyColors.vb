' Sets the background colours, page-slot values and turnover numbers of six rows from two inputs:
' the current imposition mode and the brand symbol selected on the main form. Each mode is
' compared with a string fetched from StringTable, and each brand is compared with BrandB or
' BrandC by symbol. A matching pair makes exactly three calls, to SetRowBackColors, SetRowValues
' and SetTurnoverRowValues, each with six arguments in row order. If nothing matches, no call is
' made and the rows keep whatever they showed before.
Namespace App.ColorPatterns
Partial Module BindingColorizer

    ''' <summary>
    ''' Every mode test is a separate If, not ElseIf, and so is every brand test. If two looked-up
    ''' strings were equal, or BrandB and BrandC shared a symbol, several blocks would run and the
    ''' last one to run would set the rows.
    ''' </summary>
    Public Sub ApplyColors(value As Integer)
        ' In every branch the three calls are aligned row by row. Gold always goes with PageSlot5
        ' or PageSlot6, SteelBlue with PageSlot3 and SkyBlue with PageSlot2. Reordering one
        ' list without the other two breaks that pairing.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
            ' Brand is matched only by Symbol. A brand that is neither BrandB nor BrandC falls
            ' through every block without a change.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                ' Gold appears in rows 1 and 4 here. Row 1 gets PageSlot6 and row 4 gets
                ' PageSlot5, so the two Gold rows together hold both of those slots.
                SetRowBackColors(System.Drawing.Color.Gold, System.Drawing.Color.SteelBlue, System.Drawing.Color.SkyBlue, System.Drawing.Color.Gold, System.Drawing.Color.SkyBlue, System.Drawing.Color.SteelBlue)
                SetRowValues(Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3)
                ' Only two turnover values occur in this method, 91 and 27. In this pattern rows
                ' 1, 3, 4 and 6 share one value and rows 2 and 5 take the other.
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
            ' BrandC's turnover list is the BrandB list from the same mode with every 91 swapped
            ' for 27 and back: 91,27,91,91,27,91 becomes 27,91,27,27,91,27. Gold moves to rows 3
            ' and 6.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(System.Drawing.Color.SteelBlue, System.Drawing.Color.SkyBlue, System.Drawing.Color.Gold, System.Drawing.Color.SkyBlue, System.Drawing.Color.SteelBlue, System.Drawing.Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot6)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
        End If

        ' This block repeats the first mode block argument for argument. A change to one needs the
        ' same change to the other, or the two modes will start to differ.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76650) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                ' The arguments are the same as the first mode's BrandB branch.
                SetRowBackColors(System.Drawing.Color.Gold, System.Drawing.Color.SteelBlue, System.Drawing.Color.SkyBlue, System.Drawing.Color.Gold, System.Drawing.Color.SkyBlue, System.Drawing.Color.SteelBlue)
                SetRowValues(Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3)
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If

            ' The arguments are the same as the first mode's BrandC branch.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(System.Drawing.Color.SteelBlue, System.Drawing.Color.SkyBlue, System.Drawing.Color.Gold, System.Drawing.Color.SkyBlue, System.Drawing.Color.SteelBlue, System.Drawing.Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot6)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
        End If

        ' Gold stays in rows 1 and 4 for BrandB, but the slots swap ends: row 1 gets PageSlot5 and
        ' row 4 gets PageSlot6. The turnover pattern starts with 27 instead of 91.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76676) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                ' SkyBlue and SteelBlue trade places compared with the first mode, so rows 2/6
                ' carry PageSlot2 and rows 3/5 carry PageSlot3.
                SetRowBackColors(System.Drawing.Color.Gold, System.Drawing.Color.SkyBlue, System.Drawing.Color.SteelBlue, System.Drawing.Color.Gold, System.Drawing.Color.SteelBlue, System.Drawing.Color.SkyBlue)
                SetRowValues(Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
            ' BrandC again takes the complement of BrandB's turnovers, here 91,27,91,91,27,91.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(System.Drawing.Color.SkyBlue, System.Drawing.Color.SteelBlue, System.Drawing.Color.Gold, System.Drawing.Color.SteelBlue, System.Drawing.Color.SkyBlue, System.Drawing.Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot5)
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
        End If

        ' For this mode the first mode's two brand branches are swapped. BrandB gets what BrandC
        ' got there, and BrandC gets what BrandB got.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(System.Drawing.Color.SteelBlue, System.Drawing.Color.SkyBlue, System.Drawing.Color.Gold, System.Drawing.Color.SkyBlue, System.Drawing.Color.SteelBlue, System.Drawing.Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot6)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If

            ' These arguments match the first mode's BrandB branch exactly.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(System.Drawing.Color.Gold, System.Drawing.Color.SteelBlue, System.Drawing.Color.SkyBlue, System.Drawing.Color.Gold, System.Drawing.Color.SkyBlue, System.Drawing.Color.SteelBlue)
                SetRowValues(Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3)
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
        End If

        ' This block repeats the 76088 block exactly, in the same way the 76650 block repeats the
        ' first one.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76702) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(System.Drawing.Color.SteelBlue, System.Drawing.Color.SkyBlue, System.Drawing.Color.Gold, System.Drawing.Color.SkyBlue, System.Drawing.Color.SteelBlue, System.Drawing.Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot6)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If

            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(System.Drawing.Color.Gold, System.Drawing.Color.SteelBlue, System.Drawing.Color.SkyBlue, System.Drawing.Color.Gold, System.Drawing.Color.SkyBlue, System.Drawing.Color.SteelBlue)
                SetRowValues(Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot3)
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
        End If

        ' In this mode the colours come in adjacent pairs rather than alternating. For BrandB,
        ' rows 2 and 3 are both SkyBlue with PageSlot2, and rows 5 and 6 are both SteelBlue with
        ' PageSlot3.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76286) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(System.Drawing.Color.Gold, System.Drawing.Color.SkyBlue, System.Drawing.Color.SkyBlue, System.Drawing.Color.Gold, System.Drawing.Color.SteelBlue, System.Drawing.Color.SteelBlue)
                SetRowValues(Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot3)
                ' All six rows get the same turnover value here, so no row differs in turnover.
                SetTurnoverRowValues(91, 91, 91, 91, 91, 91)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                ' Gold moves to rows 3 and 6. Rows 1–2 become SteelBlue with PageSlot3 and rows
                ' 4–5 become SkyBlue with PageSlot2, and the uniform turnover flips from 91 to 27.
                SetRowBackColors(System.Drawing.Color.SteelBlue, System.Drawing.Color.SteelBlue, System.Drawing.Color.Gold, System.Drawing.Color.SkyBlue, System.Drawing.Color.SkyBlue, System.Drawing.Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot6)
                SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
            End If
        End If

        ' This mode has the same paired layout as 76286, but with SteelBlue and SkyBlue exchanged.
        ' The Gold rows take PageSlot5 first and PageSlot6 second.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76330) Then
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(System.Drawing.Color.Gold, System.Drawing.Color.SteelBlue, System.Drawing.Color.SteelBlue, System.Drawing.Color.Gold, System.Drawing.Color.SkyBlue, System.Drawing.Color.SkyBlue)
                SetRowValues(Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2)
                ' BrandB gets a uniform 27 in this mode, the opposite of its uniform 91 in the
                ' 76286 block.
                SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                ' For BrandC, rows 1–2 are SkyBlue with PageSlot2 and rows 4–5 are SteelBlue with
                ' PageSlot3. Gold is in rows 3 and 6 with PageSlot6 and then PageSlot5.
                SetRowBackColors(System.Drawing.Color.SkyBlue, System.Drawing.Color.SkyBlue, System.Drawing.Color.Gold, System.Drawing.Color.SteelBlue, System.Drawing.Color.SteelBlue, System.Drawing.Color.Gold)
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot6, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot3, Imposition.LayoutCalculator.PageSlot5)
                ' Uniform 91 for BrandC completes the complement rule: in every mode, the two
                ' brands' turnover lists are inverses of each other.
                SetTurnoverRowValues(91, 91, 91, 91, 91, 91)
            End If
        End If
    End Sub

End Module
End Namespace
