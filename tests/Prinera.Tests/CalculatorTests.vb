
' The run calculator as the main window opens it (ButtonItem33 on the tools ribbon): its start
' message is answered, the start table it lays out is read, and it is closed.
Public Class CalculatorTests

    ''' <summary>
    ''' Opens the calculator from the main window, answers its start message, hands the open
    ''' calculator to act once and closes it; returns the start message.
    ''' </summary>
    Private Shared Function OpenCalculator(act As Action(Of Prinera.Dodatkowe_Autoobliczanie)) As String
        Dim message As String = Nothing
        Dim done As Boolean = False
        Dim drive As EventHandler =
            Sub()
                If Application.OpenForms.Count = 0 Then Exit Sub
                Dim top = Application.OpenForms(Application.OpenForms.Count - 1)
                Dim dialog = TryCast(top, Prinera.DialogForm)
                Dim calc = TryCast(top, Prinera.Dodatkowe_Autoobliczanie)
                If dialog IsNot Nothing Then
                    message = dialog.LabelX_komunikat.Text
                    dialog.DialogResult = DialogResult.OK
                ElseIf calc IsNot Nothing AndAlso message IsNot Nothing AndAlso Not done Then
                    done = True
                    act(calc)
                    calc.Close()
                End If
            End Sub
        AddHandler Application.Idle, drive
        Try
            Global.My.Forms.Form_Glowna.ButtonItem33.RaiseClick()
        Finally
            RemoveHandler Application.Idle, drive
            ' A closed dialog is only hidden: the next opening starts on a new one, with its start message.
            Global.My.Forms.Dodatkowe_Autoobliczanie = Nothing
        End Try
        Return message
    End Function

    <Fact>
    Public Sub CalculatorOpensWithItsStartRunsAndCloses()
        Dim runs As New List(Of String)
        Dim message = OpenCalculator(
            Sub(calc)
                For row = 0 To 3
                    runs.Add(CStr(calc.DGWX("Column2", row).Value))
                Next
            End Sub)
        Assert.StartsWith("Liczba użytków na arkuszu: 4 ", message)
        ' Three runs of 1000, 2000 and 3000 copies, and their total in the row below them.
        Assert.Equal({"1000", "2000", "3000", "6000"}, runs)
    End Sub

    <Fact>
    Public Sub CalculatorKeepsTheRunWhenATooLongNumberIsTyped()
        Dim failure As Exception = Nothing
        Dim run As String = Nothing
        OpenCalculator(
            Sub(calc)
                Try
                    calc.DGWX.CurrentCell = calc.DGWX("Column2", 0)
                    calc.DGWX.BeginEdit(False)
                    calc.DGWX.EditingControl.Text = "99999999999"
                    calc.DGWX.EndEdit()
                Catch ex As Exception
                    failure = ex
                End Try
                run = CStr(calc.DGWX("Column2", 0).Value)
            End Sub)
        ' An eleven-digit run does not fit a quantity: the run typed before stays.
        Assert.Null(failure)
        Assert.Equal("1000", run)
    End Sub

    ' The start runs (1000, 2000, 3000) priced with the calculate button: the smallest run and
    ' the common divisor are read from the run column, not the name column, so the runs divided
    ' by 1000 leave a smallest run of 1. The pricing stops later, at summary columns the
    ' calculator never lays out, as in the first commit.
    <Fact>
    Public Sub CalculateSeedsTheSmallestRunFromTheRunColumn()
        Dim smallest As Integer = -1
        OpenCalculator(
            Sub(calc)
                Record.Exception(Sub() calc.Btn_Oblicz.PerformClick())
                smallest = calc.minnaklad
                calc.PlikPDFWygenerowany = True
            End Sub)
        Assert.Equal(1, smallest)
    End Sub

End Class
