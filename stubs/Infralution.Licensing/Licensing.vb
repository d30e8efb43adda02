' Stand-in for the Infralution licensing library (a licence and sign-in service that is not rebuilt).
' It never yields a valid licence: no key is accepted, so every check stays in force.
' Set-up hook the main window calls with itself; the stand-in has nothing to set up.
Public Class InfralutionLicensing
    Public Shared Sub InitComponent(form As Form)
    End Sub
End Class

Namespace Infralution.Licensing

    Public Class AuthenticatedLicense
        Public Property NumFloatingLicenses As Integer?
        Public Property AuthenticationCount As Integer
        Public Property AuthenticationData As String = ""
    End Class

    Public Class BackgroundReauthenticationFailedEventArgs
        Inherits EventArgs
    End Class

    Public Class AuthenticatedLicenseProvider
        Private _installed As AuthenticatedLicense

        Public Event BackgroundReauthenticationFailed As EventHandler(Of BackgroundReauthenticationFailedEventArgs)

        Public Sub New(parameters As String, licenseFile As String)
        End Sub

        Public Sub New(parameters As String, licenseFile As String, isServer As Boolean)
        End Sub

        Public Function GetLicense() As AuthenticatedLicense
            Return _installed
        End Function

        ' No licence this stand-in can return is valid.
        Public Function IsValid(license As AuthenticatedLicense) As Boolean
            Return False
        End Function

        Public Function AuthenticateKeyWithData(key As String, data As String) As AuthenticatedLicense
            Throw New InvalidOperationException("The licence key was refused.")
        End Function

        Public Sub DeauthenticateLicense(license As AuthenticatedLicense)
        End Sub

        Public Function GetLicenseStatusText(license As AuthenticatedLicense) As String
            Return "No valid licence"
        End Function

        Public Sub UninstallLicense()
            _installed = Nothing
        End Sub

        Public Sub StartBackgroundReauthentication()
        End Sub

        Public Sub StopBackgroundReauthentication()
        End Sub
    End Class

    ' Counts an evaluation for real: the first-use date and the use count are kept in a file of the user's.
    Public Class RegistryEvaluationMonitor
        Private ReadOnly _firstUse As Date
        Private ReadOnly _count As Integer

        Public Sub New(productId As String)
            Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Evaluation")
            Directory.CreateDirectory(folder)
            Dim file As String = Path.Combine(folder, String.Join("_", productId.Split(Path.GetInvalidFileNameChars())) & ".txt")
            _firstUse = Date.Today
            If IO.File.Exists(file) Then
                Dim parts As String() = IO.File.ReadAllText(file).Split("|"c)
                _firstUse = Date.ParseExact(parts(0), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
                _count = Integer.Parse(parts(1))
            End If
            _count += 1
            IO.File.WriteAllText(file, _firstUse.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture) & "|" & _count)
        End Sub

        Public ReadOnly Property DaysInUse As Integer
            Get
                Return CInt((Date.Today - _firstUse).TotalDays)
            End Get
        End Property

        Public ReadOnly Property UsageCount As Integer
            Get
                Return _count
            End Get
        End Property
    End Class

End Namespace

Namespace Infralution.Licensing.Forms

    ' The program's own licence state, kept where its files name it.
    Public Class EvaluationMonitor
        Public Shared Licencja_Zaladowana As Boolean
        Public Shared LicencseStatus As String = ""
        Public Shared Lic_Wariant As String = ""
        Public Shared Lic_Language As String = ""
        Public Shared Lic_User As String = ""
    End Class

    Public Class EvaluationDialog
        Public Property TrialDays As Integer = 30
        Public Property ExtendedTrialDays As Integer
    End Class

    ' A small key dialog: every key is refused and the licence it was given is returned.
    Public Class AuthenticatedLicenseInstallForm
        Inherits Form

        Private ReadOnly _key As New TextBox With {.Left = 10, .Top = 10, .Width = 260}
        Private ReadOnly _install As New Button With {.Text = "Install", .Left = 10, .Top = 40}
        Private ReadOnly _close As New Button With {.Text = "Close", .Left = 100, .Top = 40, .DialogResult = DialogResult.Cancel}
        Private ReadOnly _status As New Label With {.Left = 10, .Top = 75, .Width = 260}

        Public Sub New()
            Text = "Install licence"
            ClientSize = New Drawing.Size(280, 100)
            Controls.AddRange(New Control() {_key, _install, _close, _status})
            CancelButton = _close
            AddHandler _install.Click, Sub() _status.Text = "The key was refused."
        End Sub

        Public Overloads Function ShowDialog(provider As Infralution.Licensing.AuthenticatedLicenseProvider, license As Infralution.Licensing.AuthenticatedLicense) As Infralution.Licensing.AuthenticatedLicense
            MyBase.ShowDialog()
            Return license
        End Function
    End Class

End Namespace
