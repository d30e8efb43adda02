' Keeps three eight-column matrices on LayoutCalculator in step with two grids on the main form.
' ApplyRowColors writes eight values into the last row of its grid and into row 1 of ColorGrid,
' and AppendTurnoverRow does the same for its grid and row 1 of GridA. RearrangeMatrixRows then
' builds rows 2 and 3 of GridB, GridA and ColorGrid by permuting row 1. It uses whatever row 1
' holds at the moment it is called, so it should run after the two writers. GridB row 1 is read
' here but never written.
Imports App.Geometry
Imports Imposition

Namespace BindingLayout
Partial Module BindingRowFormatter
    ''' <summary>
    ''' Rows 2 and 3 change only when all three nested conditions hold; otherwise they keep their
    ''' previous contents. GridB(0, 0) is set on every call either way.
    ''' </summary>
    Public Sub RearrangeMatrixRows(ByVal schemeCode As String)

        If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then
            If ImpositionState.BlankCellText = "AWA" Then
                ' Only scheme codes "39" and "401" take this branch; any other code leaves all
                ' three matrices untouched.
                If schemeCode = "39" Or schemeCode = "401" Then
                    ' Row 2 of GridB reverses columns 1 to 4 of row 1 and copies columns 5 to 8.
                    ' With row 1 = a b c d e f g h, row 2 becomes d c b a e f g h.
                    LayoutCalculator.GridB(2, 1) = LayoutCalculator.GridB(1, 4)

                    LayoutCalculator.GridB(2, 2) = LayoutCalculator.GridB(1, 3)

                    LayoutCalculator.GridB(2, 3) = LayoutCalculator.GridB(1, 2)

                    LayoutCalculator.GridB(2, 4) = LayoutCalculator.GridB(1, 1)


                    LayoutCalculator.GridB(2, 5) = LayoutCalculator.GridB(1, 5)

                    LayoutCalculator.GridB(2, 6) = LayoutCalculator.GridB(1, 6)

                    LayoutCalculator.GridB(2, 7) = LayoutCalculator.GridB(1, 7)

                    LayoutCalculator.GridB(2, 8) = LayoutCalculator.GridB(1, 8)


                    ' Row 2 of GridA is not derived from row 1; every one of its eight columns is
                    ' set to zero.
                    LayoutCalculator.GridA(2, 1) = 0
                    LayoutCalculator.GridA(2, 2) = 0
                    LayoutCalculator.GridA(2, 3) = 0
                    LayoutCalculator.GridA(2, 4) = 0
                    LayoutCalculator.GridA(2, 5) = 0
                    LayoutCalculator.GridA(2, 6) = 0
                    LayoutCalculator.GridA(2, 7) = 0
                    LayoutCalculator.GridA(2, 8) = 0

                    ' Row 2 of ColorGrid swaps neighbouring pairs in columns 1 to 4 (1 with 2, 3
                    ' with 4) and copies 5 to 8. Row 1 = a b c d e f g h gives b a d c e f g h, a
                    ' different order from GridB row 2.
                    LayoutCalculator.ColorGrid(2, 1) = LayoutCalculator.ColorGrid(1, 2)

                    LayoutCalculator.ColorGrid(2, 2) = LayoutCalculator.ColorGrid(1, 1)

                    LayoutCalculator.ColorGrid(2, 3) = LayoutCalculator.ColorGrid(1, 4)

                    LayoutCalculator.ColorGrid(2, 4) = LayoutCalculator.ColorGrid(1, 3)


                    LayoutCalculator.ColorGrid(2, 5) = LayoutCalculator.ColorGrid(1, 5)

                    LayoutCalculator.ColorGrid(2, 6) = LayoutCalculator.ColorGrid(1, 6)

                    LayoutCalculator.ColorGrid(2, 7) = LayoutCalculator.ColorGrid(1, 7)

                    LayoutCalculator.ColorGrid(2, 8) = LayoutCalculator.ColorGrid(1, 8)


                    ' Row 3 of GridB keeps columns 1, 2, 7 and 8 and reverses columns 3 to 6, so a
                    ' b c d e f g h gives a b f e d c g h.
                    LayoutCalculator.GridB(3, 1) = LayoutCalculator.GridB(1, 1)

                    LayoutCalculator.GridB(3, 2) = LayoutCalculator.GridB(1, 2)

                    LayoutCalculator.GridB(3, 3) = LayoutCalculator.GridB(1, 6)

                    LayoutCalculator.GridB(3, 4) = LayoutCalculator.GridB(1, 5)

                    LayoutCalculator.GridB(3, 5) = LayoutCalculator.GridB(1, 4)

                    LayoutCalculator.GridB(3, 6) = LayoutCalculator.GridB(1, 3)


                    LayoutCalculator.GridB(3, 7) = LayoutCalculator.GridB(1, 7)

                    LayoutCalculator.GridB(3, 8) = LayoutCalculator.GridB(1, 8)


                    ' Row 3 of GridA is a straight copy of row 1, which holds the values from the
                    ' last AppendTurnoverRow call.
                    LayoutCalculator.GridA(3, 1) = LayoutCalculator.GridA(1, 1)

                    LayoutCalculator.GridA(3, 2) = LayoutCalculator.GridA(1, 2)

                    LayoutCalculator.GridA(3, 3) = LayoutCalculator.GridA(1, 3)

                    LayoutCalculator.GridA(3, 4) = LayoutCalculator.GridA(1, 4)

                    LayoutCalculator.GridA(3, 5) = LayoutCalculator.GridA(1, 5)

                    LayoutCalculator.GridA(3, 6) = LayoutCalculator.GridA(1, 6)

                    LayoutCalculator.GridA(3, 7) = LayoutCalculator.GridA(1, 7)

                    LayoutCalculator.GridA(3, 8) = LayoutCalculator.GridA(1, 8)


                    ' Row 3 of ColorGrid swaps columns 1 and 2 and puts row 1's columns 6 and 5
                    ' into columns 3 and 4. It puts columns 3 and 4 into 5 and 6 in their original
                    ' order, so a b c d e f g h gives b a f e c d g h.
                    LayoutCalculator.ColorGrid(3, 1) = LayoutCalculator.ColorGrid(1, 2)

                    LayoutCalculator.ColorGrid(3, 2) = LayoutCalculator.ColorGrid(1, 1)

                    LayoutCalculator.ColorGrid(3, 3) = LayoutCalculator.ColorGrid(1, 6)

                    LayoutCalculator.ColorGrid(3, 4) = LayoutCalculator.ColorGrid(1, 5)

                    LayoutCalculator.ColorGrid(3, 5) = LayoutCalculator.ColorGrid(1, 3)

                    LayoutCalculator.ColorGrid(3, 6) = LayoutCalculator.ColorGrid(1, 4)


                    LayoutCalculator.ColorGrid(3, 7) = LayoutCalculator.ColorGrid(1, 7)

                    LayoutCalculator.ColorGrid(3, 8) = LayoutCalculator.ColorGrid(1, 8)

                End If
            End If
        End If
        ' Runs whether or not the rearrangement branch was taken.
        LayoutCalculator.GridB(0, 0) = 1
    End Sub
    ''' <summary>
    ''' Colors the eight cells of the form grid's last row, addressed by the column names "1" to
    ''' "8". It stores the same colors in row 1 of ColorGrid, where RearrangeMatrixRows reads them.
    ''' </summary>
    Public Sub ApplyRowColors(ByVal color1 As Color, ByVal color2 As Color, ByVal color3 As Color,
ByVal color4 As Color, ByVal color5 As Color, ByVal color6 As Color,
ByVal color7 As Color, ByVal color8 As Color)


        ' RowCount() - 1 targets the last row. An empty grid gives index -1, which DataGridView
        ' rejects with an exception before any matrix cell is written.
        Form_Glowna.DataGridView_Skladka_M.Item("1", Form_Glowna.DataGridView_Skladka_M.RowCount() - 1).Style.BackColor = color1
        Form_Glowna.DataGridView_Skladka_M.Item("2", Form_Glowna.DataGridView_Skladka_M.RowCount() - 1).Style.BackColor = color2
        Form_Glowna.DataGridView_Skladka_M.Item("3", Form_Glowna.DataGridView_Skladka_M.RowCount() - 1).Style.BackColor = color3
        Form_Glowna.DataGridView_Skladka_M.Item("4", Form_Glowna.DataGridView_Skladka_M.RowCount() - 1).Style.BackColor = color4
        Form_Glowna.DataGridView_Skladka_M.Item("5", Form_Glowna.DataGridView_Skladka_M.RowCount() - 1).Style.BackColor = color5
        Form_Glowna.DataGridView_Skladka_M.Item("6", Form_Glowna.DataGridView_Skladka_M.RowCount() - 1).Style.BackColor = color6
        Form_Glowna.DataGridView_Skladka_M.Item("7", Form_Glowna.DataGridView_Skladka_M.RowCount() - 1).Style.BackColor = color7
        Form_Glowna.DataGridView_Skladka_M.Item("8", Form_Glowna.DataGridView_Skladka_M.RowCount() - 1).Style.BackColor = color8
        LayoutCalculator.ColorGrid(1, 1) = color1
        LayoutCalculator.ColorGrid(1, 2) = color2
        LayoutCalculator.ColorGrid(1, 3) = color3
        LayoutCalculator.ColorGrid(1, 4) = color4
        LayoutCalculator.ColorGrid(1, 5) = color5
        LayoutCalculator.ColorGrid(1, 6) = color6
        LayoutCalculator.ColorGrid(1, 7) = color7
        LayoutCalculator.ColorGrid(1, 8) = color8
    End Sub

    ''' <summary>
    ''' Writes eight integers into the last row of the turnover grid and into row 1 of GridA, in the
    ''' same column order. GridA row 1 is then the source for GridA row 3 in RearrangeMatrixRows.
    ''' </summary>
    Public Sub AppendTurnoverRow(ByVal value1 As Integer, ByVal value2 As Integer, ByVal value3 As Integer,
ByVal value4 As Integer, ByVal value5 As Integer, ByVal value6 As Integer,
ByVal value7 As Integer, ByVal value8 As Integer)

        ' As in ApplyRowColors, the grid needs at least one row. All grid cells are written before
        ' GridA is touched, so a failure here leaves GridA unchanged.
        Form_Glowna.DataGridView_Obroty_M.Item("1", Form_Glowna.DataGridView_Obroty_M.RowCount() - 1).Value = value1
        Form_Glowna.DataGridView_Obroty_M.Item("2", Form_Glowna.DataGridView_Obroty_M.RowCount() - 1).Value = value2
        Form_Glowna.DataGridView_Obroty_M.Item("3", Form_Glowna.DataGridView_Obroty_M.RowCount() - 1).Value = value3
        Form_Glowna.DataGridView_Obroty_M.Item("4", Form_Glowna.DataGridView_Obroty_M.RowCount() - 1).Value = value4
        Form_Glowna.DataGridView_Obroty_M.Item("5", Form_Glowna.DataGridView_Obroty_M.RowCount() - 1).Value = value5
        Form_Glowna.DataGridView_Obroty_M.Item("6", Form_Glowna.DataGridView_Obroty_M.RowCount() - 1).Value = value6
        Form_Glowna.DataGridView_Obroty_M.Item("7", Form_Glowna.DataGridView_Obroty_M.RowCount() - 1).Value = value7
        Form_Glowna.DataGridView_Obroty_M.Item("8", Form_Glowna.DataGridView_Obroty_M.RowCount() - 1).Value = value8
        LayoutCalculator.GridA(1, 1) = value1

        LayoutCalculator.GridA(1, 2) = value2

        LayoutCalculator.GridA(1, 3) = value3

        LayoutCalculator.GridA(1, 4) = value4

        LayoutCalculator.GridA(1, 5) = value5

        LayoutCalculator.GridA(1, 6) = value6

        LayoutCalculator.GridA(1, 7) = value7

        LayoutCalculator.GridA(1, 8) = value8
    End Sub
End Module
End Namespace
