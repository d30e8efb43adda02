' Adjusts how many slots each grid row gets on each sheet column nakladZ1..nakladZn, then
' recomputes the grid totals. A row's output is the sum over sheets of its slot count times that
' sheet's run in NakladyArkuszy. WykonajKorekte2 removes slots that only produce surplus.
' WykonajKorekte1 fills a sheet's free slots, recomputing each sheet's run and rolling back when a
' row falls short. Both call Podsumowanie_Bez_Formatowania after every change, because every
' decision reads the Po_Prawej and Po_Prawej_EW cells it refills.
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Math

Namespace Prinera
Partial Public Class Form_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    'Deklaracje zmienych publicznych

#Region "Wykonaj korekte"
    Sub WykonajKorekte2(IloscArkuszy As Integer)
        Dim i, j As Integer

        ' Sheets are visited from last to first, and j - 1 always equals i.
        For i = IloscArkuszy To 1 Step -1
            j = i + 1
            For h = 0 To maxwierszy - 1
                ' A slot is dropped only if the row's surplus covers a whole run. For example,
                ' with a surplus of 250, a run of 100 and 3 slots, 250 \ 100 = 2, so 2 slots go
                ' and 1 remains, leaving a surplus of 50.
                If DGWX("Po_Prawej_EW", h).Value >= NakladyArkuszy(j - 1) And DGWX("nakladZ" & CStr(j - 1), h).Value > 0 Then
                    Dim mod2 As Integer = Math.Min(CInt(DGWX("Po_Prawej_EW", h).Value \ NakladyArkuszy(j - 1)), CInt(DGWX("nakladZ" & CStr(j - 1), h).Value))
                    DGWX("nakladZ" & CStr(j - 1), h).Value = DGWX("nakladZ" & CStr(j - 1), h).Value - mod2
                End If
            Next
            ' The summary is refreshed after each sheet, so the next sheet is judged on surpluses
            ' that already reflect this sheet's cuts.
            Podsumowanie_Bez_Formatowania(IloscArkuszy)
        Next
    End Sub
    Sub WykonajKorekte1(IloscArkuszy As Integer)
        Dim i, j As Integer

        For i = IloscArkuszy To 1 Step -1
            j = i + 1
            ' Row maxwierszy + 1 of a sheet column holds its free slot count, UsagePerSheet minus
            ' the used slots, as written by the summary.
            Dim nm As Integer = DGWX("nakladZ" & CStr(j - 1), maxwierszy + 1).Value
            While nm > 0
                If nm > 0 Then
                    ' The slot counts and the run are saved before each attempt so they can be put
                    ' back if another row cannot be covered.
                    Dim wchodzi(maxwierszy - 1) As Integer
                    For h = 0 To maxwierszy - 1
                        wchodzi(h) = DGWX("nakladZ" & CStr(j - 1), h).Value
                    Next
                    Dim Wyjsciowy_Naklad = NakladyArkuszy(j - 1)
                    Dim WskazanyWiersz As Integer = WyznaczMaxWiersz("nakladZ" & CStr(j - 1))
                    Dim nowannm, nowyNA As Integer
                    If WskazanyWiersz = -1 Then Exit While
                    ' WskazanyWiersz gets one more slot. A result of -1 ends filling for this
                    ' sheet.
                    nowannm = CInt(DGWX("nakladZ" & CStr(j - 1), WskazanyWiersz).Value) + 1
                    nm = nm - 1
                    lblDiag2.Text = "Pozostała ilość dodatkowych arkuszy: " & CStr(i) & " (możliwych do wykorzystania: " & CStr(nm) & ")"
                    DGWX("nakladZ" & CStr(j - 1), WskazanyWiersz).Value = nowannm
                    ' The new run is the ceiling of the row's quantity over its slots. For
                    ' example, 1000 over 3 gives 333, and since 3 * 333 = 999 < 1000, the run
                    ' becomes 334.
                    nowyNA = CInt(naklady(WskazanyWiersz)) \ nowannm
                    If nowannm * nowyNA < CInt(naklady(WskazanyWiersz)) Then nowyNA = nowyNA + 1

                    DGWX("nakladZ" & CStr(j - 1), maxwierszy + 1).Value = nm
                    NakladyArkuszy(j - 1) = nowyNA
                    Podsumowanie_Bez_Formatowania(IloscArkuszy)

                    For h = 0 To maxwierszy - 1
                        ' A shorter run can leave every other row on this sheet under its
                        ' quantity. Each such row takes extra slots one at a time until it is
                        ' covered or the free slots run out.
                        If DGWX("nakladZ" & CStr(j - 1), h).Value <> Nothing And h <> WskazanyWiersz Then
                            If DGWX("Po_Prawej", h).Value < CInt(naklady(h)) Then
                                If nm > 0 Then
                                    Do
                                        DGWX("nakladZ" & CStr(j - 1), h).Value = DGWX("nakladZ" & CStr(j - 1), h).Value + 1
                                        nm = nm - 1
                                        Podsumowanie_Bez_Formatowania(IloscArkuszy)
                                    Loop Until DGWX("Po_Prawej", h).Value >= CInt(naklady(h)) Or nm = 0

                                    ' If the row is still short, the saved run and slot counts are
                                    ' restored. Only rows whose saved count was positive are
                                    ' written back, and nm is not reset.
                                    If DGWX("Po_Prawej", h).Value < CInt(naklady(h)) Then
                                        nowyNA = Wyjsciowy_Naklad
                                        NakladyArkuszy(j - 1) = nowyNA
                                        For k = 0 To maxwierszy - 1
                                            If wchodzi(k) > 0 Then DGWX("nakladZ" & CStr(j - 1), k).Value = wchodzi(k)
                                        Next
                                    End If
                                Else
                                    nowyNA = Wyjsciowy_Naklad
                                    NakladyArkuszy(j - 1) = nowyNA
                                    For k = 0 To maxwierszy - 1
                                        If wchodzi(k) > 0 Then DGWX("nakladZ" & CStr(j - 1), k).Value = wchodzi(k)
                                    Next
                                    Podsumowanie_Bez_Formatowania(IloscArkuszy)
                                End If
                            End If
                        End If
                    Next
                End If
            End While
            Podsumowanie_Bez_Formatowania(IloscArkuszy)
        Next
    End Sub
    ''' <summary>
    ''' Recomputes row outputs, surpluses and the totals rows (maxwierszy through maxwierszy + 4)
    ''' from the slot counts and NakladyArkuszy, without touching grid formatting.
    ''' </summary>
    Sub Podsumowanie_Bez_Formatowania(IloscArkuszy As Integer)
        Dim SumEW As Integer

        For i = 0 To maxwierszy - 1
            ' These are cleared so that the additions below start from an empty cell for each row.
            DGWX("Po_Prawej", i).Value = Nothing
            DGWX("Po_Prawej_EW", i).Value = Nothing
            DGWX("Procent_EW", i).Value = Nothing
        Next
        DGWX("Po_Prawej_EW", maxwierszy + 1).Value = 0
        For i = 1 To IloscArkuszy
            Dim suma As Integer = 0
            For j = 0 To maxwierszy - 1
                suma = suma + DGWX("nakladZ" & CStr(i), j).Value
                DGWX("Po_Prawej", j).Value = DGWX("Po_Prawej", j).Value + (DGWX("nakladZ" & CStr(i), j).Value * NakladyArkuszy(i))
            Next
            DGWX("nakladZ" & CStr(i), maxwierszy).Value = suma
            DGWX("nakladZ" & CStr(i), maxwierszy + 1).Value = UsagePerSheet - DGWX("nakladZ" & CStr(i), maxwierszy).Value
            ' Free slots on a sheet still print at that sheet's run, so count * run is added to
            ' the waste total kept in row maxwierszy + 1.
            DGWX("Po_Prawej_EW", maxwierszy + 1).Value = DGWX("Po_Prawej_EW", maxwierszy + 1).Value + (DGWX("nakladZ" & CStr(i), maxwierszy + 1).Value * NakladyArkuszy(i))
        Next

        Dim sUzytk As Integer = 0
        Dim sNadm As Integer = 0
        For j = 0 To maxwierszy - 1
            DGWX("Po_Prawej_EW", j).Value = DGWX("Po_Prawej", j).Value - DGWX("Nakl", j).Value
            ' A zero surplus or a zero percentage is shown as an empty cell rather than 0.
            If DGWX("Po_Prawej_EW", j).Value = 0 Then DGWX("Po_Prawej_EW", j).Value = Nothing
            If DGWX("Nakl", j).Value <> 0 Then DGWX("Procent_EW", j).Value = Math.Round((DGWX("Po_Prawej_EW", j).Value / DGWX("Nakl", j).Value) * (100), 0)
            If DGWX("Procent_EW", j).Value = 0 Then DGWX("Procent_EW", j).Value = Nothing
            sUzytk = sUzytk + DGWX("Po_Prawej_EW", j).Value
            sNadm = sNadm + DGWX("Po_Prawej", j).Value
        Next
        DGWX("Po_Prawej_EW", maxwierszy).Value = sUzytk
        DGWX("Po_Prawej", maxwierszy).Value = sNadm
        DGWX("Procent_EW", maxwierszy).Value = Math.Round((sUzytk / DGWX("Nakl", maxwierszy).Value) * (100), 0)

        Dim SumNaklEW As Integer = 0
        For i = 1 To IloscArkuszy
            SumNaklEW = SumNaklEW + NakladyArkuszy(i)
        Next

        DGWX("Po_Prawej", maxwierszy + 2).Value = sNadm
        DGWX("Po_Prawej", maxwierszy + 3).Value = SumNaklEW
        SumEW = DGWX("Po_Prawej_EW", maxwierszy).Value + DGWX("Po_Prawej_EW", maxwierszy + 1).Value
        DGWX("Po_Prawej_EW", maxwierszy + 2).Value = SumEW
        ' Total waste is turned into whole sheets by ceiling division. For example, 950 / 8 =
        ' 118.75 gives 119, and the same value is stored in NadmiarArkuszy.
        DGWX("Po_Prawej_EW", maxwierszy + 3).Value = Math.Ceiling(SumEW / UsagePerSheet)
        NadmiarArkuszy = Math.Ceiling(SumEW / UsagePerSheet)
        DGWX("Nakl", maxwierszy + 2).Value = CostTotal
        DGWX("Nakl", maxwierszy + 3).Value = Math.Ceiling(CostTotal / UsagePerSheet)
        DGWX("Procent_EW", maxwierszy + 2).Value = Math.Round((SumEW / DGWX("Nakl", maxwierszy).Value) * (100), 0)
        DGWX("Procent_EW", maxwierszy + 3).Value = Math.Round((DGWX("Po_Prawej_EW", maxwierszy + 3).Value / DGWX("Nakl", maxwierszy + 3).Value) * (100), 0)

        For j = 1 To IloscArkuszy
            For k = 0 To maxwierszy - 1
                DGWX("nakladZ" & CStr(j), maxwierszy + 1).Value = UsagePerSheet - DGWX("nakladZ" & CStr(j), maxwierszy).Value
            Next
        Next
        ' Only sheets beyond MinimalnaIloscArkuszy add CenaNarzadu each. For example, 5 sheets
        ' against a minimum of 3 add 2 * CenaNarzadu to NadmiarArkuszy * CenaArkusza.
        If IloscArkuszy > MinimalnaIloscArkuszy Then
            DGWX("Po_Prawej_EW", maxwierszy + 4).Value = (NadmiarArkuszy * CenaArkusza) + (CenaNarzadu * (IloscArkuszy - MinimalnaIloscArkuszy))
        Else
            DGWX("Po_Prawej_EW", maxwierszy + 4).Value = NadmiarArkuszy * CenaArkusza
        End If
    End Sub

#End Region

End Class
End Namespace
