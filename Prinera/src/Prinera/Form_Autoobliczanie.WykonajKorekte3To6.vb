' Four correction passes rebalance how rows are spread over sheets in the DGWX grid. Each sheet
' has a column named by string id 39390 plus the sheet number: rows 0 to maxwierszy - 1 hold
' per-row cell values, and row maxwierszy + 1 holds a per-sheet figure that is compared with
' UsagePerSheet. Each pass picks sheets by scanning those columns and recomputes per-sheet counts
' in the shared NakladyArkuszy array by rounding up a division of a row's value in the column
' named by string id 37618. Three of the passes also write grid cells, and every pass then calls a
' summary routine. WykonajKorekte3 and WykonajKorekte4 rescan the grid after each summary call
' until a scan finds no pair, while WykonajKorekte6 walks the sheets once.
Namespace Prinera
Partial Public Class Form_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Pairs a target sheet, whose row maxwierszy + 1 equals UsagePerSheet, with a source sheet
    ''' that carries more than two positive rows and has the highest NakladyArkuszy. It moves one
    ''' row from the source to the target, which then runs that row at a full UsagePerSheet. The
    ''' pairing repeats while a scan still finds both sheets.
    ''' </summary>
    Public Sub WykonajKorekte4(ByVal IloscArkuszy As Integer)
        Dim IndexArkuszyPowtarzalnosc_Usun_Max As Integer
        Dim IndexArkuszyPowtarzalnosc_Powiekszyc_Max As Integer


        Dim iArk As Integer
        Dim iWier As Integer
        Do
            'numer arkusza z pełnymi powtarzalnościami

            IndexArkuszyPowtarzalnosc_Usun_Max = 0
            IndexArkuszyPowtarzalnosc_Powiekszyc_Max = 0
            For iArk = 1 To IloscArkuszy
                ' Every sheet that matches here has its NakladyArkuszy reset to 0, but only the
                ' highest-numbered match is kept as the target. The Value > 0 test keeps a zero or
                ' empty UsagePerSheet from matching.
                If (DGWX(StringTable.StringTable.LookupString(39390) & iArk, maxwierszy + 1).Value > 0) And DGWX(StringTable.StringTable.LookupString(39390) & iArk, maxwierszy + 1).Value = UsagePerSheet Then
                    IndexArkuszyPowtarzalnosc_Usun_Max = iArk

                    NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max) = 0
                End If
            Next

            If IndexArkuszyPowtarzalnosc_Usun_Max > 0 Then
                For iArk = 1 To IloscArkuszy

                    iWier = 0

                    ' The target sheet is skipped, so its iWier stays 0 and it can never also be
                    ' chosen as the source.
                    If IndexArkuszyPowtarzalnosc_Usun_Max <> iArk Then
                        For iW As Integer = 0 To maxwierszy - 1
                            If DGWX(StringTable.StringTable.LookupString(39390) & iArk, iW).Value > 0 Then
                                iWier = iWier + 1
                            End If
                        Next
                    End If
                    If iWier > 2 Then
                        If IndexArkuszyPowtarzalnosc_Powiekszyc_Max = 0 Then
                            IndexArkuszyPowtarzalnosc_Powiekszyc_Max = iArk
                        Else
                            ' The comparison is strict, so on a tie in NakladyArkuszy the
                            ' lower-numbered sheet stays chosen.
                            If NakladyArkuszy(iArk) > NakladyArkuszy(IndexArkuszyPowtarzalnosc_Powiekszyc_Max) Then
                                IndexArkuszyPowtarzalnosc_Powiekszyc_Max = iArk
                            End If
                        End If
                    End If
                Next

            End If

            Dim maxDlugosc As Integer
            Dim indexMaxRowPosition As Integer

            If IndexArkuszyPowtarzalnosc_Usun_Max > 0 And IndexArkuszyPowtarzalnosc_Powiekszyc_Max > 0 Then
                maxDlugosc = 0


                ' Candidate rows are those the source sheet uses that also have a value in the
                ' column named by string id 39552. maxDlugosc keeps the largest such value seen.
                For iW As Integer = 0 To maxwierszy - 1

                    If DGWX(StringTable.StringTable.LookupString(39552), iW).Value <> Nothing Then
                        If DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iW).Value <> 0 Then
                            indexMaxRowPosition = iW
                            If DGWX(StringTable.StringTable.LookupString(39552), iW).Value > maxDlugosc Then
                                maxDlugosc = DGWX(StringTable.StringTable.LookupString(39552), iW).Value   'najdluzszy wiersz wybierz
                                indexMaxRowPosition = iW
                            End If

                        End If

                    End If
                Next


                ' When no candidate row had a positive value in that column, the row is taken from
                ' WyznaczMaxWiersz applied to the source sheet's column.
                If maxDlugosc = 0 Then
                    indexMaxRowPosition = WyznaczMaxWiersz(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max)

                End If


                DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Usun_Max, indexMaxRowPosition).Value = UsagePerSheet




                ' This is integer division rounded up. For example, a value of 250 in the column
                ' named by string id 37618 with UsagePerSheet 4 gives 250 \ 4 = 62, and because 62
                ' * 4 = 248 < 250 the count becomes 63.
                NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max) = (DGWX(StringTable.StringTable.LookupString(37618), indexMaxRowPosition).Value) \ UsagePerSheet




                If NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max) * UsagePerSheet < DGWX(StringTable.StringTable.LookupString(37618), indexMaxRowPosition).Value Then
                    NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max) = NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max) + 1
                End If


                ' Setting the source cell to Nothing removes the row from the source sheet. The
                ' summary is then rebuilt before the next pass reads row maxwierszy + 1 again.
                DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, indexMaxRowPosition).Value = Nothing
                Podsumowanie_Bez_Formatowania(IloscArkuszy)

            End If

        Loop While IndexArkuszyPowtarzalnosc_Usun_Max > 0 And IndexArkuszyPowtarzalnosc_Powiekszyc_Max > 0
    End Sub

    ''' <summary>
    ''' Uses the same pairing as WykonajKorekte4, but the source sheet must carry exactly two
    ''' positive rows. After one row moves to the target, the source's other row is also raised to
    ''' UsagePerSheet, so both sheets end with a single full row and freshly rounded-up counts.
    ''' </summary>
    Public Sub WykonajKorekte3(ByVal IloscArkuszy As Integer)  '2 wiersze z powtórzeniem usuń

        Dim IndexArkuszyPowtarzalnosc_Usun_Max As Integer
        Dim IndexArkuszyPowtarzalnosc_Powiekszyc_Max As Integer


        Dim iArk As Integer
        Dim iWier As Integer
        Do
            'numer arkusza z pełnymi powtarzalnościami

            IndexArkuszyPowtarzalnosc_Usun_Max = 0
            IndexArkuszyPowtarzalnosc_Powiekszyc_Max = 0
            For iArk = 1 To IloscArkuszy
                If (DGWX(StringTable.StringTable.LookupString(39390) & iArk, maxwierszy + 1).Value > 0) And DGWX(StringTable.StringTable.LookupString(39390) & iArk, maxwierszy + 1).Value = UsagePerSheet Then
                    IndexArkuszyPowtarzalnosc_Usun_Max = iArk

                    NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max) = 0
                End If
            Next

            If IndexArkuszyPowtarzalnosc_Usun_Max > 0 Then
                For iArk = 1 To IloscArkuszy

                    iWier = 0

                    If IndexArkuszyPowtarzalnosc_Usun_Max <> iArk Then
                        For iW As Integer = 0 To maxwierszy - 1
                            If DGWX(StringTable.StringTable.LookupString(39390) & iArk, iW).Value > 0 Then
                                iWier = iWier + 1
                            End If
                        Next
                    End If
                    ' Only sheets with exactly two positive rows qualify as the source, and ties
                    ' in NakladyArkuszy keep the lower-numbered sheet.
                    If iWier = 2 Then
                        If IndexArkuszyPowtarzalnosc_Powiekszyc_Max = 0 Then
                            IndexArkuszyPowtarzalnosc_Powiekszyc_Max = iArk
                        Else
                            If NakladyArkuszy(iArk) > NakladyArkuszy(IndexArkuszyPowtarzalnosc_Powiekszyc_Max) Then
                                IndexArkuszyPowtarzalnosc_Powiekszyc_Max = iArk
                            End If
                        End If
                    End If
                Next

            End If


            If IndexArkuszyPowtarzalnosc_Usun_Max > 0 And IndexArkuszyPowtarzalnosc_Powiekszyc_Max > 0 Then
                Dim maxDlugosc As Integer = 0
                Dim indexMaxRowPosition As Integer

                For iW As Integer = 0 To maxwierszy - 1
                    If DGWX(StringTable.StringTable.LookupString(39552), iW).Value <> Nothing Then


                        If DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iW).Value <> 0 Then
                            indexMaxRowPosition = iW

                            If DGWX(StringTable.StringTable.LookupString(39552), iW).Value > maxDlugosc Then
                                maxDlugosc = DGWX(StringTable.StringTable.LookupString(39552), iW).Value   'najdluzszy wiersz wybierz
                                indexMaxRowPosition = iW
                            End If
                        End If

                    End If
                Next

                ' This fallback uses no helper: it takes the last row where the source sheet's
                ' cell is set and non-zero.
                If maxDlugosc = 0 Then
                    For iW As Integer = 0 To maxwierszy - 1

                        If DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iW).Value <> Nothing Then

                            If DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iW).Value <> 0 Then
                                indexMaxRowPosition = iW
                            End If

                        End If
                    Next
                End If

                ' The target's count is the row's value in the column named by string id 37618
                ' divided by UsagePerSheet, rounded up the same way as in WykonajKorekte4.
                DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Usun_Max, indexMaxRowPosition).Value = UsagePerSheet
                NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max) = (DGWX(StringTable.StringTable.LookupString(37618), indexMaxRowPosition).Value) \ UsagePerSheet

                If NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max) * UsagePerSheet < DGWX(StringTable.StringTable.LookupString(37618), indexMaxRowPosition).Value Then
                    NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max) = NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max) + 1
                End If


                DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, indexMaxRowPosition).Value = Nothing

                ' Because the source sheet had exactly two positive rows before the move, one
                ' remains, and this scan finds it as the last set, non-zero cell.
                For iW As Integer = 0 To maxwierszy - 1

                    If DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iW).Value <> Nothing Then

                        If DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iW).Value <> 0 Then
                            indexMaxRowPosition = iW
                        End If

                    End If
                Next

                ' The surviving row is raised to UsagePerSheet, and the source's NakladyArkuszy is
                ' recomputed with the same rounded-up division. The source sheet's count alone
                ' then covers that row's value in the column named by string id 37618.
                DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, indexMaxRowPosition).Value = UsagePerSheet
                NakladyArkuszy(IndexArkuszyPowtarzalnosc_Powiekszyc_Max) = (DGWX(StringTable.StringTable.LookupString(37618), indexMaxRowPosition).Value) \ UsagePerSheet

                If NakladyArkuszy(IndexArkuszyPowtarzalnosc_Powiekszyc_Max) * UsagePerSheet < DGWX(StringTable.StringTable.LookupString(37618), indexMaxRowPosition).Value Then
                    NakladyArkuszy(IndexArkuszyPowtarzalnosc_Powiekszyc_Max) = NakladyArkuszy(IndexArkuszyPowtarzalnosc_Powiekszyc_Max) + 1
                End If

                Podsumowanie_Bez_Formatowania(IloscArkuszy)

            End If

        Loop While IndexArkuszyPowtarzalnosc_Usun_Max > 0 And IndexArkuszyPowtarzalnosc_Powiekszyc_Max > 0
    End Sub


    ''' <summary>
    ''' Makes a single pass over all sheets. For each sheet carrying exactly one positive row, it
    ''' resets that sheet's NakladyArkuszy so that, added to what other sheets already yield of the
    ''' row, the total reaches the row's value in the column named by string id 37618. Only
    ''' NakladyArkuszy changes; no grid cell is written. Sheets are handled in order, so a later
    ''' sheet's sum uses counts already changed for earlier sheets.
    ''' </summary>
    Public Sub WykonajKorekte6(ByVal IloscArkuszy As Integer)
        Dim IndexArkuszyPowtarzalnosc_Usun_Max As Integer


        Dim iArk As Integer
        Dim iWier As Integer
        For iArk = 1 To IloscArkuszy
            iWier = 0
            IndexArkuszyPowtarzalnosc_Usun_Max = 0
            For iW As Integer = 0 To maxwierszy - 1
                If DGWX(StringTable.StringTable.LookupString(39390) & iArk, iW).Value > 0 Then
                    iWier = iWier + 1
                End If
            Next
            If iWier = 1 Then
                IndexArkuszyPowtarzalnosc_Usun_Max = iArk

                Dim indexMaxRowPosition As Integer
                ' This finds the sheet's single used row as the last set, non-zero cell in its
                ' column.
                For iW As Integer = 0 To maxwierszy - 1
                    If DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Usun_Max, iW).Value <> Nothing AndAlso DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Usun_Max, iW).Value <> 0 Then
                        indexMaxRowPosition = iW
                    End If

                Next
                ' repozytystrybutywne adds up, over the other sheets, count times per-sheet cell
                ' value for this row, which is the number of copies of the row those sheets
                ' already yield.
                Dim repozytystrybutywne As Integer = 0
                For iiArk As Integer = 1 To IloscArkuszy
                    If iiArk <> IndexArkuszyPowtarzalnosc_Usun_Max Then
                        If DGWX(StringTable.StringTable.LookupString(39390) & iiArk, indexMaxRowPosition).Value <> Nothing And DGWX(StringTable.StringTable.LookupString(39390) & iiArk, indexMaxRowPosition).Value > 0 Then
                            ' The value is added, so every other sheet that carries this row is
                            ' counted.
                            repozytystrybutywne = repozytystrybutywne + NakladyArkuszy(iiArk) * DGWX(StringTable.StringTable.LookupString(39390) & iiArk, indexMaxRowPosition).Value
                        End If
                    End If

                Next

                ' Worked example with this sheet's cell equal to UsagePerSheet = 4, a row value of
                ' 1002 and 300 copies from other sheets: (1002 - 300) \ 4 = 175. Then 4 * 175 +
                ' 300 = 1000 < 1002, so the count becomes 176.
                NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max) = (DGWX(StringTable.StringTable.LookupString(37618), indexMaxRowPosition).Value - repozytystrybutywne) \ UsagePerSheet

                If ((DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Usun_Max, indexMaxRowPosition).Value * NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max)) + repozytystrybutywne) < DGWX(StringTable.StringTable.LookupString(37618), indexMaxRowPosition).Value Then
                    NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max) = NakladyArkuszy(IndexArkuszyPowtarzalnosc_Usun_Max) + 1

                End If

                ' The summary is rebuilt after each sheet that was adjusted, not once at the end.
                Podsumowanie_Bez_Formatowania(IloscArkuszy)

            End If

        Next

    End Sub

    ''' <summary>
    ''' Picks a spare sheet whose row maxwierszy + 1 is positive but below UsagePerSheet, and a
    ''' single-row sheet with exactly one positive row and the highest NakladyArkuszy. The spare
    ''' amount is placed on the single-row sheet's row in the spare sheet's column. The single-row
    ''' sheet's count is then cut so that it covers only what the spare sheet no longer yields.
    ''' </summary>
    Public Sub WykonajKorekte5(ByVal IloscArkuszy As Integer)  '3 arkuszy ma powtórzenia- jeden arkusz bez powtórzeń

        Dim IndexArkuszyPowtarzalnosc_Powiekszyc_Max As Integer


        Dim iArk As Integer


        Dim MaxPowtRozmnoz As Integer
        Dim iArkPowtarzalnosc_Zmniejszyc_Max As Integer
        Dim iw As Integer
        Dim iiw2 As Integer

        Do

            'numer arkusza z pełnymi powtarzalnościami

            IndexArkuszyPowtarzalnosc_Powiekszyc_Max = 0

            MaxPowtRozmnoz = 0
            iw = 0
            iArkPowtarzalnosc_Zmniejszyc_Max = 0

            For iArk = 1 To IloscArkuszy
                ' A value strictly between 0 and UsagePerSheet marks a sheet with unused capacity.
                If (DGWX(StringTable.StringTable.LookupString(39390) & iArk, maxwierszy + 1).Value > 0) And DGWX(StringTable.StringTable.LookupString(39390) & iArk, maxwierszy + 1).Value < UsagePerSheet Then
                    If IndexArkuszyPowtarzalnosc_Powiekszyc_Max = 0 Then
                        IndexArkuszyPowtarzalnosc_Powiekszyc_Max = iArk
                        MaxPowtRozmnoz = DGWX(StringTable.StringTable.LookupString(39390) & iArk, maxwierszy + 1).Value
                    Else
                        ' Sheets are ranked by spare value times count. For example, sheet 1 with
                        ' spare 2 and count 100 scores 200, and sheet 3 with spare 1 and count 300
                        ' scores 300, so sheet 3 wins and MaxPowtRozmnoz becomes 1.
                        Dim MaxPowtRozmnoz2 As Integer = (MaxPowtRozmnoz * NakladyArkuszy(IndexArkuszyPowtarzalnosc_Powiekszyc_Max))
                        If CInt(DGWX(StringTable.StringTable.LookupString(39390) & iArk, maxwierszy + 1).Value * NakladyArkuszy(iArk)) > MaxPowtRozmnoz2 Then
                            IndexArkuszyPowtarzalnosc_Powiekszyc_Max = iArk
                            MaxPowtRozmnoz = DGWX(StringTable.StringTable.LookupString(39390) & iArk, maxwierszy + 1).Value
                        End If

                    End If

                End If
            Next

            If IndexArkuszyPowtarzalnosc_Powiekszyc_Max > 0 Then
                For iArk = 1 To IloscArkuszy


                    iw = 0
                    If IndexArkuszyPowtarzalnosc_Powiekszyc_Max <> iArk Then


                        For iiw As Integer = 0 To maxwierszy - 1

                            If DGWX(StringTable.StringTable.LookupString(39390) & iArk, iiw).Value > 0 Then
                                iw = iw + 1
                            End If
                        Next

                        ' Only sheets carrying exactly one positive row qualify, and ties in
                        ' NakladyArkuszy keep the lower-numbered sheet.
                        If iw = 1 Then
                            If iArkPowtarzalnosc_Zmniejszyc_Max = 0 Then
                                iArkPowtarzalnosc_Zmniejszyc_Max = iArk
                            Else
                                If NakladyArkuszy(iArk) > NakladyArkuszy(iArkPowtarzalnosc_Zmniejszyc_Max) Then
                                    iArkPowtarzalnosc_Zmniejszyc_Max = iArk
                                End If
                            End If
                        Else
                            iw = 0

                        End If


                    End If
                Next
            End If


            If IndexArkuszyPowtarzalnosc_Powiekszyc_Max > 0 And iArkPowtarzalnosc_Zmniejszyc_Max > 0 Then

                ' iiw2 becomes the single-row sheet's only used row.
                For iiw As Integer = 0 To maxwierszy - 1

                    If DGWX(StringTable.StringTable.LookupString(39390) & iArkPowtarzalnosc_Zmniejszyc_Max, iiw).Value <> Nothing Then
                        If DGWX(StringTable.StringTable.LookupString(39390) & iArkPowtarzalnosc_Zmniejszyc_Max, iiw).Value <> 0 Then
                            iiw2 = iiw
                        End If
                    End If

                Next

                ' The move happens only when the spare sheet does not already use this row.
                ' Otherwise nothing is moved and only the summary runs.
                If DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value = 0 Or DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value = Nothing Then
                    Dim ilMaxPowtRozmnoz As Integer

                    ' ilMaxPowtRozmnoz keeps the cell's old value, which is 0 for a zero or empty
                    ' cell. It is used below to tell whether any of the added copies survived.
                    ilMaxPowtRozmnoz = DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value


                    ' The whole spare amount goes into the row and is taken off row maxwierszy +
                    ' 1, so the sum of the two cells is unchanged.
                    DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value = DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value + MaxPowtRozmnoz
                    DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, maxwierszy + 1).Value = DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, maxwierszy + 1).Value - MaxPowtRozmnoz

                    ' zmniejsz_o is the row's value in the column named by string id 37618, minus
                    ' what the spare sheet now yields of it, divided by UsagePerSheet.
                    Dim zmniejsz_o As Integer = (DGWX(StringTable.StringTable.LookupString(37618), iiw2).Value - (DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value * NakladyArkuszy(IndexArkuszyPowtarzalnosc_Powiekszyc_Max))) \ UsagePerSheet

                    ' This increment stands only when the added copies are fully backed out below.
                    ' Otherwise the count is recomputed from zmniejsz_o.
                    If DGWX(StringTable.StringTable.LookupString(39390) & iArkPowtarzalnosc_Zmniejszyc_Max, iiw2).Value * NakladyArkuszy(iArkPowtarzalnosc_Zmniejszyc_Max) < DGWX(StringTable.StringTable.LookupString(37618), iiw2).Value - (DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value * NakladyArkuszy(IndexArkuszyPowtarzalnosc_Powiekszyc_Max)) Then

                        NakladyArkuszy(iArkPowtarzalnosc_Zmniejszyc_Max) = NakladyArkuszy(iArkPowtarzalnosc_Zmniejszyc_Max) + 1
                    End If


                    ' The loop backs off one copy at a time while the spare sheet alone meets or
                    ' exceeds the row. For example, with a row value of 500, a spare count of 300,
                    ' UsagePerSheet 4 and 2 added, the result is (500 - 600) \ 4 = -25. One copy
                    ' is returned, giving (500 - 300) \ 4 = 50, and the loop stops.
                    Do While (zmniejsz_o <= 0) And DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value > 0

                        DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value = DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value - 1
                        DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, maxwierszy + 1).Value = DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, maxwierszy + 1).Value + 1

                        zmniejsz_o = (DGWX(StringTable.StringTable.LookupString(37618), iiw2).Value - (DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value * NakladyArkuszy(IndexArkuszyPowtarzalnosc_Powiekszyc_Max))) \ UsagePerSheet

                    Loop

                    ' The old value was 0, so a different value means some added copies survived.
                    ' The single-row sheet's count is then reset to the rounded-up remainder; in
                    ' the example, with its cell at 4, 4 * 50 = 200 is not below 200, so the count
                    ' stays 50.
                    If DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value <> ilMaxPowtRozmnoz Then
                        zmniejsz_o = (DGWX(StringTable.StringTable.LookupString(37618), iiw2).Value - (DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value * NakladyArkuszy(IndexArkuszyPowtarzalnosc_Powiekszyc_Max))) \ UsagePerSheet
                        NakladyArkuszy(iArkPowtarzalnosc_Zmniejszyc_Max) = zmniejsz_o
                        If DGWX(StringTable.StringTable.LookupString(39390) & iArkPowtarzalnosc_Zmniejszyc_Max, iiw2).Value * NakladyArkuszy(iArkPowtarzalnosc_Zmniejszyc_Max) < DGWX(StringTable.StringTable.LookupString(37618), iiw2).Value - (DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value * NakladyArkuszy(IndexArkuszyPowtarzalnosc_Powiekszyc_Max)) Then

                            NakladyArkuszy(iArkPowtarzalnosc_Zmniejszyc_Max) = NakladyArkuszy(iArkPowtarzalnosc_Zmniejszyc_Max) + 1
                        End If

                    ElseIf DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value = 0 Then

                        ' Every added copy was backed out, so the cell is blanked instead of being
                        ' left at 0.
                        DGWX(StringTable.StringTable.LookupString(39390) & IndexArkuszyPowtarzalnosc_Powiekszyc_Max, iiw2).Value = Nothing

                    End If

                    iw = 0

                Else
                    iw = 0
                End If
                ' This uses Podsumowanie rather than Podsumowanie_Bez_Formatowania, and it runs
                ' whenever both sheets were found, even if nothing moved.
                Podsumowanie(IloscArkuszy)
            End If

        Loop While IndexArkuszyPowtarzalnosc_Powiekszyc_Max > 0 And iw > 0


    End Sub


End Class
End Namespace
