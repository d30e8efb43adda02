' Keeps the quantities grid and its totals consistent while the user edits it, and computes the
' greatest common divisor of the entered quantities. A begin-edit and end-edit pair share
' _previousCellValue, so an invalid, zero or unchanged entry restores the prior number. A valid
' change reloads naklady, NakladyPrac and CostTotal from the grid and disables the breakdown
' panel, which in turn disables the fill button. Selection and right-click handlers enable MenuPK
' only over editable data rows.
Imports DevComponents.DotNetBar
Imports System.Text.RegularExpressions

Namespace Prinera
Partial Public Class Form_Autoobliczanie
    Inherits Office2007Form

    ''' <summary>
    ''' Folds Gcd across the named column, starting from rows 0 and 1 and then taking in rows 2 up
    ''' to NakladyPrac.Length - 1. For example, 12, 18 and 8 give 6 and then 2.
    ''' </summary>
    Public Function ComputeGcd() As Integer
        Dim Min1, Min2 As Integer
        Min1 = CInt(DGWX.Item(StringTable.StringTable.LookupString(37618), 0).Value)
        Min2 = CInt(DGWX.Item(StringTable.StringTable.LookupString(37618), 1).Value)
        Dim Wynik As Integer = Gcd(Min1, Min2)
        If NakladyPrac.Length > 2 Then
            For i = 2 To NakladyPrac.Length - 1
                Dim Punkt As Integer = Gcd(CInt(DGWX.Item(StringTable.StringTable.LookupString(37618), i).Value), Wynik)
                Punkt = Gcd(CInt(DGWX.Item(StringTable.StringTable.LookupString(37618), i).Value), Wynik)
                ' If every value so far is zero, Punkt is 0 and Mod raises DivideByZeroException.
                If (DGWX.Item(StringTable.StringTable.LookupString(37618), i).Value) Mod Punkt = 0 Then
                    Wynik = Punkt
                Else
                    Wynik = Gcd(Punkt, CInt((DGWX.Item(StringTable.StringTable.LookupString(37618), i).Value) Mod Punkt))
                End If
            Next
        End If
        Return (Wynik)
    End Function

    ''' <summary>
    ''' Euclid's algorithm by repeated remainder. Gcd(12, 18) steps through (18, 12), (12, 6) and
    ''' (6, 0), returning 6. Gcd(a, 0) returns a, and Gcd(0, 0) returns 0.
    ''' </summary>
    Public Function Gcd(ByVal a As Integer, ByVal b As Integer) As Integer 'Największy wspólny podzielnik
        Do While b <> 0 'sprawdza czy 'y' jest różny od zera. (Relacja przełączenia.)
            Dim Mx As Integer = a Mod b ' Układa wynik modulowy pierścienia y do zmiennej tymczasowej.+
            a = b 'Ustawia wartość x, aby była taką samą jak wartość y.
            b = Mx 'Ustawia wartość y odpowiadającą zmiennej tymczasowej.
        Loop
        Return a
    End Function

    Private Sub HandleCalculate(sender As Object, e As EventArgs) Handles Btn_Oblicz.Click
        Kalkulacja()
    End Sub

    Private Sub OnFormKeyDown(sender As Object, e As KeyEventArgs)
        ' Escape only sets StopRequested; nothing is halted here.
        If e.KeyCode = Keys.Escape Then
            StopRequested = True
        End If
    End Sub

    Private Sub OnNonFullCheckChanged(sender As Object, e As EventArgs) Handles ch_RozkladNonFull.CheckedChanged
        nud_IloscProb.Enabled = ch_RozkladNonFull.Checked
    End Sub

    Private Sub OnGridCellClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub OnGridCellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGWX.CellContentClick

    End Sub

    Private Sub OnCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DGWX.CellBeginEdit
        ' Saves the old quantity from column 2 before editing, so OnCellEndEdit can put it back.
        _previousCellValue = CInt(DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value)
    End Sub

    Private Sub OnCellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGWX.CellEndEdit
        ' Strips characters matching the looked-up pattern. What remains decides whether the entry
        ' can be a number at all.
        Dim s As String = Regex.Replace(CStr(DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value), StringTable.StringTable.LookupString(40052), "")
        If s = "" Or s = "-" Then
            DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value = _previousCellValue
            Exit Sub
        Else
            ' A negative entry is kept as its absolute value, so "-250" becomes 250.
            ' An entry too large for a quantity restores the previous value.
            Dim n As Integer
            Try
                ' "-2147483648" converts, but Math.Abs of Integer.MinValue overflows, so it also
                ' lands in the Catch.
                n = Math.Abs(CInt(Regex.Replace(CStr(DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value), StringTable.StringTable.LookupString(40052), "")))
            Catch ex As OverflowException
                DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value = _previousCellValue
                Exit Sub
            End Try
            DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value = n
            If n = 0 Then
                n = _previousCellValue
                DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value = _previousCellValue
            End If
            ' An unchanged value skips the whole recalculation below.
            If _previousCellValue = n Then Exit Sub
        End If
        ' Any columns beyond the first three are dropped before the totals are rebuilt.
        DGWX.ColumnCount = 3
        ' Disabling this panel also disables Btn_Wypelnij through UpdateFillButtonState, so a
        ' stale breakdown cannot be filled.
        TLP_PokazujRozklad.Enabled = False
        CostTotal = 0
        DGWKoszt.Rows.Clear()
        ' Rows 0 to maxwierszy - 1 hold the quantities, and both arrays and CostTotal are
        ' refreshed from them.
        For i = 0 To maxwierszy - 1
            naklady(i) = DGWX.Item(StringTable.StringTable.LookupString(37618), i).Value
            NakladyPrac(i) = CInt(DGWX.Item(StringTable.StringTable.LookupString(37618), i).Value)
            CostTotal += DGWX.Item(StringTable.StringTable.LookupString(37618), i).Value
        Next
        ' The row just after the data gets the new total. The four rows after it are reset to 0.
        DGWX.Item(StringTable.StringTable.LookupString(37618), maxwierszy).Value = CostTotal
        DGWX.Item(StringTable.StringTable.LookupString(37618), maxwierszy + 1).Value = 0
        DGWX.Item(StringTable.StringTable.LookupString(37618), maxwierszy + 2).Value = 0
        DGWX.Item(StringTable.StringTable.LookupString(37618), maxwierszy + 3).Value = 0
        DGWX.Item(StringTable.StringTable.LookupString(37618), maxwierszy + 4).Value = 0
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub UpdateAddItemState(sender As Object, e As EventArgs) Handles DGWX.SelectionChanged
        If DGWX.CurrentCell Is Nothing Then Exit Sub ' Mono raises SelectionChanged with no current cell while the window is shown.
        ' MenuPK stays off when the grid has 7 rows or the current row lies beyond the data rows.
        If DGWX.Rows.Count = 7 Then
            MenuPK.Enabled = False
        ElseIf DGWX.CurrentCell.RowIndex > maxwierszy - 1 Then
            MenuPK.Enabled = False
        Else
            MenuPK.Enabled = True
        End If
    End Sub

    Private Sub OnGridCellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGWX.CellMouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Header clicks report index -1 and leave the current cell alone. Otherwise a
            ' right-click first moves the current cell, so the menu state below matches the
            ' clicked row.
            If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
                DGWX.CurrentCell = DGWX.Item(e.ColumnIndex, e.RowIndex)
            End If
        End If
        If DGWX.Rows.Count = 7 Then
            MenuPK.Enabled = False
        ElseIf DGWX.CurrentCell.RowIndex > maxwierszy - 1 Then
            MenuPK.Enabled = False
        Else
            MenuPK.Enabled = True
        End If
    End Sub

    Private Sub UpdateFillButtonState(sender As Object, e As EventArgs) Handles TLP_PokazujRozklad.EnabledChanged
        ' Keeps the fill button's enabled state identical to the breakdown panel's.
        Btn_Wypelnij.Enabled = TLP_PokazujRozklad.Enabled
    End Sub

End Class
End Namespace
