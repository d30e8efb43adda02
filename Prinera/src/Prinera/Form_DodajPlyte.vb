' A dialog that takes a plate name and four numeric values and writes them into the plate-size
' grid on Form_Opcje. Depending on tryb_plyty, it either overwrites that grid's current row or
' appends a new row. The caller must set tryb_plyty to "Edytuj" or "Dodaj" before showing the
' form; with any other value, OK simply closes it. Semicolons are removed from the name, which
' must be non-empty and not already present in column 0.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.Rendering
Imports SettingsExport

Namespace Prinera
Public Class Form_DodajPlyte
	''' <summary>
	''' Mode checked in OK_Button_Click against the exact strings "Edytuj" and "Dodaj".
	''' </summary>
	Public tryb_plyty As String

	Private Sub Form_DodajPlyte_Load(sender As Object, e As EventArgs) Handles Me.Load
		' The form stays transparent while the colour scheme is applied and becomes visible again
		' in the Shown handler.
		Opacity = 0
		SettingsExporter.ApplyColorScheme(Me)
	End Sub

	Private Sub Form_DodajPlyte_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		Opacity = 100
		TB_Nazwa.Focus()
	End Sub


	Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
		Me.Close()
	End Sub

	Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
		TB_Nazwa.Text = TB_Nazwa.Text.Replace(";", "")
		If TB_Nazwa.Text = "" Then
			SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txt_Podaj_nazwe_plyty, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "?"c, False)
			TB_Nazwa.Focus()
			Exit Sub
		End If
		If tryb_plyty = "Edytuj" Then
			Dim i As Integer = 0
			For i = 0 To (Form_Opcje.DGWX_RozmiaryPlyt.RowCount - 1)
				' The row being edited is skipped, so saving under its own name passes. For
				' example, when editing row 2, a name equal to row 0's is rejected, but row 2's
				' current name is accepted.
				If (Form_Opcje.DGWX_RozmiaryPlyt.Item(0, i).Value = TB_Nazwa.Text) And Not (i = Form_Opcje.DGWX_RozmiaryPlyt.CurrentCell.RowIndex) Then
					SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlyta_istnieje, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "i"c, False)
					TB_Nazwa.Focus()
					Exit Sub
				End If
			Next
			Form_Opcje.DGWX_RozmiaryPlyt.Item(0, Form_Opcje.DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value = TB_Nazwa.Text
			Form_Opcje.DGWX_RozmiaryPlyt.Item(1, Form_Opcje.DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value = II_WymiarDluzszy.Value
			Form_Opcje.DGWX_RozmiaryPlyt.Item(2, Form_Opcje.DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value = II_WymiarKrotszy.Value
			' The punch and grip values are written as invariant-culture strings, so the decimal
			' separator is independent of locale. The two dimensions are stored as raw values.
			Form_Opcje.DGWX_RozmiaryPlyt.Item(3, Form_Opcje.DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value = II_Punch.Value.ToString(Globalization.CultureInfo.InvariantCulture)
			Form_Opcje.DGWX_RozmiaryPlyt.Item(4, Form_Opcje.DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value = II_Chwyt.Value.ToString(Globalization.CultureInfo.InvariantCulture)
		End If
		If tryb_plyty = "Dodaj" Then
			Dim i As Integer = 0
			For i = 0 To (Form_Opcje.DGWX_RozmiaryPlyt.RowCount - 1)
				If Form_Opcje.DGWX_RozmiaryPlyt.Item(0, i).Value = TB_Nazwa.Text Then
					SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlyta_istnieje, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "i"c, False)
					TB_Nazwa.Focus()
					Exit Sub
				End If
			Next

			' The new row is appended last, so Rows.Count - 1 addresses it in the writes below.
			Form_Opcje.DGWX_RozmiaryPlyt.Rows.Add()
			Form_Opcje.DGWX_RozmiaryPlyt.Item(0, Form_Opcje.DGWX_RozmiaryPlyt.Rows.Count - 1).Value = TB_Nazwa.Text
			Form_Opcje.DGWX_RozmiaryPlyt.Item(1, Form_Opcje.DGWX_RozmiaryPlyt.Rows.Count - 1).Value = II_WymiarDluzszy.Value
			Form_Opcje.DGWX_RozmiaryPlyt.Item(2, Form_Opcje.DGWX_RozmiaryPlyt.Rows.Count - 1).Value = II_WymiarKrotszy.Value
			Form_Opcje.DGWX_RozmiaryPlyt.Item(3, Form_Opcje.DGWX_RozmiaryPlyt.Rows.Count - 1).Value = II_Punch.Value.ToString(Globalization.CultureInfo.InvariantCulture)
			Form_Opcje.DGWX_RozmiaryPlyt.Item(4, Form_Opcje.DGWX_RozmiaryPlyt.Rows.Count - 1).Value = II_Chwyt.Value.ToString(Globalization.CultureInfo.InvariantCulture)
			Form_Opcje.DGWX_RozmiaryPlyt.Rows(Form_Opcje.DGWX_RozmiaryPlyt.Rows.Count - 1).Selected = True
		End If
		' Reached only after validation passes; each failed check exits early and leaves the
		' dialog open.
		Me.Close()
	End Sub


End Class
End Namespace
