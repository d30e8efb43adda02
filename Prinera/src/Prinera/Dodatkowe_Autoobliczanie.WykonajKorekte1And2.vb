' Rebalances how many impositions each row gets on each printed sheet in the DGWX grid, then
' recomputes the grid's summary rows. Podsumowanie_Bez_Formatowania is the shared recalculation:
' from the impoz columns and NakladyArkuszy it rebuilds each row's produced quantity,
' overproduction and percentage, each sheet's free slots, the sheet totals and the cost.
' WykonajKorekte1 fills a sheet's free slots by giving one row (picked by WyznaczMaxWiersz) more
' impositions, which shortens that sheet's run, then tops up other rows that fall short.
' WykonajKorekte2 takes impositions away from rows whose overproduction covers whole runs. Both
' walk sheets from last to first and call the summary after each change, so the zostalo, naklad
' and free-slot values they read next are current.
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Namespace Prinera
Partial Public Class Dodatkowe_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    Public Sub WykonajKorekte2(ByVal IloscArkuszy As Integer)
        For i = IloscArkuszy To 1 Step -1
            Dim l As Integer = i + 1
            For j = 0 To maxwierszy - 1
                ' l - 1 equals i, so this addresses sheet i. The naklad value comes from the
                ' previous summary and is not refreshed until every row of this sheet has been
                ' handled.
                If DGWX("naklad", j).Value >= NakladyArkuszy(l - 1) And DGWX("impoz" & (l - 1), j).Value > 0 Then
                    ' Example: overproduction 2500 with a run of 1000 gives 2 removable
                    ' impositions; if the row holds 3 it keeps 1, and the cap below stops it
                    ' dropping under zero.
                    Dim imp As Integer = DGWX("naklad", j).Value \ NakladyArkuszy(l - 1)
                    If imp > DGWX("impoz" & (l - 1), j).Value Then imp = DGWX("impoz" & (l - 1), j).Value
                    DGWX("impoz" & (l - 1), j).Value = DGWX("impoz" & (l - 1), j).Value - imp
                End If
            Next
            Podsumowanie_Bez_Formatowania(IloscArkuszy)
        Next
    End Sub

    Public Sub WykonajKorekte1(ByVal IloscArkuszy As Integer)
        For i = IloscArkuszy To 1 Step -1
            Dim l As Integer = i + 1
            ' Row maxwierszy + 1 holds the sheet's free slots (UsagePerSheet minus impositions
            ' used), as written by the summary.
            Dim wolneImpozycje As Integer = DGWX("impoz" & (l - 1), maxwierszy + 1).Value
            While wolneImpozycje > 0
                If wolneImpozycje > 0 Then
                    ' Snapshot of this sheet's impositions and run, restored below when other rows
                    ' cannot be covered by the shorter run.
                    Dim impoz(0 To maxwierszy - 1) As Integer
                    For k = 0 To maxwierszy - 1
                        impoz(k) = DGWX("impoz" & (l - 1), k).Value
                    Next
                    Dim NakladArkuszaStary As Integer = NakladyArkuszy(l - 1)
                    Dim maximpoz As Integer = WyznaczMaxWiersz("impoz" & (l - 1))
                    ' -1 from WyznaczMaxWiersz ends the filling of this sheet and leaves any
                    ' remaining free slots unused.
                    If maximpoz = -1 Then Exit While
                    Dim nowa_impozycja As Integer = DGWX("impoz" & (l - 1), maximpoz).Value
                    nowa_impozycja += 1
                    wolneImpozycje -= 1
                    lblDiag2.Text = "Dla " & i & " , Pozostało: " & wolneImpozycje & " wolnych impozycji do dodania"

                    DGWX("impoz" & (l - 1), maximpoz).Value = nowa_impozycja

                    ' Ceiling division for the new run. Example: naklady 2500 with 3 impositions
                    ' gives 833, and 833 * 3 = 2499 < 2500, so the run becomes 834.
                    Dim noweNAT As Integer = CInt(naklady(maximpoz)) \ nowa_impozycja
                    If nowa_impozycja * noweNAT < CInt(naklady(maximpoz)) Then noweNAT += 1
                    DGWX("impoz" & (l - 1), maxwierszy + 1).Value = wolneImpozycje
                    NakladyArkuszy(l - 1) = noweNAT
                    Podsumowanie_Bez_Formatowania(IloscArkuszy)
                    For j = 0 To maxwierszy - 1
                        ' Only rows with a non-blank cell on this sheet, other than the row just
                        ' raised, whose produced quantity is now below naklady, need extra
                        ' impositions.
                        If DGWX("impoz" & (l - 1), j).Value <> vbNullString And j <> maximpoz AndAlso DGWX("zostalo", j).Value < CInt(naklady(j)) Then
                            If wolneImpozycje > 0 Then
                                ' Adds one imposition at a time and recalculates after each,
                                ' stopping once the row is covered or no free slots remain.
                                Do
                                    DGWX("impoz" & (l - 1), j).Value = DGWX("impoz" & (l - 1), j).Value + 1
                                    wolneImpozycje = wolneImpozycje - 1

                                    Podsumowanie_Bez_Formatowania(IloscArkuszy)
                                Loop Until DGWX("zostalo", j).Value >= CInt(naklady(j)) Or wolneImpozycje = 0
                                ' Still short: the old run comes back, along with every snapshot
                                ' value greater than zero.
                                If DGWX("zostalo", j).Value < CInt(naklady(j)) Then
                                    noweNAT = NakladArkuszaStary
                                    NakladyArkuszy(l - 1) = noweNAT
                                    For k = 0 To maxwierszy - 1
                                        If impoz(k) > 0 Then
                                            DGWX("impoz" & (l - 1), k).Value = impoz(k)
                                        End If
                                    Next
                                End If
                            Else
                                ' No free slots remain for a short row, so the run and snapshot
                                ' impositions are restored at once.
                                noweNAT = NakladArkuszaStary
                                NakladyArkuszy(l - 1) = noweNAT
                                For k = 0 To maxwierszy - 1
                                    If impoz(k) > 0 Then
                                        DGWX("impoz" & (l - 1), k).Value = impoz(k)
                                    End If
                                Next
                                Podsumowanie_Bez_Formatowania(IloscArkuszy)
                            End If
                        End If
                    Next
                End If
            End While
            Podsumowanie_Bez_Formatowania(IloscArkuszy)
        Next
    End Sub

    ''' <summary>
    ''' Data rows run from 0 to maxwierszy - 1. Row maxwierszy holds totals, maxwierszy + 1 free
    ''' slots or free capacity, maxwierszy + 2 and + 3 grand totals, and maxwierszy + 4 the cost.
    ''' </summary>
    Public Sub Podsumowanie_Bez_Formatowania(ByVal IloscArkuszy As Integer)
        For i = 0 To maxwierszy - 1
            ' Produced quantities are rebuilt from zero by adding each sheet's share below.
            DGWX("zostalo", i).Value = vbNullString
            DGWX("naklad", i).Value = vbNullString
            DGWX("jedn", i).Value = vbNullString
        Next
        DGWX("naklad", maxwierszy + 1).Value = 0
        For j = 1 To IloscArkuszy
            Dim suma_wiersza As Integer = 0
            For i = 0 To maxwierszy - 1
                suma_wiersza += DGWX("impoz" & j, i).Value
                ' Each sheet adds impositions × that sheet's run. Example: 3 impositions on a 1000
                ' run add 3000.
                DGWX("zostalo", i).Value = DGWX("zostalo", i).Value + (DGWX("impoz" & j, i).Value * NakladyArkuszy(j))
            Next
            DGWX("impoz" & j, maxwierszy).Value = suma_wiersza
            DGWX("impoz" & j, maxwierszy + 1).Value = UsagePerSheet - DGWX("impoz" & j, maxwierszy).Value
            ' Free slots × run is the quantity printed on unused positions, added to the sheets'
            ' total.
            DGWX("naklad", maxwierszy + 1).Value = DGWX("naklad", maxwierszy + 1).Value + (DGWX("impoz" & j, maxwierszy + 1).Value * NakladyArkuszy(j))
        Next
        Dim sumawiersza_wolneimpoz As Integer = 0
        Dim sumawiersza_wolnenaklady As Integer = 0
        For j = 0 To maxwierszy - 1
            ' Overproduction = produced − ordered. Example: 3000 − 2500 = 500, which makes jedn
            ' round(500 / 2500 × 100) = 20.
            DGWX("naklad", j).Value = DGWX("zostalo", j).Value - DGWX("naklad_oryginalny", j).Value
            If DGWX("naklad", j).Value = 0 Then DGWX("naklad", j).Value = vbNullString
            If DGWX("naklad_oryginalny", j).Value <> 0 Then
                DGWX("jedn", j).Value = System.Math.Round((DGWX("naklad", j).Value / DGWX("naklad_oryginalny", j).Value) * 100, 0)
            End If
            If DGWX("jedn", j).Value = 0 Then DGWX("jedn", j).Value = vbNullString
            sumawiersza_wolneimpoz += DGWX("naklad", j).Value
            sumawiersza_wolnenaklady += DGWX("zostalo", j).Value
        Next
        DGWX("naklad", maxwierszy).Value = sumawiersza_wolneimpoz
        DGWX("zostalo", maxwierszy).Value = sumawiersza_wolnenaklady
        DGWX("jedn", maxwierszy).Value = System.Math.Round((sumawiersza_wolneimpoz / DGWX("naklad_oryginalny", maxwierszy).Value) * 100, 0)
        Dim sumanakladuarkuszy As Integer = 0
        For k = 1 To IloscArkuszy
            sumanakladuarkuszy = sumanakladuarkuszy + NakladyArkuszy(k)
        Next
        DGWX("zostalo", maxwierszy + 2).Value = sumawiersza_wolnenaklady
        DGWX("zostalo", maxwierszy + 3).Value = sumanakladuarkuszy
        sumawiersza_wolneimpoz = DGWX("naklad", maxwierszy).Value + DGWX("naklad", maxwierszy + 1).Value
        DGWX("naklad", maxwierszy + 2).Value = sumawiersza_wolneimpoz
        ' Total overproduction, used slots plus free capacity, divided by UsagePerSheet and
        ' rounded up, gives the count of surplus sheets kept in NadmiarArkuszy.
        DGWX("naklad", maxwierszy + 3).Value = System.Math.Ceiling(sumawiersza_wolneimpoz / UsagePerSheet)
        NadmiarArkuszy = System.Math.Ceiling(sumawiersza_wolneimpoz / UsagePerSheet)
        DGWX("naklad_oryginalny", maxwierszy + 2).Value = RunCount
        DGWX("naklad_oryginalny", maxwierszy + 3).Value = System.Math.Ceiling(RunCount / UsagePerSheet)
        DGWX("jedn", maxwierszy + 2).Value = System.Math.Round((sumawiersza_wolneimpoz / DGWX("naklad_oryginalny", maxwierszy).Value) * 100, 0)
        DGWX("jedn", maxwierszy + 3).Value = System.Math.Round((DGWX("naklad", maxwierszy + 3).Value / DGWX("naklad_oryginalny", maxwierszy + 3).Value) * 100, 0)

        For j = 1 To IloscArkuszy
            For i = 0 To maxwierszy - 1
                DGWX("impoz" & j, maxwierszy + 1).Value = UsagePerSheet - DGWX("impoz" & j, maxwierszy).Value
            Next
        Next
        ' Cost is surplus sheets × CenaArkusza, plus CenaNarzadu for each sheet beyond
        ' MinimalnaIloscArkuszy.
        If IloscArkuszy > Me.MinimalnaIloscArkuszy Then
            DGWX("naklad", maxwierszy + 4).Value = NadmiarArkuszy * CenaArkusza + CenaNarzadu * (IloscArkuszy - Me.MinimalnaIloscArkuszy)
        Else
            DGWX("naklad", maxwierszy + 4).Value = NadmiarArkuszy * CenaArkusza
        End If
    End Sub

End Class
End Namespace
