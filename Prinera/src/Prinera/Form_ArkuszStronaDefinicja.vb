' A dialog that stays hidden while its color scheme is applied on load, becomes visible once
' shown, and closes on the OK button.
Namespace Prinera
Public Class Form_ArkuszStronaDefinicja

    Private Sub ButtonOK2_Click(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ButtonOK2.Click

        Me.Close()

    End Sub


    Private Sub Form_ArkuszStronaDefinicja_Load(ByVal d As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opacity zero keeps the restyling from being seen before the first paint.
        Me.Opacity = 0
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
    End Sub


    Private Sub Form_ArkuszStronaDefinicja_Shown(ByVal d As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Opacity takes values from 0 to 1, so 100 shows the form fully opaque.
        Me.Opacity = 100
    End Sub

End Class
End Namespace
