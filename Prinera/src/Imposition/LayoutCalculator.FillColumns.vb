' Writes page numbers into the shared per-group-size tables of LayoutCalculator, choosing the
' table by GroupSize (2, 4, 8, 12 or 16) and indexing each one as (row within a group, column).
' Two routines fill only column 1: one numbers its rows in sequence from 1, and the other takes
' the first half of the rows from the front of a d-page run and the second half from its back. The
' third routine fills columns 1 to d \ GroupSize. It pairs front and back pages and, for 8, 12 and
' 16, shifts the middle rows by ByeCount. For 12 it also shifts them by FullGroupCount, in a way
' chosen by the matching Mode string. GroupSize, ByeCount, FullGroupCount and Mode are only read
' here, so they and the table sizes must be set before these routines run, and any other GroupSize
' leaves every table unchanged.
Namespace Imposition
Partial Module LayoutCalculator

    ''' <summary>
    ''' Fills column 1 only: the first GroupSize/2 rows count up from 1 and the rest are the last
    ''' GroupSize/2 pages ending at d, so for GroupSize 8 and d = 16 rows 1 to 8 get 1, 2, 3, 4, 13,
    ''' 14, 15, 16.
    ''' </summary>
    Public Sub FillFirstColumnMirrored(ByVal d As Integer)
        Dim i As Integer
        ' i stays 1, so only column 1 is written and every other column keeps whatever it held.
        i = 1
        Select Case GroupSize

            ' For two pages d plays no part, so column 1 is always 1, 2, the same result as the
            ' linear fill.
            Case 2
#Region " 2 stronnice "
                ' Row indices written as n - 1 evaluate to 2, 3 and so on, so the rows stay
                ' contiguous from 1 to GroupSize.
                TwoPageGroupTable(1, i) = 1 + (i - 1) * 2
                TwoPageGroupTable(3 - 1, i) = 2 + (i - 1) * 2
#End Region

            Case 4
#Region " 4 stronnice "
                ' With d = 12 the column is 1, 2, 11, 12, because with i = 1 the expressions d - 2
                ' * i + 1 and d - 2 * i + 2 give the last two pages.
                FourPageGroupTable(1, i) = 2 * i - 2 + 1
                FourPageGroupTable(3 - 1, i) = 2 * i - 2 + 2
                FourPageGroupTable(4 - 1, i) = d - 2 * i + 1
                FourPageGroupTable(5 - 1, i) = d - 2 * i + 2
#End Region

            Case 8
#Region " 8 stronnic "
                EightPageGroupTable(1, i) = 4 * i - 4 + 1
                EightPageGroupTable(3 - 1, i) = 4 * i - 4 + 2
                EightPageGroupTable(4 - 1, i) = 4 * i - 4 + 3
                EightPageGroupTable(5 - 1, i) = 4 * i - 4 + 4
                ' Rows 5 to 8 hold d - 3 through d, so d must be at least 8 for them not to repeat
                ' or undercut the front rows.
                EightPageGroupTable(6 - 1, i) = d - 4 * i + 1
                EightPageGroupTable(7 - 1, i) = d - 4 * i + 2
                EightPageGroupTable(8 - 1, i) = d - 4 * i + 3
                EightPageGroupTable(9 - 1, i) = d - 4 * i + 4
#End Region

            Case 12
#Region " 12 stronnic "
                TwelvePageGroupTable(1, i) = i * 6 - 6 + 1
                TwelvePageGroupTable(3 - 1, i) = i * 6 - 6 + 2
                TwelvePageGroupTable(4 - 1, i) = i * 6 - 6 + 3
                TwelvePageGroupTable(5 - 1, i) = i * 6 - 6 + 4
                TwelvePageGroupTable(6 - 1, i) = i * 6 - 6 + 5
                TwelvePageGroupTable(7 - 1, i) = i * 6 - 6 + 6
                ' Rows 7 to 12 hold the last six pages, so with d = 24 they get 19 to 24.
                TwelvePageGroupTable(8 - 1, i) = d - 6 * i + 1
                TwelvePageGroupTable(9 - 1, i) = d - 6 * i + 2
                TwelvePageGroupTable(10 - 1, i) = d - 6 * i + 3
                TwelvePageGroupTable(11 - 1, i) = d - 6 * i + 4
                TwelvePageGroupTable(12 - 1, i) = d - 6 * i + 5
                TwelvePageGroupTable(13 - 1, i) = d - 6 * i + 6
#End Region

            Case 16
#Region " 16 stronnic "
                SixteenPageGroupTable(1, i) = i * 8 - 8 + 1
                SixteenPageGroupTable(3 - 1, i) = i * 8 - 8 + 2
                SixteenPageGroupTable(4 - 1, i) = i * 8 - 8 + 3
                SixteenPageGroupTable(5 - 1, i) = i * 8 - 8 + 4
                SixteenPageGroupTable(6 - 1, i) = i * 8 - 8 + 5
                SixteenPageGroupTable(7 - 1, i) = i * 8 - 8 + 6
                SixteenPageGroupTable(8 - 1, i) = i * 8 - 8 + 7
                SixteenPageGroupTable(9 - 1, i) = i * 8 - 8 + 8
                ' Rows 9 to 16 hold the last eight pages, so with d = 32 they get 25 to 32.
                SixteenPageGroupTable(10 - 1, i) = d - 8 * i + 1
                SixteenPageGroupTable(11 - 1, i) = d - 8 * i + 2
                SixteenPageGroupTable(12 - 1, i) = d - 8 * i + 3
                SixteenPageGroupTable(13 - 1, i) = d - 8 * i + 4
                SixteenPageGroupTable(14 - 1, i) = d - 8 * i + 5
                SixteenPageGroupTable(15 - 1, i) = d - 8 * i + 6
                SixteenPageGroupTable(16 - 1, i) = d - 8 * i + 7
                SixteenPageGroupTable(17 - 1, i) = d - 8 * i + 8

#End Region

        End Select
    End Sub


    ''' <summary>
    ''' Fills column 1 only, with 1 to GroupSize in row order: because i is 1, every (i * n - n)
    ''' term is 0 and d never enters the result.
    ''' </summary>
    Public Sub FillFirstColumnLinear(ByVal d As Integer)
        Dim i As Integer
        i = 1
        Select Case GroupSize

            Case 2
#Region " 2 stronnice "

                TwoPageGroupTable(1, i) = 1 + (i - 1) * 2
                TwoPageGroupTable(2, i) = 2 + (i - 1) * 2

#End Region


            Case 4

#Region " 4 stronnice "
                FourPageGroupTable(1, i) = (4 * i - 4) + 1
                FourPageGroupTable(2, i) = (4 * i - 4) + 2
                FourPageGroupTable(3, i) = (4 * i - 4) + 3
                FourPageGroupTable(4, i) = (4 * i - 4) + 4

#End Region

            Case 8

#Region " 8 stronnic "
                EightPageGroupTable(1, i) = (8 * i - 8) + 1
                EightPageGroupTable(2, i) = (8 * i - 8) + 2
                EightPageGroupTable(3, i) = (8 * i - 8) + 3
                EightPageGroupTable(4, i) = (8 * i - 8) + 4
                EightPageGroupTable(5, i) = (8 * i - 8) + 5
                EightPageGroupTable(6, i) = (8 * i - 8) + 6
                EightPageGroupTable(7, i) = (8 * i - 8) + 7
                EightPageGroupTable(8, i) = (8 * i - 8) + 8

#End Region


            Case 12

#Region " 12 stronnic "
                TwelvePageGroupTable(1, i) = (i * 12 - 12) + 1
                TwelvePageGroupTable(2, i) = (i * 12 - 12) + 2
                TwelvePageGroupTable(3, i) = (i * 12 - 12) + 3
                TwelvePageGroupTable(4, i) = (i * 12 - 12) + 4
                TwelvePageGroupTable(5, i) = (i * 12 - 12) + 5
                TwelvePageGroupTable(6, i) = (i * 12 - 12) + 6
                TwelvePageGroupTable(7, i) = (i * 12 - 12) + 7
                TwelvePageGroupTable(8, i) = (i * 12 - 12) + 8
                TwelvePageGroupTable(9, i) = (i * 12 - 12) + 9
                TwelvePageGroupTable(10, i) = (i * 12 - 12) + 10
                TwelvePageGroupTable(11, i) = (i * 12 - 12) + 11
                TwelvePageGroupTable(12, i) = (i * 12 - 12) + 12

#End Region

            Case 16
#Region " 16 stronnic "
                SixteenPageGroupTable(1, i) = (i * 16 - 16) + 1
                SixteenPageGroupTable(2, i) = (i * 16 - 16) + 2
                SixteenPageGroupTable(3, i) = (i * 16 - 16) + 3
                SixteenPageGroupTable(4, i) = (i * 16 - 16) + 4
                SixteenPageGroupTable(5, i) = (i * 16 - 16) + 5
                SixteenPageGroupTable(6, i) = (i * 16 - 16) + 6
                SixteenPageGroupTable(7, i) = (i * 16 - 16) + 7
                SixteenPageGroupTable(8, i) = (i * 16 - 16) + 8
                SixteenPageGroupTable(9, i) = (i * 16 - 16) + 9
                SixteenPageGroupTable(10, i) = (i * 16 - 16) + 10
                SixteenPageGroupTable(11, i) = (i * 16 - 16) + 11
                SixteenPageGroupTable(12, i) = (i * 16 - 16) + 12
                SixteenPageGroupTable(13, i) = (i * 16 - 16) + 13
                SixteenPageGroupTable(14, i) = (i * 16 - 16) + 14
                SixteenPageGroupTable(15, i) = (i * 16 - 16) + 15
                SixteenPageGroupTable(16, i) = (i * 16 - 16) + 16

#End Region

        End Select

    End Sub

    ''' <summary>
    ''' Fills columns 1 to d \ GroupSize. Integer division drops any pages past the last full group,
    ''' and if d &lt; GroupSize the loop never runs and the table keeps its contents. The table's
    ''' second dimension must reach d \ GroupSize, or the write throws IndexOutOfRangeException.
    ''' </summary>
    Public Sub FillAllColumns(ByVal d As Integer)
        Dim i As Integer
        Select Case GroupSize
            Case 2
