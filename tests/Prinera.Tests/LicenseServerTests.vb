Imports System.Net.Sockets
Imports PrineraLicenseService

<Collection("licence server")>
Public Class LicenseServerTests

    ' The server as the README starts it, asked for a seat over remoting the way the program asks.
    <Fact>
    Public Sub ServerRefusesEverySeatWithoutAValidLicence()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PrineraLicenseService.exe")
        Using server As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """ /console") With {.UseShellExecute = False})
            Try
                WaitForPort(19399)
                Dim remote = CType(Activator.GetObject(GetType(LicenseServer), "tcp://127.0.0.1:19399/LicenseServer"), LicenseServer)
                Dim refused = Assert.Throws(Of LicenseLimitException)(Function() remote.GetLicense("client-1"))
                Assert.Equal(0, refused.Limit)
            Finally
                server.Kill()
                server.WaitForExit()
            End Try
        End Using
    End Sub

    Friend Shared Sub WaitForPort(port As Integer)
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                    Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

End Class
