' Builds a summary of a sheet imposition plan from the grid DGWX, where job rows 0 to maxwierszy-1
' are followed by summary rows starting at maxwierszy. OnGridCellValueChanged totals the required
' runs in column ShColumn32 into RunCount and the rows below the jobs, and Podsumowanie reads
' those totals for its percentages, so it should run first. Podsumowanie then combines each
' sheet's per-job slot counts with that sheet's run length (NakladyArkuszy) to get produced
' quantities, overruns, wasted slots, an equivalent sheet count and a cost. The two search
' functions then locate rows by overrun or by the largest value in a column.
Imports System.Windows.Forms
Imports System
Imports DevComponents.DotNetBar.Controls
Imports System.Drawing
Namespace Prinera
Partial Public Class Dodatkowe_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' The job rows are blanked first so that the per-sheet loop below can add into them from zero
    ''' on every call.
    ''' </summary>
    Public Sub Podsumowanie(ByVal IloscArkuszy As Integer)
        'uzytkow
        For k As Integer = 0 To maxwierszy - 1

            DGWX.Item("Użytków_łącznie", k).Value = Nothing
            DGWX.Item("Do wykonania", k).Value = Nothing
            DGWX.Item("Nadmiar w prostym", k).Value = Nothing
        Next

        Dim h As Integer = 0
        DGWX.Item("Do wykonania", maxwierszy + 1).Value = 0
        For p As Integer = 1 To IloscArkuszy
            h = 0
            For k As Integer = 0 To maxwierszy - 1
                h = h + DGWX.Item(ShColumn33 & p, k).Value
                ' A job's produced quantity is its slots on sheet p times that sheet's run, added
                ' over all sheets; for example, 2 slots on a sheet run 500 times plus 1 slot on a
                ' sheet run 300 times gives 1300.
                DGWX.Item("Użytków_łącznie", k).Value = DGWX.Item("Użytków_łącznie", k).Value + (DGWX.Item(ShColumn33 & p, k).Value * NakladyArkuszy(p))
            Next
            DGWX.Item(ShColumn33 & p, maxwierszy).Value = h
            ' Row maxwierszy+1 holds the empty slots on the sheet; 8 slots per sheet with 6 used
            ' leaves 2.
            DGWX.Item(ShColumn33 & p, maxwierszy + 1).Value = UsagePerSheet - DGWX.Item(ShColumn33 & p, maxwierszy).Value
            ' The empty slots are multiplied by the sheet's run, so 2 empty slots on a run of 500
            ' add 500 wasted units.
            DGWX.Item("Do wykonania", maxwierszy + 1).Value = DGWX.Item("Do wykonania", maxwierszy + 1).Value + DGWX.Item(ShColumn33 & p, maxwierszy + 1).Value * NakladyArkuszy(p)
            DGWX.Columns(ShColumn33 & p).HeaderText = "Nakład " & p & " ark. po  " & NakladyArkuszy(p)

        Next
        Dim suma As Integer = 0
        Dim ilosc As Integer = 0
        For y As Integer = 0 To maxwierszy - 1
            ' Overrun is produced minus required, and it is negative when a job is short.
            DGWX.Item("Do wykonania", y).Value = DGWX.Item("Użytków_łącznie", y).Value - DGWX.Item(ShColumn32, y).Value

            If DGWX.Item("Do wykonania", y).Value = 0 Then DGWX.Item("Do wykonania", y).Value = Nothing
            If DGWX.Item(ShColumn32, y).Value <> 0 Then
                ' The overrun is shown as a whole percentage of the required run; 1300 produced
                ' against 1000 required gives 30.
                DGWX.Item("Nadmiar w prostym", y).Value = Math.Round((DGWX.Item("Do wykonania", y).Value / DGWX.Item(ShColumn32, y).Value) * 100, 0)
            End If
            If DGWX.Item("Nadmiar w prostym", y).Value = 0 Then DGWX.Item("Nadmiar w prostym", y).Value = Nothing
            suma = suma + DGWX.Item("Do wykonania", y).Value
            ilosc = ilosc + DGWX.Item("Użytków_łącznie", y).Value
            DGWX.Item("Do wykonania", y).Style.BackColor = Color.LightGray
            DGWX.Item("Nadmiar w prostym", y).Style.BackColor = Color.LightGray
            DGWX.Item("Użytków_łącznie", y).Style.BackColor = Color.LightGray
        Next
        DGWX.Item("Do wykonania", maxwierszy).Value = suma
        DGWX.Item("Użytków_łącznie", maxwierszy).Value = ilosc
        DGWX.Item("Nadmiar w prostym", maxwierszy).Value = Math.Round(suma / DGWX.Item(ShColumn32, maxwierszy).Value * 100, 0)

        Dim mall As Integer = 0
        For a As Integer = 1 To IloscArkuszy
            mall = mall + NakladyArkuszy(a)
        Next

        DGWX.Item("Użytków_łącznie", maxwierszy + 2).Value = ilosc
        DGWX.Item("Użytków_łącznie", maxwierszy + 3).Value = mall

        Dim wszystkichuz As Integer
        ' Total waste is the job overruns plus the units printed in empty slots.
        wszystkichuz = DGWX.Item("Do wykonania", maxwierszy).Value + DGWX.Item("Do wykonania", maxwierszy + 1).Value
        DGWX.Item("Do wykonania", maxwierszy + 2).Value = wszystkichuz
        DGWX.Item("Do wykonania", maxwierszy + 2).Style.BackColor = Color.DarkRed
        DGWX.Item("Do wykonania", maxwierszy + 2).Style.ForeColor = Color.White
        ' The waste is turned into whole sheets by rounding up, so 350 units at 8 per sheet gives
        ' 44.
        DGWX.Item("Do wykonania", maxwierszy + 3).Value = Math.Ceiling(wszystkichuz / UsagePerSheet)
        DGWX.Item("Do wykonania", maxwierszy + 3).Style.BackColor = Color.DarkRed
        DGWX.Item("Do wykonania", maxwierszy + 3).Style.ForeColor = Color.White
        DGWX.Item("Do wykonania", maxwierszy + 4).Style.BackColor = Color.DarkRed
        DGWX.Item("Do wykonania", maxwierszy + 4).Style.ForeColor = Color.White

        NadmiarArkuszy = Math.Ceiling(wszystkichuz / UsagePerSheet)
        DGWX.Item(ShColumn32, maxwierszy + 2).Value = RunCount
        DGWX.Item(ShColumn32, maxwierszy + 3).Value = Math.Ceiling(RunCount / UsagePerSheet)
        ' This is total waste as a percentage of the total required run.
        DGWX.Item("Nadmiar w prostym", maxwierszy + 2).Value = Math.Round(wszystkichuz / DGWX.Item(ShColumn32, maxwierszy).Value * 100, 0)
        ' The extra sheets are expressed as a percentage of the sheets a plain run would need.
        DGWX.Item("Nadmiar w prostym", maxwierszy + 3).Value = Math.Round((DGWX.Item("Do wykonania", maxwierszy + 3).Value / DGWX.Item(ShColumn32, maxwierszy + 3).Value) * 100, 0)
        DGWX.Item(ShColumn32, DGWX.RowCount - 4).Style.ForeColor = Color.LightGray
        DGWX.Item(ShColumn32, DGWX.RowCount - 1).Style.ForeColor = Color.DimGray
        For p As Integer = 1 To IloscArkuszy
            For k As Integer = 0 To maxwierszy - 1
                DGWX.Item(ShColumn33 & p, maxwierszy + 1).Value = UsagePerSheet - DGWX.Item(ShColumn33 & p, maxwierszy).Value
            Next
        Next
        ' Sheets beyond the minimum each add one CenaNarzadu on top of the waste sheet cost; 44
        ' waste sheets at a sheet price of 0.5 with 3 sheets against a minimum of 2 gives 22 plus
        ' one CenaNarzadu.
        If IloscArkuszy > MinimalnaIloscArkuszy Then
            DGWX.Item("Do wykonania", maxwierszy + 4).Value = NadmiarArkuszy * CenaArkusza + CenaNarzadu * (IloscArkuszy - MinimalnaIloscArkuszy)
        Else
            DGWX.Item("Do wykonania", maxwierszy + 4).Value = NadmiarArkuszy * CenaArkusza
        End If
    End Sub

    ''' <summary>
    ''' Returns the first job row with a shortfall and clears ZmianaNakladuArkusza. If no row falls
    ''' short, it returns the row with the largest positive overrun among jobs with a positive count
    ''' in the given column and sets the flag. If no row qualifies, it returns 0 and leaves the flag
    ''' unchanged.
    ''' </summary>
    Public Function WyznaczMaxWierszNadmiar(ByVal numercolumny As String) As Integer
        Dim max As Integer = 0
        Dim przerwijwiersz As Integer = 0
        For k As Integer = 0 To maxwierszy - 1
            If DGWX.Item("Do wykonania", k).Value < 0 Then
                przerwijwiersz = k
                ZmianaNakladuArkusza = False
                Exit For
            Else
                If max < DGWX.Item("Do wykonania", k).Value And (DGWX.Item(numercolumny, k).Value > 0 And DGWX.Item(numercolumny, k).Value <> Nothing) Then
                    max = DGWX.Item("Do wykonania", k).Value
                    przerwijwiersz = k
                    ZmianaNakladuArkusza = True
                End If
            End If
        Next
        Return przerwijwiersz
    End Function
    ''' <summary>
    ''' Returns the job row with the largest value in the given column, and the first such row on
    ''' ties. It returns -1 when no value is above zero.
    ''' </summary>
    Public Function WyznaczMaxWiersz(ByVal numercolumny As String) As Integer
        Dim max As Integer = 0
        Dim przerwijwiersz As Integer = -1
        For k As Integer = 0 To maxwierszy - 1
            If max < DGWX.Item(numercolumny, k).Value Then
                max = DGWX.Item(numercolumny, k).Value
                przerwijwiersz = k
            End If
        Next
        Return przerwijwiersz
    End Function
    Private Sub RecalculateMinimumSheets(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The count is rounded up, so 12 jobs at 8 per sheet gives 2, and 20 at 8 gives
        ' 3.
        MinimalnaIloscArkuszy = Math.Ceiling(maxwierszy / UsagePerSheet)
        ' Keeping the control at this minimum stops the user from picking fewer sheets than are
        ' needed to give every job row at least one slot.
        NUD_IloscArkuszy.Minimum = MinimalnaIloscArkuszy
    End Sub
    Private Sub HandleGridCellCancel(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
    End Sub

    ''' <summary>
    ''' RunCount is rebuilt from scratch on every edit, and each required run is copied into
    ''' NakladyPrac by row index.
    ''' </summary>
    Private Sub OnGridCellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        RunCount = 0
        For k As Integer = 0 To maxwierszy - 1
            RunCount += DGWX.Item(ShColumn32, k).Value
            NakladyPrac(k) = DGWX.Item(ShColumn32, k).Value
        Next
        DGWX.Item(ShColumn32, maxwierszy).Value = RunCount
        MinimalnaIloscArkuszy = Math.Ceiling(maxwierszy / UsagePerSheet)
        'Nakłady prostej
        DGWX.Item(ShColumn32, maxwierszy + 2).Value = RunCount
        ' The plain-run sheet count rounds up, so a total of 1000 at 8 per sheet gives 125.
        DGWX.Item(ShColumn32, maxwierszy + 3).Value = Math.Ceiling(RunCount / UsagePerSheet)
        Me.Btn_Zapisz.Enabled = True
        CanUpdate = True
    End Sub

End Class
End Namespace
