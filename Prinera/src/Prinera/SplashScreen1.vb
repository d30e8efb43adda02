Imports System.Environment

Namespace Prinera
Public Class SplashScreen1

    Public Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Opacity = 0

        Cursor.Current = Cursors.WaitCursor

        ' Pumps pending messages so the wait cursor takes effect before loading continues.
        Application.DoEvents()

        'Set the copyright dynamically
        Copyright.Text = My.Application.Info.Copyright & " Adam Nowicki"

        'Set the version number dynamically
        lblVersion.Text = My.Application.Info.Version.ToString()

    End Sub

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub SplashScreen1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick
        Dim strFilePath As String = IO.Path.Combine(GetFolderPath(SpecialFolder.LocalApplicationData), "Prinera")
        Process.Start(strFilePath)
    End Sub

    Private Sub ProgressBar_Splash1_ValueChanged(sender As Object, e As EventArgs) Handles ProgressBar_Splash1.ValueChanged

        Cursor.Current = Cursors.WaitCursor

        ProgressBar_Splash1.Refresh()
        SettingsExport.SettingsExporter.IsLoading = True

        Application.DoEvents()

    End Sub

    Private Sub SplashScreen1_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.Opacity = 100
    End Sub

End Class
End Namespace
