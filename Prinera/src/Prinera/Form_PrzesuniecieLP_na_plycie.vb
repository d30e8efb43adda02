' Dialog that edits two offset values and a switch, redrawing the main form on every change. Load
' copies the control values into the public fields, OK keeps the edited controls, and Cancel
' writes the copied values back. While the switch is off, nud_PP is disabled and follows the
' negation of nud_PNP.
Option Explicit On
Option Strict On
Imports System.Threading.Thread
Imports System.Resources
Namespace Prinera
Public Class Form_PrzesuniecieLP_na_plycie

    Public nud_PP_value As Single
    Public nud_PNP_value As Single
    Public sb_ParzystaNiezaleznieOD_value As Boolean

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Form_PrzesuniecieLP_na_plycie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opacity stays 0 while the form is moved beside the cursor, and the Shown handler makes
        ' it visible again.
        Me.Opacity = 0
        'Pokazanie okna
        Me.Location = New System.Drawing.Point(System.Windows.Forms.Cursor.Position.X - 245, System.Windows.Forms.Cursor.Position.Y - 45)
        ' This copy is taken before any edit, and Cancel restores the controls from it.
        nud_PP_value = CSng(nud_PP.Value)
        nud_PNP_value = CSng(nud_PNP.Value)
        sb_ParzystaNiezaleznieOD_value = sb_ParzystaNiezaleznieOD.Value
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        If sb_ParzystaNiezaleznieOD.Value = False Then
            nud_PP.Enabled = False
            LabelX2.Enabled = False
        Else
            nud_PP.Enabled = True
            LabelX2.Enabled = True
        End If
        nud_PNP.Select()
    End Sub

    Private Sub btn_Anuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Anuluj.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
        ' Restoring the values fires the ValueChanged handlers, so the main form redraws with the
        ' old values.
        sb_ParzystaNiezaleznieOD.Value = sb_ParzystaNiezaleznieOD_value
        nud_PP.Value = CDec(nud_PP_value)
        nud_PNP.Value = CDec(nud_PNP_value)
        Me.Close()
    End Sub

    Private Sub nud_PNP_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_PNP.ValueChanged
        If sb_ParzystaNiezaleznieOD.Value = False Then
            ' For example, a PNP of 2.5 sets PP to -2.5. That change fires nud_PP_ValueChanged, so
            ' one edit can redraw twice.
            nud_PP.Value = -nud_PNP.Value
        End If
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub nud_PP_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_PP.ValueChanged
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub sb_ParzystaNiezaleznieOD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_ParzystaNiezaleznieOD.ValueChanged
        ' This uses the same enabling rule as Load.
        If sb_ParzystaNiezaleznieOD.Value = False Then
            nud_PP.Enabled = False
            LabelX2.Enabled = False
        Else
            nud_PP.Enabled = True
            LabelX2.Enabled = True
        End If
    End Sub

    Private Sub Form_PrzesuniecieLP_na_plycie_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Opacity = 100
    End Sub

End Class
End Namespace
