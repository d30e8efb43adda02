' Splits one cell of a chain of three-dimensional Boolean grids held in SheetData into two cells
' of the next grid in the chain, and szereg picks the level. The chain runs impozycja,
' pages_colored, pages_cutlines_h, pages_cutlines_v, pages_cutmarks, pages_grid. At each level the
' parent cell is set False and its two children, at indices 2n and 2n+1 along one axis, are set
' True. Which axis is doubled alternates from level to level and depends on SheetData.jobType. The
' flags horizontal_flip, vertical_flip, DoubleSided and Mirrored each repeat the same split at a
' mirrored position, and all state read or written lives in SheetData.
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' The third grid index is the sheet side, and every side-switching block computes the other
    ''' side as Math.Abs(1 - kpage), so kpage 0 maps to 1 and 1 maps to 0; this needs a third
    ''' dimension of at least two whenever those flags are set. Children are written at kolumna*2+1
    ''' or wiersz*2+1, so the caller must pass a cell whose doubled index still fits the child grid,
    ''' or the write throws IndexOutOfRangeException. Values of szereg or jobType outside the
    ''' handled cases leave SheetData unchanged.
    ''' </summary>
    Sub Dzielenie_uzytka_kreator(ByVal szereg As Integer, ByVal kolumna As Integer, ByVal wiersz As Integer, ByVal kpage As Integer)

        ' For job types 1 and 3 the splitting axis alternates and starts with the second index:
        ' levels 2, 4 and 6 double the second index, and levels 3 and 5 double the first. Only
        ' these job types handle level 2, which is the only branch that changes impozycja.
        If SheetData.jobType = 3 Or SheetData.jobType = 1 Then

            ' Level 2 clears an impozycja cell and replaces it with two pages_colored cells
            ' stacked along the second index. For example, wiersz = 1 gives children at rows 2 and
            ' 3, with the column and side unchanged.
            If szereg = 2 Then
                SheetData.impozycja(kolumna, wiersz, kpage) = False
                ' The False write and the True writes go to different arrays, so they never
                ' overwrite each other. The four flag blocks below do not depend on each other or
                ' on their order either, because each one mirrors the original (kolumna, wiersz,
                ' kpage) rather than a cell written by an earlier block.
                SheetData.pages_colored(kolumna, wiersz * 2, kpage) = True
                SheetData.pages_colored(kolumna, wiersz * 2 + 1, kpage) = True

                ' horizontal_flip mirrors the first index on the same side: for a length L, index
                ' k maps to L - 1 - k. For example, with 3 columns kolumna = 0 maps to 2, and a
                ' middle column maps to itself, so its writes simply repeat.
                If SheetData.horizontal_flip Then
                    SheetData.impozycja(Math.Abs(SheetData.impozycja.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                    ' Each child is mirrored within its own grid's first-dimension length. This
                    ' level doubles only the second index, so the child keeps the same mirrored
                    ' column as its parent whenever both grids have that same length.
                    SheetData.pages_colored(Math.Abs(SheetData.pages_colored.GetLength(0) - 1 - kolumna), wiersz * 2, kpage) = True
                    SheetData.pages_colored(Math.Abs(SheetData.pages_colored.GetLength(0) - 1 - kolumna), wiersz * 2 + 1, kpage) = True
                End If
                ' vertical_flip mirrors the second index on the same side. On the doubled axis the
                ' child rows are mirrored within the child grid. With 2 parent rows and 4 child
                ' rows, wiersz = 0 gives children 0 and 1, and their mirrors are 3 and 2, which
                ' are exactly the children of the mirrored parent row 1. This match holds when the
                ' child length is twice the parent's.
                If SheetData.vertical_flip Then
                    SheetData.impozycja(kolumna, Math.Abs(SheetData.impozycja.GetLength(1) - 1 - wiersz), kpage) = False
                    ' The extra brackets around wiersz * 2 do not change the result, because
                    ' multiplication already binds tighter than subtraction.
                    SheetData.pages_colored(kolumna, Math.Abs(SheetData.pages_colored.GetLength(1) - 1 - (((wiersz) * 2))), kpage) = True
                    SheetData.pages_colored(kolumna, Math.Abs(SheetData.pages_colored.GetLength(1) - 1 - (((wiersz) * 2) + 1)), kpage) = True
                End If
                ' DoubleSided repeats the column mirror but writes on the other side, Math.Abs(1 -
                ' kpage); this block writes no same-side cell.
                If SheetData.DoubleSided Then
                    SheetData.impozycja(Math.Abs(SheetData.impozycja.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = False
                    SheetData.pages_colored(Math.Abs(SheetData.pages_colored.GetLength(0) - 1 - kolumna), wiersz * 2, Math.Abs(1 - kpage)) = True
                    SheetData.pages_colored(Math.Abs(SheetData.pages_colored.GetLength(0) - 1 - kolumna), wiersz * 2 + 1, Math.Abs(1 - kpage)) = True
                End If
                ' Mirrored repeats the row mirror on the opposite side. Each flag block applies a
                ' single mirror, so the four blocks together add at most four mirrored copies of
                ' the split.
                If SheetData.Mirrored Then
                    SheetData.impozycja(kolumna, Math.Abs(SheetData.impozycja.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = False
                    SheetData.pages_colored(kolumna, Math.Abs(SheetData.pages_colored.GetLength(1) - 1 - wiersz * 2), Math.Abs(1 - kpage)) = True
                    SheetData.pages_colored(kolumna, Math.Abs(SheetData.pages_colored.GetLength(1) - 1 - (((wiersz) * 2) + 1)), Math.Abs(1 - kpage)) = True
                End If

            End If

            ' Level 3 for job types 1 and 3 turns a pages_colored cell into two pages_cutlines_h
            ' cells side by side along the first index. For example, kolumna = 2 gives children at
            ' columns 4 and 5 in the same row.
            If szereg = 3 Then
                SheetData.pages_colored(kolumna, wiersz, kpage) = False
                SheetData.pages_cutlines_h(kolumna * 2, wiersz, kpage) = True
                SheetData.pages_cutlines_h(kolumna * 2 + 1, wiersz, kpage) = True

                ' The doubled axis here is the first one, so horizontal_flip mirrors the child
                ' columns inside pages_cutlines_h. With 6 child columns, children 4 and 5 map to 1
                ' and 0, while the parent column is mirrored inside pages_colored.
                If SheetData.horizontal_flip Then
                    SheetData.pages_colored(Math.Abs(SheetData.pages_colored.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                    SheetData.pages_cutlines_h(Math.Abs(SheetData.pages_cutlines_h.GetLength(0) - 1 - (kolumna * 2)), wiersz, kpage) = True
                    SheetData.pages_cutlines_h(Math.Abs(SheetData.pages_cutlines_h.GetLength(0) - 1 - (((kolumna * 2) + 1))), wiersz, kpage) = True
                End If
                ' vertical_flip mirrors only the row, which this level does not double, so both
                ' children share the mirrored row and keep columns 2*kolumna and 2*kolumna+1.
                If SheetData.vertical_flip Then
                    SheetData.pages_colored(kolumna, Math.Abs(SheetData.pages_colored.GetLength(1) - 1 - wiersz), kpage) = False
                    SheetData.pages_cutlines_h(kolumna * 2, Math.Abs(SheetData.pages_cutlines_h.GetLength(1) - 1 - wiersz), kpage) = True
                    SheetData.pages_cutlines_h(((kolumna * 2) + 1), Math.Abs(SheetData.pages_cutlines_h.GetLength(1) - 1 - wiersz), kpage) = True
                End If
                ' Same column mirror as the horizontal_flip block, written on the opposite side.
                If SheetData.DoubleSided Then
                    SheetData.pages_colored(Math.Abs(SheetData.pages_colored.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = False
                    SheetData.pages_cutlines_h(Math.Abs(SheetData.pages_cutlines_h.GetLength(0) - 1 - (kolumna * 2)), wiersz, Math.Abs(1 - kpage)) = True
                    SheetData.pages_cutlines_h(Math.Abs(SheetData.pages_cutlines_h.GetLength(0) - 1 - (((kolumna * 2) + 1))), wiersz, Math.Abs(1 - kpage)) = True
                End If
                ' Row mirror on the opposite side. The children keep their unmirrored columns
                ' 2*kolumna and 2*kolumna+1.
                If SheetData.Mirrored Then
                    SheetData.pages_colored(kolumna, Math.Abs(SheetData.pages_colored.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = False
                    SheetData.pages_cutlines_h(kolumna * 2, Math.Abs(SheetData.pages_cutlines_h.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = True
                    SheetData.pages_cutlines_h((kolumna * 2 + 1), Math.Abs(SheetData.pages_cutlines_h.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = True
                End If
            End If


            ' Level 4 for job types 1 and 3 splits a pages_cutlines_h cell into two
            ' pages_cutlines_v cells along the second index, the same pattern as level 2 one grid
            ' further down.
            If szereg = 4 Then

                SheetData.pages_cutlines_h(kolumna, wiersz, kpage) = False
                SheetData.pages_cutlines_v(kolumna, wiersz * 2, kpage) = True
                SheetData.pages_cutlines_v(kolumna, wiersz * 2 + 1, kpage) = True

                ' The first index is not doubled at this level, so the column-mirror blocks mirror
                ' kolumna directly in both pages_cutlines_h and pages_cutlines_v.
                If SheetData.horizontal_flip Then
                    SheetData.pages_cutlines_h(Math.Abs(SheetData.pages_cutlines_h.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                    SheetData.pages_cutlines_v(Math.Abs(SheetData.pages_cutlines_v.GetLength(0) - 1 - kolumna), wiersz * 2, kpage) = True
                    SheetData.pages_cutlines_v(Math.Abs(SheetData.pages_cutlines_v.GetLength(0) - 1 - kolumna), wiersz * 2 + 1, kpage) = True
                End If
                ' Worked example of a doubled-row mirror: if pages_cutlines_v has 6 rows and
                ' wiersz = 2, the children are rows 4 and 5, and they mirror to rows 1 and 0.
                If SheetData.vertical_flip Then
                    SheetData.pages_cutlines_h(kolumna, Math.Abs(SheetData.pages_cutlines_h.GetLength(1) - 1 - wiersz), kpage) = False
                    SheetData.pages_cutlines_v(kolumna, Math.Abs(SheetData.pages_cutlines_v.GetLength(1) - 1 - (((wiersz) * 2))), kpage) = True
                    SheetData.pages_cutlines_v(kolumna, Math.Abs(SheetData.pages_cutlines_v.GetLength(1) - 1 - (((wiersz) * 2) + 1)), kpage) = True
                End If
                If SheetData.DoubleSided Then
                    ' The opposite-side column mirror mirrors the parent and both children within
                    ' their own grids' first-dimension lengths.
                    SheetData.pages_cutlines_h(Math.Abs(SheetData.pages_cutlines_h.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = False
                    SheetData.pages_cutlines_v(Math.Abs(SheetData.pages_cutlines_v.GetLength(0) - 1 - kolumna), wiersz * 2, Math.Abs(1 - kpage)) = True
                    SheetData.pages_cutlines_v(Math.Abs(SheetData.pages_cutlines_v.GetLength(0) - 1 - kolumna), wiersz * 2 + 1, Math.Abs(1 - kpage)) = True
                End If
                If SheetData.Mirrored Then
                    SheetData.pages_cutlines_h(kolumna, Math.Abs(SheetData.pages_cutlines_h.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = False
                    SheetData.pages_cutlines_v(kolumna, Math.Abs(SheetData.pages_cutlines_v.GetLength(1) - 1 - (wiersz * 2)), Math.Abs(1 - kpage)) = True
                    SheetData.pages_cutlines_v(kolumna, Math.Abs(SheetData.pages_cutlines_v.GetLength(1) - 1 - ((wiersz) * 2 + 1)), Math.Abs(1 - kpage)) = True
                End If

            End If
            ' Level 5 for job types 1 and 3 splits a pages_cutlines_v cell into two pages_cutmarks
            ' cells along the first index, the same pattern as level 3.
            If szereg = 5 Then
                SheetData.pages_cutlines_v(kolumna, wiersz, kpage) = False
                SheetData.pages_cutmarks(kolumna * 2, wiersz, kpage) = True
                SheetData.pages_cutmarks(kolumna * 2 + 1, wiersz, kpage) = True
                If SheetData.horizontal_flip Then
                    SheetData.pages_cutlines_v(Math.Abs(SheetData.pages_cutlines_v.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                    ' Math.Abs(L - 1 - kolumna * 2) groups as (L - 1) - (kolumna * 2) by operator
                    ' precedence, so it gives the same index as the bracketed forms on
                    ' neighbouring lines.
                    SheetData.pages_cutmarks(Math.Abs(SheetData.pages_cutmarks.GetLength(0) - 1 - kolumna * 2), wiersz, kpage) = True
                    SheetData.pages_cutmarks(Math.Abs(SheetData.pages_cutmarks.GetLength(0) - 1 - ((kolumna * 2) + 1)), wiersz, kpage) = True
                End If
                If SheetData.vertical_flip Then

                    ' The row is not doubled at this level, so the parent and both children use
                    ' the same mirrored row formula, each against its own grid's second-dimension
                    ' length.
                    SheetData.pages_cutlines_v(kolumna, Math.Abs(SheetData.pages_cutlines_v.GetLength(1) - 1 - wiersz), kpage) = False
                    SheetData.pages_cutmarks(kolumna * 2, Math.Abs(SheetData.pages_cutmarks.GetLength(1) - 1 - wiersz), kpage) = True
                    SheetData.pages_cutmarks((((kolumna * 2) + 1)), Math.Abs(SheetData.pages_cutmarks.GetLength(1) - 1 - wiersz), kpage) = True
                End If
                ' The children's columns are mirrored within pages_cutmarks and written on the
                ' opposite side.
                If SheetData.DoubleSided Then
                    SheetData.pages_cutlines_v(Math.Abs(SheetData.pages_cutlines_v.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = False
                    SheetData.pages_cutmarks(Math.Abs(SheetData.pages_cutmarks.GetLength(0) - 1 - (kolumna * 2)), wiersz, Math.Abs(1 - kpage)) = True
                    SheetData.pages_cutmarks(Math.Abs(SheetData.pages_cutmarks.GetLength(0) - 1 - (((kolumna * 2) + 1))), wiersz, Math.Abs(1 - kpage)) = True
                End If
                If SheetData.Mirrored Then
                    SheetData.pages_cutlines_v(kolumna, Math.Abs(SheetData.pages_cutlines_v.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = False
                    SheetData.pages_cutmarks(kolumna * 2, Math.Abs(SheetData.pages_cutmarks.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = True
                    SheetData.pages_cutmarks((kolumna * 2 + 1), Math.Abs(SheetData.pages_cutmarks.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = True
                End If
            End If
            ' Level 6 for job types 1 and 3 splits a pages_cutmarks cell into two pages_grid cells
            ' along the second index. pages_grid is the last grid in the chain, and no branch of
            ' this method clears its cells.
            If szereg = 6 Then
                SheetData.pages_cutmarks(kolumna, wiersz, kpage) = False
                SheetData.pages_grid(kolumna, wiersz * 2, kpage) = True
                SheetData.pages_grid(kolumna, wiersz * 2 + 1, kpage) = True

                ' The column is not doubled at this level, so kolumna is mirrored the same way in
                ' pages_cutmarks and pages_grid.
                If SheetData.horizontal_flip Then
                    SheetData.pages_cutmarks(Math.Abs(SheetData.pages_cutmarks.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                    SheetData.pages_grid(Math.Abs(SheetData.pages_grid.GetLength(0) - 1 - kolumna), wiersz * 2, kpage) = True
                    SheetData.pages_grid(Math.Abs(SheetData.pages_grid.GetLength(0) - 1 - kolumna), wiersz * 2 + 1, kpage) = True

                End If
                ' The child rows are mirrored inside pages_grid. With 4 rows and wiersz = 1,
                ' children 2 and 3 map to 1 and 0.
                If SheetData.vertical_flip Then
                    SheetData.pages_cutmarks(kolumna, Math.Abs(SheetData.pages_cutmarks.GetLength(1) - 1 - wiersz), kpage) = False
                    SheetData.pages_grid(kolumna, Math.Abs(SheetData.pages_grid.GetLength(1) - 1 - ((wiersz * 2))), kpage) = True
                    SheetData.pages_grid(kolumna, Math.Abs(SheetData.pages_grid.GetLength(1) - 1 - ((wiersz * 2) + 1)), kpage) = True

                End If
                If SheetData.DoubleSided Then
                    SheetData.pages_cutmarks(Math.Abs(SheetData.pages_cutmarks.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = False
                    SheetData.pages_grid(Math.Abs(SheetData.pages_grid.GetLength(0) - 1 - kolumna), wiersz * 2, Math.Abs(1 - kpage)) = True
                    SheetData.pages_grid(Math.Abs(SheetData.pages_grid.GetLength(0) - 1 - kolumna), wiersz * 2 + 1, Math.Abs(1 - kpage)) = True

                End If
                If SheetData.Mirrored Then
                    SheetData.pages_cutmarks(kolumna, Math.Abs(SheetData.pages_cutmarks.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = False
                    SheetData.pages_grid(kolumna, Math.Abs(SheetData.pages_grid.GetLength(1) - 1 - wiersz * 2), Math.Abs(1 - kpage)) = True
                    SheetData.pages_grid(kolumna, Math.Abs(SheetData.pages_grid.GetLength(1) - 1 - ((wiersz * 2) + 1)), Math.Abs(1 - kpage)) = True
                End If
            End If
        End If

        ' For job type 2 the axes start on the other side: levels 3 and 5 double the second index,
        ' and levels 4 and 6 double the first. Level 2 is not handled, so impozycja is never
        ' changed for this job type. For any given szereg, the axis doubled here is the one that
        ' job types 1 and 3 leave alone.
        If SheetData.jobType = 2 Then
            If szereg = 3 Then
                SheetData.pages_colored(kolumna, wiersz, kpage) = False
                ' For example, wiersz = 1 gives pages_cutlines_h rows 2 and 3 in column kolumna,
                ' whereas job types 1 and 3 would give columns 2*kolumna and 2*kolumna+1 in row
                ' wiersz.
                SheetData.pages_cutlines_h(kolumna, wiersz * 2, kpage) = True
                SheetData.pages_cutlines_h(kolumna, wiersz * 2 + 1, kpage) = True

                ' The column is not doubled here, so the parent and both children take the same
                ' mirrored column in their own grids.
                If SheetData.horizontal_flip Then
                    SheetData.pages_colored(Math.Abs(SheetData.pages_colored.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                    SheetData.pages_cutlines_h(Math.Abs(SheetData.pages_cutlines_h.GetLength(0) - 1 - kolumna), wiersz * 2, kpage) = True
                    SheetData.pages_cutlines_h(Math.Abs(SheetData.pages_cutlines_h.GetLength(0) - 1 - kolumna), wiersz * 2 + 1, kpage) = True
                End If
                If SheetData.vertical_flip Then
                    SheetData.pages_colored(kolumna, Math.Abs(SheetData.pages_colored.GetLength(1) - 1 - wiersz), kpage) = False
                    SheetData.pages_cutlines_h(kolumna, Math.Abs(SheetData.pages_cutlines_h.GetLength(1) - 1 - ((wiersz) * 2)), kpage) = True
                    SheetData.pages_cutlines_h(kolumna, Math.Abs(SheetData.pages_cutlines_h.GetLength(1) - 1 - ((wiersz * 2) + 1)), kpage) = True
                End If
                ' The column mirror is written on the opposite side, and both child rows keep
                ' wiersz*2 and wiersz*2+1.
                If SheetData.DoubleSided Then
                    SheetData.pages_colored(Math.Abs(SheetData.pages_colored.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = False
                    SheetData.pages_cutlines_h(Math.Abs(SheetData.pages_cutlines_h.GetLength(0) - 1 - kolumna), wiersz * 2, Math.Abs(1 - kpage)) = True
                    SheetData.pages_cutlines_h(Math.Abs(SheetData.pages_cutlines_h.GetLength(0) - 1 - kolumna), wiersz * 2 + 1, Math.Abs(1 - kpage)) = True
                End If
                If SheetData.Mirrored Then
                    SheetData.pages_colored(kolumna, Math.Abs(SheetData.pages_colored.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = False
                    SheetData.pages_cutlines_h(kolumna, Math.Abs(SheetData.pages_cutlines_h.GetLength(1) - 1 - wiersz * 2), Math.Abs(1 - kpage)) = True
                    SheetData.pages_cutlines_h(kolumna, Math.Abs(SheetData.pages_cutlines_h.GetLength(1) - 1 - ((wiersz * 2) + 1)), Math.Abs(1 - kpage)) = True
                End If
            End If
            ' Level 4 for job type 2 splits a pages_cutlines_h cell along the first index into
            ' pages_cutlines_v columns 2*kolumna and 2*kolumna+1.
            If szereg = 4 Then

                SheetData.pages_cutlines_h(kolumna, wiersz, kpage) = False
                SheetData.pages_cutlines_v(kolumna * 2, wiersz, kpage) = True
                SheetData.pages_cutlines_v(kolumna * 2 + 1, wiersz, kpage) = True


                If SheetData.horizontal_flip Then
                    SheetData.pages_cutlines_h(Math.Abs(SheetData.pages_cutlines_h.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                    ' 2 * kolumna is the same child column as kolumna * 2 elsewhere. For a child
                    ' length of 4 and kolumna = 1, the mirrored pair is 4-1-2 = 1 and 4-1-3 = 0.
                    SheetData.pages_cutlines_v(Math.Abs(SheetData.pages_cutlines_v.GetLength(0) - 1 - ((2 * kolumna))), wiersz, kpage) = True
                    SheetData.pages_cutlines_v(Math.Abs(SheetData.pages_cutlines_v.GetLength(0) - 1 - ((2 * kolumna) + 1)), wiersz, kpage) = True
                End If
                If SheetData.vertical_flip Then
                    SheetData.pages_cutlines_h(kolumna, Math.Abs(SheetData.pages_cutlines_h.GetLength(1) - 1 - wiersz), kpage) = False
                    SheetData.pages_cutlines_v((kolumna * 2), Math.Abs(SheetData.pages_cutlines_v.GetLength(1) - 1 - wiersz), kpage) = True
                    SheetData.pages_cutlines_v((kolumna * 2 + 1), Math.Abs(SheetData.pages_cutlines_v.GetLength(1) - 1 - wiersz), kpage) = True
                End If
                ' On the opposite side the doubled columns are mirrored exactly as in the
                ' horizontal_flip block above.
                If SheetData.DoubleSided Then
                    SheetData.pages_cutlines_h(Math.Abs(SheetData.pages_cutlines_h.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = False
                    SheetData.pages_cutlines_v(Math.Abs(SheetData.pages_cutlines_v.GetLength(0) - 1 - ((2 * kolumna))), wiersz, Math.Abs(1 - kpage)) = True
                    SheetData.pages_cutlines_v(Math.Abs(SheetData.pages_cutlines_v.GetLength(0) - 1 - ((2 * kolumna) + 1)), wiersz, Math.Abs(1 - kpage)) = True
                End If
                ' Only the row is mirrored here, and the children keep their unmirrored columns on
                ' the opposite side.
                If SheetData.Mirrored Then
                    SheetData.pages_cutlines_h(kolumna, Math.Abs(SheetData.pages_cutlines_h.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = False
                    SheetData.pages_cutlines_v((kolumna * 2), Math.Abs(SheetData.pages_cutlines_v.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = True
                    SheetData.pages_cutlines_v((kolumna * 2 + 1), Math.Abs(SheetData.pages_cutlines_v.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = True
                End If
            End If
            ' Level 5 for job type 2 splits a pages_cutlines_v cell along the second index into
            ' pages_cutmarks rows wiersz*2 and wiersz*2+1.
            If szereg = 5 Then
                SheetData.pages_cutlines_v(kolumna, wiersz, kpage) = False
                SheetData.pages_cutmarks(kolumna, wiersz * 2, kpage) = True
                SheetData.pages_cutmarks(kolumna, wiersz * 2 + 1, kpage) = True
                If SheetData.horizontal_flip Then
                    SheetData.pages_cutlines_v(Math.Abs(SheetData.pages_cutlines_v.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                    SheetData.pages_cutmarks(Math.Abs(SheetData.pages_cutmarks.GetLength(0) - 1 - kolumna), wiersz * 2, kpage) = True
                    SheetData.pages_cutmarks(Math.Abs(SheetData.pages_cutmarks.GetLength(0) - 1 - kolumna), wiersz * 2 + 1, kpage) = True
                End If
                If SheetData.vertical_flip Then

                    SheetData.pages_cutlines_v(kolumna, Math.Abs(SheetData.pages_cutlines_v.GetLength(1) - 1 - wiersz), kpage) = False
                    ' Since L - 1 - wiersz * 2 groups as (L - 1) - (wiersz * 2), with 4 rows and
                    ' wiersz = 0 the children 0 and 1 mirror to 3 and 2.
                    SheetData.pages_cutmarks(kolumna, Math.Abs(SheetData.pages_cutmarks.GetLength(1) - 1 - wiersz * 2), kpage) = True
                    SheetData.pages_cutmarks(kolumna, Math.Abs(SheetData.pages_cutmarks.GetLength(1) - 1 - ((wiersz * 2) + 1)), kpage) = True
                End If
                If SheetData.DoubleSided Then
                    SheetData.pages_cutlines_v(Math.Abs(SheetData.pages_cutlines_v.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = False
                    SheetData.pages_cutmarks(Math.Abs(SheetData.pages_cutmarks.GetLength(0) - 1 - kolumna), wiersz * 2, Math.Abs(1 - kpage)) = True
                    SheetData.pages_cutmarks(Math.Abs(SheetData.pages_cutmarks.GetLength(0) - 1 - kolumna), wiersz * 2 + 1, Math.Abs(1 - kpage)) = True
                End If
                If SheetData.Mirrored Then
                    SheetData.pages_cutlines_v(kolumna, Math.Abs(SheetData.pages_cutlines_v.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = False
                    SheetData.pages_cutmarks(kolumna, Math.Abs(SheetData.pages_cutmarks.GetLength(1) - 1 - wiersz * 2), Math.Abs(1 - kpage)) = True
                    SheetData.pages_cutmarks(kolumna, Math.Abs(SheetData.pages_cutmarks.GetLength(1) - 1 - ((wiersz * 2) + 1)), Math.Abs(1 - kpage)) = True
                End If
            End If
            ' Level 6 for job type 2 splits a pages_cutmarks cell along the first index into
            ' pages_grid columns 2*kolumna and 2*kolumna+1.
            If szereg = 6 Then
                SheetData.pages_cutmarks(kolumna, wiersz, kpage) = False
                SheetData.pages_grid((kolumna * 2), wiersz, kpage) = True
                SheetData.pages_grid((kolumna * 2 + 1), wiersz, kpage) = True

                ' The doubled columns are mirrored inside pages_grid, while the parent column is
                ' mirrored inside pages_cutmarks.
                If SheetData.horizontal_flip Then
                    SheetData.pages_cutmarks(Math.Abs(SheetData.pages_cutmarks.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                    SheetData.pages_grid(Math.Abs(SheetData.pages_grid.GetLength(0) - 1 - ((kolumna * 2))), wiersz, kpage) = True
                    SheetData.pages_grid(Math.Abs(SheetData.pages_grid.GetLength(0) - 1 - ((kolumna * 2) + 1)), wiersz, kpage) = True

                End If
                ' Only the row changes here, and it is mirrored in each grid against that grid's
                ' own second-dimension length.
                If SheetData.vertical_flip Then
                    SheetData.pages_cutmarks(kolumna, Math.Abs(SheetData.pages_cutmarks.GetLength(1) - 1 - wiersz), kpage) = False
                    SheetData.pages_grid((kolumna * 2), Math.Abs(SheetData.pages_grid.GetLength(1) - 1 - wiersz), kpage) = True
                    SheetData.pages_grid((kolumna * 2 + 1), Math.Abs(SheetData.pages_grid.GetLength(1) - 1 - wiersz), kpage) = True

                End If
                If SheetData.DoubleSided Then
                    SheetData.pages_cutmarks(Math.Abs(SheetData.pages_cutmarks.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = False
                    SheetData.pages_grid(Math.Abs(SheetData.pages_grid.GetLength(0) - 1 - ((kolumna * 2))), wiersz, Math.Abs(1 - kpage)) = True
                    SheetData.pages_grid(Math.Abs(SheetData.pages_grid.GetLength(0) - 1 - ((kolumna * 2) + 1)), wiersz, Math.Abs(1 - kpage)) = True

                End If
                ' With a split on the first index, this block mirrors only the row, and the
                ' children keep columns 2*kolumna and 2*kolumna+1 on the opposite side.
                If SheetData.Mirrored Then

                    SheetData.pages_cutmarks(kolumna, Math.Abs(SheetData.pages_cutmarks.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = False
                    SheetData.pages_grid((kolumna * 2), Math.Abs(SheetData.pages_grid.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = True
                    SheetData.pages_grid((kolumna * 2 + 1), Math.Abs(SheetData.pages_grid.GetLength(1) - 1 - wiersz), Math.Abs(1 - kpage)) = True

                End If
            End If
        End If

    End Sub

End Class
End Namespace
