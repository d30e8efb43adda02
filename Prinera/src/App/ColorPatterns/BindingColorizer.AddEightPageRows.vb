' Adds two consecutive rows to the DataGridView_Skladka_M grid for one eight-page group and one
' row each to DataGridView_Obroty_M. It first fills the eight PageSlot fields on
' Imposition.LayoutCalculator according to which binding option is checked on Form_Glowna. Both
' rows are then filled with the same counter, texts and brand suffix, and get fixed column
' colours. After each row, a colour routine runs: ApplyPresetLayout for the first row and
' ApplyBindingColorScheme for the second. Each routine reads the PageSlot values and GroupSize set
' here, so the slots must be assigned before the rows are added.
Namespace App.ColorPatterns
Partial Module BindingColorizer
    Public Sub AddEightPageRows(ByVal firstPage As Integer, ByVal lastPage As Integer, ByVal pagesText As String, ByVal sheetText As String, ByVal extraText As String)
        Dim t As Integer = 0
        ' LastRowIndex works as a zero-based offset of the group's first page. The ANA formula
        ' below reads it.
        Imposition.LayoutCalculator.LastRowIndex = firstPage - 1
        If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then
            ' Centres the ByeCount pages within PageCount. For example, PageCount 16, ByeCount 8
            ' and firstPage 1 give 16/2 - 8/2 + 1 + 0 = 5. PageSlot8 is then 12, slots 2–4 are 6,
            ' 7 and 8, and slots 7 down to 5 are 11, 10 and 9. CInt rounds a .5 result to the even
            ' integer.
            Imposition.LayoutCalculator.PageSlot1 = CInt(Imposition.LayoutCalculator.PageCount / 2 - Imposition.LayoutCalculator.ByeCount / 2 + 1 + Imposition.LayoutCalculator.LastRowIndex)
            Imposition.LayoutCalculator.PageSlot8 = Imposition.LayoutCalculator.PageSlot1 + Imposition.LayoutCalculator.ByeCount - 1
            Imposition.LayoutCalculator.PageSlot2 = Imposition.LayoutCalculator.PageSlot1 + 1
            Imposition.LayoutCalculator.PageSlot3 = Imposition.LayoutCalculator.PageSlot2 + 1
            Imposition.LayoutCalculator.PageSlot4 = Imposition.LayoutCalculator.PageSlot3 + 1
            Imposition.LayoutCalculator.PageSlot7 = Imposition.LayoutCalculator.PageSlot8 - 1
            Imposition.LayoutCalculator.PageSlot6 = Imposition.LayoutCalculator.PageSlot7 - 1
            Imposition.LayoutCalculator.PageSlot5 = Imposition.LayoutCalculator.PageSlot6 - 1

        End If
        ' The option blocks are independent Ifs, so a later checked block overwrites earlier
        ' slots. If no option is checked, the slots keep their previous values.
        If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Then
            ' Slots are eight consecutive pages starting at firstPage. For example, firstPage 9
            ' gives 9 through 16.
            Imposition.LayoutCalculator.PageSlot1 = 1 + firstPage - 1
            Imposition.LayoutCalculator.PageSlot2 = 2 + firstPage - 1
            Imposition.LayoutCalculator.PageSlot3 = 3 + firstPage - 1
            Imposition.LayoutCalculator.PageSlot4 = 4 + firstPage - 1
            Imposition.LayoutCalculator.PageSlot5 = 5 + firstPage - 1
            Imposition.LayoutCalculator.PageSlot6 = 6 + firstPage - 1
            Imposition.LayoutCalculator.PageSlot7 = 7 + firstPage - 1
            Imposition.LayoutCalculator.PageSlot8 = 8 + firstPage - 1

        End If
        If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Or My.Forms.Form_Glowna.BI_SzytoKlejona.Checked Then
            ' The first four slots come from the front of the range and the last four from the
            ' back. For example, firstPage 1 and lastPage 16 give 1–4 and 13–16.
            Imposition.LayoutCalculator.PageSlot1 = firstPage
            Imposition.LayoutCalculator.PageSlot2 = firstPage + 1
            Imposition.LayoutCalculator.PageSlot3 = firstPage + 2
            Imposition.LayoutCalculator.PageSlot4 = firstPage + 3

            Imposition.LayoutCalculator.PageSlot5 = lastPage - 3
            Imposition.LayoutCalculator.PageSlot6 = lastPage - 2
            Imposition.LayoutCalculator.PageSlot7 = lastPage - 1
            Imposition.LayoutCalculator.PageSlot8 = lastPage

        End If
        With My.Forms.Form_Glowna.DataGridView_Skladka_M
            .RowCount = .RowCount + 1
        End With
        ' The Obroty grid grows in step with the Skladka grid, so both grids keep the same row
        ' count.
        My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1
        With My.Forms.Form_Glowna.DataGridView_Skladka_M
            ' Stores the new row's 1-based number, which equals the row count after the row is
            ' appended.
            .Item(StringTable.StringTable.LookupString(103346), .RowCount - 1).Value = .RowCount
            .Item(StringTable.StringTable.LookupString(101676), .RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
            .Item(StringTable.StringTable.LookupString(39390), .RowCount - 1).Value = pagesText
            .Item(StringTable.StringTable.LookupString(81086), .RowCount - 1).Value = sheetText
            .Item(StringTable.StringTable.LookupString(77348), .RowCount - 1).Value = StringTable.StringTable.LookupString(49008)
            ' Exactly one of these two brand checks can set this cell. If the brand matches
            ' neither, the cell stays unset.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                .Item(StringTable.StringTable.LookupString(76618), .RowCount - 1).Value = StringTable.StringTable.LookupString(79042) & My.Resources.ResourceStrings.skrotMB
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                .Item(StringTable.StringTable.LookupString(76618), .RowCount - 1).Value = StringTable.StringTable.LookupString(79042) & My.Resources.ResourceStrings.skrotMC
            End If
            If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then
                ' For the ANA options, the page cell is overwritten. The first row gets 1, and
                ' later rows copy the leading number of the previous row's page cell plus a
                ' suffix. Val returns 0 when that cell does not start with a number.
                If .RowCount = 1 Then
                    .Item(StringTable.StringTable.LookupString(39390), .RowCount - 1).Value = 1 & StringTable.StringTable.LookupString(110026)
                Else
                    .Item(StringTable.StringTable.LookupString(39390), .RowCount - 1).Value = CInt(Val(.Item(StringTable.StringTable.LookupString(39390), .RowCount - 2).Value)) & StringTable.StringTable.LookupString(110026)
                End If
            End If
            .Item(0, .RowCount - 1).Style.BackColor = Color.Violet
            ' The loop counter is the shared ImpositionState.PlatePageCount field, so after the
            ' loop that field holds 5.
            For App.Geometry.ImpositionState.PlatePageCount = 1 To 4
                .Item(App.Geometry.ImpositionState.PlatePageCount, .RowCount - 1).Style.BackColor = Color.LightGray
            Next
        End With
        ' Colours the first row's page columns from the slot values set above, before the
        ' selection colours copy them.
        ApplyPresetLayout()
        ' Columns are addressed by the names "1" through halfCount. For example, GroupSize 16
        ' covers columns "1" to "8".
        Dim halfCount As Integer = CInt(Imposition.LayoutCalculator.GroupSize / 2)
        t = 1
        Do Until t > halfCount
            With My.Forms.Form_Glowna.DataGridView_Skladka_M
                ' Copying BackColor into SelectionBackColor keeps the applied colours visible when
                ' the row is selected.
                .Item(t.ToString, .RowCount - 1).Style.SelectionBackColor = .Item(t.ToString, .RowCount - 1).Style.BackColor()
                .Item(t.ToString, .RowCount - 1).Style.SelectionForeColor = Color.Black
            End With
            t = t + 1
        Loop
        With My.Forms.Form_Glowna.DataGridView_Skladka_M
            .Item(0, .RowCount - 1).Style.SelectionBackColor = Color.Violet
            .Item(0, .RowCount - 1).Style.SelectionForeColor = Color.Black
        End With


        ' The second row repeats the first, but uses a different text in the LookupString(77348)
        ' column and a different colour routine.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1

        With My.Forms.Form_Glowna.DataGridView_Skladka_M
            ' The counter now reflects the grown row count, so it is one higher than the first
            ' row's counter.
            .Item(StringTable.StringTable.LookupString(103346), .RowCount - 1).Value = .RowCount
            .Item(StringTable.StringTable.LookupString(101676), .RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
            .Item(StringTable.StringTable.LookupString(39390), .RowCount - 1).Value = pagesText
            .Item(StringTable.StringTable.LookupString(81086), .RowCount - 1).Value = sheetText
            .Item(StringTable.StringTable.LookupString(77348), .RowCount - 1).Value = StringTable.StringTable.LookupString(49028)
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                .Item(StringTable.StringTable.LookupString(76618), .RowCount - 1).Value = StringTable.StringTable.LookupString(79042) & My.Resources.ResourceStrings.skrotMB
            End If
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                .Item(StringTable.StringTable.LookupString(76618), .RowCount - 1).Value = StringTable.StringTable.LookupString(79042) & My.Resources.ResourceStrings.skrotMC
            End If
            ' The ANA numbering here reads the row just added above, so both rows show the same
            ' leading number.
            If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then
                If .RowCount = 1 Then
                    .Item(StringTable.StringTable.LookupString(39390), .RowCount - 1).Value = 1 & StringTable.StringTable.LookupString(110026)
                Else
                    .Item(StringTable.StringTable.LookupString(39390), .RowCount - 1).Value = CInt(Val(.Item(StringTable.StringTable.LookupString(39390), .RowCount - 2).Value)) & StringTable.StringTable.LookupString(110026)
                End If
            End If
            .Item(0, .RowCount - 1).Style.BackColor = Color.Violet
            For App.Geometry.ImpositionState.PlatePageCount = 1 To 4
                .Item(App.Geometry.ImpositionState.PlatePageCount, .RowCount - 1).Style.BackColor = Color.LightGray
            Next
        End With
        ' Colours the second row, then the same selection-colour copy follows for its page
        ' columns.
        ApplyBindingColorScheme()
        ' GroupSize is read again after ApplyBindingColorScheme has run, so any change that
        ' routine makes is used.
        Dim halfCount2 As Integer = CInt(Imposition.LayoutCalculator.GroupSize / 2)
        t = 1
        Do Until t > halfCount2
            With My.Forms.Form_Glowna.DataGridView_Skladka_M
                .Item(t.ToString, .RowCount - 1).Style.SelectionBackColor = .Item(t.ToString, .RowCount - 1).Style.BackColor()
                .Item(t.ToString, .RowCount - 1).Style.SelectionForeColor = Color.Black
            End With
            t = t + 1
        Loop
        With My.Forms.Form_Glowna.DataGridView_Skladka_M
            ' Column 0 keeps violet when selected, matching its back colour.
            .Item(0, .RowCount - 1).Style.SelectionBackColor = Color.Violet
            .Item(0, .RowCount - 1).Style.SelectionForeColor = Color.Black
        End With
    End Sub

End Module
End Namespace
