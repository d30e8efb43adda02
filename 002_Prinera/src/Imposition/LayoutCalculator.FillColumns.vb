Namespace Imposition
Partial Module LayoutCalculator

    ''' <summary>
    ''' Writes only column 1 (i is fixed at 1); other columns keep whatever they held. A GroupSize
    ''' outside 2, 4, 8, 12 or 16 changes nothing.
    ''' </summary>
    Public Sub FillFirstColumnMirrored(ByVal d As Integer)
        Dim i As Integer
        i = 1
        Select Case GroupSize

            Case 2
#Region " 2 stronnice "
                HalfSpreadTable(1, i) = 1 + (i - 1) * 2
                HalfSpreadTable(3 - 1, i) = 2 + (i - 1) * 2
#End Region

            Case 4
#Region " 4 stronnice "
                Layout5(1, i) = 2 * i - 2 + 1
                Layout5(3 - 1, i) = 2 * i - 2 + 2
                ' The second half of the column counts back from d. With d = 8 the column is 1, 2,
                ' 7, 8.
                Layout5(4 - 1, i) = d - 2 * i + 1
                Layout5(5 - 1, i) = d - 2 * i + 2
#End Region

            Case 8
#Region " 8 stronnic "
                EighthSpreadTable(1, i) = 4 * i - 4 + 1
                EighthSpreadTable(3 - 1, i) = 4 * i - 4 + 2
                EighthSpreadTable(4 - 1, i) = 4 * i - 4 + 3
                EighthSpreadTable(5 - 1, i) = 4 * i - 4 + 4
                EighthSpreadTable(6 - 1, i) = d - 4 * i + 1
                EighthSpreadTable(7 - 1, i) = d - 4 * i + 2
                EighthSpreadTable(8 - 1, i) = d - 4 * i + 3
                EighthSpreadTable(9 - 1, i) = d - 4 * i + 4
#End Region

            Case 12
#Region " 12 stronnic "
                Layout13(1, i) = i * 6 - 6 + 1
                Layout13(3 - 1, i) = i * 6 - 6 + 2
                Layout13(4 - 1, i) = i * 6 - 6 + 3
                Layout13(5 - 1, i) = i * 6 - 6 + 4
                Layout13(6 - 1, i) = i * 6 - 6 + 5
                Layout13(7 - 1, i) = i * 6 - 6 + 6
                Layout13(8 - 1, i) = d - 6 * i + 1
                Layout13(9 - 1, i) = d - 6 * i + 2
                Layout13(10 - 1, i) = d - 6 * i + 3
                Layout13(11 - 1, i) = d - 6 * i + 4
                Layout13(12 - 1, i) = d - 6 * i + 5
                Layout13(13 - 1, i) = d - 6 * i + 6
#End Region

            Case 16
#Region " 16 stronnic "
                Layout17(1, i) = i * 8 - 8 + 1
                Layout17(3 - 1, i) = i * 8 - 8 + 2
                Layout17(4 - 1, i) = i * 8 - 8 + 3
                Layout17(5 - 1, i) = i * 8 - 8 + 4
                Layout17(6 - 1, i) = i * 8 - 8 + 5
                Layout17(7 - 1, i) = i * 8 - 8 + 6
                Layout17(8 - 1, i) = i * 8 - 8 + 7
                Layout17(9 - 1, i) = i * 8 - 8 + 8
                Layout17(10 - 1, i) = d - 8 * i + 1
                Layout17(11 - 1, i) = d - 8 * i + 2
                Layout17(12 - 1, i) = d - 8 * i + 3
                Layout17(13 - 1, i) = d - 8 * i + 4
                Layout17(14 - 1, i) = d - 8 * i + 5
                Layout17(15 - 1, i) = d - 8 * i + 6
                Layout17(16 - 1, i) = d - 8 * i + 7
                Layout17(17 - 1, i) = d - 8 * i + 8

