' Runs licence checks at application startup and afterwards, for two licence paths: a node-locked
' licence from an AuthenticatedLicenseProvider, and a licence leased from a remote LicenseServer
' over TCP. App_Startup loads and validates CurrentLicense, then records the outcome in
' EvaluationMonitor and SettingsExporter, which other parts of the application read.
' ActivateFloatingLicense, ActivateTrialLicense and ValidateLicenseSource choose a path and save
' that choice in My.MySettings. The server path is renewed every 24 hours by a timer, and if it
' cannot be renewed or re-acquired the application exits.
Imports Infralution.Licensing
Imports Infralution.Licensing.Forms
Imports PrineraLicenseService
Imports PageLayout
Imports SettingsExport

Namespace My
Partial Friend Class MyApplication
    Inherits Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase

    Private ReadOnly LicenseID As String
    ''' <summary>
    ''' LicensePath is Shared, so it is already set when this instance initializer runs, even though
    ''' it is declared below.
    ''' </summary>
    Private ReadOnly MyFloatingLicenseProvider As AuthenticatedLicenseProvider = New AuthenticatedLicenseProvider(My.Resources.FloatingPublicKey, LicensePath)
    Private Shared ReadOnly LicensePath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Prinera\"
    Private Shared MyLicenseProvider As AuthenticatedLicenseProvider = New AuthenticatedLicenseProvider(My.Resources.PublicKey, LicensePath)
    Public CurrentLicense As AuthenticatedLicense
    Private Shared MyFloatingLicense As AuthenticatedLicense
    Private Shared MyBasicLicense As FloatingLicense
    Private ReauthenticationTimer As Timer

#If _MyType <> "WindowsForms" Then ' the compiler writes this Main for MyType WindowsForms
    <STAThread()>
    <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    <Global.System.Diagnostics.DebuggerHidden()>
    Friend Shared Sub Main(ByVal args As String())
        ' Text rendering must be set before any window is created, so this call has to come before
        ' Run.
        System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(UseCompatibleTextRendering)
        My.Application.Run(args)
    End Sub
