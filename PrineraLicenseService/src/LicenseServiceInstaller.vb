Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.ServiceProcess

<RunInstaller(True)> _
Public Class LicenseServiceInstaller
    Inherits System.Configuration.Install.Installer

    Private components As System.ComponentModel.IContainer = Nothing
    Friend serviceInstaller As System.ServiceProcess.ServiceInstaller
    Friend serviceProcessInstaller As System.ServiceProcess.ServiceProcessInstaller

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Required method for designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        serviceInstaller = New ServiceInstaller
        serviceProcessInstaller = New ServiceProcessInstaller

        '
        'serviceInstaller
        '
        serviceInstaller.ServiceName = "Prinera License Service"
        serviceInstaller.StartType = System.ServiceProcess.ServiceStartMode.Automatic
        '
        'serviceProcessInstaller
        '
        serviceProcessInstaller.Account = System.ServiceProcess.ServiceAccount.LocalSystem
        serviceProcessInstaller.Password = Nothing
        serviceProcessInstaller.Username = Nothing
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {serviceInstaller, serviceProcessInstaller})
    End Sub

    Public Sub New()
        InitializeComponent()
        serviceInstaller.ServiceName = LicenseService.LicenseServiceName
    End Sub

End Class
