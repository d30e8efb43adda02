' Computes, for each cell of the plate grid, two rotation angles and a text label, and stores them
' in the shared ImpositionState grids. The pattern code in SettingsExporter.PendingAction picks
' the layout, and IsPreviewMode with Add180 picks the base angles. Cells are visited row by row,
' with columns ascending inside each row, so a mirrored cell can read a cell already filled in the
' same pass. Patterns 2 and 3 rely on that order; changing the loop order would make them read
' cells not yet written. Before the call, PendingAction and both plate counts must be set, and the
' grids must be sized for every index they reach.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Fills the rotation grids (SideFlagGrid, SideOrderGrid) and the label grid (SideLabelGrid)
    ''' for every plate cell: columns 1 to PlateColumnsCount by rows 1 to PlateRowCount, for the
    ''' pattern in SettingsExporter.PendingAction. Only "1", "2", "3", "5" and "6" are handled; any
    ''' other value leaves every grid unchanged, and a zero count skips the loops. In the last
    ''' index, 0 is the side laid out directly and 1 is the flipped side, which only patterns 5 and
    ''' 6 write.
    ''' </summary>
    Public Sub Oblicz_Obroty_i_Wyrownania_Na_Wzorze()

        'WZÓR 1
        If SettingsExporter.PendingAction = "1" Then
            ' Pattern 1 gives every cell the same pair of angles, so no cell depends on another.
            ' The rotation grids are always written at third index 1 and last index 0.
            For RowLength As Integer = 1 To ImpositionState.PlateRowCount
                For ColumnLength As Integer = 1 To ImpositionState.PlateColumnsCount
                    ' Outside preview the flag angle is 0 + Add180 and the order angle is 90 +
                    ' Add180. For example, with Add180 = 180 this gives 180 and 270.
                    If SettingsExporter.IsPreviewMode = False Then
                        '________OBROTY
                        ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 0 + Add180
                        ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 90 + Add180
                    End If

                    ' Preview swaps the two base angles: the flag grid gets 90 + Add180 and the
                    ' order grid gets 0 + Add180.
                    If SettingsExporter.IsPreviewMode = True Then
                        '________OBROTY
                        ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 90 + Add180
                        ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 0 + Add180
                    End If
                    ' Only one 360 is subtracted, so sums from 360 to 719 land in 0–359 and larger
                    ' sums stay above 359. For example, with Add180 = 270 the order angle 90 + 270
                    ' = 360 becomes 0.
                    If ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) >= 360 Then
                        ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) - 360
                    End If
                    If ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) >= 360 Then
                        ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) - 360
                    End If

                    '________WYRÓWNANIA
                    If ColumnLength Mod 2 = 1 Then
                        ' The label is built in two steps. Column parity picks the L or P
                        ' resource, which overwrites the cell, and row parity then appends G or D.
                        ' Because of that overwrite, the append never stacks on text left by an
                        ' earlier call. For example, column 2 in row 3 gets P followed by G.
                        ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextL
                    Else
                        ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextP
                    End If
                    If RowLength Mod 2 = 1 Then
                        ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextG
                    Else
                        ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextD
                    End If
                Next
            Next
        End If
        'WZÓR 2
        If SettingsExporter.PendingAction = "2" Then

            ' The inner loop runs columns in ascending order, so when a right-half column mirrors
            ' a left-half column, that column was already written earlier in the same row.
            For RowLength As Integer = 1 To ImpositionState.PlateRowCount
                For ColumnLength As Integer = 1 To ImpositionState.PlateColumnsCount
                    ' "/" is floating-point division, so with 5 columns the split falls at 3.
                    ' Columns 1–3 take base angles and columns 4–5 are mirrored.
                    If ColumnLength <= (ImpositionState.PlateColumnsCount + 1) / 2 Then
                        ' Left-half cells get the same base angles as in pattern 1, but here the
                        ' sums are stored without the 360 fold.
                        If SettingsExporter.IsPreviewMode = False Then
                            '________OBROTY
                            ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 0 + Add180
                            ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 90 + Add180
                        End If
                        If SettingsExporter.IsPreviewMode = True Then
                            '________OBROTY
                            ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 90 + Add180
                            ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 0 + Add180
                        End If
                    End If
                    ' This test is the exact complement of the left-half test, so each cell falls
                    ' in exactly one half. A right-half cell copies from column PlateColumnsCount
                    ' - ColumnLength + 1, keeping 0 and 180 and swapping 90 with 270. For example,
                    ' with 4 columns the split is 2.5, so column 3 reads column 2 and column 4
                    ' reads column 1.
                    If ColumnLength > (ImpositionState.PlateColumnsCount + 1) / 2 Then
                        ' Each test reads the source cell, never the target, so a value set by one
                        ' line cannot trigger the next one. If the source holds none of the four
                        ' right angles, the target keeps whatever it held before.
                        If ImpositionState.SideFlagGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 0) = 0 Then ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 0
                        If ImpositionState.SideFlagGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 0) = 180 Then ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 180
                        If ImpositionState.SideFlagGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 0) = 90 Then ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 270
                        If ImpositionState.SideFlagGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 0) = 270 Then ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 90

                        ' The order grid is mirrored with the same mapping. Outside preview with
                        ' Add180 = 0, a source order of 90 gives 270 in the mirrored column.
                        If ImpositionState.SideOrderGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 0) = 0 Then ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 0
                        If ImpositionState.SideOrderGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 0) = 180 Then ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 180
                        If ImpositionState.SideOrderGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 0) = 90 Then ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 270
                        If ImpositionState.SideOrderGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 0) = 270 Then ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 90
                    End If
                    '________WYRÓWNANIA
                    If ColumnLength Mod 2 = 1 Then
                        ' Labels do not follow the mirroring; they come only from the cell's own
                        ' column and row parity, exactly as in pattern 1.
                        ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextL
                    Else
                        ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextP
                    End If
                    If RowLength Mod 2 = 1 Then
                        ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextG
                    Else
                        ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextD
                    End If

                Next
            Next
        End If
        'WZÓR 3
        If SettingsExporter.PendingAction = "3" Then
            ' Rows form the outer loop in ascending order, so each lower-half row reads an
            ' upper-half row that an earlier outer iteration already filled.
            For RowLength As Integer = 1 To ImpositionState.PlateRowCount
                For ColumnLength As Integer = 1 To ImpositionState.PlateColumnsCount
                    ' This uses the same floating-point split, now over rows: with 5 rows, rows
                    ' 1–3 take base angles and rows 4–5 are mirrored.
                    If RowLength <= (ImpositionState.PlateRowCount + 1) / 2 Then
                        ' Upper-half cells take the base angles, as in patterns 1 and 2, without
                        ' folding.
                        If SettingsExporter.IsPreviewMode = False Then
                            '________OBROTY
                            ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 0 + Add180
                            ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 90 + Add180
                        End If
                        If SettingsExporter.IsPreviewMode = True Then
                            '________OBROTY
                            ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 90 + Add180
                            ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 0 + Add180
                        End If
                    End If
                    ' A lower-half cell copies from row PlateRowCount - RowLength + 1. Unlike the
                    ' column mirror in pattern 2, this mapping swaps 0 with 180 and keeps 90 and
                    ' 270. For example, with 4 rows the split is 2.5, so row 3 reads row 2, and a
                    ' source flag of 0 becomes 180.
                    If RowLength > (ImpositionState.PlateRowCount + 1) / 2 Then
                        ' As in pattern 2, only a source holding one of the four right angles
                        ' changes the target; any other value leaves it untouched.
                        If ImpositionState.SideFlagGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 0) = 0 Then ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 180
                        If ImpositionState.SideFlagGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 0) = 180 Then ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 0
                        If ImpositionState.SideFlagGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 0) = 90 Then ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 90
                        If ImpositionState.SideFlagGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 0) = 270 Then ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 270

                        ' The order grid uses the same row mapping. For example, a source order of
                        ' 90 stays 90 and a source order of 180 becomes 0.
                        If ImpositionState.SideOrderGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 0) = 0 Then ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 180
                        If ImpositionState.SideOrderGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 0) = 180 Then ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 0
                        If ImpositionState.SideOrderGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 0) = 90 Then ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 90
                        If ImpositionState.SideOrderGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 0) = 270 Then ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 270

                    End If
                    '________WYRÓWNANIA
                    If ColumnLength Mod 2 = 1 Then
                        ' Labels here also come only from the cell's own column and row parity and
                        ' are not mirrored.
                        ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextL
                    Else
                        ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextP
                    End If
                    If RowLength Mod 2 = 1 Then
                        ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextG
                    Else
                        ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextD
                    End If
                Next
            Next
        End If
        'Wzór 5
        If SettingsExporter.PendingAction = "5" Then
            ' Pattern 5 gives every cell the pattern 1 base angles on the direct side, then writes
            ' the flipped side from them in the same iteration.
            For RowLength As Integer = 1 To ImpositionState.PlateRowCount
                For ColumnLength As Integer = 1 To ImpositionState.PlateColumnsCount
                    ' Outside preview the flag angle is 0 + Add180 and the order angle is 90 +
                    ' Add180.
                    If SettingsExporter.IsPreviewMode = False Then
                        '________OBROTY
                        ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 0 + Add180
                        ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 90 + Add180
                    End If
                    ' In preview the flag angle is 90 + Add180 and the order angle is 0 + Add180.
                    If SettingsExporter.IsPreviewMode = True Then
                        '________OBROTY
                        ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 90 + Add180
                        ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 0 + Add180
                    End If

                    ' The fold has to come before the flipped-side steps, because those steps
                    ' match only 0, 90, 180 and 270. An unfolded 360 would leave the flipped cell
                    ' unwritten.
                    If ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) >= 360 Then
                        ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) - 360
                    End If
                    If ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) >= 360 Then
                        ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) - 360
                    End If

                    '_______OBRÓT PRZERZUCONE STRONY
                    If ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 0 Then ImpositionState.SideFlagGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 1) = 0
                    ' The flipped side is written at last index 1 in the mirrored column
                    ' PlateColumnsCount - ColumnLength + 1, keeping 0 and 180 and swapping 90 with
                    ' 270. For example, with 4 columns, a flag of 90 in column 1 becomes 270 in
                    ' column 4 of the flipped side. The tests read index 0, which these writes
                    ' never touch, so the lines cannot chain.
                    If ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 180 Then ImpositionState.SideFlagGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 1) = 180
                    If ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 90 Then ImpositionState.SideFlagGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 1) = 270
                    If ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 270 Then ImpositionState.SideFlagGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 1) = 90

                    ' The order angle is flipped the same way. Outside preview with Add180 = 0,
                    ' the order 90 in column c becomes 270 at column PlateColumnsCount - c + 1 of
                    ' the flipped side.
                    If ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 0 Then ImpositionState.SideOrderGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 1) = 0
                    If ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 180 Then ImpositionState.SideOrderGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 1) = 180
                    If ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 90 Then ImpositionState.SideOrderGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 1) = 270
                    If ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 270 Then ImpositionState.SideOrderGrid(ImpositionState.PlateColumnsCount - ColumnLength + 1, RowLength, 1, 1) = 90

                    '_______WYRÓWNANIE PRZERZUCONE STRONY
                    If ImpositionState.PlateColumnsCount Mod 2 = 0 Then ''KOLUMN PARZYSTA
                        ' With an even column count, the flipped-side label matches the
                        ' direct-side label cell for cell. Labels are written at the cell's own
                        ' column, not at the mirrored column the angles went to.
                        If ColumnLength Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextP
                        End If
                        ' The flipped side uses the same column-parity choice as the direct side:
                        ' L for odd columns and P for even ones.
                        If ColumnLength Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = My.Resources.ResourceStrings.LocalizedTextP
                        End If
                        ' The direct-side suffix is G for odd rows and D for even rows, appended
                        ' after the assignment above resets the cell.
                        If RowLength Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextD
                        End If
                        ' The flipped side gets the same row suffix, so with 4 columns, column 1
                        ' in row 2 reads L then D on both sides.
                        If RowLength Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) & My.Resources.ResourceStrings.LocalizedTextD
                        End If
                    Else        'NIE PARZYSTE
                        '________WYRÓWNANIA
                        If ColumnLength Mod 2 = 1 Then
                            ' With an odd column count, the direct side keeps the usual L-for-odd
                            ' and P-for-even choice.
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextP
                        End If
                        '_______WYRÓWNANIE PRZERZUCONE STRONY NIE PARZYSTE
                        If ColumnLength Mod 2 = 1 Then
                            ' The flipped side reverses the column choice: odd columns get P and
                            ' even columns get L. For example, with 3 columns, column 1 is L on
                            ' the direct side and P on the flipped side.
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = My.Resources.ResourceStrings.LocalizedTextP
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = My.Resources.ResourceStrings.LocalizedTextL
                        End If


                        ' Row suffixes are not reversed in this branch: both sides get G for odd
                        ' rows and D for even rows.
                        If RowLength Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextD
                        End If
                        ' So with 3 columns, column 2 in row 1 ends as P then G on the direct side
                        ' and L then G on the flipped side.
                        If RowLength Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) & My.Resources.ResourceStrings.LocalizedTextD
                        End If
                    End If
                Next
            Next
        End If
        'WZOR 6
        If SettingsExporter.PendingAction = "6" Then
            ' Pattern 6 matches pattern 5 but mirrors rows instead of columns. Both sides are
            ' filled in a single pass.
            For RowLength As Integer = 1 To ImpositionState.PlateRowCount
                For ColumnLength As Integer = 1 To ImpositionState.PlateColumnsCount
                    ' The base angles are the same as in pattern 1, chosen by IsPreviewMode and
                    ' offset by Add180.
                    If SettingsExporter.IsPreviewMode = False Then
                        '________OBROTY
                        ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 0 + Add180
                        ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 90 + Add180
                    End If
                    If SettingsExporter.IsPreviewMode = True Then
                        '________OBROTY
                        ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 90 + Add180
                        ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 0 + Add180
                    End If

                    ' Folding has to come first here too, because the flipped-side steps match
                    ' only the four right angles. They write index 1 at the mirrored row
                    ' PlateRowCount - RowLength + 1, with 0 and 180 swapped and 90 and 270 kept; for
                    ' example, with 3 rows, row 1 fills row 3 of the flipped side.
                    If ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) >= 360 Then
                        ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) - 360
                    End If
                    If ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) >= 360 Then
                        ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) - 360
                    End If
                    '_______OBRÓT PRZERZUCONE STRONY
                    If ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 0 Then ImpositionState.SideFlagGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 1) = 180
                    ' Every test reads index 0 at the current cell, while every write goes to
                    ' index 1 at the mirrored row, so no write here can change a later test. If
                    ' the folded value is not a right angle, the flipped cell keeps its earlier
                    ' contents.
                    If ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 180 Then ImpositionState.SideFlagGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 1) = 0
                    If ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 90 Then ImpositionState.SideFlagGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 1) = 90
                    If ImpositionState.SideFlagGrid(ColumnLength, RowLength, 1, 0) = 270 Then ImpositionState.SideFlagGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 1) = 270

                    ' The order angle follows the same row mapping. Outside preview with Add180 =
                    ' 0, an order of 90 stays 90 and lands at row PlateRowCount - RowLength + 1 of
                    ' the flipped side.
                    If ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 0 Then ImpositionState.SideOrderGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 1) = 180
                    If ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 180 Then ImpositionState.SideOrderGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 1) = 0
                    If ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 90 Then ImpositionState.SideOrderGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 1) = 90
                    If ImpositionState.SideOrderGrid(ColumnLength, RowLength, 1, 0) = 270 Then ImpositionState.SideOrderGrid(ColumnLength, ImpositionState.PlateRowCount - RowLength + 1, 1, 1) = 270

                    '_______WYRÓWNANIE PRZERZUCONE STRONY
                    If ImpositionState.PlateRowCount Mod 2 = 0 Then
                        ' With an even row count, the flipped-side label matches the direct-side
                        ' label. Like the angles, it sits at the cell's own position rather than
                        ' the mirrored row.
                        If ColumnLength Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextP
                        End If
                        ' Both sides take L for odd columns and P for even columns.
                        If ColumnLength Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = My.Resources.ResourceStrings.LocalizedTextP
                        End If
                        ' The direct side appends G for odd rows and D for even rows.
                        If RowLength Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextD
                        End If
                        ' The flipped side appends the same suffix, so with 2 rows, column 1 in
                        ' row 2 reads L then D on both sides.
                        If RowLength Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) & My.Resources.ResourceStrings.LocalizedTextD
                        End If
                    Else
                        '________WYRÓWNANIA
                        If ColumnLength Mod 2 = 1 Then
                            ' With an odd row count, the column choice is the same on both sides:
                            ' L for odd columns and P for even ones.
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = My.Resources.ResourceStrings.LocalizedTextP
                        End If
                        '_______WYRÓWNANIE PRZERZUCONE STRONY NIE PARZYSTE
                        If ColumnLength Mod 2 = 1 Then
                            ' Unlike pattern 5's odd case, the L/P choice for the flipped side is
                            ' not reversed here.
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = My.Resources.ResourceStrings.LocalizedTextP
                        End If

                        ' The direct side keeps the usual suffix: G for odd rows and D for even
                        ' rows.
                        If RowLength Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 0) & My.Resources.ResourceStrings.LocalizedTextD
                        End If

                        ' The flipped side reverses the row suffix: odd rows get D and even rows
                        ' get G. For example, with 3 rows, column 1 in row 1 is L then G on the
                        ' direct side and L then D on the flipped side.
                        If RowLength Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) & My.Resources.ResourceStrings.LocalizedTextD
                        Else
                            ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) = ImpositionState.SideLabelGrid(ColumnLength, RowLength, 1, 1) & My.Resources.ResourceStrings.LocalizedTextG
                        End If

                    End If

                Next
            Next
        End If
    End Sub

End Class
End Namespace
