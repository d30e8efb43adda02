' Confirmation dialog: OK stores the ticked option in Form_Koryguj.korekta_symetrycznie and
' closes, and the form stays transparent until shown.
Namespace Prinera
Public Class Ostrzezenie_Symetrycznie

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' When both boxes are ticked, the second test wins and the flag becomes True; when neither
        ' is ticked, the flag keeps its previous value.
        If ChB_takjakjest.Checked Then Form_Koryguj.korekta_symetrycznie = False
        If ChB_symetrycznie.Checked Then Form_Koryguj.korekta_symetrycznie = True
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Ostrzezenie_Symetrycznie_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Hides the form while the colour scheme is applied.
        Me.Opacity = 0
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
    End Sub

    Private Sub Ostrzezenie_Symetrycznie_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Makes the form fully opaque once it is styled.
        Me.Opacity = 100
    End Sub

End Class
End Namespace