#End Region

        End Select
    End Sub


    ''' <summary>
    ''' Numbers column 1 straight through, 1..GroupSize, with no pages taken from the back.
    ''' </summary>
    Public Sub FillFirstColumnLinear(ByVal d As Integer)
        Dim i As Integer
        i = 1
        Select Case GroupSize

            Case 2
#Region " 2 stronnice "

                HalfSpreadTable(1, i) = 1 + (i - 1) * 2
                HalfSpreadTable(2, i) = 2 + (i - 1) * 2

#End Region


            Case 4

#Region " 4 stronnice "
                Layout5(1, i) = (4 * i - 4) + 1
                Layout5(2, i) = (4 * i - 4) + 2
                Layout5(3, i) = (4 * i - 4) + 3
                Layout5(4, i) = (4 * i - 4) + 4

#End Region

            Case 8

#Region " 8 stronnic "
                EighthSpreadTable(1, i) = (8 * i - 8) + 1
                EighthSpreadTable(2, i) = (8 * i - 8) + 2
                EighthSpreadTable(3, i) = (8 * i - 8) + 3
                EighthSpreadTable(4, i) = (8 * i - 8) + 4
                EighthSpreadTable(5, i) = (8 * i - 8) + 5
                EighthSpreadTable(6, i) = (8 * i - 8) + 6
                EighthSpreadTable(7, i) = (8 * i - 8) + 7
                EighthSpreadTable(8, i) = (8 * i - 8) + 8

#End Region


            Case 12

#Region " 12 stronnic "
                Layout13(1, i) = (i * 12 - 12) + 1
                Layout13(2, i) = (i * 12 - 12) + 2
                Layout13(3, i) = (i * 12 - 12) + 3
                Layout13(4, i) = (i * 12 - 12) + 4
                Layout13(5, i) = (i * 12 - 12) + 5
                Layout13(6, i) = (i * 12 - 12) + 6
                Layout13(7, i) = (i * 12 - 12) + 7
                Layout13(8, i) = (i * 12 - 12) + 8
                Layout13(9, i) = (i * 12 - 12) + 9
                Layout13(10, i) = (i * 12 - 12) + 10
                Layout13(11, i) = (i * 12 - 12) + 11
                Layout13(12, i) = (i * 12 - 12) + 12

#End Region

            Case 16
#Region " 16 stronnic "
                Layout17(1, i) = (i * 16 - 16) + 1
                Layout17(2, i) = (i * 16 - 16) + 2
                Layout17(3, i) = (i * 16 - 16) + 3
                Layout17(4, i) = (i * 16 - 16) + 4
                Layout17(5, i) = (i * 16 - 16) + 5
                Layout17(6, i) = (i * 16 - 16) + 6
                Layout17(7, i) = (i * 16 - 16) + 7
                Layout17(8, i) = (i * 16 - 16) + 8
                Layout17(9, i) = (i * 16 - 16) + 9
                Layout17(10, i) = (i * 16 - 16) + 10
                Layout17(11, i) = (i * 16 - 16) + 11
                Layout17(12, i) = (i * 16 - 16) + 12
                Layout17(13, i) = (i * 16 - 16) + 13
                Layout17(14, i) = (i * 16 - 16) + 14
                Layout17(15, i) = (i * 16 - 16) + 15
                Layout17(16, i) = (i * 16 - 16) + 16

#End Region

        End Select

    End Sub

    ''' <summary>
    ''' Fills d \ GroupSize columns, one per sheet. Pages beyond a whole multiple of GroupSize get
    ''' no column. Every column takes two consecutive pages from each quarter it uses, so column i
    ''' is offset by (i - 1) * 2.
    ''' </summary>
    Public Sub FillAllColumns(ByVal d As Integer)
        Dim i As Integer
        Select Case GroupSize
            Case 2
#Region " 2 stronnice "

                For i = 1 To d \ 2

                    HalfSpreadTable(1, i) = 1 + (i - 1) * 2
                    HalfSpreadTable(2, i) = 2 + (i - 1) * 2
                Next

#End Region

            Case 4

