' Appends one row to DataGridView_Skladka_M and one to DataGridView_Obroty_M for a group of eight
' page numbers, and fills the first grid's new row with those numbers, colours and turning values.
' It first works the page numbers out into the shared LayoutCalculator.PageSlot1 to PageSlot8
' fields, using whichever binding checkbox is checked. ImpositionState.BlankCellText and
' LayoutCalculator.Mode then choose the order in which those slots go to SetLastRowPages, with a
' matching ApplyRowColors and AppendTurnoverRow call for each order. RearrangeMatrixRows runs last
' on the mode, and the new row's selection colours are then made equal to its normal colours.
' PageCount, ByeCount, LastRowIndex, GroupSize, Mode and BlankCellText must all be set before each
' call.
Imports App.Geometry
Imports Imposition

Namespace BindingLayout
Partial Module BindingRowFormatter
    ''' <summary>
    ''' The ANA branch ignores d and e, and AOA uses only d; i and k are just copied into cells of
    ''' the new row. If none of the tested binding boxes is checked, PageSlot1 to PageSlot8 keep
    ''' whatever values an earlier call left.
    ''' </summary>
    Public Sub AddEightPageRows(d As Integer, e As Integer, i As String, k As String, o As String)

        ' The three binding tests are separate Ifs, so if more than one box were checked, a later
        ' block would overwrite the slots set by an earlier one.
        If Form_Glowna.BI_KlejonaANA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
            ' For these bindings the row's eight page numbers come from the book's middle, not
            ' from d and e. LastRowIndex is added once, to PageSlot1; the rest chain from it.
            ' Example: PageCount 32, ByeCount 0, LastRowIndex 0 gives PageSlot1 17, PageSlot2 18,
            ' PageSlot3 19, PageSlot4 20, counting upward, and PageSlot8 16, PageSlot7 15,
            ' PageSlot6 14, PageSlot5 13, counting downward.
            LayoutCalculator.PageSlot1 = (LayoutCalculator.PageCount / 2) - (LayoutCalculator.ByeCount / 2) + 1 + LayoutCalculator.LastRowIndex
            ' PageSlot8 must be set before slots 7 to 5, because they chain down from it, just as
            ' slots 2 to 4 chain up from PageSlot1.
            LayoutCalculator.PageSlot8 = LayoutCalculator.PageSlot1 + LayoutCalculator.ByeCount - 1

            LayoutCalculator.PageSlot2 = LayoutCalculator.PageSlot1 + 1
            LayoutCalculator.PageSlot3 = LayoutCalculator.PageSlot2 + 1
            LayoutCalculator.PageSlot4 = LayoutCalculator.PageSlot3 + 1

            LayoutCalculator.PageSlot7 = LayoutCalculator.PageSlot8 - 1
            LayoutCalculator.PageSlot6 = LayoutCalculator.PageSlot7 - 1
            LayoutCalculator.PageSlot5 = LayoutCalculator.PageSlot6 - 1
        End If

        If Form_Glowna.BI_KlejonaAOA.Checked = True Then
            ' Eight consecutive pages start at d, so d 9 fills the slots with 9 through 16.
            LayoutCalculator.PageSlot1 = 1 + d - 1
            LayoutCalculator.PageSlot2 = 2 + d - 1
            LayoutCalculator.PageSlot3 = 3 + d - 1
            LayoutCalculator.PageSlot4 = 4 + d - 1
            LayoutCalculator.PageSlot5 = 5 + d - 1
            LayoutCalculator.PageSlot6 = 6 + d - 1
            LayoutCalculator.PageSlot7 = 7 + d - 1
            LayoutCalculator.PageSlot8 = 8 + d - 1
        End If
        If Form_Glowna.BI_ZeszytowaAWA.Checked = True Or Form_Glowna.BI_SzytoKlejona.Checked = True Then
            ' Slots 1 to 4 count up from d and slots 5 to 8 count up to e, so d 1 and e 16 give 1,
            ' 2, 3, 4, 13, 14, 15, 16. The eight values are distinct only when e is at least d +
            ' 7.
            LayoutCalculator.PageSlot1 = d
            LayoutCalculator.PageSlot2 = d + 1
            LayoutCalculator.PageSlot3 = d + 2
            LayoutCalculator.PageSlot4 = d + 3
            LayoutCalculator.PageSlot5 = e - 3
            LayoutCalculator.PageSlot6 = e - 2
            LayoutCalculator.PageSlot7 = e - 1
            LayoutCalculator.PageSlot8 = e
        End If

        Dim lI As Integer = 0

        ' Both grids grow by one row on every call, which keeps their row counts in step. Every
        ' write below addresses the new last row as RowCount - 1.
        Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

        ' The first value written is the new row's 1-based number, for example 5 when the grid now
        ' holds five rows.
        Form_Glowna.DataGridView_Skladka_M.Item("?", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
        Form_Glowna.DataGridView_Skladka_M.Item("?", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
        Form_Glowna.DataGridView_Skladka_M.Item("?", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
        Form_Glowna.DataGridView_Skladka_M.Item("?", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k

        Form_Glowna.DataGridView_Skladka_M.Item("?", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "?"
        Form_Glowna.DataGridView_Skladka_M.Item("?", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "?" & My.Resources.ResourceStrings.skrotMB

        If Form_Glowna.BI_KlejonaANA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
            ' The first row starts this counter at 1. Later rows read the previous row's counter
            ' with Val, which keeps only the leading digits and drops the appended text, then add
            ' one, so 3 becomes 4. A previous cell with no leading digits reads as 0, and the
            ' count restarts at 1.
            If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                Form_Glowna.DataGridView_Skladka_M.Item("?", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1 & "?"
            Else
                Form_Glowna.DataGridView_Skladka_M.Item("?", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CInt(Val(Form_Glowna.DataGridView_Skladka_M.Item("?", Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1 & "?"
            End If
        End If

        ' Column 0 is marked YellowGreen and the next columns light grey before the mode colours
        ' are applied. With GroupSize 16, the loop bound is 7, so columns 1 to 7 turn grey.
        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.YellowGreen
        For lI = 1 To (LayoutCalculator.GroupSize / 2) - 1
            Form_Glowna.DataGridView_Skladka_M.Item(lI, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
        Next

        ' Each Mode block passes the same eight page numbers to SetLastRowPages in a different
        ' order. ApplyRowColors runs first with the colours for those eight positions, and
        ' AppendTurnoverRow gets that mode's turning values.
        If ImpositionState.BlankCellText = "?" Then

            ' These Mode tests are separate Ifs, not ElseIf, so every block whose test holds runs,
            ' in file order.
            If LayoutCalculator.Mode = "?" Or LayoutCalculator.Mode = "?" Then
                ApplyRowColors(Color.SteelBlue, Color.SkyBlue, Color.SkyBlue, Color.SteelBlue, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                ' With the ANA example above (slots 17 to 20 and 13 to 16), this order puts 19,
                ' 14, 13, 20, 18, 15, 16, 17 into the row's eight positions.
                SetLastRowPages(LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot1)
                ' Here the first four positions get 18 and the last four get 0. Some blocks below
                ' swap the halves, and one sets all eight to 0.
                AppendTurnoverRow(18, 18, 18, 18, 0, 0, 0, 0)

            End If
            If LayoutCalculator.Mode = "?" Or LayoutCalculator.Mode = "?" Then

                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.SteelBlue, Color.SkyBlue, Color.SkyBlue, Color.SteelBlue)
                SetLastRowPages(LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot3)
                AppendTurnoverRow(18, 18, 18, 18, 0, 0, 0, 0)

            End If
            If LayoutCalculator.Mode = "?" Or LayoutCalculator.Mode = "?" Or LayoutCalculator.Mode = "?" Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.SteelBlue, Color.SkyBlue, Color.SkyBlue, Color.SteelBlue)
                SetLastRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot4)
                AppendTurnoverRow(0, 0, 0, 0, 18, 18, 18, 18)

            End If
            If LayoutCalculator.Mode = "?" Or LayoutCalculator.Mode = "?" Then

                ApplyRowColors(Color.SkyBlue, Color.SteelBlue, Color.SteelBlue, Color.SkyBlue, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                SetLastRowPages(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot2)
                AppendTurnoverRow(0, 0, 0, 0, 18, 18, 18, 18)
            End If


            If LayoutCalculator.Mode = "?" Then

                ApplyRowColors(Color.SteelBlue, Color.SkyBlue, Color.Gold, Color.Goldenrod, Color.SteelBlue, Color.SkyBlue, Color.Gold, Color.Goldenrod)
                SetLastRowPages(LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot7)
                AppendTurnoverRow(18, 18, 18, 18, 0, 0, 0, 0)

                ' Only this mode writes one more cell, built with skrotMC, after its turnover
                ' values.
                Form_Glowna.DataGridView_Skladka_M.Item("?", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "?" & My.Resources.ResourceStrings.skrotMC
            End If


            If LayoutCalculator.Mode = "?" Then

                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.SteelBlue, Color.SkyBlue, Color.SkyBlue, Color.SteelBlue)
                SetLastRowPages(LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot3)
                AppendTurnoverRow(18, 18, 18, 18, 0, 0, 0, 0)

            End If
            If LayoutCalculator.Mode = "?" Then

                ApplyRowColors(Color.SkyBlue, Color.SteelBlue, Color.SteelBlue, Color.SkyBlue, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                SetLastRowPages(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot1)
                ' This mode passes 0 for all eight turnover values.
                AppendTurnoverRow(0, 0, 0, 0, 0, 0, 0, 0)
            End If

        End If
        ' In this group, every turnover call alternates 91 and 27 across the eight positions.
        ' Every colour set spreads the four colours over both halves instead of giving each half
        ' its own pair.
        If ImpositionState.BlankCellText = "?" Then
            If LayoutCalculator.Mode = "?" Then

                ApplyRowColors(Color.SkyBlue, Color.Gold, Color.Gold, Color.SkyBlue, Color.SteelBlue, Color.Goldenrod, Color.Goldenrod, Color.SteelBlue)
                ' With the ANA example slots, this order writes 20, 17, 18, 19, 13, 16, 15, 14.
                SetLastRowPages(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot6)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)

            End If

            If LayoutCalculator.Mode = "?" Then

                ApplyRowColors(Color.SteelBlue, Color.Goldenrod, Color.Goldenrod, Color.SteelBlue, Color.SkyBlue, Color.Gold, Color.Gold, Color.SkyBlue)
                SetLastRowPages(LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)

            End If

            If LayoutCalculator.Mode = "?" Then

                ApplyRowColors(Color.Gold, Color.SkyBlue, Color.SkyBlue, Color.Gold, Color.Goldenrod, Color.SteelBlue, Color.SteelBlue, Color.Goldenrod)
                SetLastRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot8)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)

            End If

            If LayoutCalculator.Mode = "?" Then

                ApplyRowColors(Color.Goldenrod, Color.SteelBlue, Color.SteelBlue, Color.Goldenrod, Color.Gold, Color.SkyBlue, Color.SkyBlue, Color.Gold)
                SetLastRowPages(LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)

            End If

            ' Repeats the colours, page order and turnover values of the third block in this
            ' group.
            If LayoutCalculator.Mode = "?" Then

                ApplyRowColors(Color.Gold, Color.SkyBlue, Color.SkyBlue, Color.Gold, Color.Goldenrod, Color.SteelBlue, Color.SteelBlue, Color.Goldenrod)
                SetLastRowPages(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot8)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)

            End If

            ' Repeats the colours, page order and turnover values of the fourth block in this
            ' group.
            If LayoutCalculator.Mode = "?" Then

                ApplyRowColors(Color.Goldenrod, Color.SteelBlue, Color.SteelBlue, Color.Goldenrod, Color.Gold, Color.SkyBlue, Color.SkyBlue, Color.Gold)
                SetLastRowPages(LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2)
                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)

            End If

        End If

        ' Runs after pages and colours are in place and before the selection colours are copied,
        ' so the copy below sees the row as RearrangeMatrixRows leaves it.
        RearrangeMatrixRows(LayoutCalculator.Mode)

        ' Cells are looked up here by the column name lI.ToString, so the grid needs columns named
        ' 1 up to GroupSize / 2. This loop also reaches the last of those columns, which the grey
        ' loop above left out. Copying BackColor into SelectionBackColor makes a selected cell
        ' look the same as an unselected one.
        For lI = 1 To (LayoutCalculator.GroupSize / 2)
            Form_Glowna.DataGridView_Skladka_M.Item(lI.ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(lI.ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            Form_Glowna.DataGridView_Skladka_M.Item(lI.ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
        Next

        ' Column 0 keeps its YellowGreen when selected, matching the colour set before the mode
        ' blocks.
        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.YellowGreen
        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black

    End Sub

End Module
End Namespace
