Namespace Prinera
Public Class Form_Naklady

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' The designer gives this button Cancel, so OK must be set here.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Form_Naklady_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Kept invisible until Shown, so the move and recolouring below happen unseen.
        Opacity = 0

        Location = New Point(Cursor.Position.X - 145, Cursor.Position.Y - 45)
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
    End Sub

    Private Sub btn_Anuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Anuluj.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Form_Naklady_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Values above 1 count as fully opaque.
        Opacity = 100
    End Sub
End Class
End Namespace