#End If

    Private Sub App_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

        Cursor.Current = Cursors.WaitCursor

        ' Startup blocks the UI thread, so Refresh forces the splash screen to paint right away
        ' instead of waiting for the message loop.
        My.Forms.SplashScreen1.ProgressBar_Splash1.Value = 1
        My.Forms.SplashScreen1.Show()
        My.Forms.SplashScreen1.Refresh()

        ' Sets the UI culture to the regional culture, so resources load for the user's locale
        ' rather than the OS display language.
        System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture
        CurrentLicense = MyLicenseProvider.GetLicense()
        EvaluationMonitor.Licencja_Zaladowana = False

        SettingsExporter.OutputFileName = CustomUtilities.KontaktSTR

        ' The body runs at most once because it ends with Exit Do, and only when the stored
        ' licence is not valid.
        Do While Not MyLicenseProvider.IsValid(CurrentLicense)

            SettingsExporter.OutputFileName = CustomUtilities.KontaktSTR

            Dim monitor As New RegistryEvaluationMonitor(CustomUtilities.LogSTR)
            Dim dialog As New EvaluationDialog

            dialog.ExtendedTrialDays = dialog.TrialDays

            ' PageCountLimit is given the day count in use and is tested against 30 further down.
            SettingsExporter.PageCountLimit = monitor.DaysInUse

            ' The demo-key probe runs only on the first recorded use.
            If monitor.UsageCount = 1 Then

                Try

                    Dim NewLicense As AuthenticatedLicense = MyLicenseProvider.AuthenticateKeyWithData("SYSTEM_LICENCJI_WERSJA_DEMO", SettingsExporter.OwnerPassword)
                    ' If the demo key has been authenticated more than once, it is authenticated
                    ' again with DaysinUseSTR appended and the dialog's trial days are zeroed. For
                    ' example, a count of 2 gives TrialDays = 0 and InstalacjaWykryta = True.
                    If NewLicense.AuthenticationCount > 1 Then 'wersja demo

                        NewLicense = MyLicenseProvider.AuthenticateKeyWithData("SYSTEM_LICENCJI_WERSJA_DEMO", SettingsExporter.OwnerPassword & CustomUtilities.DaysinUseSTR)
                        StartupSetup.InstalacjaWykryta = True

                        If StartupSetup.InstalacjaWykryta = True Then
                            dialog.TrialDays = 0
                            dialog.ExtendedTrialDays = 0
                        End If
                    End If

                    ' The probe licence is deauthenticated in both branches. Any exception is
                    ' swallowed, and startup continues with the values already set.
                    MyLicenseProvider.DeauthenticateLicense(NewLicense)
                Catch ex As Exception
                End Try

            End If

            Exit Do
        Loop

        ' Background reauthentication starts only for a valid licence, and OnExiting stops it.
        If MyLicenseProvider.IsValid(CurrentLicense) Then
            MyLicenseProvider.StartBackgroundReauthentication()
            EvaluationMonitor.Licencja_Zaladowana = True
        End If

        ' The status text goes on the main form's label and is also copied into EvaluationMonitor
        ' so other code can read it.
        My.Forms.Form_Glowna.Lbl_StatusLicencji.Text = MyLicenseProvider.GetLicenseStatusText(CurrentLicense)
        EvaluationMonitor.LicencseStatus = My.Forms.Form_Glowna.Lbl_StatusLicencji.Text

        ' Merge defaults to off. It is turned on only when no licence loaded and either 30 or more
        ' days are in use (31 enables it, 29 does not) or InstalacjaWykryta is set.
        SettingsExporter.IsMergeEnabled = False

        If EvaluationMonitor.Licencja_Zaladowana = False Then
            If SettingsExporter.PageCountLimit >= 30 Then
                SettingsExporter.IsMergeEnabled = True
                Exit Sub
            End If
            If StartupSetup.InstalacjaWykryta = True Then
                SettingsExporter.IsMergeEnabled = True
                Exit Sub
            End If


        End If

    End Sub

    Public ReadOnly Property GetCurrentLicense As AuthenticatedLicense
        Get
            Return CurrentLicense
        End Get
    End Property

    Public Sub ShowLicenseInstallDialog()
        Dim form As New AuthenticatedLicenseInstallForm
        ' The dialog returns the licence to use, which may be the one passed in. Validity is
        ' re-checked rather than assumed.
        CurrentLicense = form.ShowDialog(MyLicenseProvider, CurrentLicense)

        If MyLicenseProvider.IsValid(CurrentLicense) Then
            EvaluationMonitor.Licencja_Zaladowana = True
        Else
            EvaluationMonitor.Licencja_Zaladowana = False

            ' On an invalid licence, PageCountLimit is recomputed from the days in use, the same
            ' way App_Startup does it.
            Dim monitor As New RegistryEvaluationMonitor(CustomUtilities.LogSTR)
            Dim dialog As New EvaluationDialog

            dialog.ExtendedTrialDays = dialog.TrialDays

            SettingsExporter.PageCountLimit = monitor.DaysInUse

        End If
    End Sub

    ''' <summary>
    ''' Shown instead of saving when the evaluation period is over (Form_Glowna.ExportListFiles).
    ''' </summary>
    Public Sub Dialog_version()
        SettingsExporter.ShowMessageDialog("The evaluation period has ended. Install a licence to continue.", "Prinera", "OK", "", "", "!"c, False)
    End Sub

    ''' <summary>
    ''' Looks only at the two activation fields and ignores CurrentLicense.
    ''' </summary>
    Public ReadOnly Property HasAnyLicense As Boolean
        Get
            Return MyFloatingLicense IsNot Nothing OrElse MyBasicLicense IsNot Nothing
        End Get
    End Property


    Private Sub OnExiting(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
        MyLicenseProvider.StopBackgroundReauthentication()
    End Sub

    ''' <summary>
    ''' Keeps asking the server until a licence arrives or the user presses Cancel, and returns
    ''' Nothing on Cancel.
    ''' </summary>
    Private Function ConfigureFloatingLicense(ByVal server As String, ByVal port As Integer) As FloatingLicense

        Dim licence As FloatingLicense = Nothing
        While licence Is Nothing
            ' Resetting the message on each pass stops a success after a failed attempt from
            ' showing a stale error.
            Dim errorMessage As String = Nothing
            Try
                Dim url As String = String.Format("tcp://{0}:{1}/LicenseServer", server, port)
                Dim licenseServer As LicenseServer = TryCast(Activator.GetObject(GetType(LicenseServer), url), LicenseServer)
                licence = licenseServer.GetLicense(System.Environment.MachineName)
            Catch lex As LicenseLimitException
                ' A licence-limit refusal shows the server's limit in the message. Every other
                ' failure shows the exception text and the server name.
                errorMessage = String.Format(My.Resources.LicenseLimitMsg, lex.Limit)
            Catch ex As Exception
                errorMessage = String.Format(My.Resources.LicenseServerErrorMsg, ex.Message, server)
            End Try

            If errorMessage IsNot Nothing Then
                If MessageBox.Show(errorMessage, My.Resources.LicenseErrorTitle, MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) = DialogResult.Cancel Then
                    Exit While
                End If
            End If
        End While

        Return licence
    End Function

    Public Function ActivateFloatingLicense(ByVal server As String, ByVal port As Integer) As Boolean
        MyBasicLicense = ConfigureFloatingLicense(server, port)
        ' The flag and output name are first set for the failure case, and success overwrites
        ' both.
        EvaluationMonitor.Licencja_Zaladowana = False
        SettingsExporter.OutputFileName = CustomUtilities.PelnaSTR

        If MyBasicLicense IsNot Nothing Then

            EvaluationMonitor.Licencja_Zaladowana = True
            SettingsExporter.OutputFileName = CustomUtilities.LicencjaBasicSTR
            StartReauthenticationTimer()

            ' Saving the server and port lets UseBasicLicense reconnect on a later launch through
            ' ValidateLicenseSource.
            Dim settings = My.MySettings.Default
            settings.UseFloatingLicense = True
            settings.LicenseServerAddress = server
            settings.LicenseServerPort = port
            settings.Save()

        End If

        Return MyBasicLicense IsNot Nothing
    End Function

    Private Sub ReleaseBasicLicense()
        If MyBasicLicense IsNot Nothing Then
            Try
                ' Release errors are ignored, and MyBasicLicense keeps its reference afterwards.
                MyBasicLicense.Release()
            Catch
                'ignore errors
            End Try
        End If
    End Sub

    Public Function ActivateTrialLicense() As Boolean
        Dim form As New AuthenticatedLicenseInstallForm
        EvaluationMonitor.Licencja_Zaladowana = False
        ' Success means the dialog returned any licence, not one that IsValid accepts.
        MyFloatingLicense = form.ShowDialog(MyFloatingLicenseProvider, MyFloatingLicense)
        SettingsExporter.OutputFileName = CustomUtilities.PelnaSTR

        If MyFloatingLicense IsNot Nothing Then
            EvaluationMonitor.Licencja_Zaladowana = True
            SettingsExporter.OutputFileName = CustomUtilities.KontaktSTR

            Dim settings = My.MySettings.Default
            ' Saving False makes ValidateLicenseSource take the node-locked path on a later
            ' launch.
            settings.UseFloatingLicense = False
            settings.Save()

        End If
        Return MyFloatingLicense IsNot Nothing
    End Function

    Private Sub StartReauthenticationTimer()
        ' The timer is created once, so repeated calls do nothing. 86400000 ms is 24 hours between
        ' renewals.
        If ReauthenticationTimer Is Nothing Then
            ReauthenticationTimer = New Timer
            ReauthenticationTimer.Interval = 86400000
            AddHandler ReauthenticationTimer.Tick, AddressOf OnReauthenticate
            ReauthenticationTimer.Start()
        End If
    End Sub

    Private Sub OnReauthenticate(ByVal sender As Object, ByVal e As EventArgs)
        'perform a periodic renew to keep hold of license
        If MyBasicLicense IsNot Nothing Then
            Try
                ' If renewal fails, the licence is dropped and a new one is requested from the
                ' saved server. If that also fails, or the user cancels the retry prompt, the
                ' application exits.
                MyBasicLicense.Renew()
            Catch ex As Exception
                'connection issue or license was removed
                MyBasicLicense = Nothing
                If Not UseBasicLicense() Then
                    System.Windows.Forms.Application.Exit()
                End If
            End Try
        End If
    End Sub

    Private Function UseNodeLockedLicense() As Boolean
        If MyFloatingLicense Is Nothing Then
            ' The licence is loaded from the provider lazily, but validity is checked on every
            ' call.
            MyFloatingLicense = MyFloatingLicenseProvider.GetLicense()
        End If

        Return MyFloatingLicenseProvider.IsValid(MyFloatingLicense)
    End Function

    Private Function UseBasicLicense() As Boolean
        Dim settings = My.MySettings.Default
        ' Connects only when no server licence is held and a server address has been saved.
        If MyBasicLicense Is Nothing AndAlso Not String.IsNullOrEmpty(settings.LicenseServerAddress) Then
            MyBasicLicense = ConfigureFloatingLicense(settings.LicenseServerAddress, settings.LicenseServerPort)
            If MyBasicLicense IsNot Nothing Then
                StartReauthenticationTimer()
            End If
        End If
        settings = Nothing
        Return MyBasicLicense IsNot Nothing

    End Function

    Public Function ValidateLicenseSource() As Boolean
        ' The saved UseFloatingLicense flag chooses the path, and OutputFileName is set before the
        ' attempt whatever its result.
        If My.MySettings.Default.UseFloatingLicense Then
            SettingsExporter.OutputFileName = CustomUtilities.LicencjaBasicSTR
            Return UseBasicLicense()
        Else
            SettingsExporter.OutputFileName = CustomUtilities.KontaktSTR
            Return UseNodeLockedLicense()
        End If

    End Function

    <Global.System.Diagnostics.DebuggerStepThrough()>
    Public Sub New()
        ' Runs as a single instance, saves settings on exit, and shuts down once Form_Glowna
        ' closes.
        MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        Me.IsSingleInstance = True
        Me.EnableVisualStyles = True
        Me.SaveMySettingsOnExit = True
        Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()>
    Protected Overrides Sub OnCreateMainForm()
        Me.MainForm = My.Forms.Form_Glowna
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()>
    Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
        ' The splash screen is shown by hand in App_Startup, so no minimum display time is
        ' enforced here.
        Me.MinimumSplashScreenDisplayTime = 0
        Return MyBase.OnInitialize(commandLineArgs)
    End Function

End Class
End Namespace
