' Builds a summary for a print layout grid. Each job row holds how many slots that job takes on
' each sheet column, and from this the code works out each job's produced quantity, its overage
' and its overage percent, then fills summary rows below the jobs. Rows 0 to maxwierszy-1 are
' jobs. Row maxwierszy holds totals, maxwierszy+1 the unused slots per sheet, maxwierszy+2 and +3
' the overall overage in units and in sheets, and maxwierszy+4 the overage cost. The search
' functions pick rows from the computed columns. The event handlers keep the "Naklad prac" totals
' and the minimum sheet count in step with the grid.
Imports DevComponents.DotNetBar

Imports DevComponents.DotNetBar.SuperGrid


Namespace Prinera
Partial Public Class Form_Autoobliczanie
    Inherits Office2007Form

    ''' <summary>
    ''' Expects columns "A1" to "A" &amp; IloscArkuszy and NakladyArkuszy indexed from 1. The
    ''' computed columns are blanked first, so the += below starts fresh and values left over from a
    ''' larger sheet count disappear.
    ''' </summary>
    Sub Podsumowanie(IloscArkuszy As Integer)
        For i = 0 To maxwierszy - 1
            DGWX("Nakład razem", i).Value = Nothing
            DGWX("Nadmiar", i).Value = Nothing
            DGWX("Nadmiar %", i).Value = Nothing
        Next
        DGWX("Nadmiar", maxwierszy + 1).Value = 0
        For j = 1 To IloscArkuszy
            Dim opr As Integer = 0
            For i = 0 To maxwierszy - 1
                opr += DGWX("A" & j, i).Value
                ' For example, 2 slots on sheet 1 with a run of 500 and 1 slot on sheet 2 with a
                ' run of 300 give 2*500 + 1*300 = 1300 produced.
                DGWX("Nakład razem", i).Value += DGWX("A" & j, i).Value * NakladyArkuszy(j)
            Next
            DGWX("A" & j, maxwierszy).Value = opr
            ' Counts the unused slots on this sheet. With UsagePerSheet 8 and 6 slots used this
            ' gives 2, and the next line adds 2 * run 1000 = 2000 wasted units.
            DGWX("A" & j, maxwierszy + 1).Value = UsagePerSheet - DGWX("A" & j, maxwierszy).Value
            DGWX("Nadmiar", maxwierszy + 1).Value += DGWX("A" & j, maxwierszy + 1).Value * NakladyArkuszy(j)
            DGWX.Columns("A" & j).HeaderText = "Arkusz " & j & "   " & NakladyArkuszy(j)
        Next

        Dim suma1, suma2 As Integer
        suma1 = 0 : suma2 = 0
        For i = 0 To maxwierszy - 1
            DGWX("Nadmiar", i).Value = DGWX("Nakład razem", i).Value - DGWX("Naklad prac", i).Value

            ' A zero overage is shown as an empty cell rather than 0.
            If DGWX("Nadmiar", i).Value = 0 Then DGWX("Nadmiar", i).Value = Nothing
            If DGWX("Naklad prac", i).Value <> 0 Then DGWX("Nadmiar %", i).Value = Math.Round(DGWX("Nadmiar", i).Value / DGWX("Naklad prac", i).Value * 100, 0)
            If DGWX("Nadmiar %", i).Value = 0 Then DGWX("Nadmiar %", i).Value = Nothing
            suma1 += DGWX("Nadmiar", i).Value
            suma2 += DGWX("Nakład razem", i).Value

            DGWX("Nadmiar", i).Style.BackColor = Color.LightGray
            DGWX("Nadmiar %", i).Style.BackColor = Color.LightGray
            DGWX("Nakład razem", i).Style.BackColor = Color.LightGray
        Next
        DGWX("Nadmiar", maxwierszy).Value = suma1
        DGWX("Nakład razem", maxwierszy).Value = suma2
        DGWX("Nadmiar %", maxwierszy).Value = Math.Round(suma1 / DGWX("Naklad prac", maxwierszy).Value * 100, 0)
        Dim npOK As Integer = 0
        For i = 1 To IloscArkuszy
            npOK += NakladyArkuszy(i)
        Next
        DGWX("Nakład razem", maxwierszy + 2).Value = suma2
        DGWX("Nakład razem", maxwierszy + 3).Value = npOK

        ' The overall overage adds the jobs' excess over their required quantity to the units
        ' printed in unused slots.
        suma1 = DGWX("Nadmiar", maxwierszy).Value + DGWX("Nadmiar", maxwierszy + 1).Value

        DGWX("Nadmiar", maxwierszy + 2).Value = suma1
        DGWX("Nadmiar", maxwierszy + 2).Style.BackColor = Color.DarkRed
        DGWX("Nadmiar", maxwierszy + 2).Style.ForeColor = Color.White

        ' Converts overage units into whole sheets, rounding up. For example, 2500 units at 8 per
        ' sheet gives 313 sheets.
        DGWX("Nadmiar", maxwierszy + 3).Value = Math.Ceiling(suma1 / UsagePerSheet)
        DGWX("Nadmiar", maxwierszy + 3).Style.BackColor = Color.DarkRed
        DGWX("Nadmiar", maxwierszy + 3).Style.ForeColor = Color.White


        DGWX("Nadmiar", maxwierszy + 4).Style.BackColor = Color.DarkRed
        DGWX("Nadmiar", maxwierszy + 4).Style.ForeColor = Color.White


        NadmiarArkuszy = Math.Ceiling(suma1 / UsagePerSheet)

        DGWX("Naklad prac", maxwierszy + 2).Value = CostTotal
        DGWX("Naklad prac", maxwierszy + 3).Value = Math.Ceiling(CostTotal / UsagePerSheet)

        DGWX("Nadmiar %", maxwierszy + 2).Value = Math.Round(suma1 / DGWX("Naklad prac", maxwierszy).Value * 100, 0)
        DGWX("Nadmiar %", maxwierszy + 3).Value = Math.Round(DGWX("Nadmiar", maxwierszy + 3).Value / DGWX("Naklad prac", maxwierszy + 3).Value * 100, 0)

        DGWX("Naklad prac", DGWX.RowCount - 4).Style.ForeColor = Color.LightGray

        DGWX("Naklad prac", DGWX.RowCount - 1).Style.ForeColor = Color.DimGray

        For j = 1 To IloscArkuszy
            For i = 0 To maxwierszy - 1
                DGWX("A" & j, maxwierszy + 1).Value = UsagePerSheet - DGWX("A" & j, maxwierszy).Value
            Next
        Next

        ' Each sheet above the minimum count adds one CenaNarzadu to the cost. At or below the
        ' minimum, only the extra sheets are priced.
        If IloscArkuszy > MinimalnaIloscArkuszy Then
            DGWX("Nadmiar", maxwierszy + 4).Value = NadmiarArkuszy * CenaArkusza + CenaNarzadu * (IloscArkuszy - MinimalnaIloscArkuszy)
        Else
            DGWX("Nadmiar", maxwierszy + 4).Value = NadmiarArkuszy * CenaArkusza
        End If

    End Sub
    ''' <summary>
    ''' Returns the first row with a negative Nadmiar and sets the flag to False. Otherwise it
    ''' returns the row with the largest positive Nadmiar among rows with a positive value in the
    ''' given column, and sets the flag to True. When no row qualifies, it returns 0 and leaves the
    ''' flag unchanged.
    ''' </summary>
    Function WyznaczMaxWierszNadmiar(numercolumny As String) As Integer
        Dim maxwartosc As Integer = 0
        Dim index As Integer = 0


        index = 0
        For i = 0 To maxwierszy - 1
            If DGWX("Nadmiar", i).Value < 0 Then
                index = i
                ZmianaNakladuArkusza = False
                Exit For
            ElseIf maxwartosc < DGWX("Nadmiar", i).Value And (DGWX(numercolumny, i).Value > 0 And DGWX(numercolumny, i).Value <> Nothing) Then
                maxwartosc = DGWX("Nadmiar", i).Value
                index = i
                ZmianaNakladuArkusza = True
            End If
        Next


        Return index

    End Function
    ''' <summary>
    ''' Finds the row with the largest positive value in the column. On a tie the earliest row is
    ''' kept, because the comparison is strict. Returns -1 when no value is above zero.
    ''' </summary>
    Function WyznaczMaxWiersz(numercolumny As String) As Integer
        Dim maxwartosc As Integer = 0
        Dim index As Integer = -1

        For i = 0 To maxwierszy - 1
            If maxwartosc < DGWX(numercolumny, i).Value Then
                maxwartosc = DGWX(numercolumny, i).Value
                index = i
            End If
        Next

        Return index
    End Function

    ''' <summary>
    ''' For example, 10 jobs at 4 slots per sheet need ceiling(2.5) = 3 sheets, so the sheet count
    ''' control cannot go below 3.
    ''' </summary>
    Private Sub UpdateMinimumSheetCount(sender As Object, e As EventArgs)
        ' A partly filled sheet counts as a whole sheet. UsagePerSheet must be above zero.
        MinimalnaIloscArkuszy = Math.Ceiling(maxwierszy / UsagePerSheet)
        NUD_IloscArkuszy.Minimum = MinimalnaIloscArkuszy
    End Sub

    Private Sub OnGridCellCancelling(sender As Object, e As DataGridViewCellCancelEventArgs)
    End Sub


    ''' <summary>
    ''' Sums the required quantities into CostTotal and copies each one into NakladyPrac, then
    ''' rewrites the total and sheet rows of that column. The minimum sheet count is recomputed
    ''' here, but the control's Minimum is not updated. Allowed is set only after all totals are
    ''' written.
    ''' </summary>
    Private Sub RecalculateWorkOrderTotals(sender As Object, e As DataGridViewCellEventArgs)

        CostTotal = 0
        For i = 0 To maxwierszy - 1
            CostTotal += DGWX("Naklad prac", i).Value
            NakladyPrac(i) = DGWX("Naklad prac", i).Value
        Next

        DGWX("Naklad prac", maxwierszy).Value = CostTotal
        MinimalnaIloscArkuszy = Math.Ceiling(maxwierszy / UsagePerSheet)
        DGWX("Naklad prac", maxwierszy + 2).Value = CostTotal
        DGWX("Naklad prac", maxwierszy + 3).Value = Math.Ceiling(CostTotal / UsagePerSheet)
        Allowed = True
    End Sub
End Class
End Namespace