#Region " 2 stronnice "

                ' Column i gets pages 2i - 1 and 2i, so with d = 6 the columns are (1, 2), (3, 4)
                ' and (5, 6).
                For i = 1 To d \ 2

                    TwoPageGroupTable(1, i) = 1 + (i - 1) * 2
                    TwoPageGroupTable(2, i) = 2 + (i - 1) * 2
                Next

#End Region

            Case 4

#Region " 4 stronnice "

                ' With d = 8, column 1 is 1, 2, 7, 8 and column 2 is 3, 4, 5, 6: two pages from
                ' the front and two from the back move inward by 2 per column.
                For i = 1 To d \ 4
                    FourPageGroupTable(1, i) = 1 + (i - 1) * 2
                    FourPageGroupTable(2, i) = 2 + (i - 1) * 2
                    FourPageGroupTable(3, i) = d - 1 - (i - 1) * 2
                    FourPageGroupTable(4, i) = d - (i - 1) * 2
                Next

#End Region

            Case 8

#Region " 8 stronnic "

                ' With d = 16 and ByeCount = 0, column 1 is 1, 2, 8, 7, 9, 10, 16, 15 and column 2
                ' is 3, 4, 6, 5, 11, 12, 14, 13, covering all 16 pages once.
                For i = 1 To d \ 8

                    EightPageGroupTable(1, i) = 1 + (i - 1) * 2
                    EightPageGroupTable(2, i) = 2 + (i - 1) * 2
                    ' ByeCount \ 2 lowers rows 3 and 4 and raises rows 5 and 6 by the same amount.
                    ' With d = 16 and ByeCount = 2, column 1 skips pages 8 and 9, and an odd
                    ' ByeCount is truncated.
                    EightPageGroupTable(3, i) = d \ 2 - (i - 1) * 2 - (ByeCount \ 2)
                    EightPageGroupTable(4, i) = d \ 2 - (i - 1) * 2 - 1 - (ByeCount \ 2)

                    ' Rows 7 and 8 are set before 5 and 6, but no row here reads another, so this
                    ' order has no effect.
                    EightPageGroupTable(7, i) = d - (i - 1) * 2
                    EightPageGroupTable(8, i) = d - 1 - (i - 1) * 2

                    EightPageGroupTable(5, i) = d \ 2 + (i - 1) * 2 + 1 + (ByeCount \ 2)
                    EightPageGroupTable(6, i) = d \ 2 + (i - 1) * 2 + 2 + (ByeCount \ 2)
                Next

