Imports System.Windows.Forms

Public Class LicenseServer
    Inherits MarshalByRefObject

    Public Const LICENSE_PARAMETERS As String = "<AuthenticatedLicenseParameters>  <EncryptedLicenseParameters>    <ProductName>Prinera EDU</ProductName>    <RSAKeyValue>      <Modulus>5VpR86uTKKnUgmO9UiUmN9oUZDi9zYJJ5Yvlbm29EfBxWEr6KOMTf3X6dxYqfsdlViT2k9XrQIVrWuAHo6PlVVjksBLSIGbIJhx0WaZSy1s+D5qgcyJ/+KPXjMT2W0017UlweeujOJGyKmtI0HaRP/yHPF6MgK8tU6Im/90U1X0=</Modulus>      <Exponent>AQAB</Exponent>    </RSAKeyValue>    <DesignSignature>A76R/v92aCGsXEjRudnQKFltReja/pqogdEmrV3QeFDRd2ISdNLyCHkveFWco8X4OBe8jPVVXLkZP9f1wx+8JBev8aS4aWgi/eh/cF0EAH6yAmhgtIGg8q4gJG5gfoeWq53saPTvGeGUiFLjvOb/FvnosGBCFmMjVELgOPmBpzg=</DesignSignature>    <RuntimeSignature>LHTHeLaiNtfSKQKG7ChMjSc99I7w26puRZqWXLZiuvEbqUh843vOWWe5kB7f4ephXBjZXkys2LfL77O3Z4F5F3Szyq/YdYco/541cTVTxkpOjub/K+KWMxatFnfZsa1Il3yK6QJ9Xyh0E6iq41K/8sPUUgQ+Xkb3ZaGzF7dpTsc=</RuntimeSignature>    <KeyStrength>7</KeyStrength>    <TextEncoding>Base32</TextEncoding>    <ShortSerialNo>False</ShortSerialNo>  </EncryptedLicenseParameters>  <BlockTerminalServices>True</BlockTerminalServices>  <DisableExpiredLicenses>True</DisableExpiredLicenses>  <AuthenticationServerURL>http://licensing.example/SerwerLicencji/AuthenticationService.asmx</AuthenticationServerURL>  <ServerRSAKeyValue>    <Modulus>xBvaKPpyQVYOwJbMhd+eTjWVe+LjZ/DI/h5Lpxrnu9PhmcLRa2sp6sPGKKneYMKYeePZKLwKnCkViBX7NXRQX+VZUyncUSqAqs8LhqMcM4yQazWuIMwXwAOTzKFswiz12BUmUioDMbU3bILA2mkJO0BYobdlyQVeVPbTrSotSWE=</Modulus>    <Exponent>AQAB</Exponent>  </ServerRSAKeyValue></AuthenticatedLicenseParameters>"
    Private Shared _license As AuthenticatedLicense
    Private Shared _instance As LicenseServer
    Private _activeLicenses As New List(Of FloatingLicense)

    Private Shared _licenseFile As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) + "\DraraTec\Licenses\PrineraLicenseServer.lic"
    Private Shared _licenseProvider As New AuthenticatedLicenseProvider(LICENSE_PARAMETERS, _licenseFile, True)

    Public Sub New()
        If _instance IsNot Nothing Then
            Throw New InvalidOperationException("Only a single instance of License Server can be created")
        End If
        _instance = Me

        _license = _licenseProvider.GetLicense()

        AddHandler _licenseProvider.BackgroundReauthenticationFailed, AddressOf OnBackgroundReauthenticationFailed
        _licenseProvider.StartBackgroundReauthentication()
    End Sub


    Public Shared ReadOnly Property Instance() As LicenseServer
        Get
            Return _instance
        End Get
    End Property

    Public Function GetLicense(ByVal client As String) As FloatingLicense
        Dim fl As FloatingLicense = Nothing
        SyncLock Me
            For Each f As FloatingLicense In _activeLicenses
                If f.Client = client Then
                    fl = f
                    Exit For
                End If
            Next
            If fl Is Nothing Then
                Dim maxLicenses As Integer = NumFloatingLicenses
                If _activeLicenses.Count >= maxLicenses Then
                    Throw New LicenseLimitException(maxLicenses)
                End If
                fl = New FloatingLicense(client)
                _activeLicenses.Add(fl)
            End If
        End SyncLock
        Return fl
    End Function

    Public Sub ReleaseLicense(ByVal license As FloatingLicense)
        SyncLock Me
            _activeLicenses.Remove(license)
        End SyncLock
    End Sub

    Private Shared ReadOnly Property NumFloatingLicenses() As Integer
        Get
            Dim ret As Integer = 0
            Dim l As AuthenticatedLicense = _license
            If _licenseProvider.IsValid(l) Then
                If l.NumFloatingLicenses.HasValue Then
                    ret = l.NumFloatingLicenses.Value
                End If
            End If
            Return ret
        End Get
    End Property

    Friend Shared Sub InstallLicense()
        Application.EnableVisualStyles()
        Dim f As New AuthenticatedLicenseInstallForm()

        _license = _licenseProvider.GetLicense()

        _license = f.ShowDialog(_licenseProvider, _license)
    End Sub

    Private Sub OnBackgroundReauthenticationFailed(ByVal sender As Object, ByVal e As BackgroundReauthenticationFailedEventArgs)
        _license = Nothing
        _activeLicenses.Clear()
        _licenseProvider.UninstallLicense()
    End Sub

    Friend Shared Sub [Stop]()
        _licenseProvider.StopBackgroundReauthentication()
    End Sub

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

End Class
