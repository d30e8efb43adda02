Imports Ui

' The run calculator as the main window opens it (ButtonItem33 on the tools ribbon): its start
' message is answered, the start table it lays out is read, and it is closed.
Public Class CalculatorTests

    <Fact>
    Public Sub CalculatorOpensWithItsStartRunsAndCloses()
        Dim message As String = Nothing
        Dim runs As New List(Of String)
        Dim drive As EventHandler =
            Sub()
                If Application.OpenForms.Count = 0 Then Exit Sub
                Dim top = Application.OpenForms(Application.OpenForms.Count - 1)
                Dim dialog = TryCast(top, Prinera.DialogForm)
                Dim calc = TryCast(top, Prinera.Dodatkowe_Autoobliczanie)
                If dialog IsNot Nothing Then
                    message = dialog.LabelX_komunikat.Text
                    dialog.DialogResult = CType(1, DialogResult)
                ElseIf calc IsNot Nothing AndAlso message IsNot Nothing AndAlso runs.Count = 0 Then
                    For row = 0 To 3
                        runs.Add(CStr(calc.DGWX("Column2", row).Value))
                    Next
                    calc.Close()
                End If
            End Sub
        AddHandler Application.Idle, drive
        Try
            AppServices.Forms.Form_Glowna.ButtonItem33.RaiseClick()
        Finally
            RemoveHandler Application.Idle, drive
        End Try
        Assert.StartsWith("Liczba użytków na arkuszu: 4 ", message)
        ' Three runs of 1000, 2000 and 3000 copies, and their total in the row below them.
        Assert.Equal({"1000", "2000", "3000", "6000"}, runs)
    End Sub

End Class