#Region " 4 stronnice "

                ' With d = 8 this gives column 1 = 1, 2, 7, 8 and column 2 = 3, 4, 5, 6.
                For i = 1 To d \ 4
                    Layout5(1, i) = 1 + (i - 1) * 2
                    Layout5(2, i) = 2 + (i - 1) * 2
                    Layout5(3, i) = d - 1 - (i - 1) * 2
                    Layout5(4, i) = d - (i - 1) * 2
                Next

#End Region

            Case 8

#Region " 8 stronnic "

                ' With d = 16 and ByeCount = 0: column 1 = 1, 2, 8, 7, 9, 10, 16, 15 and column 2
                ' = 3, 4, 6, 5, 11, 12, 14, 13. ByeCount is split, half below and half above the
                ' middle.
                For i = 1 To d \ 8

                    EighthSpreadTable(1, i) = 1 + (i - 1) * 2
                    EighthSpreadTable(2, i) = 2 + (i - 1) * 2
                    EighthSpreadTable(3, i) = d \ 2 - (i - 1) * 2 - (ByeCount \ 2)
                    EighthSpreadTable(4, i) = d \ 2 - (i - 1) * 2 - 1 - (ByeCount \ 2)

                    EighthSpreadTable(7, i) = d - (i - 1) * 2
                    EighthSpreadTable(8, i) = d - 1 - (i - 1) * 2

                    EighthSpreadTable(5, i) = d \ 2 + (i - 1) * 2 + 1 + (ByeCount \ 2)
                    EighthSpreadTable(6, i) = d \ 2 + (i - 1) * 2 + 2 + (ByeCount \ 2)
                Next

#End Region


            Case 12

#Region " 12 stronnic "

                ' Rows 1 and 2 are common to all modes. If Mode matches none of the branches
                ' below, rows 3..12 keep their earlier values.
                For i = 1 To d \ 12

                    Layout13(1, i) = 1 + (i - 1) * 2
                    Layout13(2, i) = d - (i - 1) * 2


                    ' With d = 24, FullGroupCount = 2 and ByeCount = 0: column 1 = 1, 24, 12, 13,
                    ' 5, 20, 2, 23, 6, 19, 11, 14 and column 2 = 3, 22, 10, 15, 7, 18, 4, 21, 8,
                    ' 17, 9, 16. Together they cover 1..24 once.
                    If Mode = StringTable.StringTable.LookupString(76062) Or Mode = StringTable.StringTable.LookupString(76088) Then

                        Layout13(3, i) = d \ 2 - (i - 1) * 2 - (ByeCount \ 2)
                        Layout13(4, i) = d \ 2 + (i - 1) * 2 + 1 + (ByeCount \ 2)

                        Layout13(5, i) = FullGroupCount * 2 + (i - 1) * 2 + 1
                        Layout13(6, i) = d - FullGroupCount * 2 - (i - 1) * 2

                        ' Rows 7..12 are derived from rows 1..6 of the same column, so they must
                        ' be assigned after them.
                        Layout13(7, i) = Layout13(1, i) + 1
                        Layout13(8, i) = Layout13(2, i) - 1

                        Layout13(11, i) = Layout13(3, i) - 1
                        Layout13(12, i) = Layout13(4, i) + 1

                        Layout13(9, i) = Layout13(5, i) + 1
                        Layout13(10, i) = Layout13(6, i) - 1

                    End If


                    If Mode = StringTable.StringTable.LookupString(76650) Or Mode = StringTable.StringTable.LookupString(76702) Or Mode = StringTable.StringTable.LookupString(76676) Then

                        Layout13(3, i) = d \ 2 - (FullGroupCount * 2) - (i - 1) * 2 - (ByeCount \ 2)
                        Layout13(4, i) = d \ 2 + (FullGroupCount * 2) + (i - 1) * 2 + 1 + (ByeCount \ 2)

                        Layout13(5, i) = d \ 2 + ((FullGroupCount) - (i - 1)) * 2 + (ByeCount \ 2)
                        Layout13(6, i) = d \ 2 - ((FullGroupCount) - (i - 1)) * 2 + 1 - (ByeCount \ 2)


                        Layout13(7, i) = Layout13(1, i) + 1
                        Layout13(8, i) = Layout13(2, i) - 1


                        Layout13(11, i) = Layout13(3, i) - 1
                        Layout13(12, i) = Layout13(4, i) + 1


                        ' In this mode rows 9 and 10 step toward the middle, the opposite of the
                        ' other two modes.
                        Layout13(9, i) = Layout13(5, i) - 1
                        Layout13(10, i) = Layout13(6, i) + 1


                    End If

                    If Mode = StringTable.StringTable.LookupString(76286) Or Mode = StringTable.StringTable.LookupString(76330) Then

                        Layout13(3, i) = FullGroupCount * 2 + (i - 1) * 2 + 1
                        Layout13(4, i) = d - FullGroupCount * 2 - (i - 1) * 2

                        Layout13(5, i) = d \ 2 - FullGroupCount * 2 + (i - 1) * 2 + 1 - (ByeCount \ 2)
                        Layout13(6, i) = d \ 2 + FullGroupCount * 2 - (i - 1) * 2 + (ByeCount \ 2)

                        Layout13(7, i) = Layout13(1, i) + 1
                        Layout13(8, i) = Layout13(2, i) - 1

                        ' Here rows 11 and 12 step inward from rows 3 and 4 rather than outward.
                        Layout13(11, i) = Layout13(3, i) + 1
                        Layout13(12, i) = Layout13(4, i) - 1

                        Layout13(9, i) = Layout13(5, i) + 1
                        Layout13(10, i) = Layout13(6, i) - 1

                    End If


                Next