#End Region


            Case 12

#Region " 12 stronnic "

                ' Rows 1 and 2 take the outermost pair for column i and rows 3 to 6 depend on
                ' Mode. Rows 7 to 12 are then set from rows 1 to 6 by plus or minus 1, so in each
                ' block they must stay after rows 3 to 6.
                For i = 1 To d \ 12

                    TwelvePageGroupTable(1, i) = 1 + (i - 1) * 2
                    TwelvePageGroupTable(2, i) = d - (i - 1) * 2


                    ' The three If blocks are independent rather than ElseIf, so a Mode matching
                    ' none leaves rows 3 to 12 as they were; because Or does not short-circuit,
                    ' every LookupString call in a condition runs.
                    If Mode = StringTable.StringTable.LookupString(76062) Or Mode = StringTable.StringTable.LookupString(76088) Then

                        ' With d = 24, FullGroupCount = 2 and ByeCount = 0, this block gives
                        ' column 1 as 1, 24, 12, 13, 5, 20, 2, 23, 6, 19, 11, 14 and column 2 as
                        ' 3, 22, 10, 15, 7, 18, 4, 21, 8, 17, 9, 16.
                        TwelvePageGroupTable(3, i) = d \ 2 - (i - 1) * 2 - (ByeCount \ 2)
                        TwelvePageGroupTable(4, i) = d \ 2 + (i - 1) * 2 + 1 + (ByeCount \ 2)

                        ' Rows 5 and 6 start FullGroupCount * 2 pages in from each end, so they
                        ' begin just past the front and back pages that rows 1, 2, 7 and 8 use
                        ' across FullGroupCount columns.
                        TwelvePageGroupTable(5, i) = FullGroupCount * 2 + (i - 1) * 2 + 1
                        TwelvePageGroupTable(6, i) = d - FullGroupCount * 2 - (i - 1) * 2

                        TwelvePageGroupTable(7, i) = TwelvePageGroupTable(1, i) + 1
                        TwelvePageGroupTable(8, i) = TwelvePageGroupTable(2, i) - 1

                        TwelvePageGroupTable(11, i) = TwelvePageGroupTable(3, i) - 1
                        TwelvePageGroupTable(12, i) = TwelvePageGroupTable(4, i) + 1

                        TwelvePageGroupTable(9, i) = TwelvePageGroupTable(5, i) + 1
                        TwelvePageGroupTable(10, i) = TwelvePageGroupTable(6, i) - 1

                    End If


                    ' Here rows 5 and 6 move toward the middle as i grows while rows 3 and 4 move
                    ' away from it. With d = 24, FullGroupCount = 2 and ByeCount = 0, column 1
                    ' becomes 1, 24, 8, 17, 16, 9, 2, 23, 15, 10, 7, 18.
                    If Mode = StringTable.StringTable.LookupString(76650) Or Mode = StringTable.StringTable.LookupString(76702) Or Mode = StringTable.StringTable.LookupString(76676) Then

                        TwelvePageGroupTable(3, i) = d \ 2 - (FullGroupCount * 2) - (i - 1) * 2 - (ByeCount \ 2)
                        TwelvePageGroupTable(4, i) = d \ 2 + (FullGroupCount * 2) + (i - 1) * 2 + 1 + (ByeCount \ 2)

                        TwelvePageGroupTable(5, i) = d \ 2 + ((FullGroupCount) - (i - 1)) * 2 + (ByeCount \ 2)
                        TwelvePageGroupTable(6, i) = d \ 2 - ((FullGroupCount) - (i - 1)) * 2 + 1 - (ByeCount \ 2)


                        TwelvePageGroupTable(7, i) = TwelvePageGroupTable(1, i) + 1
                        TwelvePageGroupTable(8, i) = TwelvePageGroupTable(2, i) - 1


                        TwelvePageGroupTable(11, i) = TwelvePageGroupTable(3, i) - 1
                        TwelvePageGroupTable(12, i) = TwelvePageGroupTable(4, i) + 1


                        ' Rows 9 and 10 take row 5 minus 1 and row 6 plus 1, the reverse of the
                        ' other two blocks, because rows 5 and 6 count inward here.
                        TwelvePageGroupTable(9, i) = TwelvePageGroupTable(5, i) - 1
                        TwelvePageGroupTable(10, i) = TwelvePageGroupTable(6, i) + 1


                    End If

                    ' In this block rows 3 and 4 carry the FullGroupCount * 2 offset from the ends
                    ' and rows 5 and 6 sit around the middle.
                    If Mode = StringTable.StringTable.LookupString(76286) Or Mode = StringTable.StringTable.LookupString(76330) Then

                        TwelvePageGroupTable(3, i) = FullGroupCount * 2 + (i - 1) * 2 + 1
                        TwelvePageGroupTable(4, i) = d - FullGroupCount * 2 - (i - 1) * 2

                        TwelvePageGroupTable(5, i) = d \ 2 - FullGroupCount * 2 + (i - 1) * 2 + 1 - (ByeCount \ 2)
                        TwelvePageGroupTable(6, i) = d \ 2 + FullGroupCount * 2 - (i - 1) * 2 + (ByeCount \ 2)

                        TwelvePageGroupTable(7, i) = TwelvePageGroupTable(1, i) + 1
                        TwelvePageGroupTable(8, i) = TwelvePageGroupTable(2, i) - 1

                        ' Rows 11 and 12 step from rows 3 and 4 by plus 1 and minus 1, the reverse
                        ' of the other blocks, because rows 3 and 4 count from the ends here.
                        TwelvePageGroupTable(11, i) = TwelvePageGroupTable(3, i) + 1
                        TwelvePageGroupTable(12, i) = TwelvePageGroupTable(4, i) - 1

                        TwelvePageGroupTable(9, i) = TwelvePageGroupTable(5, i) + 1
                        TwelvePageGroupTable(10, i) = TwelvePageGroupTable(6, i) - 1

                    End If


                Next

