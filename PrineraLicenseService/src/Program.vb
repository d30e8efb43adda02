Imports System.ServiceProcess

Module Program

    ' /console runs the server in this console, /install shows the licence install form; otherwise
    ' the service host runs it.
    Sub Main(ByVal args As String())
        If args.Length > 0 AndAlso args(0) = "/console" Then
            Call New LicenseService().Run()
        ElseIf args.Length > 0 AndAlso args(0) = "/install" Then
            LicenseServer.InstallLicense()
        Else
            ServiceBase.Run(New LicenseService())
        End If
    End Sub

End Module