#End Region

            Case 16

#Region " 16 stronnic "

                ' With d = 32 and ByeCount = 0: column 1 = 1, 2, 16, 15, 17, 18, 9, 10, 8, 7, 24,
                ' 23, 25, 26, 31, 32 and column 2 = 3, 4, 14, 13, 19, 20, 11, 12, 6, 5, 22, 21,
                ' 27, 28, 29, 30.
                For i = 1 To d \ 16


                    Layout17(1, i) = 1 + (i - 1) * 2
                    Layout17(2, i) = 2 + (i - 1) * 2

                    ' Positions below the middle are measured on d - ByeCount. Rows 11..14 add
                    ' ByeCount back, so the bye pages sit between the first and second halves.
                    Layout17(3, i) = ((d - ByeCount) \ 2) - (i - 1) * 2
                    Layout17(4, i) = ((d - ByeCount) \ 2) - (i - 1) * 2 - 1

                    Layout17(5, i) = d \ 2 + (i - 1) * 2 + 1 + (ByeCount \ 2)
                    Layout17(6, i) = d \ 2 + (i - 1) * 2 + 2 + (ByeCount \ 2)

                    Layout17(7, i) = ((d - ByeCount) \ 4) + (i - 1) * 2 + 1
                    Layout17(8, i) = ((d - ByeCount) \ 4) + (i - 1) * 2 + 2

                    Layout17(9, i) = ((((d - ByeCount) \ 4))) - (i - 1) * 2
                    Layout17(10, i) = ((((d - ByeCount) \ 4))) - (i - 1) * 2 - 1


                    Layout17(11, i) = ((((d - ByeCount) \ 4) * 3)) - (i - 1) * 2 + ByeCount
                    Layout17(12, i) = ((((d - ByeCount) \ 4) * 3)) - (i - 1) * 2 - 1 + ByeCount

                    Layout17(13, i) = ((((d - ByeCount) \ 4) * 3)) + (i - 1) * 2 + 1 + ByeCount
                    Layout17(14, i) = ((((d - ByeCount) \ 4) * 3)) + (i - 1) * 2 + 2 + ByeCount

                    Layout17(15, i) = d - 1 - (i - 1) * 2
                    Layout17(16, i) = d - (i - 1) * 2

                Next

#End Region

        End Select

    End Sub


End Module

End Namespace
