' A dialog that stays invisible while the shared color scheme is applied, appears once shown, and
' closes on OK.
Namespace Prinera
Public Class Form_Ostrzerzenie2

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me.Close()
    End Sub

    Private Sub Form_Ostrzerzenie2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hiding the form first keeps the restyling out of sight.
        Me.Opacity = 0
        Global.SettingsExport.SettingsExporter.ApplyColorScheme(Me)
    End Sub

    Private Sub Form_Ostrzerzenie2_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Any value of 1 or more gives full opacity.
        Me.Opacity = 100
    End Sub
End Class
End Namespace
