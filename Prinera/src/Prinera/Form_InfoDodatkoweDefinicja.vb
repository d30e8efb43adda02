' A dialog that applies its color scheme while invisible, then appears, and on OK turns umlaut
' entities in its text box into characters before closing.
Imports Infralution.Licensing
Imports DevComponents.DotNetBar
Imports System.Drawing.Imaging

Namespace Prinera
Public Class Form_InfoDodatkoweDefinicja

    Private Sub ButtonOK2_Click(d As Object, e As EventArgs) Handles ButtonOK2.Click
        ' Each entity name becomes its character, so "&Uuml;ber" becomes "Über".
        OpisD6_OK_text.Text = OpisD6_OK_text.Text.Replace("&Uuml;", "Ü")
        OpisD6_OK_text.Text = OpisD6_OK_text.Text.Replace("&Ouml;", "Ö")
        OpisD6_OK_text.Text = OpisD6_OK_text.Text.Replace("&Auml;", "Ä")
        Me.Close()

    End Sub

    Private Sub Form_InfoDodatkowe_definicja_Load(d As Object, e As EventArgs) Handles MyBase.Load
        ' The form stays invisible until Shown, so the color scheme is applied before anything is
        ' drawn.
        Me.Opacity = 0
        Global.SettingsExport.SettingsExporter.ApplyColorScheme(Me)
    End Sub

    Private Sub Form_InfoDodatkowe_definicja_Shown(d As Object, e As EventArgs) Handles Me.Shown
        Me.Opacity = 100

    End Sub

End Class
End Namespace
