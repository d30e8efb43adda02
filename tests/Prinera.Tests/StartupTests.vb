Imports Infralution.Licensing.Forms
Imports Microsoft.VisualBasic.ApplicationServices

Public Class StartupTests

    ' The program's own start: LicensedApplication's Startup runs with the licence refused, then the
    ' main window shows.
    <Fact>
    Public Sub ProgramStartsInTheTrialPathAndShowsTheMainWindow()
        Dim app = CType(Activator.CreateInstance(GetType(Prinera.Form_Glowna).Assembly.GetType("My.MyApplication"), True), WindowsFormsApplicationBase)
        Dim shown As Prinera.Form_Glowna = Nothing
        Dim closeMain As EventHandler =
            Sub()
                For Each f As Form In Application.OpenForms
                    If TypeOf f Is Prinera.Form_Glowna AndAlso f.Visible Then
                        shown = CType(f, Prinera.Form_Glowna)
                        f.Close()
                        Exit For
                    End If
                Next
            End Sub
        AddHandler Application.Idle, closeMain
        Try
            app.Run(New String() {})
        Finally
            RemoveHandler Application.Idle, closeMain
        End Try
        Assert.NotNull(shown)
        Assert.False(EvaluationMonitor.Licencja_Zaladowana)
        Assert.Equal("No valid licence", EvaluationMonitor.LicencseStatus)
    End Sub

End Class
