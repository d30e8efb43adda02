' Sets row colours and values for the current layout mode in Imposition.LayoutCalculator.
' ApplyModeColors compares Mode with seven strings from the string table. For each match it calls
' SetRowBackColors, then SetRowValues with a mode-specific order of the PageSlot fields, then
' zeroes one cell in the last row of DataGridView_Skladka_M, then calls SetTurnoverRowValues. A
' mode matching none of the strings leaves everything unchanged.
Namespace App.ColorPatterns
Partial Module BindingColorizer


    ''' <summary>
    ''' Each block passes six arguments to each of the three helpers. The blocks are separate If
    ''' statements, not ElseIf, so if two looked-up strings were equal, the later block would
    ''' overwrite the earlier one's settings.
    ''' </summary>
    Public Sub ApplyModeColors(ByVal d As Integer)

        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
            SetRowBackColors(Color.SkyBlue, Color.YellowGreen, Color.Gold, Color.LightGray, Color.OliveDrab, Color.Goldenrod)
            SetRowValues(Imposition.LayoutCalculator.PageSlot9, Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot8)
            ' RowCount - 1 addresses the last row, so the grid needs at least one row here. The
            ' column is chosen by a looked-up name; blocks one, two and six, whose turnover lists
            ' start with 27, all zero the same column.
            My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49068), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
        End If


        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76650) Then
            ' Same values, cleared column and turnover list as the block above. Only the colours
            ' differ: the first two are swapped and OliveDrab becomes SteelBlue.
            SetRowBackColors(Color.YellowGreen, Color.SkyBlue, Color.Gold, Color.LightGray, Color.SteelBlue, Color.Goldenrod)
            SetRowValues(Imposition.LayoutCalculator.PageSlot9, Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot8)
            My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49068), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
        End If

        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76676) Then
            ' This block rotates the block above by three positions. Colours (YellowGreen,
            ' SkyBlue, Gold, LightGray, SteelBlue, Goldenrod) become (LightGray, SteelBlue,
            ' Goldenrod, YellowGreen, SkyBlue, Gold), and slots (9,4,1,4,5,8) become
            ' (4,5,8,9,4,1). The turnover pattern 27/91 is inverted to 91/27.
            SetRowBackColors(Color.LightGray, Color.SteelBlue, Color.Goldenrod, Color.YellowGreen, Color.SkyBlue, Color.Gold)
            SetRowValues(Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot8, Imposition.LayoutCalculator.PageSlot9, Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot1)
            My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49008), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
        End If

        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
            ' Colours and slots are the first block's lists reversed. For example, slots
            ' (9,4,1,4,5,8) become (8,5,4,1,4,9).
            SetRowBackColors(Color.Goldenrod, Color.OliveDrab, Color.LightGray, Color.Gold, Color.YellowGreen, Color.SkyBlue)
            SetRowValues(Imposition.LayoutCalculator.PageSlot8, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot9)
            My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49048), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
        End If

        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76702) Then
            ' Colours are the second block's list reversed. Slots, cleared column and turnover
            ' match the block above.
            SetRowBackColors(Color.Goldenrod, Color.SteelBlue, Color.LightGray, Color.Gold, Color.SkyBlue, Color.YellowGreen)
            SetRowValues(Imposition.LayoutCalculator.PageSlot8, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot9)
            My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49048), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
        End If

        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76286) Then
            SetRowBackColors(Color.YellowGreen, Color.SkyBlue, Color.Gold, Color.LightGray, Color.SteelBlue, Color.Goldenrod)
            ' Unlike the second block, which has the same colours, the slots here are ordered
            ' 9,5,1,4,8,4 and every turnover value is 27.
            SetRowValues(Imposition.LayoutCalculator.PageSlot9, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot8, Imposition.LayoutCalculator.PageSlot4)
            My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49068), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
        End If

        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76330) Then
            SetRowBackColors(Color.Goldenrod, Color.SteelBlue, Color.LightGray, Color.Gold, Color.SkyBlue, Color.YellowGreen)
            ' Uses the same colours as the fifth block, a different slot order, and sets every
            ' turnover value to 91.
            SetRowValues(Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot8, Imposition.LayoutCalculator.PageSlot4, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot5, Imposition.LayoutCalculator.PageSlot9)
            My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(49048), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            SetTurnoverRowValues(91, 91, 91, 91, 91, 91)
        End If

    End Sub

End Module
End Namespace
