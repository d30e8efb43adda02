' Appends layout rows to two grids on the main form: DataGridView_Skladka_M holds the page cells
' and DataGridView_Obroty_M holds a parallel rotation row, and every append grows both by one.
' Each public entry point first works out page numbers into shared LayoutCalculator fields
' (PageSlot1 to PageSlot4, PageSlot6 or FourPageGroupTable) from the checked binding options. It
' then fills the new row's bookkeeping cells and picks colours, pages and rotation values from
' ImpositionState.BlankCellText and LayoutCalculator.Mode. SetRowCellColors, SetRowPages and
' SetTurnoverRowPages always write to the current last row of their grid, so they must run only
' after both RowCount values have been raised together. The entry points also write back into
' shared state (LastRowIndex, PageSlot1, PageSlot6, PlatePageCount, StackIndex), which changes
' what later calls compute.
Imports App.Geometry
Imports Imposition
Imports StringTable.StringTable

Namespace SignatureLayout
    ''' <summary>
    ''' Keeps no state of its own: every value it reads or changes lives in LayoutCalculator,
    ''' ImpositionState or the controls of Form_Glowna.
    ''' </summary>
    Module LayoutBuilder
        ''' <summary>
        ''' Appends one row with four page cells and one matching rotation row. The pages come from
        ''' PageSlot1 to PageSlot4, set by whichever option blocks below run. firstPage and lastPage
        ''' are read only by the BI_KlejonaAOA, BI_ZeszytowaAWA and BI_SzytoKlejona options.
        ''' signatureName and signaturePosition go into the name and position cells.
        ''' </summary>
        Public Sub AddSheetRows(firstPage As Integer, lastPage As Integer, signatureName As String, signaturePosition As String, extraText As String)
            ' r indexes grid columns 1 to 4 by position in the default-colour loop further down.
            Dim r As Integer = 0
            ' The option blocks are separate Ifs and not exclusive, so when several options are
            ' checked, the last matching block decides the slots.
            If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then
                ' These are the centre pages of the layout. With PageCount 16, ByeCount 4 and
                ' LastRowIndex 0 this gives PageSlot1 7, PageSlot4 10, PageSlot2 8 and
                ' PageSlot3 9. PageSlot1 must be computed before PageSlot2, and PageSlot4
                ' before PageSlot3, because each feeds the next. The / operator is
                ' floating-point, so odd counts leave a half until the value is stored.
                LayoutCalculator.PageSlot1 = LayoutCalculator.PageCount / 2 - LayoutCalculator.ByeCount / 2 + 1 + LayoutCalculator.LastRowIndex
                LayoutCalculator.PageSlot4 = LayoutCalculator.PageSlot1 + LayoutCalculator.ByeCount - 1
                LayoutCalculator.PageSlot2 = LayoutCalculator.PageSlot1 + 1
                LayoutCalculator.PageSlot3 = LayoutCalculator.PageSlot4 - 1
            End If

            ' Four consecutive pages starting at firstPage, so firstPage 5 gives 5, 6, 7 and 8. A
            ' later block whose option is also checked overwrites these values.
            If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Then
                LayoutCalculator.PageSlot1 = 1 + firstPage - 1
                LayoutCalculator.PageSlot2 = 2 + firstPage - 1
                LayoutCalculator.PageSlot3 = 3 + firstPage - 1
                LayoutCalculator.PageSlot4 = 4 + firstPage - 1
            End If

            ' The first two and last two pages of the range, so firstPage 1 and lastPage 16 give
            ' 1, 2, 15 and 16. If none of the three option blocks runs, the PageSlot values left
            ' by the previous call are used unchanged.
            If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Or My.Forms.Form_Glowna.BI_SzytoKlejona.Checked Then
                LayoutCalculator.PageSlot1 = firstPage
                LayoutCalculator.PageSlot2 = firstPage + 1
                LayoutCalculator.PageSlot3 = lastPage - 1
                LayoutCalculator.PageSlot4 = lastPage
            End If

            ' Both grids grow together so their last rows stay paired. Every write below,
            ' including the three helper calls, targets RowCount - 1, which is the row just added.
            My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
            My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(101676), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
            ' The row number is the new RowCount, so it is 1-based: the third row appended to an
            ' empty grid gets 3.
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(103346), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(77348), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77364)
            ' For the ANA options this name is replaced a few lines further down by a running
            ' number.
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signatureName 'm_NazwaSkladki
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(81086), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signaturePosition 'm_PozycjaSkladki

            If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then
                ' A row count of 1 means the grid was empty before this call. There is then no row
                ' at RowCount - 2 to read a number from, so numbering starts at 1.
                If My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = (1).ToString & LookupString(110068)
                Else
                    ' Val reads the leading number of the previous row's name cell and ignores the
                    ' text after it. A previous value beginning with 4 therefore yields 5 followed
                    ' by the LookupString(110068) suffix. A previous cell with no leading number
                    ' gives 0, so the count restarts at 1 after such a row.
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = (CInt(Val(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1) & LookupString(110068)
                End If
            End If
            ' Default colours: column 0 is SkyBlue and columns 1 to 4, addressed by index, are
            ' LightGray. SetRowCellColors later recolours the cells named LookupString(49008) to
            ' LookupString(49068). When Mode matches no branch, nothing is recoloured and no pages
            ' or rotation values are written.
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.SkyBlue
            For r = 1 To 4
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(r, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
            Next


            ' BlankCellText picks one of two families of Mode values. If it equals neither
            ' LookupString(6392) nor LookupString(6296), the row keeps only its defaults and
            ' bookkeeping cells. This family marks cell LookupString(76618) with skrotMB.
            If ImpositionState.BlankCellText = LookupString(6392) Then
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMB

                ' In every branch of this block, Gold lands on the cells holding PageSlot1 and
                ' PageSlot2 and Goldenrod on those holding PageSlot3 and PageSlot4. Colour and
                ' page arguments must be permuted together.
                If LayoutCalculator.Mode = LookupString(76214) Then
                    ' The pages go in the order PageSlot2, PageSlot1, PageSlot3, PageSlot4. With
                    ' the centre example above (slots 7, 8, 9, 10), the four cells read 8, 7, 9,
                    ' 10.
                    SetRowCellColors(Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod)
                    SetRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4)
                    ' The rotation row alternates 91 and 27 starting with 91. The branches for
                    ' LookupString(76250), LookupString(76268) and LookupString(76416) start with
                    ' 27 instead.
                    SetTurnoverRowPages(91, 27, 91, 27)
                End If

                If LayoutCalculator.Mode = LookupString(76286) Or LayoutCalculator.Mode = LookupString(76374) Then
                    ' Gives exactly the same colours, pages and rotation values as the
                    ' LookupString(76214) branch, for both of its Mode values.
                    SetRowCellColors(Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod)
                    SetRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4)
                    SetTurnoverRowPages(91, 27, 91, 27)
                End If

                If LayoutCalculator.Mode = LookupString(76232) Or LayoutCalculator.Mode = LookupString(76330) Then
                    SetRowCellColors(Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Gold)
                    ' PageSlot4 and PageSlot3 come first here, so the Goldenrod cells lead. With
                    ' the example slots, the cells read 10, 9, 7, 8.
                    SetRowPages(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2)
                    SetTurnoverRowPages(91, 27, 91, 27)
                End If

                If LayoutCalculator.Mode = LookupString(76250) Then
                    SetRowCellColors(Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Gold)
                    ' With the example slots, the cells read 9, 10, 8, 7, and the rotation values
                    ' start with 27.
                    SetRowPages(LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1)
                    SetTurnoverRowPages(27, 91, 27, 91)
                End If

                If LayoutCalculator.Mode = LookupString(76268) Or LayoutCalculator.Mode = LookupString(76416) Then
                    ' Mode LookupString(76268) is also tested in the LookupString(6296) block.
                    ' Only the block chosen by BlankCellText applies. With the example slots, the
                    ' pages read 7, 8, 10, 9.
                    SetRowCellColors(Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod)
                    SetRowPages(LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3)
                    SetTurnoverRowPages(27, 91, 27, 91)
                End If
            End If


            If ImpositionState.BlankCellText = LookupString(6296) Then
                ' Same cell as in the other family, but marked with skrotMC instead of skrotMB.
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMC
                ' Here the colours alternate cell by cell and still follow the pages, with Gold on
                ' PageSlot1 and PageSlot2. The LookupString(76530) and LookupString(76574)
                ' branches are different: their colours go by cell position, so Gold covers one
                ' margin page there.
                If LayoutCalculator.Mode = LookupString(76458) Then
                    SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                    ' With the example slots, the cells read 9, 8, 10, 7. The rotation row is 18
                    ' on the first two cells and 0 on the last two. The branches for
                    ' LookupString(76494), LookupString(76512), LookupString(76530) and
                    ' LookupString(76574) reverse this to 0, 0, 18, 18.
                    SetRowPages(LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1)
                    SetTurnoverRowPages(18, 18, 0, 0)
                End If

                If LayoutCalculator.Mode = LookupString(76476) Then
                    SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                    ' With the example slots, the cells read 7, 10, 8, 9, with Gold first and the
                    ' colours alternating.
                    SetRowPages(LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3)
                    SetTurnoverRowPages(18, 18, 0, 0)
                End If

                If LayoutCalculator.Mode = LookupString(76494) Then
                    SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                    ' With the example slots, the cells read 10, 7, 9, 8.
                    SetRowPages(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2)
                    SetTurnoverRowPages(0, 0, 18, 18)
                End If

                If LayoutCalculator.Mode = LookupString(76512) Then
                    SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                    ' With the example slots, the cells read 8, 9, 7, 10.
                    SetRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4)
                    SetTurnoverRowPages(0, 0, 18, 18)
                End If

                If LayoutCalculator.Mode = LookupString(76530) Then
                    SetRowCellColors(Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod)
                    ' Pages and rotation values are the same as in the LookupString(76494) branch;
                    ' only the colours differ.
                    SetRowPages(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2)
                    SetTurnoverRowPages(0, 0, 18, 18)
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMC
                End If

                If LayoutCalculator.Mode = LookupString(76574) Then
                    SetRowCellColors(Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Gold)
                    ' Pages and rotation values are the same as in the LookupString(76512) branch;
                    ' only the colours differ.
                    SetRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4)
                    SetTurnoverRowPages(0, 0, 18, 18)
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMC
                End If

                If LayoutCalculator.Mode = LookupString(76268) Then
                    ' Colours, pages and rotation values all match the LookupString(76476) branch.
                    SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                    SetRowPages(LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3)
                    SetTurnoverRowPages(18, 18, 0, 0)
                End If
            End If

            ' The loop variable is the shared field ImpositionState.PlatePageCount. The loop
            ' leaves it one past GroupSize / 2, or at 1 if the loop does not run, and any later
            ' reader of that field sees this value. Columns are addressed by the names "1", "2"
            ' and so on, so GroupSize 8 covers columns "1" to "4". Copying BackColor into
            ' SelectionBackColor keeps the page colours visible while the row is selected.
            For ImpositionState.PlatePageCount = 1 To LayoutCalculator.GroupSize / 2
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
            Next

            ' Column 0 gets the same treatment, matching the SkyBlue back colour set above.
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.SkyBlue
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
        End Sub

        ''' <summary>
        ''' Appends one row holding two pages, each written into two of the four cells, plus its
        ''' rotation row. Only BI_KlejonaANA and BI_KlejonaAOA set the pages; with neither checked,
        ''' the previous PageSlot1 and PageSlot2 are used.
        ''' </summary>
        Public Sub AddSingleSheetRows(firstPage As Integer, lastPage As Integer, signatureName As String, signaturePosition As String, extraText As String)
            ' Centre pair for this option: PageCount 16 with LastRowIndex 0 gives PageSlot1 8 and
            ' PageSlot2 9. Unlike AddSheetRows, ByeCount plays no part here.
            If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Then
                LayoutCalculator.PageSlot1 = LayoutCalculator.PageCount / 2 + LayoutCalculator.LastRowIndex
                LayoutCalculator.PageSlot2 = LayoutCalculator.PageSlot1 + 1
            End If

            ' A pair starting at firstPage, so firstPage 5 gives 5 and 6.
            If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Then
                LayoutCalculator.PageSlot1 = 1 + firstPage - 1
                LayoutCalculator.PageSlot2 = 2 + firstPage - 1
            End If

            ' The same append-and-fill sequence as AddSheetRows, with the grids grown together so
            ' their last rows stay paired.
            My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
            My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(101676), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(103346), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(77348), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77364)
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signatureName 'm_NazwaSkladki
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(81086), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signaturePosition 'm_PozycjaSkladki
            ' Unlike AddSheetRows, the LookupString(76618) cell is set for every row before any
            ' mode test. It gets LookupString(77242) with both the skrotMB and skrotMC markers.
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77242) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC

            ' BI_ZeszytowaANA sets no slots in this method, yet it still switches on this
            ' numbering.
            If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then
                If My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                    ' Numbering works as in AddSheetRows but with the LookupString(110096) suffix.
                    ' Because Val reads only the leading number, a previous row ending in either
                    ' suffix still continues the count.
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = (1).ToString & LookupString(110096)
                Else
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = (CInt(Val(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1) & LookupString(110096)
                End If
            End If

            ' Column 0 is Gold here, where AddSheetRows uses SkyBlue. Its selection colour is set
            ' to match at the end of the method.
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
            ' The shared ImpositionState.PlatePageCount is the loop variable here as well, so it
            ' holds 5 right after this loop.
            For ImpositionState.PlatePageCount = 1 To 4
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(ImpositionState.PlatePageCount, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
            Next

            If ImpositionState.BlankCellText = LookupString(6392) Then
                If LayoutCalculator.Mode = LookupString(76214) Or LayoutCalculator.Mode = LookupString(76232) Or LayoutCalculator.Mode = LookupString(76286) Or LayoutCalculator.Mode = LookupString(76330) Or LayoutCalculator.Mode = LookupString(76374) Then
                    ' All four cells are Gold, and each of the two pages fills two cells in
                    ' mirrored order. The example pair 8 and 9 therefore reads 9, 8, 8, 9.
                    SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                    SetRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2)
                    SetTurnoverRowPages(91, 27, 91, 27)
                End If

                ' Mode LookupString(76268) is in this list and also in the LookupString(6296)
                ' block. With the example pair, the cells read 8, 9, 9, 8.
                If LayoutCalculator.Mode = LookupString(76250) Or LayoutCalculator.Mode = LookupString(76268) Or LayoutCalculator.Mode = LookupString(76416) Then
                    SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                    SetRowPages(LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1)
                    SetTurnoverRowPages(27, 91, 27, 91)
                End If
            End If

            If ImpositionState.BlankCellText = LookupString(6296) Then
                If LayoutCalculator.Mode = LookupString(76458) Or LayoutCalculator.Mode = LookupString(76476) Then
                    SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                    ' With the example pair, the cells read 8, 9, 9, 8, with rotation values 18,
                    ' 18, 0, 0.
                    SetRowPages(LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1)
                    SetTurnoverRowPages(18, 18, 0, 0)
                End If

                If LayoutCalculator.Mode = LookupString(76494) Or LayoutCalculator.Mode = LookupString(76512) Then
                    SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                    ' With the example pair, the cells read 9, 8, 8, 9, with rotation values 0, 0,
                    ' 18, 18.
                    SetRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2)
                    SetTurnoverRowPages(0, 0, 18, 18)
                End If

                If LayoutCalculator.Mode = LookupString(76530) Then
                    SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                    ' Same pages and rotation values as the LookupString(76494) and
                    ' LookupString(76512) branch.
                    SetRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2)
                    SetTurnoverRowPages(0, 0, 18, 18)
                End If

                If LayoutCalculator.Mode = LookupString(76574) Then
                    SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                    ' Same result as the LookupString(76530) branch just above.
                    SetRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2)
                    SetTurnoverRowPages(0, 0, 18, 18)
                End If

                If LayoutCalculator.Mode = LookupString(76268) Then
                    SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                    ' Same result as the LookupString(76458) and LookupString(76476) branch. This
                    ' Mode value is tested twice in this method, once per BlankCellText family.
                    SetRowPages(LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1)
                    SetTurnoverRowPages(18, 18, 0, 0)
                End If
            End If


            ' The same selection-colour copy as in AddSheetRows. PlatePageCount is overwritten
            ' again and ends one past GroupSize / 2.
            For ImpositionState.PlatePageCount = 1 To LayoutCalculator.GroupSize / 2
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
            Next
            ' Column 0 gets Gold to match the back colour it was given above.
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Gold
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
        End Sub

        ''' <summary>
        ''' Sets the back colours of the four page cells, named LookupString(49008),
        ''' LookupString(49028), LookupString(49048) and LookupString(49068), in the last row of
        ''' DataGridView_Skladka_M. It adds no row itself, so the caller must append one first.
        ''' </summary>
        Public Sub SetRowCellColors(color1 As Color, color2 As Color, color3 As Color, color4 As Color)
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(49008), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color1
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(49028), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color2
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(49048), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color3
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(49068), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color4
        End Sub

        ''' <summary>
        ''' Writes the pages into the same four named cells in argument order. The order of the
        ''' arguments therefore decides where each page lands, and callers keep it in step with the
        ''' colour order they pass to SetRowCellColors.
        ''' </summary>
        Public Sub SetRowPages(page1 As Integer, page2 As Integer, page3 As Integer, page4 As Integer)
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(49008), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page1
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(49028), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page2
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(49048), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page3
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(49068), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page4
        End Sub
        ''' <summary>
        ''' Writes the four values into the same-named columns of the last DataGridView_Obroty_M
        ''' row. The rotation grid must have been grown in the same step as the sheet grid, or this
        ''' row lands beside the wrong sheet row.
        ''' </summary>
        Public Sub SetTurnoverRowPages(turn1 As Integer, turn2 As Integer, turn3 As Integer, turn4 As Integer)
            My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(LookupString(49008), My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = turn1
            My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(LookupString(49028), My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = turn2
            My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(LookupString(49048), My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = turn3
            My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(LookupString(49068), My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = turn4
        End Sub


        ''' <summary>
        ''' Appends two rows for each position from LayoutCalculator.PageSlot1 up to the position
        ''' count, taking pages from the FourPageGroupTable built for the checked duplication option.
        ''' FourPageGroupTable is indexed as (1 to 4, position), and row 0 is never used.
        ''' </summary>
        Public Sub AddPagedSheets(startPage As Integer, endPage As Integer, signatureNumber As Integer, numberPositions As Boolean)
            ' startPage start
            ' endPage stop
            ' signatureNumber numer skladki
            ' numberPositions pozycjonowanie 0 nazwa 1 numery
            Dim Ilosc4Powielone As Integer = 0
            ' NrPoz is the FourPageGroupTable position, shared by both rows appended for it.
            Dim NrPoz As Integer = 0

            ' PageSlot1 doubles as the first position of the row loop, and BI_SzytoKlejona4 resets
            ' it to 1. Clearing LastRowIndex also changes what later AddSheetRows and
            ' AddSingleSheetRows calls compute.
            LayoutCalculator.PageSlot1 = startPage
            ' PageSlot6 keeps endPage for AddDuplicatedPageSheets, which loops up to PageSlot6
            ' when neither of its own options is checked.
            LayoutCalculator.PageSlot6 = endPage
            LayoutCalculator.LastRowIndex = 0


            ' These option blocks are separate Ifs, so the last checked one decides FourPageGroupTable and
            ' the count. With none checked, the count stays 0 and no rows are added for a positive
            ' startPage.
            If My.Forms.Form_Glowna.BI_4Powielone.Checked Then
                ' Positions are filled from startPage, so cells for lower positions stay 0, and
                ' the row loop, which also starts at startPage, never reads them. With startPage 1
                ' and endPage 16, the four positions hold 1, 2, 15, 16, then 3, 4, 13, 14, then 5,
                ' 6, 11, 12, then 7, 8, 9, 10.
                ReDim LayoutCalculator.FourPageGroupTable(4, endPage \ 4)
                For Dom = startPage To endPage \ 4
                    LayoutCalculator.FourPageGroupTable(1, Dom) = 2 * Dom - 2 + 1
                    LayoutCalculator.FourPageGroupTable(2, Dom) = 2 * Dom - 2 + 2
                    LayoutCalculator.FourPageGroupTable(3, Dom) = endPage - 2 * Dom + 1
                    LayoutCalculator.FourPageGroupTable(4, Dom) = endPage - 2 * Dom + 2
                Next
                ' The count equals the table's upper bound, so NrPoz in the row loop never runs
                ' past the table.
                Ilosc4Powielone = endPage \ 4
            End If

            If My.Forms.Form_Glowna.BI_SzytoKlejona4.Checked Then
                ' The table is sized by the count that the row loop reads. Pages start at startPage:
                ' startPage 5 and endPage 12 give 5, 6, 11, 12 and then 7, 8, 9, 10, with a count
                ' of (12 - 5 + 1) \ 4 = 2.
                ReDim LayoutCalculator.FourPageGroupTable(4, (endPage - startPage + 1) \ 4)
                For Dom = 1 To (endPage - startPage + 1) \ 4
                    LayoutCalculator.FourPageGroupTable(1, Dom) = 2 * Dom - 2 + 0 + startPage
                    LayoutCalculator.FourPageGroupTable(2, Dom) = 2 * Dom - 2 + 1 + startPage
                    LayoutCalculator.FourPageGroupTable(3, Dom) = endPage - 2 * Dom + 1
                    LayoutCalculator.FourPageGroupTable(4, Dom) = endPage - 2 * Dom + 2
                Next
                Ilosc4Powielone = (endPage - startPage + 1) \ 4
                ' This table is filled from position 1 whatever startPage is, so the row loop must
                ' also start at 1 to reach every group.
                LayoutCalculator.PageSlot1 = 1
            End If

            If My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked Then
                ' Here the table has endPage \ 2 positions, twice as many as endPage allows in
                ' distinct groups. With startPage 1 and endPage 8, the positions hold 1, 2, 7, 8,
                ' then 3, 4, 5, 6, then 5, 6, 3, 4, then 7, 8, 1, 2. Each set of four pages
                ' therefore appears twice, with its halves swapped the second time.
                ReDim LayoutCalculator.FourPageGroupTable(4, endPage \ 2)
                For Dom = startPage To endPage \ 2
                    LayoutCalculator.FourPageGroupTable(1, Dom) = 2 * Dom - 2 + 1
                    LayoutCalculator.FourPageGroupTable(2, Dom) = 2 * Dom - 2 + 2
                    LayoutCalculator.FourPageGroupTable(3, Dom) = endPage - 2 * Dom + 1
                    LayoutCalculator.FourPageGroupTable(4, Dom) = endPage - 2 * Dom + 2
                Next
                Ilosc4Powielone = endPage \ 2
            End If


            ' For each position, kN 1 and kN 2 append one row each, so a count of 4 starting at
            ' position 1 adds eight rows to each grid. If PageSlot1 exceeds the count, nothing is
            ' appended.
            For NrPoz = LayoutCalculator.PageSlot1 To Ilosc4Powielone
                For kN = 1 To 2

                    My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
                    My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1
                    If My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                        ' On an empty grid, the first row gets LookupString(49008) in both the
                        ' number and name columns instead of a computed value.
                        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(103346), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(49008)
                        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(49008)
                    Else
                        ' Each later row's number is the previous row's number plus one.
                        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(103346), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(103346), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value + 1
                        ' The name rises by one for kN 1 and repeats for kN 2, so both rows of a
                        ' position share a name. After a row named 3, for example, kN 1 gets 4 and
                        ' kN 2 also gets 4.
                        If kN = 1 Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = (Val(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1)
                        If kN = 2 Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)
                        ' For BI_SzytoKlejona4 the name is the position itself, so positions 1 and
                        ' 2 give the names 1, 1, 2, 2. This override sits inside the Else, so it
                        ' does not reach the first row of an empty grid.
                        If My.Forms.Form_Glowna.BI_SzytoKlejona4.Checked Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = NrPoz
                    End If
                    ' numberPositions True stores signatureNumber alone. False appends txtNskladka
                    ' to it as text.
                    If numberPositions = True Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(81086), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signatureNumber Else My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(81086), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signatureNumber.ToString & My.Resources.ResourceStrings.txtNskladka
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(101676), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
                    ' kN, 1 or 2, records which row of its position this row is.
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(77348), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = kN

                    ' In every branch of both mode blocks below, Gold marks the cells holding
                    ' FourPageGroupTable rows 1 and 2 and Goldenrod those holding rows 3 and 4. The kN = 1
                    ' row shows rows 1 and 4, and the kN = 2 row shows rows 2 and 3. Reorder the
                    ' colour and page arguments together.
                    If ImpositionState.BlankCellText = LookupString(6392) Then
                        Select Case LayoutCalculator.Mode
                            Case LookupString(77282)
                                If kN = 1 Then
                                    SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                                    ' With the 16-page table at position 1, this row reads 16, 1,
                                    ' 1, 16, and the kN 2 row reads 2, 15, 15, 2.
                                    SetRowPages(LayoutCalculator.FourPageGroupTable(4, NrPoz), LayoutCalculator.FourPageGroupTable(1, NrPoz), LayoutCalculator.FourPageGroupTable(1, NrPoz), LayoutCalculator.FourPageGroupTable(4, NrPoz))
                                    SetTurnoverRowPages(91, 27, 91, 27)
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                End If
                                If kN = 2 Then
                                    SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                                    SetRowPages(LayoutCalculator.FourPageGroupTable(2, NrPoz), LayoutCalculator.FourPageGroupTable(3, NrPoz), LayoutCalculator.FourPageGroupTable(3, NrPoz), LayoutCalculator.FourPageGroupTable(2, NrPoz))
                                    SetTurnoverRowPages(91, 27, 91, 27)
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                End If
                            Case LookupString(77304)
                                If kN = 1 Then
                                    SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                                    ' The mirror of the LookupString(77282) case: with the same
                                    ' example the rows read 1, 16, 16, 1 and 15, 2, 2, 15, and the
                                    ' rotation values start with 27.
                                    SetRowPages(LayoutCalculator.FourPageGroupTable(1, NrPoz), LayoutCalculator.FourPageGroupTable(4, NrPoz), LayoutCalculator.FourPageGroupTable(4, NrPoz), LayoutCalculator.FourPageGroupTable(1, NrPoz))
                                    SetTurnoverRowPages(27, 91, 27, 91)
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                End If
                                If kN = 2 Then
                                    SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                                    SetRowPages(LayoutCalculator.FourPageGroupTable(3, NrPoz), LayoutCalculator.FourPageGroupTable(2, NrPoz), LayoutCalculator.FourPageGroupTable(2, NrPoz), LayoutCalculator.FourPageGroupTable(3, NrPoz))
                                    SetTurnoverRowPages(27, 91, 27, 91)
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                End If

                            Case LookupString(77326)
                                If kN = 1 Then
                                    SetRowCellColors(Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod)
                                    ' The pages sit side by side, 1, 1, 16, 16 for the example.
                                    ' The rotation row is uniform: 27 for kN 1 and 91 for kN 2. In
                                    ' this mode the LookupString(76618) cell gets only the skrotMB
                                    ' marker.
                                    SetRowPages(LayoutCalculator.FourPageGroupTable(1, NrPoz), LayoutCalculator.FourPageGroupTable(1, NrPoz), LayoutCalculator.FourPageGroupTable(4, NrPoz), LayoutCalculator.FourPageGroupTable(4, NrPoz))
                                    SetTurnoverRowPages(27, 27, 27, 27)
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMB
                                End If
                                If kN = 2 Then
                                    SetRowCellColors(Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod)
                                    SetRowPages(LayoutCalculator.FourPageGroupTable(2, NrPoz), LayoutCalculator.FourPageGroupTable(2, NrPoz), LayoutCalculator.FourPageGroupTable(3, NrPoz), LayoutCalculator.FourPageGroupTable(3, NrPoz))
                                    SetTurnoverRowPages(91, 91, 91, 91)
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMB
                                End If
                        End Select
                    End If

                    ' For LookupString(77282) and LookupString(77304), this family uses the same
                    ' colours and page orders as the LookupString(6392) block, and only the
                    ' rotation values, 0 and 18 here, differ. Any Mode not listed leaves the page
                    ' cells with no pages, colours or rotation values.
                    If ImpositionState.BlankCellText = LookupString(6296) Then
                        Select Case LayoutCalculator.Mode
                            Case LookupString(77282)
                                If kN = 1 Then
                                    SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                                    SetRowPages(LayoutCalculator.FourPageGroupTable(4, NrPoz), LayoutCalculator.FourPageGroupTable(1, NrPoz), LayoutCalculator.FourPageGroupTable(1, NrPoz), LayoutCalculator.FourPageGroupTable(4, NrPoz))
                                    SetTurnoverRowPages(0, 0, 18, 18)
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                End If
                                If kN = 2 Then
                                    SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                                    SetRowPages(LayoutCalculator.FourPageGroupTable(2, NrPoz), LayoutCalculator.FourPageGroupTable(3, NrPoz), LayoutCalculator.FourPageGroupTable(3, NrPoz), LayoutCalculator.FourPageGroupTable(2, NrPoz))
                                    SetTurnoverRowPages(0, 0, 18, 18)
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                End If
                            Case LookupString(77304)
                                If kN = 1 Then
                                    SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                                    SetRowPages(LayoutCalculator.FourPageGroupTable(1, NrPoz), LayoutCalculator.FourPageGroupTable(4, NrPoz), LayoutCalculator.FourPageGroupTable(4, NrPoz), LayoutCalculator.FourPageGroupTable(1, NrPoz))
                                    ' Unlike the LookupString(77282) case, 18 falls on the first
                                    ' two cells here.
                                    SetTurnoverRowPages(18, 18, 0, 0)
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                End If
                                If kN = 2 Then
                                    SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                                    SetRowPages(LayoutCalculator.FourPageGroupTable(3, NrPoz), LayoutCalculator.FourPageGroupTable(2, NrPoz), LayoutCalculator.FourPageGroupTable(2, NrPoz), LayoutCalculator.FourPageGroupTable(3, NrPoz))
                                    SetTurnoverRowPages(18, 18, 0, 0)
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                End If

                            Case LookupString(77326)
                                If kN = 1 Then
                                    SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                                    ' Here the pages alternate, 16, 1, 16, 1 for the example, and
                                    ' every rotation value is 0.
                                    SetRowPages(LayoutCalculator.FourPageGroupTable(4, NrPoz), LayoutCalculator.FourPageGroupTable(1, NrPoz), LayoutCalculator.FourPageGroupTable(4, NrPoz), LayoutCalculator.FourPageGroupTable(1, NrPoz))
                                    SetTurnoverRowPages(0, 0, 0, 0)
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMB
                                End If
                                If kN = 2 Then
                                    SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                                    SetRowPages(LayoutCalculator.FourPageGroupTable(2, NrPoz), LayoutCalculator.FourPageGroupTable(3, NrPoz), LayoutCalculator.FourPageGroupTable(2, NrPoz), LayoutCalculator.FourPageGroupTable(3, NrPoz))
                                    SetTurnoverRowPages(0, 0, 0, 0)
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77232) + My.Resources.ResourceStrings.skrotMB
                                End If
                        End Select
                    End If
                    ' A local counter is used here, so unlike the other row builders this method
                    ' leaves ImpositionState.PlatePageCount alone.
                    For Dom As Integer = 1 To LayoutCalculator.GroupSize / 2
                        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(Dom).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(Dom).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
                        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(Dom).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
                    Next
                Next

            Next
        End Sub

        ''' <summary>
        ''' Appends two rows for each pair of pages from PageSlot1 to PageSlot6, with a matching
        ''' rotation row for each. Every cell of a row holds the same page.
        ''' </summary>
        Public Sub AddDuplicatedPageSheets()
            ' LastRowIndex is cleared before anything reads it. AddSheetRows and
            ' AddSingleSheetRows add it to their centre pages, so their later results change as
            ' well.
            LayoutCalculator.LastRowIndex = 0
            If My.Forms.Form_Glowna.BI_StronyPowielone.Checked Then
                ' Covers the whole document, pages 1 to PageCount.
                LayoutCalculator.PageSlot1 = 1
                LayoutCalculator.PageSlot6 = LayoutCalculator.PageCount
            End If

            If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Then
                ' Centre pages, by the AddSheetRows formula without LastRowIndex: PageCount 16 and
                ' ByeCount 4 give 7 to 10. This block runs after the BI_StronyPowielone one, so it
                ' wins when both options are checked. With neither checked, the PageSlot1 and
                ' PageSlot6 left by earlier calls, such as AddPagedSheets, set the range.
                LayoutCalculator.PageSlot1 = LayoutCalculator.PageCount / 2 - LayoutCalculator.ByeCount / 2 + 1
                LayoutCalculator.PageSlot6 = LayoutCalculator.PageSlot1 + LayoutCalculator.ByeCount - 1
            End If

            Dim Dom As Integer = 0
            Dim Edyc As Integer = 0
            Dim Skla As Integer = 0

            ' Dom steps by two: for the range 7 to 10 it takes 7 and 9, which gives rows for pages
            ' 7, 8, 9 and 10. For a range of odd length such as 1 to 5, the last Dom is 5 and its
            ' second row holds page 6.
            For Dom = LayoutCalculator.PageSlot1 To LayoutCalculator.PageSlot6 Step 2

                For Skla = 1 To 2
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
                    My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1

                    ' Numbering follows AddPagedSheets: the number always rises by one, and the
                    ' name rises only on the first row of each pair.
                    If My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(103346), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(49008)
                        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(49008)
                    Else
                        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(103346), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(103346), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value + 1
                        If Skla = 1 Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = (Val(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1)
                        If Skla = 2 Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)
                    End If

                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(101676), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
                    ' Skla, 1 or 2, records which row of the pair this is.
                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(77348), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Skla

                    ' Every cell is Gold and holds a single page, so the two rows of a pair differ
                    ' only in their page and in their rotation values.
                    SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                    If Skla = 1 Then SetRowPages(Dom, Dom, Dom, Dom)
                    If Skla = 2 Then SetRowPages(Dom + 1, Dom + 1, Dom + 1, Dom + 1)

                    ' This family handles five Mode values. Each gets LookupString(77242) with
                    ' skrotMB in cell LookupString(76618), plus skrotMC in every case except
                    ' LookupString(77304). A Mode matching none of them leaves that cell and the
                    ' rotation row empty.
                    If ImpositionState.BlankCellText = LookupString(6392) Then
                        Select Case LayoutCalculator.Mode
                            Case LookupString(77282)
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77242) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                ' The rows read 27, 27, 91, 91 and then 91, 91, 27, 27, so the two
                                ' rows of a pair mirror each other.
                                If Skla = 1 Then SetTurnoverRowPages(27, 27, 91, 91)
                                If Skla = 2 Then SetTurnoverRowPages(91, 91, 27, 27)
                            Case LookupString(77304)
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77242) + My.Resources.ResourceStrings.skrotMB
                                If Skla = 1 Then SetTurnoverRowPages(27, 27, 27, 27)
                                If Skla = 2 Then SetTurnoverRowPages(91, 91, 91, 91)
                            Case LookupString(77326)
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77242) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                ' Both rows of the pair get the same rotation values here, as they
                                ' do in the LookupString(101782) case.
                                If Skla = 1 Then SetTurnoverRowPages(91, 27, 91, 27)
                                If Skla = 2 Then SetTurnoverRowPages(91, 27, 91, 27)
                            Case LookupString(101782)
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77242) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                If Skla = 1 Then SetTurnoverRowPages(27, 91, 27, 91)
                                If Skla = 2 Then SetTurnoverRowPages(27, 91, 27, 91)
                            Case LookupString(102320)
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77242) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                ' The reverse of the LookupString(77282) case: 91 leads on the
                                ' first row and 27 on the second.
                                If Skla = 1 Then SetTurnoverRowPages(91, 91, 27, 27)
                                If Skla = 2 Then SetTurnoverRowPages(27, 27, 91, 91)
                        End Select
                    End If

                    ' In this family, StackIndex is reset to 0 for LookupString(77282) and
                    ' LookupString(77326) but left unchanged for LookupString(77304).
                    If ImpositionState.BlankCellText = LookupString(6296) Then
                        Select Case LayoutCalculator.Mode
                            Case LookupString(77282)
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77242) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                ' 18 and 0 alternate cell by cell, and the second row of the pair
                                ' swaps them; the LookupString(77326) case uses the opposite
                                ' phase.
                                If Skla = 1 Then SetTurnoverRowPages(18, 0, 18, 0)
                                If Skla = 2 Then SetTurnoverRowPages(0, 18, 0, 18)
                                ImpositionState.StackIndex = 0
                            Case LookupString(77304)
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77242) + My.Resources.ResourceStrings.skrotMB
                                If Skla = 1 Then SetTurnoverRowPages(18, 18, 18, 18)
                                If Skla = 2 Then SetTurnoverRowPages(18, 18, 18, 18)
                            Case LookupString(77326)
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(77242) + My.Resources.ResourceStrings.skrotMB + My.Resources.ResourceStrings.skrotMC
                                If Skla = 1 Then SetTurnoverRowPages(0, 18, 0, 18)
                                If Skla = 2 Then SetTurnoverRowPages(18, 0, 18, 0)
                                ImpositionState.StackIndex = 0
                        End Select
                    End If

                    ' The same selection-colour copy as in the other builders. It uses the local
                    ' Edyc, so ImpositionState.PlatePageCount is untouched.
                    For Edyc = 1 To LayoutCalculator.GroupSize / 2
                        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(Edyc).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(Edyc).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
                        My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(Edyc).ToString, My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
                    Next
                Next
            Next 'kolejne arkusze (strony)
        End Sub
    End Module
End Namespace
