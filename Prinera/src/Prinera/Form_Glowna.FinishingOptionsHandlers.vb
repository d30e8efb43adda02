' Event handlers for a print-layout form: preview zoom buttons, plate and paper pickers, offset
' versus digital mode, and shift and last-cut controls. Nearly every path ends in Rysuj_ctp, which
' redraws the preview for the tab named by SettingsExporter.ActiveSourceTab.
' ImpositionState.IsSplitPages is shared as a busy flag: a handler sets it True, changes several
' controls in code, clears it, then redraws once. Guarded ValueChanged handlers only redraw while
' IsWatermarkEnabled is True and IsSplitPages is False, so they stay quiet during those bulk
' changes. Preset combo items are parsed from text shaped like "WIDTHxHEIGHT ...", so list entries
' must keep that format.
Option Strict Off
Imports System.Globalization
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Interactive
Imports myFunctions
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
	Inherits DevComponents.DotNetBar.Office2007RibbonForm


#Region "wybór widooków"
	Private Sub btn_Zoom100_I_Click(sender As Object, e As EventArgs) Handles btn_Zoom100_I.Click, btn_Zoom100_M.Click


		If sender Is btn_Zoom100_I Then

			' The split container stays hidden while both viewers change zoom and is shown again
			' afterwards, so the two panes reappear together at the new scale.
			sc_VieweryI.Visible = False
			btn_Lupka_I.Checked = False
			btn_WorkMode_I.Checked = False
			Viewer1I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer2I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer1I.Cursor = Cursors.Default
			Viewer2I.Cursor = Cursors.Default

			Viewer1I.Zoom = 100
			Viewer2I.Zoom = 100

			sc_VieweryI.Visible = True

		End If

		If sender Is btn_Zoom100_M Then

			sc_VieweryM.Visible = False
			btn_Lupka_M.Checked = False
			btn_WorkMode_M.Checked = False
			Viewer1M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer2M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer1M.Cursor = Cursors.Default
			Viewer2M.Cursor = Cursors.Default

			Viewer1M.Zoom = 100
			Viewer2M.Zoom = 100

			sc_VieweryM.Visible = True

		End If

	End Sub
	''' <summary>
	''' Adds 30 to the first viewer's zoom and copies the result to the second, so the panes match
	''' afterwards even if they differed. For example, zooms of 100 and 80 both become 130.
	''' </summary>
	Private Sub ZoomInViewers(sender As Object, e As EventArgs) Handles btn_ZoomPlus30_I.Click, btn_ZoomPlus30_M.Click

		If sender Is btn_ZoomPlus30_I Then

			btn_Lupka_I.Checked = False
			btn_WorkMode_I.Checked = False
			Viewer1I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer2I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer1I.Cursor = Cursors.Default
			Viewer2I.Cursor = Cursors.Default

			' Only the first viewer's zoom is read; the second viewer is always set from it, never
			' incremented on its own.
			Viewer1I.Zoom = Viewer1I.Zoom + 30
			Viewer2I.Zoom = Viewer1I.Zoom

		End If

		If sender Is btn_ZoomPlus30_M Then

			btn_Lupka_M.Checked = False
			btn_WorkMode_M.Checked = False
			Viewer1M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer2M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer1M.Cursor = Cursors.Default
			Viewer2M.Cursor = Cursors.Default

			Viewer1M.Zoom = Viewer1M.Zoom + 30
			Viewer2M.Zoom = Viewer1M.Zoom

		End If

	End Sub
	''' <summary>
	''' Lowers zoom by 30 only while it is above 30, so the buttons cannot bring it to zero or
	''' below. For example, 40 becomes 10, while 30 or 10 stay where they are. The second viewer is
	''' still synced to the first's value.
	''' </summary>
	Private Sub ZoomOutViewers(sender As Object, e As EventArgs) Handles btn_ZoomMinus30_I.Click, btn_ZoomMinus30_M.Click

		If sender Is btn_ZoomMinus30_I Then

			btn_Lupka_I.Checked = False
			btn_WorkMode_I.Checked = False
			Viewer1I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer2I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer1I.Cursor = Cursors.Default
			Viewer2I.Cursor = Cursors.Default
			If Viewer1I.Zoom > 30 Then Viewer1I.Zoom = Viewer1I.Zoom - 30
			Viewer2I.Zoom = Viewer1I.Zoom

		End If

		If sender Is btn_ZoomMinus30_M Then

			btn_Lupka_M.Checked = False
			btn_WorkMode_M.Checked = False
			Viewer1M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer2M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer1M.Cursor = Cursors.Default
			Viewer2M.Cursor = Cursors.Default
			If Viewer1M.Zoom > 30 Then Viewer1M.Zoom = Viewer1M.Zoom - 30
			Viewer2M.Zoom = Viewer1M.Zoom

		End If

	End Sub
	Private Sub ShowDrawingMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OznaczeniaArkuszy_I.Click, btn_OznaczeniaArkuszy_M.Click

		If sender Is btn_OznaczeniaArkuszy_I Then

			btn_Lupka_I.Checked = False
			btn_WorkMode_I.Checked = False
			Viewer1I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer2I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer1I.Cursor = Cursors.Default
			Viewer2I.Cursor = Cursors.Default

			Rysuj_ctp(False)
		End If

		If sender Is btn_OznaczeniaArkuszy_M Then

			btn_Lupka_M.Checked = False
			btn_WorkMode_M.Checked = False
			Viewer1M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer2M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
			Viewer1M.Cursor = Cursors.Default
			Viewer2M.Cursor = Cursors.Default

			' The M button checks the page count here, and Rysuj_ctp checks it again for the M
			' tab.
			If LayoutCalculator.ValidatePageCount() Then
				Rysuj_ctp(False)
			End If

		End If

	End Sub
#End Region

	''' <summary>
	''' The temporary entry unlocks the four plate fields for manual input. Any other entry is
	''' parsed, and its values are copied into the fields and locked. The selected text is stored in
	''' CB_plates_text in both cases.
	''' </summary>
	Private Sub OnOffsetPlatesChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles CB_plyty_I.SelectedIndexChanged

		If CB_plyty_I.SelectedItem = My.Resources.ResourceStrings.txtTymczasowy Then

			NUD_RPlyty_Szer_I.Enabled = True
			NUD_RPlyty_Wys_I.Enabled = True
			NUD_MarginesDolny_I.Enabled = True
			NUD_Lapki_I.Enabled = True

		Else

			' The item is split on whitespace, and the first token is split on 'x'. For "1030x790
			' ..." this gives WH = {"1030", "790"}. Val reads the leading number of each part, and
			' CInt rounds it.
			Dim DaneP() As String = CB_plyty_I.SelectedItem.ToString.Split
			Dim WH() As String = DaneP(0).ToString.Split("x"c)

			NUD_RPlyty_Szer_I.Value = CInt(Val(WH(0)))
			NUD_RPlyty_Wys_I.Value = CInt(Val(WH(1)))

			' The same item is also split on ':'. The fourth field feeds NUD_Lapki_I and the third
			' feeds NUD_MarginesDolny_I, so a preset needs at least four colon-separated parts or
			' indexing fails.
			Dim Inne() As String = CB_plyty_I.SelectedItem.ToString.Split(":"c)
			NUD_Lapki_I.Value = Decimal.Parse(Inne(3).Replace("", "."), CultureInfo.InvariantCulture)
			NUD_MarginesDolny_I.Value = Decimal.Parse(Inne(2).Replace("", "."), CultureInfo.InvariantCulture)

			NUD_RPlyty_Szer_I.Enabled = False
			NUD_RPlyty_Wys_I.Enabled = False
			NUD_MarginesDolny_I.Enabled = False
			NUD_Lapki_I.Enabled = False

		End If

		CB_plates_text = CB_plyty_I.SelectedItem.ToString


	End Sub

