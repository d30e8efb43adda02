' Handles clicks on the main form. A double-click on a file-list row opens a correction dialog,
' then renumbers. Three menu items reset the fold and cut flag grids for the selected row, the
' selected column or the whole plate. The grids in ImpositionState are indexed by plate column,
' plate row, sheet and side, and the clears can reach every sheet when
' ButtonX_UzytekWieloarkuszowy is checked. Each clear handler ends with the same sequence: an
' optional print-area recalculation, a summary, renumbering and a redraw.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.SuperGrid
Imports My.Resources
Imports DevComponents.Editors
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
	Inherits Office2007RibbonForm

	Private Sub OnFileListCellClick(d As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGW_ListaPlikowI.CellDoubleClick
		' The dialog opens only when cell 6 of the current row is non-empty and cell 17 is zero;
		' `And` does not short-circuit, so both cells are always read.
		If DGW_ListaPlikowI.Item(6, DGW_ListaPlikowI.CurrentRow.Index).Value <> "" And DGW_ListaPlikowI.Item(17, DGW_ListaPlikowI.CurrentRow.Index).Value = 0 Then

			ImpositionState.IsDoubleSidedOutput = False

			If My.Forms.Form_Koryguj.ShowDialog <> DialogResult.Cancel Then
				ImpositionState.IsDoubleSidedOutput = True

				' The summary is recomputed only when the active source tab matches the looked-up
				' string, but renumbering follows any non-Cancel result.
				If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then

					Podsumuj_skladke_I()

				End If

				Przenumeruj()
			End If

			ImpositionState.IsDoubleSidedOutput = True
		End If
	End Sub

	Private Sub OnInitialLayoutClick(d As Object, e As EventArgs) Handles Item_ObliczIloscUzytkow.Click

		My.Forms.Form_RozmiescWstepnie.ShowDialog()

	End Sub


	Private Sub OnClearRowClick(d As Object, e As EventArgs) Handles Item_Wyczysc_wiersz.Click
		For r = 1 To ImpositionState.PlateColumnsCount
			' The selected row stays fixed while r walks the plate columns; the cut flag is reset
			' to the sheet-1 SideFlagGrid value for the same cell and side.
			ImpositionState.FoldMarkFlagGrid(r, wybrany_wiersz, ImpositionState.ActiveSheetIndex, wybrana_strona) = 0
			ImpositionState.CutMarkFlagGrid(r, wybrany_wiersz, ImpositionState.ActiveSheetIndex, wybrana_strona) = ImpositionState.SideFlagGrid(r, wybrany_wiersz, 1, wybrana_strona)

			If ButtonX_UzytekWieloarkuszowy.Checked Then
				Dim Kolumna_temp As Integer = ImpositionState.ActiveSheetIndex
				For ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
					ImpositionState.FoldMarkFlagGrid(r, wybrany_wiersz, ImpositionState.ActiveSheetIndex, wybrana_strona) = 0
					ImpositionState.CutMarkFlagGrid(r, wybrany_wiersz, ImpositionState.ActiveSheetIndex, wybrana_strona) = ImpositionState.SideFlagGrid(r, wybrany_wiersz, 1, wybrana_strona)
				Next
				ImpositionState.ActiveSheetIndex = Kolumna_temp
			End If
		Next

		' The print area is recalculated only when IsProcessingCanceled is set.
		If ImpositionState.IsProcessingCanceled Then
			SettingsExporter.RecalculatePrintArea()
		End If

		' Summarize, renumber and redraw run in this order after every clear.
		Podsumuj_skladke_I()
		Przenumeruj()

		Rysuj_ctp(False)
	End Sub

	Private Sub OnClearColumnClick(d As Object, e As EventArgs) Handles Item_WyczyscKolumne.Click
		' This mirrors the row clear: the selected column stays fixed while r walks the plate
		' rows.
		For r = 1 To ImpositionState.PlateRowCount
			ImpositionState.FoldMarkFlagGrid(wybrana_kolumna, r, ImpositionState.ActiveSheetIndex, wybrana_strona) = 0
			ImpositionState.CutMarkFlagGrid(wybrana_kolumna, r, ImpositionState.ActiveSheetIndex, wybrana_strona) = ImpositionState.SideFlagGrid(wybrana_kolumna, r, 1, wybrana_strona)

			If ButtonX_UzytekWieloarkuszowy.Checked Then
				Dim Kolumna_temp As Integer = ImpositionState.ActiveSheetIndex
				For ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
					ImpositionState.FoldMarkFlagGrid(wybrana_kolumna, r, ImpositionState.ActiveSheetIndex, wybrana_strona) = 0
					ImpositionState.CutMarkFlagGrid(wybrana_kolumna, r, ImpositionState.ActiveSheetIndex, wybrana_strona) = ImpositionState.SideFlagGrid(wybrana_kolumna, r, 1, wybrana_strona)
				Next
				ImpositionState.ActiveSheetIndex = Kolumna_temp
			End If
		Next

		If ImpositionState.IsProcessingCanceled Then
			SettingsExporter.RecalculatePrintArea()
		End If

		Podsumuj_skladke_I()
		Przenumeruj()

		Rysuj_ctp(False)
	End Sub

	Private Sub OnClearAllClick(d As Object, e As EventArgs) Handles Item_Wyczysc_wszystkie_uzytki.Click

		Dim kol_od As Integer
		Dim kol_do As Integer
		Dim Kolumna_temp As Integer = ImpositionState.ActiveSheetIndex

		' Sets the sheet range. For example, with the toggle checked and 3 sheet columns, sheets 1
		' to 3 are cleared; with it unchecked and active sheet 2, only sheet 2 is cleared.
		If ButtonX_UzytekWieloarkuszowy.Checked Then
			kol_od = 1
			kol_do = DGW_Arkusze.ColumnCount
		Else
			kol_od = ImpositionState.ActiveSheetIndex
			kol_do = ImpositionState.ActiveSheetIndex
		End If

		For ImpositionState.ActiveSheetIndex = kol_od To kol_do
			For p = 1 To ImpositionState.PlateRowCount
				For w = 1 To ImpositionState.PlateColumnsCount

					' Both sides, 0 and 1, are cleared here, unlike the row and column clears,
					' which touch only wybrana_strona.
					ImpositionState.FoldMarkFlagGrid(w, p, ImpositionState.ActiveSheetIndex, 0) = 0
					ImpositionState.CutMarkFlagGrid(w, p, ImpositionState.ActiveSheetIndex, 0) = ImpositionState.SideFlagGrid(w, p, 1, 0)

					ImpositionState.FoldMarkFlagGrid(w, p, ImpositionState.ActiveSheetIndex, 1) = 0
					ImpositionState.CutMarkFlagGrid(w, p, ImpositionState.ActiveSheetIndex, 1) = ImpositionState.SideFlagGrid(w, p, 1, 1)

				Next
			Next

		Next

		ImpositionState.ActiveSheetIndex = Kolumna_temp

		If ImpositionState.IsProcessingCanceled = True Then
			SettingsExporter.RecalculatePrintArea()
		End If

		Podsumuj_skladke_I()
		Przenumeruj()

		Rysuj_ctp(False)

	End Sub

End Class
End Namespace
