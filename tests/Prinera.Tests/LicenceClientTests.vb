<Collection("licence server")>
Public Class LicenceClientTests

    ' The program asks the running licence server for a seat; the server has no valid licence, so
    ' the program shows the licence-limit message with limit 0, the user cancels, and nothing is kept.
    <Fact>
    Public Sub FloatingLicenceRefusedShowsTheLimitMessage()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PrineraLicenseService.exe")
        Dim app = CType(Activator.CreateInstance(GetType(Prinera.Form_Glowna).Assembly.GetType("My.MyApplication"), True), Global.My.MyApplication)
        Using server As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """ /console") With {.UseShellExecute = False})
            Try
                LicenseServerTests.WaitForPort(19399)
                Using answers As New ModalAnswerer(DialogResult.Cancel)
                    Assert.False(app.ActivateFloatingLicense("127.0.0.1", 19399))
                    Assert.Equal({String.Format(Global.My.Resources.LicenseLimitMsg, 0)}, answers.Messages)
                End Using
            Finally
                server.Kill()
                server.WaitForExit()
            End Try
        End Using
    End Sub

End Class