#Region "Kontrolki nowego Rysuj_ctp"

	''' <summary>
	''' Central redraw entry used by the handlers in this file. Tab "I" always draws. Tab "M" draws
	''' only when LayoutCalculator.ValidatePageCount passes. Any other tab value draws nothing.
	''' reset_viewer is passed through unchanged.
	''' </summary>
	Public Sub Rysuj_ctp(ByVal reset_viewer As Boolean)

		If SettingsExporter.ActiveSourceTab = "I" Then
			Rysuj_ctp_I(reset_viewer)
		End If

		If SettingsExporter.ActiveSourceTab = "M" And LayoutCalculator.ValidatePageCount() Then
			Rysuj_ctp_M(reset_viewer)
		End If


	End Sub

	''' <summary>
	''' Zeroes the odd and even X/Y shifts. The busy flag is held True so the guarded ValueChanged
	''' handlers do not redraw after each of the four assignments. One redraw follows at the end.
	''' </summary>
	Private Sub ResetOffsetShifts(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Centrowanie.Click

		If ImpositionState.IsWatermarkEnabled And ImpositionState.IsSplitPages = False Then

			'Prymitywne - jeśli włączone to dla zerowego przesunięcia
			ImpositionState.IsSplitPages = True
			DI_X_Nieparzysta.Value = 0
			DI_Y_Nieparzysta.Value = 0
			DI_X_Parzysta.Value = 0
			DI_Y_Parzysta.Value = 0
			ImpositionState.IsSplitPages = False

			Rysuj_ctp(False)

		End If


	End Sub

#End Region


	'***************************************************************************************************************************
	'*****************************************    CYFROWY PAPIER I MAKIETY
	'***************************************************************************************************************************

	Private Sub OnCyfraPaperChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_papier_cyfra.SelectedIndexChanged

		' Mirrors the offset paper handler for digital paper. Only a preset entry fills and locks
		' the size fields, enables the swap button and redraws; the temporary entry just unlocks
		' the fields.
		If CB_papier_cyfra.SelectedItem = My.Resources.ResourceStrings.txtTymczasowy Then

			NUD_RPapieru_Szer_Cyfra.Enabled = True
			NUD_RPapieru_Wys_Cyfra.Enabled = True

		Else

			Dim DaneP() As String = CB_papier_cyfra.SelectedItem.ToString.Split
			Dim WH() As String = DaneP(0).ToString.Split("x"c)
			' The flag is raised before the two size assignments, so RedrawOnSettingChanged and
			' RedrawOnCyfraHeightChanged skip their redraws. The single Rysuj_ctp below runs after
			' it is cleared.
			ImpositionState.IsSplitPages = True

			NUD_RPapieru_Szer_Cyfra.Value = CInt(Val(WH(0)))
			NUD_RPapieru_Wys_Cyfra.Value = CInt(Val(WH(1)))

			NUD_RPapieru_Szer_Cyfra.Enabled = False
			NUD_RPapieru_Wys_Cyfra.Enabled = False
			ButtonX_Zamiana.Enabled = True
			ImpositionState.IsSplitPages = False
			Rysuj_ctp(False)

		End If

		CB_papier_cyfra_text = CB_papier_cyfra.SelectedItem.ToString

	End Sub

	Private Sub HandleNoActionA(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChB_Cyfra_DodajParzysta.ValueChanged

	End Sub

	''' <summary>
	''' Swaps the digital paper width and height through a temporary, so 320 x 450 becomes 450 x
	''' 320. The flag suppresses the two ValueChanged redraws, and one redraw follows.
	''' </summary>
	Private Sub SwapCyfraPaperSize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Zamiana.Click

		If ImpositionState.IsWatermarkEnabled And ImpositionState.IsSplitPages = False Then

			Dim R As Single
			ImpositionState.IsSplitPages = True
			R = NUD_RPapieru_Szer_Cyfra.Value
			NUD_RPapieru_Szer_Cyfra.Value = NUD_RPapieru_Wys_Cyfra.Value
			NUD_RPapieru_Wys_Cyfra.Value = R
			ImpositionState.IsSplitPages = False

			Rysuj_ctp(False)

		End If

	End Sub

	''' <summary>
	''' Redraws after a width edit, but only outside a bulk update. The flag is back to False before
	''' Rysuj_ctp runs.
	''' </summary>
	Private Sub RedrawOnSettingChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_RPapieru_Szer_Cyfra.ValueChanged

		If ImpositionState.IsWatermarkEnabled And ImpositionState.IsSplitPages = False Then
			ImpositionState.IsSplitPages = True
			ImpositionState.IsSplitPages = False
			Rysuj_ctp(False)
		End If

	End Sub

	Private Sub RedrawOnCyfraHeightChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_RPapieru_Wys_Cyfra.ValueChanged

		If ImpositionState.IsWatermarkEnabled And ImpositionState.IsSplitPages = False Then
			ImpositionState.IsSplitPages = True
			ImpositionState.IsSplitPages = False
			Rysuj_ctp(False)
		End If

	End Sub

	''' <summary>
	''' The print-zone switch shows and enables the shift panel, and collapses the panel when the
	''' switch turns off. When the form is ready, it re-applies the selected digital paper the same
	''' way OnOffsetModeChanged does. It always ends with a redraw, whatever the flag state.
	''' </summary>
	Private Sub OnPrintZoneCyfraToggled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SB_PZ_CyfraPapier.ValueChanged

		TLP_PZPapier_I.Visible = SB_PZ_CyfraPapier.Value
		exp_PrzesunieciePolaZadruku_I.Enabled = SB_PZ_CyfraPapier.Value
		If exp_PrzesunieciePolaZadruku_I.Enabled = False Then exp_PrzesunieciePolaZadruku_I.Expanded = False

		If ImpositionState.IsWatermarkEnabled Then

			' The item is split here, but WH is used only in the preset branch, where the first
			' token holds the "WxH" pair.
			Dim DaneP() As String = CB_papier_cyfra.SelectedItem.ToString.Split
			Dim WH() As String = DaneP(0).ToString.Split("x"c)

			If Not DaneP(0) = My.Resources.ResourceStrings.txtTymczasowy Then

				NUD_RPapieru_Szer_Cyfra.Value = CInt(Val(WH(0)))
				NUD_RPapieru_Wys_Cyfra.Value = CInt(Val(WH(1)))
				NUD_RPapieru_Szer_Cyfra.Enabled = False
				NUD_RPapieru_Wys_Cyfra.Enabled = False
				ButtonX_Zamiana.Enabled = True

			Else

				NUD_RPapieru_Szer_Cyfra.Enabled = True
				NUD_RPapieru_Wys_Cyfra.Enabled = True
				ButtonX_Zamiana.Enabled = True

			End If

		End If

		Rysuj_ctp(False)

	End Sub

	Private Sub OnAddMockupCyfraToggled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SB_DodajMakieteCyfra.ValueChanged

		TLP_Makieta.Visible = SB_DodajMakieteCyfra.Value
		Rysuj_ctp(False)

	End Sub

	''' <summary>
	''' On expand, this resets IsRotated and restyles the mode switch: blue with white text when
	''' My.Settings.Zestaw is 1, otherwise orange with black text. It then rebuilds panel visibility
	''' from the current switch values, because their own handlers may not have run while the panel
	''' was collapsed.
	''' </summary>
	Private Sub OnFinishingOptionsExpandedChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles exp_OpcjeWykonczeniowe.ExpandedChanged

		If exp_OpcjeWykonczeniowe.Expanded Then

			ImpositionState.IsRotated = False

			If My.Settings.Zestaw = 1 Then
				RB_TrybOffsetowy.OffBackColor = ColorBlue
				RB_TrybOffsetowy.OnBackColor = ColorBlue
				RB_TrybOffsetowy.OffTextColor = Color.White
				RB_TrybOffsetowy.OnTextColor = Color.White
			Else
				RB_TrybOffsetowy.OffBackColor = ColorOrange
				RB_TrybOffsetowy.OnBackColor = ColorOrange
				RB_TrybOffsetowy.OffTextColor = Color.Black
				RB_TrybOffsetowy.OnTextColor = Color.Black
			End If

			' Only one group is visible at a time. Offset mode gives row 2 of TLP_Wspolny all the
			' height and row 1 none; digital mode does the reverse.
			If RB_TrybOffsetowy.Value Then

				GB_Offset_I.Visible = True
				GB_CyfraI.Visible = False
				TLP_Wspolny.RowStyles(2).Height = 100
				TLP_Wspolny.RowStyles(1).Height = 0

			Else

				GB_Offset_I.Visible = False
				GB_CyfraI.Visible = True
				TLP_Wspolny.RowStyles(1).Height = 100
				TLP_Wspolny.RowStyles(2).Height = 0

			End If

			TLP_Makieta.Visible = SB_DodajMakieteCyfra.Value
			TLP_PZPapier_I.Visible = SB_PZ_CyfraPapier.Value

			If sb_ParzystaNiezaleznie.Value Then
				TLP_PrzesuniecieParzystej_I.Enabled = True
			Else
				TLP_PrzesuniecieParzystej_I.Enabled = False
			End If
			' With last cut on, the odd-shift panel and centering button are disabled and the
			' last-cut value is enabled. This matches the state OnLastCutChanged sets.
			TLP_PrzesuniecieNieparzystej_I.Enabled = Not sb_OstatniaScinka.Value

			nud_OstatniaScinka.Enabled = sb_OstatniaScinka.Value
			btn_Centrowanie.Enabled = Not sb_OstatniaScinka.Value

			TLP_PZPapier_I.Visible = SB_PZ_CyfraPapier.Value

		End If

		' A collapsed panel is docked to the right edge.
		If exp_OpcjeWykonczeniowe.Expanded = False Then
			exp_OpcjeWykonczeniowe.Dock = System.Windows.Forms.DockStyle.Right
		End If

	End Sub

	Private Sub OnRedrawRequested(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChB_PasekKontrolnyPlyty_I.ValueChanged

		Rysuj_ctp(False)

	End Sub

	Private Sub OnHorizontalCenteringToggled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChB_CentrujOsPozioma_I.ValueChanged

		tlp_Centrowanie.Enabled = ChB_CentrujOsPozioma_I.Value
		Rysuj_ctp(False)

	End Sub

	Private Sub OnViewRedraw(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_OsiePapieru.ValueChanged

		Rysuj_ctp(False)

	End Sub

	Private Sub OnEvenShiftXChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DI_X_Parzysta.ValueChanged

		'Sprawdza czy nie nastapi ponowne wywolanie funkcji z event'a
		If ImpositionState.IsWatermarkEnabled And ImpositionState.IsSplitPages = False Then
			ImpositionState.IsSplitPages = True
			ImpositionState.IsSplitPages = False
			Rysuj_ctp(False)
		End If

	End Sub

	Private Sub OnEvenShiftYChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DI_Y_Parzysta.ValueChanged

		'Sprawdza czy nie nastapi ponowne wywolanie funkcji z event'a
		If ImpositionState.IsWatermarkEnabled And ImpositionState.IsSplitPages = False Then

			ImpositionState.IsSplitPages = True

			ImpositionState.IsSplitPages = False

			Rysuj_ctp(False)

		End If

	End Sub

#Disable Warning IDE0060 ' Remove unused parameter
	Private Sub OnLastCutChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_OstatniaScinka.ValueChanged
#Enable Warning IDE0060 ' Remove unused parameter

		'Sprawdza czy nie nastapi ponowne wywolanie funkcji z event'a
		If ImpositionState.IsWatermarkEnabled And ImpositionState.IsSplitPages = False Then

			' While the flag is True, guarded handlers fired by the control changes below return
			' without redrawing, so only the final Rysuj_ctp runs.
			ImpositionState.IsSplitPages = True

			If sb_OstatniaScinka.Value Then

				sb_ParzystaNiezaleznie.Value = False
				sb_ParzystaNiezaleznie.Enabled = False
				TLP_PrzesuniecieNieparzystej_I.Enabled = False
				TLP_PrzesuniecieParzystej_I.Enabled = False
				nud_OstatniaScinka.Enabled = True
				btn_Centrowanie.Enabled = False

			Else

				btn_Centrowanie.Enabled = True
				nud_OstatniaScinka.Enabled = False
				sb_ParzystaNiezaleznie.Enabled = True
				TLP_PrzesuniecieNieparzystej_I.Enabled = True

				If sb_ParzystaNiezaleznie.Value Then
					TLP_PrzesuniecieParzystej_I.Enabled = True
				Else
					TLP_PrzesuniecieParzystej_I.Enabled = False
				End If

			End If

			' Focus moves to the last-cut value so the user can type it straight away.
			If sb_OstatniaScinka.Value Then nud_OstatniaScinka.Focus()

			ImpositionState.IsSplitPages = False

			'Panele odswiezania biezacego podgladu
			Rysuj_ctp(False)

		End If

	End Sub

#Disable Warning IDE0060 ' Remove unused parameter
	Private Sub HandleNoActionB(ByVal sender As Object, ByVal e As EventArgs) Handles GP_PrzesuniecieParzystej_I.EnabledChanged
#Enable Warning IDE0060 ' Remove unused parameter

	End Sub

	''' <summary>
	''' This handler checks only IsWatermarkEnabled, not the busy flag. The programmatic assignments
	''' in OnOffsetPlatesChanged therefore each trigger a redraw when they change a value.
	''' </summary>
	Private Sub OnRedrawIfReady(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Lapki_I.ValueChanged, NUD_MarginesDolny_I.ValueChanged

		If ImpositionState.IsWatermarkEnabled Then
			Rysuj_ctp(False)
		End If

	End Sub

	''' <summary>
	''' The redraw comes first. The size fields are then re-enabled if the temporary paper is
	''' selected, so manual entry stays possible after the change.
	''' </summary>
	Private Sub OnOffsetPaperRedraw(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_RPapieru_Szer_I.ValueChanged, NUD_RPapieru_Wys_I.ValueChanged

		If ImpositionState.IsWatermarkEnabled Then

			Rysuj_ctp(False)

			'Przełączenie automatyczne
			If CB_papier_I.SelectedItem = My.Resources.ResourceStrings.txtTymczasowy Then
				NUD_RPapieru_Szer_I.Enabled = True
				NUD_RPapieru_Wys_I.Enabled = True
			End If

		End If

	End Sub

	Private Sub OnOffsetPlatesRedraw(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_RPlyty_Wys_I.ValueChanged, NUD_RPlyty_Szer_I.ValueChanged

		If ImpositionState.IsWatermarkEnabled Then

			Rysuj_ctp(False)

			'Przełączenie automatyczne
			If CB_plyty_I.SelectedItem = My.Resources.ResourceStrings.txtTymczasowy Then
				NUD_RPlyty_Szer_I.Enabled = True
				NUD_RPlyty_Wys_I.Enabled = True
			End If

		End If

	End Sub

#Disable Warning IDE0060 ' Remove unused parameter
	''' <summary>
	''' Sets the panel title from the switch's On or Off text. Sub-items on the three run buttons
	''' are shown only in digital mode. The count of generated files is recalculated before the
	''' layout swaps.
	''' </summary>
	Private Sub OnOffsetModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_TrybOffsetowy.ValueChanged
#Enable Warning IDE0060 ' Remove unused parameter

		If RB_TrybOffsetowy.Value Then exp_OpcjeWykonczeniowe.TitleText = RB_TrybOffsetowy.OnText
		If RB_TrybOffsetowy.Value = False Then exp_OpcjeWykonczeniowe.TitleText = RB_TrybOffsetowy.OffText

		ButtonX3_WykonajImpozycje_I.ShowSubItems = Not RB_TrybOffsetowy.Value
		ButtonX3_WykonajImpozycje_M.ShowSubItems = Not RB_TrybOffsetowy.Value
		ButtonX3_WykonajImpozycje.ShowSubItems = Not RB_TrybOffsetowy.Value

		ObliczIloscGenerowanychPlikow(False)

		' The flag stays True while groups, row heights and digital paper sizes change, and it is
		' cleared just before each branch's single redraw.
		ImpositionState.IsSplitPages = True

		If RB_TrybOffsetowy.Value Then

			GB_CyfraI.Visible = False
			GB_Offset_I.Visible = True
			TLP_Wspolny.RowStyles(2).Height = 100
			TLP_Wspolny.RowStyles(1).Height = 0
			ImpositionState.IsSplitPages = False

			Rysuj_ctp(False)

		Else

			GB_Offset_I.Visible = False
			GB_CyfraI.Visible = True
			TLP_Wspolny.RowStyles(1).Height = 100
			TLP_Wspolny.RowStyles(2).Height = 0

			'DO AUTOMATYCZNEGO TWORZENIA NOWYCH PAPIERÓW CYFROWYCH PZ POLA ZADUKU
			If SB_PZ_CyfraPapier.Value Then

				Dim DaneP() As String = CB_papier_cyfra.SelectedItem.ToString.Split 'pozwala na łatwe dopisywanie "_.././wuwgWadwada" do nazwy papieru
				Dim WH() As String = DaneP(0).ToString.Split("x"c)

				If Not DaneP(0) = My.Resources.ResourceStrings.txtTymczasowy Then

					NUD_RPapieru_Szer_Cyfra.Value = CInt(Val(WH(0)))
					NUD_RPapieru_Wys_Cyfra.Value = CInt(Val(WH(1)))
					NUD_RPapieru_Szer_Cyfra.Enabled = False
					NUD_RPapieru_Wys_Cyfra.Enabled = False
					ButtonX_Zamiana.Enabled = True

				Else

					NUD_RPapieru_Szer_Cyfra.Enabled = True
					NUD_RPapieru_Wys_Cyfra.Enabled = True
					ButtonX_Zamiana.Enabled = True

				End If

			End If

			ImpositionState.IsSplitPages = False
			Rysuj_ctp(False)

		End If

	End Sub

#Disable Warning IDE0060 ' Remove unused parameter
	''' <summary>
	''' Unlike the digital and plate handlers, this one uses CSng, so a fractional preset such as
	''' "320.5x450" keeps 320.5. It also stores CB_papier_offset_text only when a preset is chosen,
	''' and it does not redraw itself.
	''' </summary>
	Private Sub OnOffsetPaperChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_papier_I.SelectedIndexChanged
#Enable Warning IDE0060 ' Remove unused parameter

		If CB_papier_I.SelectedItem = My.Resources.ResourceStrings.txtTymczasowy Then

			NUD_RPapieru_Szer_I.Enabled = True
			NUD_RPapieru_Wys_I.Enabled = True

		Else

			Dim DaneP() As String = CB_papier_I.SelectedItem.ToString.Split 'pozwala na łatwe dopisywanie "_.././wuwgWadwada" do nazwy papieru
			Dim WH() As String = DaneP(0).ToString.Split("x"c)

			NUD_RPapieru_Szer_I.Value = CSng(Val(WH(0)))
			NUD_RPapieru_Wys_I.Value = CSng(Val(WH(1)))


			NUD_RPapieru_Szer_I.Enabled = False
			NUD_RPapieru_Wys_I.Enabled = False

			CB_papier_offset_text = CB_papier_I.SelectedItem.ToString

		End If

	End Sub

End Class
End Namespace
