' Event handlers and helpers for a form whose grid DGWX holds per-row figures, with an editable
' numeric column 2 that can be reduced to a common divisor. Editing column 2 or changing
' nud_Uzytki discards earlier results by clearing DGWKoszt, resetting RunCount and disabling
' TLP_PokazujRozklad, which through UpdateSaveButton also disables Btn_Zapisz. OnCellBeginEdit
' must run before OnCellValueChanged, because the value it keeps in _pageCounter is what a
' rejected edit falls back to.
Namespace Prinera
Partial Public Class Dodatkowe_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Folds the GCD over column 2 of the first NakladyPrac.Length rows; needs at least two rows.
    ''' Example: 120, 80, 200 gives GCD(120, 80) = 40, then GCD(200, 40) = 40.
    ''' </summary>
    Public Function ComputeCommonDivisor() As Integer
        Dim f1 As Integer = DGWX.Item(2, 0).Value
        Dim f2 As Integer = DGWX.Item(2, 1).Value
        Dim x As Integer = GreatestCommonDivisor(f1, f2)
        If NakladyPrac.Length > 2 Then
            For i = 2 To NakladyPrac.Length - 1
                Dim z As Integer = GreatestCommonDivisor(DGWX.Item(2, i).Value, x)
                GreatestCommonDivisor(DGWX.Item(2, i).Value, x)
                If DGWX.Item(2, i).Value Mod z = 0 Then
                    x = z
                Else
                    x = GreatestCommonDivisor(z, DGWX.Item(2, i).Value Mod z)
                End If
            Next i
        End If
        Return x
    End Function
    ''' <summary>
    ''' Euclid's algorithm by repeated remainders: for (120, 80) the remainder 40 becomes y, then 80
    ''' Mod 40 = 0 ends the loop and 40 is returned. A zero y returns x unchanged, so (0, 0) gives
    ''' 0.
    ''' </summary>
    Public Function GreatestCommonDivisor(ByVal x As Integer, ByVal y As Integer) As Integer
        While y <> 0
            Dim t As Integer = x Mod y
            x = y
            y = t
        End While
        Return x
    End Function
    Private Sub OnRecalculate(sender As Object, e As EventArgs) Handles Btn_Oblicz.Click
        Calculate()
    End Sub
    Private Sub OnFormKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Only sets the flag and stops nothing here, so work that should be cancellable must
            ' poll _cancelRequested.
            _cancelRequested = True
        End If
    End Sub
    Private Sub OnDistributionCheckChanged(sender As Object, e As EventArgs) Handles ch_RozkladNonFull.CheckedChanged
        nud_IloscProb.Enabled = ch_RozkladNonFull.Checked
    End Sub
    Private Sub OnCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DGWX.CellBeginEdit
        If DGWX.CurrentCell.ColumnIndex = 2 Then
            ' Keeps the pre-edit value so OnCellValueChanged can restore it or detect that nothing
            ' changed.
            _pageCounter = DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value
        End If
    End Sub
    Private Sub OnCellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGWX.CellEndEdit
        If DGWX.CurrentCell.ColumnIndex <> 2 Then
            Exit Sub
        End If
        ' Every non-digit is stripped, so "1 200" becomes "1200" and "-5" becomes "5", which means
        ' a negative number never gets through.
        Dim TK As String = System.Text.RegularExpressions.Regex.Replace(DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value, "[^0-9]+", "")
        If TK = "" Or TK = "-" Then
            DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value = _pageCounter
            Return
        End If
        Dim Temp_wartoscKom As Integer
        ' TryParse fails on digit strings beyond Integer range, such as eleven digits, and the old
        ' value is restored.
        If Not Integer.TryParse(TK, Temp_wartoscKom) Then
            DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value = _pageCounter
            Return
        End If
        DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value = Temp_wartoscKom
        ' Zero is rejected by writing the previous value back, which then makes the comparison
        ' below exit.
        If Temp_wartoscKom = 0 Then
            Temp_wartoscKom = _pageCounter
            DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value = _pageCounter
        End If
        If _pageCounter = Temp_wartoscKom Then
            Exit Sub
        Else
            DGWX.ColumnCount = 3

            TLP_PokazujRozklad.Enabled = False
            RunCount = 0
            DGWKoszt.Rows.Clear()
            ' Copies column 0 of the first maxwierszy rows into both arrays and sums it, so 100,
            ' 250 and 50 give RunCount 400.
            For i = 0 To maxwierszy - 1
                naklady(i) = DGWX.Item(0, i).Value
                NakladyPrac(i) = DGWX.Item(0, i).Value
                RunCount += DGWX.Item(0, i).Value
            Next
            ' The grid needs at least maxwierszy + 5 rows: the sum goes in the first row after the
            ' data, and the next four rows are zeroed.
            DGWX.Item(0, maxwierszy).Value = RunCount

            DGWX.Item(0, maxwierszy + 1).Value = 0
            DGWX.Item(0, maxwierszy + 2).Value = 0
            DGWX.Item(0, maxwierszy + 3).Value = 0
            DGWX.Item(0, maxwierszy + 4).Value = 0
            Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub
    Private Sub UpdateDeleteRowState(sender As Object, e As EventArgs) Handles DGWX.SelectionChanged
        If DGWX.CurrentCell Is Nothing Then Exit Sub ' Mono raises SelectionChanged with no current cell while the window is shown.
        ' Delete stays off when the grid has seven rows or when the current row lies past the data
        ' rows, in the total rows.
        If DGWX.Rows.Count = 7 Then
            UsunWiersz.Enabled = False
            Exit Sub
        End If
        If DGWX.CurrentCell.RowIndex > maxwierszy - 1 Then
            UsunWiersz.Enabled = False
            Exit Sub
        End If
        UsunWiersz.Enabled = True
    End Sub
    Private Sub OnCellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGWX.CellMouseDown
        ' A right click first moves the current cell to the clicked one; header clicks carry index
        ' -1 and are ignored.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
                DGWX.CurrentCell = DGWX(e.ColumnIndex, e.RowIndex)
            End If
        End If

        ' Same rule as UpdateDeleteRowState, so the two must be changed together.
        If DGWX.Rows.Count = 7 Then
            UsunWiersz.Enabled = False
            Exit Sub
        End If
        If DGWX.CurrentCell.RowIndex > maxwierszy - 1 Then
            UsunWiersz.Enabled = False
            Exit Sub
        End If
        UsunWiersz.Enabled = True
    End Sub
    Private Sub OnUpsPerSheetChanged(sender As Object, e As EventArgs) Handles nud_Uzytki.ValueChanged
        UsagePerSheet = nud_Uzytki.Value
        Text = TitleText & UsagePerSheet
        ' Unlike a cell edit, this reset leaves naklady, NakladyPrac and the total rows untouched.
        If CanUpdate Then
            DGWX.ColumnCount = 3

            TLP_PokazujRozklad.Enabled = False
            RunCount = 0
            DGWKoszt.Rows.Clear()
        End If

    End Sub

    Private Sub UpdateSaveButton(sender As Object, e As EventArgs) Handles TLP_PokazujRozklad.EnabledChanged
        Btn_Zapisz.Enabled = TLP_PokazujRozklad.Enabled
    End Sub

End Class
End Namespace
