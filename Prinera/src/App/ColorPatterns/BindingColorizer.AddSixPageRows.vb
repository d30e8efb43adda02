' Builds two new rows in the main imposition grid, each with a partner row in the turns grid. It
' first works out six page-slot numbers in LayoutCalculator from d and from the binding option
' ticked on the main form. Each row gets a running number, an active flag, the name i, the format
' k, a GIL code ("0" for the first row, "3" for the second) and a brand outline code. Under the
' ANA bindings the name is replaced by a sheet number. Both rows are coloured: ApplyColorScheme(d)
' paints the first and ApplyColors(d) the second, and the selection colours are then matched to
' the background. Shared state lives in LayoutCalculator and ImpositionState, and the two grids
' must always grow together.
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports Imposition

Namespace App.ColorPatterns
Partial Module BindingColorizer

    Public Sub AddSixPageRows(ByVal d As Integer, ByVal e As Integer, ByVal i As String, ByVal k As String, ByVal o As String)
        Dim colIndex As Integer = 0
        ' d counts from 1, so LastRowIndex is its zero-based offset, which is added to every slot
        ' computed below.
        LayoutCalculator.LastRowIndex = d - 1
        ' Either of these two binding options puts PageSlot4 to PageSlot6 just below PageSlot1 and
        ' PageSlot2 and PageSlot3 just above it, starting from half the page count less half the
        ' byes.
        If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then
            ' Each line builds on the one before, so the order of these assignments must be kept.
            ' For example, PageCount 16, ByeCount 0 and d = 1 give PageSlot1 9, PageSlot6 8,
            ' PageSlot5 7, PageSlot4 6, PageSlot2 10 and PageSlot3 11.
            LayoutCalculator.PageSlot1 = (LayoutCalculator.PageCount / 2) - (LayoutCalculator.ByeCount / 2) + 1 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot6 = LayoutCalculator.PageSlot1 + LayoutCalculator.ByeCount - 1
            LayoutCalculator.PageSlot5 = LayoutCalculator.PageSlot6 - 1
            LayoutCalculator.PageSlot4 = LayoutCalculator.PageSlot5 - 1
            'nowe************
            LayoutCalculator.PageSlot2 = LayoutCalculator.PageSlot1 + 1
            LayoutCalculator.PageSlot3 = LayoutCalculator.PageSlot2 + 1
        End If
        ' This check runs after the block above, so if this box is also ticked, its consecutive
        ' numbering replaces the slots computed there. With d = 3, LastRowIndex is 2 and the slots
        ' run from 3 to 8.
        If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Then
            LayoutCalculator.PageSlot1 = 1 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot2 = 2 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot3 = 3 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot4 = 4 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot5 = 5 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot6 = 6 + LayoutCalculator.LastRowIndex
        End If
        ' Both grids grow together so that each row here keeps a partner row at the same index in
        ' DataGridView_Obroty_M. Every later write targets RowCount - 1, the row just added.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1
        ' No holds the 1-based row number: after the grid grows from 4 rows to 5, this cell gets
        ' 5.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("No", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount()
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Active", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Nazwa", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("format", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("GIL", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "0"
        ' The outline code depends on the selected brand. If the brand matches neither BrandB nor
        ' BrandC, obrys_st keeps whatever the new row was created with.
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("obrys_st", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "U" & My.Resources.ResourceStrings.skrotMB
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("obrys_st", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "U" & My.Resources.ResourceStrings.skrotMC

        ' These bindings overwrite the name i with a running sheet number followed by the resource
        ' text.
        If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then
            If My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Nazwa", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1 & My.Resources.ResourceStrings.str_rozklad_arkusza_impozycji
            Else
                ' Val reads only the leading digits of the previous row's name, so a name
                ' beginning with 3 gives 3 and this row's name begins with 4. A name with no
                ' leading number reads as 0, which gives 1.
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Nazwa", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(CInt(Val(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Nazwa", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1) & My.Resources.ResourceStrings.str_rozklad_arkusza_impozycji
            End If
        End If

        ' Column 0 is marked violet and columns 1 to 4 light gray before ApplyColorScheme paints
        ' the row.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Violet()
        ' The loop counter is the shared field ImpositionState.PlatePageCount, so after the loop
        ' it holds 5, and that is the value any later reader of the field sees.
        For ImpositionState.PlatePageCount = 1 To 4
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(ImpositionState.PlatePageCount, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
        Next

        'nowe ****
        ApplyColorScheme(d)

        ' This must follow ApplyColorScheme, because it copies the BackColor that call left into
        ' SelectionBackColor. Columns are looked up by the names "1" up to GroupSize / 2, so
        ' GroupSize 12 covers columns "1" to "6". Selecting the row then leaves its colours
        ' unchanged.
        For colIndex = 1 To LayoutCalculator.GroupSize / 2
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(colIndex).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(colIndex).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(colIndex).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
        Next
        ' Column 0 is set after the loop so that its selection colour matches its violet
        ' background.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Violet
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black

        ' The second row of the pair repeats the same setup, but with GIL "3", and it is coloured
        ' by ApplyColors instead.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("No", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount()
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Active", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Nazwa", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("format", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("GIL", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "3"
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("obrys_st", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "U" & My.Resources.ResourceStrings.skrotMB
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("obrys_st", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "U" & My.Resources.ResourceStrings.skrotMC

        If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then
            If My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Nazwa", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1 & My.Resources.ResourceStrings.str_rozklad_arkusza_impozycji
            Else
                ' Unlike the first row, no 1 is added here, so the two rows share one sheet
                ' number: a first row beginning with 4 gives a second row beginning with 4.
                ' Because the first row was just added, RowCount is at least 2 at this point.
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Nazwa", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(CInt(Val(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Nazwa", My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value))) & My.Resources.ResourceStrings.str_rozklad_arkusza_impozycji
            End If
        End If
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Violet()
        ' This loop has the same side effect as the earlier one: PlatePageCount is left at 5.
        For ImpositionState.PlatePageCount = 1 To 4 : My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(ImpositionState.PlatePageCount, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray : Next

        'nowe ****
        ApplyColors(d)

        ' This runs after ApplyColors for the same reason as with the first row: it copies the
        ' BackColor that call left in each named column.
        For colIndex = 1 To LayoutCalculator.GroupSize / 2
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(colIndex).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(colIndex).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(colIndex).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black

        Next
        ' Column 0 of the second row gets the same violet selection as the first row.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Violet
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black


    End Sub
End Module
End Namespace
