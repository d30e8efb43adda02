' Dialog that asks for a repeat count. Both confirming buttons return OK and differ only in the
' mode they leave in trybpowtorzen, which the caller reads after the dialog closes. Cancel leaves
' that mode as it was.
Imports DevComponents.Editors.IntegerInput
Namespace Prinera
Public Class Form_Powtorzenia
    Public trybpowtorzen% = 0 '1=ilość powtórzeń 0 - ilość arkuszy

    Private Sub btn_OK_Click(ByVal d As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        trybpowtorzen% = 0
        Close()
    End Sub

    Private Sub Form_Powtorzenia_Load(ByVal d As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Kept invisible while it is moved and restyled, so the first visible frame already has
        ' its final place and colours; the Shown handler then reveals it.
        Opacity = 0
        ' Puts the top-left corner 145 px left of and 45 px above the pointer.
        Location = New Point(Cursor.Position.X - 145, Cursor.Position.Y - 45)
        nud_IloscPowtorzen.Value = 1
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
    End Sub

    Private Sub btn_Anuluj_Click(ByVal d As System.Object, ByVal e As System.EventArgs) Handles btn_Anuluj.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub Form_Powtorzenia_Shown(ByVal d As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Opacity = 100
    End Sub

    Private Sub ButtonX1_Click(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        trybpowtorzen% = 1
        Close()
    End Sub
End Class
End Namespace
