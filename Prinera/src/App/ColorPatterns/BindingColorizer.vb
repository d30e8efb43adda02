' Appends a pair of rows to DataGridView_Skladka_M and adds one row to DataGridView_Obroty_M for
' each. Before that, it works out ten page slot numbers in LayoutCalculator from whichever binding
' option is checked on the main form. The slots and LastRowIndex are shared fields, so they stay
' set for any code that runs afterwards, including the two color routines called here. Both rows
' are filled the same way except for two things: the Y column reads "False" in the first row and
' "True" in the second, and after the base cell colors are set, the first row goes to
' ApplyModeColors and the second to ApplyBrandColors.
Imports Imposition
Imports App.Geometry
Namespace App.ColorPatterns
Partial Module BindingColorizer


    ''' <summary>
    ''' d is the 1-based starting page for the block: LastRowIndex becomes d - 1 and every slot is
    ''' offset by it. i goes into the name column and k into the X column of both rows.
    ''' </summary>
    Public Sub AddTenPageRows(d As Integer, e As Integer, i As String, k As String, o As String)

        Dim j As Integer = 0

        ' Stored on LayoutCalculator rather than kept local, so it stays set after return.
        LayoutCalculator.LastRowIndex = d - 1
        If (My.Forms.Form_Glowna.BI_KlejonaANA.Checked) Or (My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked) Then
            ' CInt rounds the whole sum once, half to even. With PageCount 16, ByeCount 0 and d =
            ' 1 this gives 9, the next lines give PageSlot10 8 and PageSlot2 10 up to PageSlot5
            ' 13, and PageSlot9 7 down to PageSlot6 4.
            LayoutCalculator.PageSlot1 = CInt(((LayoutCalculator.PageCount / 2) - (LayoutCalculator.ByeCount / 2) + 1) + LayoutCalculator.LastRowIndex)
            ' Slot10 sits ByeCount - 1 past Slot1, and slots 9 down to 6 count back from it. With
            ' PageCount 16, ByeCount 4 and d = 1, Slot1 is 8 - 2 + 1 = 7, Slot10 is 10, slots 2 to
            ' 5 are 8 to 11, and slots 9 to 6 are 9, 8, 7, 6.
            LayoutCalculator.PageSlot10 = LayoutCalculator.PageSlot1 + LayoutCalculator.ByeCount - 1
            LayoutCalculator.PageSlot2 = LayoutCalculator.PageSlot1 + 1
            LayoutCalculator.PageSlot3 = LayoutCalculator.PageSlot2 + 1
            LayoutCalculator.PageSlot4 = LayoutCalculator.PageSlot3 + 1
            LayoutCalculator.PageSlot5 = LayoutCalculator.PageSlot4 + 1

            LayoutCalculator.PageSlot9 = LayoutCalculator.PageSlot10 - 1
            LayoutCalculator.PageSlot8 = LayoutCalculator.PageSlot9 - 1
            LayoutCalculator.PageSlot7 = LayoutCalculator.PageSlot8 - 1
            LayoutCalculator.PageSlot6 = LayoutCalculator.PageSlot7 - 1
        End If
        ' This test comes after the ANA test, so if it and an ANA option are both checked, these
        ' consecutive values replace the ones above. With d = 3 the slots run 3 to 12. If none of
        ' the three options is checked, the slots keep whatever an earlier call set.
        If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Then
            LayoutCalculator.PageSlot1 = 1 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot2 = 2 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot3 = 3 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot4 = 4 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot5 = 5 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot6 = 6 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot7 = 7 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot8 = 8 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot9 = 9 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot10 = 10 + LayoutCalculator.LastRowIndex
        End If

        ' Both grids grow by one together so their row counts stay in step; from here on the new
        ' row is RowCount - 1.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1

        ' The row number is 1-based and equals the new RowCount.
        My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnNoSkladka", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount
        My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnNoSkladkaWybrane", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
        My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnNazwaSkladka", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
        My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnSkladkaX", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k
        My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnSkladkaY", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "False"
        ' ColumnMB gets "0" plus the brand abbreviation only when rm_Marki matches BrandB or
        ' BrandC; otherwise the cell keeps the value the new row was created with.
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
            My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnMB", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "0" + My.Resources.ResourceStrings.skrotMB
        End If
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
            My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnMB", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "0" + My.Resources.ResourceStrings.skrotMC
        End If

        ' In ANA modes the name written from i is replaced by a running label. Val reads the
        ' leading number of the row above, so "4 str. okł." above gives "5 str. okł." here; text
        ' with no leading digits counts as 0 and gives 1.
        If (My.Forms.Form_Glowna.BI_KlejonaANA.Checked) Or (My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked) Then
            If My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnNazwaSkladka", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(1) + " str. okł."
            Else
                My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnNazwaSkladka", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(CInt(Val(My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnNazwaSkladka", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1) + " str. okł."
            End If
        End If


        ' Column 0 is painted violet and columns 1 to 4 light gray as a base before the color
        ' routine runs.
        My.Forms.Form_Glowna.DataGridView_Skladka_M(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Violet
        ' The loop counter is the shared ImpositionState.PlatePageCount, so after the loop that
        ' field holds 5.
        For ImpositionState.PlatePageCount = 1 To 4
            My.Forms.Form_Glowna.DataGridView_Skladka_M(ImpositionState.PlatePageCount, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
        Next
        ' Called after the base colors are set, so the selection loop below copies the back colors
        ' as they stand once this returns.
        ApplyModeColors(d)
        ' CInt rounds half to even: GroupSize 10 gives 5, GroupSize 5 gives 2, and GroupSize 7
        ' gives 4.
        Dim x As Integer = CInt(LayoutCalculator.GroupSize / 2)
        j = 1
        ' Columns are looked up by the names "1" to x. Setting the selection color to the cell's
        ' own back color with black text keeps a selected cell looking as it did.
        Do While j <= x
            My.Forms.Form_Glowna.DataGridView_Skladka_M(CStr(j).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = My.Forms.Form_Glowna.DataGridView_Skladka_M(CStr(j).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            My.Forms.Form_Glowna.DataGridView_Skladka_M(CStr(j).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
            j += 1
        Loop
        ' Column 0 gets the same treatment by index, matching its violet back color.
        My.Forms.Form_Glowna.DataGridView_Skladka_M(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Violet
        My.Forms.Form_Glowna.DataGridView_Skladka_M(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black


        ' The second row of the pair is built like the first, apart from the Y value, the label
        ' and the color routine.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1

        My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnNoSkladka", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount
        My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnNoSkladkaWybrane", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
        My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnNazwaSkladka", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
        My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnSkladkaX", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k
        ' This is the only stored value that differs from the first row.
        My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnSkladkaY", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "True"
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
            My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnMB", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "0" + My.Resources.ResourceStrings.skrotMB
        End If
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
            My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnMB", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "0" + My.Resources.ResourceStrings.skrotMC
        End If


        If (My.Forms.Form_Glowna.BI_KlejonaANA.Checked) Or (My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked) Then
            If My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnNazwaSkladka", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(1) + " str. okł."
            Else
                ' Unlike the first row there is no + 1, so the pair share one label: if the first
                ' row reads "5 str. okł.", this row reads "5 str. okł." too.
                My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnNazwaSkladka", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(CInt(Val(My.Forms.Form_Glowna.DataGridView_Skladka_M("ColumnNazwaSkladka", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value))) + " str. okł."
            End If
        End If

        My.Forms.Form_Glowna.DataGridView_Skladka_M(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Violet
        ' This leaves ImpositionState.PlatePageCount at 5 again.
        For ImpositionState.PlatePageCount = 1 To 4
            My.Forms.Form_Glowna.DataGridView_Skladka_M(ImpositionState.PlatePageCount, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
        Next
        ' The second row is painted by ApplyBrandColors instead of ApplyModeColors, again with d.
        ApplyBrandColors(d)
        ' b is computed the same way as x, so both rows get selection colors copied across the
        ' same number of named columns.
        Dim b As Integer = CInt(LayoutCalculator.GroupSize / 2)
        j = 1
        Do While j <= b
            My.Forms.Form_Glowna.DataGridView_Skladka_M(CStr(j).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = My.Forms.Form_Glowna.DataGridView_Skladka_M(CStr(j).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            My.Forms.Form_Glowna.DataGridView_Skladka_M(CStr(j).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
            j += 1
        Loop
        My.Forms.Form_Glowna.DataGridView_Skladka_M(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Violet
        My.Forms.Form_Glowna.DataGridView_Skladka_M(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black


    End Sub


End Module
End Namespace
