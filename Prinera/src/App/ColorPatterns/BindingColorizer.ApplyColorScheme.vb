' Fills six display rows according to the current LayoutCalculator.Mode. Each branch compares the
' mode to a looked-up string, then sends six back colours, six page-slot values and six turnover
' numbers to SetRowBackColors, SetRowValues and SetTurnoverRowValues. All three calls use the same
' row order. Because the branches are separate Ifs rather than ElseIf, a mode matching none of the
' strings leaves the rows unchanged.
Imports Imposition

Namespace App.ColorPatterns
Partial Module BindingColorizer
    Public Sub ApplyColorScheme(ByVal d As Integer)

        ' Argument positions line up across the three calls. Here row 1 gets SkyBlue, PageSlot1
        ' and 27, and row 2 gets SteelBlue, PageSlot4 and 91.
        If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
            ' The locals' names do not follow the colours, so go by the Color assigned, which
            ' differs between branches.
            Dim szary As Color = Color.SkyBlue
            Dim niebieski As Color = Color.SteelBlue
            Dim zolty As Color = Color.Gold

            SetRowBackColors(szary, niebieski, zolty, niebieski, szary, zolty)

            SetRowValues(LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot6)

            SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
        End If

        ' This branch passes the same colours, slots and turnover values as the first branch, so
        ' this mode lays out the rows identically.
        If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76650) Then
            Dim szary As Color = Color.SkyBlue
            Dim niebieski As Color = Color.SteelBlue
            Dim zolty As Color = Color.Gold

            SetRowBackColors(szary, niebieski, zolty, niebieski, szary, zolty)

            SetRowValues(LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot6)

            SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
        End If

        ' Mirror of the first block: SkyBlue and SteelBlue trade places, PageSlot1 and PageSlot4
        ' swap, PageSlot5 and PageSlot6 swap, and every 27 becomes 91.
        If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76676) Then
            Dim szary As Color = Color.SteelBlue
            Dim niebieski As Color = Color.SkyBlue
            Dim zolty As Color = Color.Gold

            SetRowBackColors(szary, niebieski, zolty, niebieski, szary, zolty)

            SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5)

            SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
        End If

        ' Gold leads here. Rows 1 and 4 are Gold with PageSlot6 and PageSlot5, the SkyBlue rows 2
        ' and 6 both take PageSlot1, and the SteelBlue rows 3 and 5 take PageSlot4.
        If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
            Dim szary As Color = Color.Gold
            Dim niebieski As Color = Color.SkyBlue
            Dim zolty As Color = Color.SteelBlue

            SetRowBackColors(szary, niebieski, zolty, szary, zolty, niebieski)

            SetRowValues(LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1)

            SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
        End If

        ' All three calls match the previous branch exactly.
        If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76702) Then
            Dim szary As Color = Color.Gold
            Dim niebieski As Color = Color.SkyBlue
            Dim zolty As Color = Color.SteelBlue

            SetRowBackColors(szary, niebieski, zolty, szary, zolty, niebieski)

            SetRowValues(LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1)

            SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
        End If

        ' Rows are paired: rows 1 and 2 are SkyBlue on PageSlot1, and rows 4 and 5 are SteelBlue
        ' on PageSlot4. Rows 3 and 6 are Gold on PageSlot5 and PageSlot6, and every row gets 27.
        If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76286) Then
            Dim szary As Color = Color.SkyBlue
            Dim niebieski As Color = Color.SteelBlue
            Dim zolty As Color = Color.Gold

            SetRowBackColors(szary, szary, zolty, niebieski, niebieski, zolty)

            SetRowValues(LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot6)

            SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
        End If

        ' Mirrors the previous branch. SkyBlue and SteelBlue trade places, PageSlot1 and PageSlot4
        ' swap, PageSlot5 and PageSlot6 swap, and every turnover becomes 91.
        If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76330) Then
            Dim szary As Color = Color.SteelBlue
            Dim niebieski As Color = Color.SkyBlue
            Dim zolty As Color = Color.Gold

            SetRowBackColors(szary, szary, zolty, niebieski, niebieski, zolty)

            SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot5)

            SetTurnoverRowValues(91, 91, 91, 91, 91, 91)
        End If

    End Sub
End Module
End Namespace
