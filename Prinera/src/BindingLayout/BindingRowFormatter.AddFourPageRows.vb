' Appends one row for a four-page unit to the Skladka grid and one empty row to the Obroty grid on
' the main form, then fills and colours the new Skladka row. First, the binding options checked on
' the form set the four shared LayoutCalculator.PageSlot values. These come either from PageCount,
' ByeCount and LastRowIndex or from the d and e arguments. The row's text cells come from i, k and
' looked-up strings, and for ANA bindings the row number counts on from the row above.
' BlankCellText and LayoutCalculator.Mode then choose a fixed order in which the four slots go to
' SetLastRowPages, with matching ApplyRowColors and AppendTurnoverRow values. Finally, the
' selection colours of the numbered page columns are set to match their back colours.
Imports Imposition

Namespace BindingLayout
Partial Module BindingRowFormatter

    ''' <summary>
    ''' d feeds the slot values for the AOA option and for the AWA and SzytoKlejona options, while e
    ''' is read only by the latter; i and k go straight into two text cells of the new row.
    ''' </summary>
    Public Sub AddFourPageRows(ByVal d As Integer, ByVal e As Integer, ByVal i As String, ByVal k As String, ByVal o As String)
        Dim ii As Integer = 0

        ' The three binding blocks are separate Ifs, so when more than one option is checked the
        ' later block's values win. When none is checked, PageSlot1 to PageSlot4 keep whatever an
        ' earlier call left in them.
        If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then
            ' Each value builds on the one before, so PageSlot2 must follow PageSlot1 and
            ' PageSlot3 must follow PageSlot4. With PageCount 16, ByeCount 4 and LastRowIndex 0
            ' this gives PageSlot1 7, PageSlot4 10, PageSlot2 8 and PageSlot3 9.
            LayoutCalculator.PageSlot1 = ((LayoutCalculator.PageCount / 2) - (LayoutCalculator.ByeCount / 2)) + 1 + LayoutCalculator.LastRowIndex
            LayoutCalculator.PageSlot4 = LayoutCalculator.PageSlot1 + LayoutCalculator.ByeCount - 1
            LayoutCalculator.PageSlot2 = LayoutCalculator.PageSlot1 + 1
            LayoutCalculator.PageSlot3 = LayoutCalculator.PageSlot4 - 1
        End If

        If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Then
            ' Four pages in a row starting at d, so d 5 gives slots 5, 6, 7 and 8.
            LayoutCalculator.PageSlot1 = 1 + d - 1
            LayoutCalculator.PageSlot2 = 2 + d - 1
            LayoutCalculator.PageSlot3 = 3 + d - 1
            LayoutCalculator.PageSlot4 = 4 + d - 1
        End If

        If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Or My.Forms.Form_Glowna.BI_SzytoKlejona.Checked Then   'Zeszytowana, szywo-klejona
            ' Two pages from each end of the range, so d 1 and e 8 give slots 1, 2, 7 and 8.
            LayoutCalculator.PageSlot1 = d
            LayoutCalculator.PageSlot2 = d + 1
            LayoutCalculator.PageSlot3 = e - 1
            LayoutCalculator.PageSlot4 = e
        End If

        ' Both grids grow by one row, so from here on RowCount - 1 addresses the new row in each.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1

        ' Holds the 1-based row number, so the third row added shows 3.
        My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(103346), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount
        My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(101676), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak '"tak"
        My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
        My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(81086), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k
        My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77364)
        ' One Skregi 2 mode below replaces this text with a longer one.
        My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77262) + My.Resources.ResourceStrings.skrotMB
        ' For ANA bindings the value just written from i is replaced by a running number followed
        ' by a looked-up suffix.
        If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then
            ' With RowCount 1 there is no row above to count from, so numbering starts at 1.
            If My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(1) + StringTable.StringTable.LookupString(110096)
            Else
                ' Val reads the leading number of the row above and stops at the suffix, so a
                ' previous value of 3 plus the suffix gives 4 plus the suffix. Text with no
                ' leading digits reads as 0 and gives 1.
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(CInt(Val(My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1) + StringTable.StringTable.LookupString(110096)
            End If
        End If

        ' Base colours for the new row are column 0 SkyBlue and columns 1 to 4 LightGray, and the
        ' mode branches below run after this.
        My.Forms.Form_Glowna.DataGridView_Skladka_M(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.SkyBlue
        For ii = 1 To 4
            My.Forms.Form_Glowna.DataGridView_Skladka_M(ii, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
        Next

        '---------------------------Skladka-----------
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
            '''''''''''''''Skregi 1''''''''''''''''''
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76728) Or LayoutCalculator.Mode = StringTable.StringTable.LookupString(76780) Then
                ' The colour list runs in step with the page list. PageSlot1 and PageSlot2 are
                ' always Gold, and PageSlot3 and PageSlot4 are always Goldenrod. When a mode's
                ' page order changes, reorder its colours the same way. The last four pages swap
                ' each neighbouring pair of the first four, for example 9, 8, 7, 10 becomes 8, 9,
                ' 10, 7.
                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                SetLastRowPages(LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1)
                ' This pair of modes and the next group put 18 in the first four turnover values
                ' and 0 in the last four, and the two groups after them reverse that.
                AppendTurnoverRow(18, 18, 18, 18, 0, 0, 0, 0)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76754) Or LayoutCalculator.Mode = StringTable.StringTable.LookupString(76806) Or LayoutCalculator.Mode = StringTable.StringTable.LookupString(76998) Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                ' With slots 7, 8, 9 and 10 from the earlier example, pages go 7, 10, 9, 8 and
                ' then 10, 7, 8, 9, again swapping each neighbouring pair of the first four.
                SetLastRowPages(LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3)
                AppendTurnoverRow(18, 18, 18, 18, 0, 0, 0, 0)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76832) Or LayoutCalculator.Mode = StringTable.StringTable.LookupString(76884) Or LayoutCalculator.Mode = StringTable.StringTable.LookupString(77024) Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                ' With the same slots, pages go 8, 9, 10, 7 and then 9, 8, 7, 10.
                SetLastRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4)
                AppendTurnoverRow(0, 0, 0, 0, 18, 18, 18, 18)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76858) Or LayoutCalculator.Mode = StringTable.StringTable.LookupString(76910) Then
                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                ' With the same slots, pages go 10, 7, 8, 9 and then 7, 10, 9, 8.
                SetLastRowPages(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2)
                AppendTurnoverRow(0, 0, 0, 0, 18, 18, 18, 18)
            End If
            '''''''''''''''Skregi 2'''''''''''''''''
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76936) Then
                ' Unlike the Skregi 1 modes, the last four colours and pages mirror the first four
                ' instead of swapping pairs, so 9, 8, 7, 10 becomes 10, 7, 8, 9.
                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                SetLastRowPages(LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3)
                AppendTurnoverRow(18, 18, 18, 18, 0, 0, 0, 0)
                ' Overwrites the cell filled when the row was created, appending skrotMC to the
                ' same text.
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77262) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
            End If

            'Drukowanie skrzydel klejowych z zeszytowanych
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(104692) Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                ' The second four pages repeat the first four unchanged, 8, 9, 10, 7 twice, and
                ' every turnover value is 0.
                SetLastRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1)
                AppendTurnoverRow(0, 0, 0, 0, 0, 0, 0, 0)
                My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77262) + My.Resources.ResourceStrings.skrotMB
            End If
        End If

        '--------------------------------Obroty------------------------
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
            '''''''''''''''Skregi 1''''''''''''''''''

            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77050) Then
                ' All six Obroty modes use one of two page orders, this one or the one starting
                ' with PageSlot2, and the same alternating 91 and 27 turnover values. With slots 7
                ' to 10 this order gives 10, 7, 8, 9 and then 7, 10, 9, 8.
                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                SetLastRowPages(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77076) Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                ' The other Obroty order, which with the same slots gives 8, 9, 10, 7 and then 9,
                ' 8, 7, 10.
                SetLastRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77102) Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                SetLastRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77128) Then
                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                SetLastRowPages(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77154) Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                SetLastRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77188) Then
                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                SetLastRowPages(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)
            End If
        End If


        ' GroupSize / 2 is a floating division stored in an Integer with banker's rounding, so
        ' GroupSize 8 covers the columns named 1 to 4 and GroupSize 5 covers 1 and 2.
        Dim sss As Integer = LayoutCalculator.GroupSize / 2
        For ii = 1 To sss
            ' A DataGridView paints selected cells with the selection colours, so copying
            ' BackColor keeps the Gold and Goldenrod marks visible when the row is selected.
            ' Columns are found by their names 1, 2 and so on.
            My.Forms.Form_Glowna.DataGridView_Skladka_M(CStr(ii).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = My.Forms.Form_Glowna.DataGridView_Skladka_M(CStr(ii).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            My.Forms.Form_Glowna.DataGridView_Skladka_M(CStr(ii).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
        Next
        ' Column 0 gets the same treatment, with its selection colour matching the SkyBlue set
        ' when the row was added.
        My.Forms.Form_Glowna.DataGridView_Skladka_M(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.SkyBlue
        My.Forms.Form_Glowna.DataGridView_Skladka_M(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
    End Sub

End Module
End Namespace
