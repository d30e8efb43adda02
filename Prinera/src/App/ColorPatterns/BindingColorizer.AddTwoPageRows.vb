' Appends a pair of rows to the DataGridView_Skladka_M grid on the main form, adds one row to
' DataGridView_Obroty_M for each of them, and colors both. The 1-based index d sets LastRowIndex
' and, depending on which binding option is checked, PageSlot1 and PageSlot2 before either row is
' built. Each row gets its running number, the parameters i and k, a type label that differs
' between the two rows, and a brand label when one of two brands is selected. The first row is
' colored by ApplyPrimaryHighlight and the second by ApplyMarkerHighlight, and then each row's
' selection colors are made to match its cell colors.
Imports App.Geometry.ImpositionState
Imports StringTable.StringTable
Imports Imposition.LayoutCalculator
Namespace App.ColorPatterns
Partial Module BindingColorizer
    Public Sub AddTwoPageRows(ByVal d As Integer, ByVal e As Integer, ByVal i As String, ByVal k As String, ByVal o As String)
        Dim r As Integer = 0

        ' Turns the 1-based index d into a zero-based one, so d 1 gives 0. The PageSlot values
        ' below are built from it.
        LastRowIndex = d - 1

        If My.Forms.Form_Glowna.BI_KlejonaANA.Checked = True Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked = True Then
            ' Example: PageCount 16 and d 3 give LastRowIndex 2, PageSlot1 10 and PageSlot2 11.
            ' PageSlot2 always stays one above PageSlot1.
            PageSlot1 = (PageCount / 2) + LastRowIndex : PageSlot2 = (PageCount / 2) + 1 + LastRowIndex
        End If
        ' This check runs after the ANA check, so if both options are checked, these values
        ' replace the ones set above. Example: d 3 gives LastRowIndex 2, PageSlot1 3 and PageSlot2
        ' 4.
        If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked = True Then
            PageSlot1 = 1 + LastRowIndex : PageSlot2 = 2 + LastRowIndex
        End If

        ' Each new Skladka_M row gets a matching row in Obroty_M, so the two grids grow together.
        ' Only the row count of Obroty_M is changed.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1
        ' RowCount is read after the row is added, so this cell holds the 1-based number of the
        ' new row. Example: the third row gets 3.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(103346), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(101676), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
        ' The first row of the pair is told apart from the second by this label and by the
        ' highlight routine that colors it.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(77348), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(49008)
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(81086), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k

        ' The brand cell is filled only for BrandB or BrandC. For any other brand symbol, it keeps
        ' whatever value the new row already has.
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(79150) + My.Resources.ResourceStrings.skrotMB
        End If
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(79150) + My.Resources.ResourceStrings.skrotMC
        End If
        If My.Forms.Form_Glowna.BI_KlejonaANA.Checked = True Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked = True Then
            ' For the very first grid row, the numbering starts at 1. Otherwise Val reads the
            ' leading number of the previous row's cell and adds 1. Example: a previous value of 3
            ' followed by the suffix gives 4.
            If My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1 & LookupString(110040)
            Else
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CInt(Val(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1) & LookupString(110040)
            End If
        End If

        ' Sets the default colors: violet for column 0 and light gray for columns 1 to 4. The
        ' highlight call below runs after this, so any color it gives these cells replaces the
        ' default.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Violet
        For PlatePageCount = 1 To 4
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(PlatePageCount, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
        Next

        ' The highlight must run before the loop below, because the loop copies the cell colors
        ' this call leaves in place.
        ApplyPrimaryHighlight(d)

        ' Appending String.Empty turns r into text, so Item looks up the column by its name, such
        ' as "2", and not by its position. The selection color is copied from each cell's back
        ' color so that selecting the row does not hide the highlight.
        For r = 1 To GroupSize / 2
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(r & String.Empty, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(r & String.Empty, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(r & String.Empty, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
        Next
        ' Column 0 is not covered by the loop above, so its selection colors are set here directly
        ' to match its violet back color.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Violet
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black

        My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(103346), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(101676), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(81086), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k
        ' The second row gets a different label in the same column.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(77348), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(49028)
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(79150) + My.Resources.ResourceStrings.skrotMB
        End If
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(79150) + My.Resources.ResourceStrings.skrotMC
        End If
        If My.Forms.Form_Glowna.BI_KlejonaANA.Checked = True Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked = True Then
            If My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1 & LookupString(110040)
            Else
                ' The number is copied from the row above without adding 1, so both rows of a pair
                ' share one number. Example: if the first row is 4, the second row is also 4.
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CInt(Val(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) & LookupString(110040)
            End If
        End If

        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Violet
        For PlatePageCount = 1 To 4
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(PlatePageCount, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
        Next

        ' The second row is colored by the marker routine and not by the primary one. Its
        ' selection colors are then copied below, in the same way as for the first row.
        ApplyMarkerHighlight(d)

        For r = 1 To GroupSize / 2
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(r & String.Empty, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(r & String.Empty, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(r & String.Empty, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
        Next
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Violet
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
    End Sub

End Module
End Namespace