#End Region

            Case 16

#Region " 16 stronnic "

                ' With d = 16 and ByeCount = 0 the single column is 1, 2, 8, 7, 9, 10, 5, 6, 4, 3,
                ' 12, 11, 13, 14, 15, 16, each page once, with row pairs counting out from the
                ' quarter, half and three-quarter points.
                For i = 1 To d \ 16


                    SixteenPageGroupTable(1, i) = 1 + (i - 1) * 2
                    SixteenPageGroupTable(2, i) = 2 + (i - 1) * 2

                    ' Rows 3, 4 and 7 to 10 measure from (d - ByeCount) \ 2 or \ 4, while rows 5
                    ' and 6 use d \ 2 + ByeCount \ 2 and rows 11 to 14 add ByeCount in full, so
                    ' ByeCount raises those later rows relative to the earlier ones.
                    SixteenPageGroupTable(3, i) = ((d - ByeCount) \ 2) - (i - 1) * 2
                    SixteenPageGroupTable(4, i) = ((d - ByeCount) \ 2) - (i - 1) * 2 - 1

                    SixteenPageGroupTable(5, i) = d \ 2 + (i - 1) * 2 + 1 + (ByeCount \ 2)
                    SixteenPageGroupTable(6, i) = d \ 2 + (i - 1) * 2 + 2 + (ByeCount \ 2)

                    SixteenPageGroupTable(7, i) = ((d - ByeCount) \ 4) + (i - 1) * 2 + 1
                    SixteenPageGroupTable(8, i) = ((d - ByeCount) \ 4) + (i - 1) * 2 + 2

                    SixteenPageGroupTable(9, i) = ((((d - ByeCount) \ 4))) - (i - 1) * 2
                    SixteenPageGroupTable(10, i) = ((((d - ByeCount) \ 4))) - (i - 1) * 2 - 1


                    SixteenPageGroupTable(11, i) = ((((d - ByeCount) \ 4) * 3)) - (i - 1) * 2 + ByeCount
                    SixteenPageGroupTable(12, i) = ((((d - ByeCount) \ 4) * 3)) - (i - 1) * 2 - 1 + ByeCount

                    SixteenPageGroupTable(13, i) = ((((d - ByeCount) \ 4) * 3)) + (i - 1) * 2 + 1 + ByeCount
                    SixteenPageGroupTable(14, i) = ((((d - ByeCount) \ 4) * 3)) + (i - 1) * 2 + 2 + ByeCount

                    ' Rows 15 and 16 are the back pair d - 1 and d, moving down by 2 per column
                    ' just as rows 1 and 2 move up.
                    SixteenPageGroupTable(15, i) = d - 1 - (i - 1) * 2
                    SixteenPageGroupTable(16, i) = d - (i - 1) * 2

                Next

#End Region

        End Select

    End Sub


End Module

End Namespace
