' Copies the corrected net size and crop values from this form's numeric fields into each row of
' Form_Glowna.tabela whose stored size matches szer_korekta and wys_korekta. Each non-matching row
' adds its column 0 value to pominiete. When the MULTI ribbon tab is visible,
' Ostrzezenie_Symetrycznie must be confirmed first, and korekta_symetrycznie then picks plain or
' mirrored cropping. mozna_zamknac tells the caller whether the form may close. pominiete is
' appended to, never reset here.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Namespace Prinera
Partial Public Class Form_Koryguj
	Inherits Office2007Form

#Region "Sprawdz Symetryczne"
	' symetrycznie lub nie symetrycznie
	Private Sub ApplyCorrectionToTable()
		Dim i As Integer = 0

		' Only the MULTI path asks for confirmation; otherwise the loop at the bottom runs
		' straight away.
		If Form_Glowna.RibbonTabItem_MULTI.Visible = True Then
			Ostrzezenie_Symetrycznie.ShowDialog()

			' Any result other than OK leaves the table untouched and clears mozna_zamknac.
			If Ostrzezenie_Symetrycznie.DialogResult = Windows.Forms.DialogResult.OK Then
				If korekta_symetrycznie = False Then
					For i = 0 To Form_Glowna.tabela.RowCount - 1 Step 1
						' Sizes are compared after rounding to one decimal, so 210.04 and 209.96
						' both become 210.0 and match. And evaluates both sides for every row.
						If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, i).Value, 1) Then
							Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
							Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
							' Columns 10 and 11 hold the same net values multiplied by UnitScale,
							' keeping them in step with columns 3 and 4.
							Form_Glowna.tabela.Item(10, i).Value = CSng(NUD_HNetto.Value) * SettingsExport.SettingsExporter.UnitScale 'ptsize
							Form_Glowna.tabela.Item(11, i).Value = CSng(NUD_VNetto.Value) * SettingsExport.SettingsExporter.UnitScale 'y
							Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnl.Value
							Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnp.Value
							Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
							Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
							' Column 16 follows the values just written: net width 100 and height
							' 150 give Poziomo, while 150 and 100 give Pionowo.
							If Form_Glowna.tabela.Item(3, i).Value <= Form_Glowna.tabela.Item(4, i).Value Then
								Form_Glowna.tabela.Item(16, i).Value = "Poziomo"
							Else
								Form_Glowna.tabela.Item(16, i).Value = "Pionowo"
							End If
						Else
							' Skipped rows build a list such as "2, 5, " that keeps a trailing
							' comma and space after the last entry.
							pominiete = pominiete & Form_Glowna.tabela.Item(0, i).Value & ", "
						End If
					Next
				End If

				If korekta_symetrycznie = True Then
					For i = 0 To Form_Glowna.tabela.RowCount - 1 Step 1
						' A row whose column 0 value has the same parity as the current row's gets
						' the crops unchanged. With the current row holding 3, a row holding 4
						' gets them mirrored.
						If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, i).Value, 1) Then
							'przód
							If Form_Glowna.tabela.Item(0, i).Value Mod 2 = Form_Glowna.tabela.Item(0, Form_Glowna.tabela.CurrentRow.Index).Value Mod 2 Then
								Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
								Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
								Form_Glowna.tabela.Item(10, i).Value = CSng(NUD_HNetto.Value) * SettingsExport.SettingsExporter.UnitScale 'ptsize
								Form_Glowna.tabela.Item(11, i).Value = CSng(NUD_VNetto.Value) * SettingsExport.SettingsExporter.UnitScale 'y
								Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnl.Value
								Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnp.Value
								Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
								Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
								If Form_Glowna.tabela.Item(3, i).Value <= Form_Glowna.tabela.Item(4, i).Value Then
									Form_Glowna.tabela.Item(16, i).Value = "Poziomo"
								Else
									Form_Glowna.tabela.Item(16, i).Value = "Pionowo"
								End If
							Else
								'tył
								Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
								Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
								Form_Glowna.tabela.Item(10, i).Value = CSng(NUD_HNetto.Value) * SettingsExport.SettingsExporter.UnitScale 'ptsize
								Form_Glowna.tabela.Item(11, i).Value = CSng(NUD_VNetto.Value) * SettingsExport.SettingsExporter.UnitScale 'y
								' On the mirrored side the two horizontal crops trade columns 12
								' and 13, while the vertical ones keep their places.
								Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnp.Value
								Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnl.Value
								Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
								Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
								If Form_Glowna.tabela.Item(3, i).Value <= Form_Glowna.tabela.Item(4, i).Value Then
									Form_Glowna.tabela.Item(16, i).Value = "Poziomo"
								Else
									Form_Glowna.tabela.Item(16, i).Value = "Pionowo"
								End If
							End If
						Else
							pominiete = pominiete & Form_Glowna.tabela.Item(0, i).Value & ", "
						End If
					Next
				End If

				' Set once the confirmed path finishes, even if every row was skipped.
				mozna_zamknac = True
			Else
				mozna_zamknac = False
				Exit Sub
			End If
		Else
			' Same matching and updating as the non-symmetric branch, without confirmation.
			For i = 0 To Form_Glowna.tabela.RowCount - 1 Step 1
				If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, i).Value, 1) Then
					Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
					Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
					Form_Glowna.tabela.Item(10, i).Value = CSng(NUD_HNetto.Value) * SettingsExport.SettingsExporter.UnitScale 'ptsize
					Form_Glowna.tabela.Item(11, i).Value = CSng(NUD_VNetto.Value) * SettingsExport.SettingsExporter.UnitScale 'y
					Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnl.Value
					Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnp.Value
					Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
					Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
					If Form_Glowna.tabela.Item(3, i).Value <= Form_Glowna.tabela.Item(4, i).Value Then
						Form_Glowna.tabela.Item(16, i).Value = "Poziomo"
					Else
						Form_Glowna.tabela.Item(16, i).Value = "Pionowo"
					End If
				Else
					pominiete = pominiete & Form_Glowna.tabela.Item(0, i).Value & ", "
				End If
			Next
			mozna_zamknac = True
		End If
	End Sub
#End Region

End Class
End Namespace
