' Edits the settings for one set of marks and redraws the main form's preview through
' Form_Glowna.Rysuj_ctp(False) whenever a control changes. The mark colour lives in the zb*
' fields, which are exchanged with the color dialog through ImpositionState and turned into a
' DynamicPDF colour in KZB. Size changes also call SettingsExporter.RecalculatePrintArea before
' the redraw. Every close path reloads the tag config, and the fc flag records whether a save path
' closed the form.
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Public Class Znaczniki_Brutto

	''' <summary>
	''' Colour of the marks: CMYK percentages in zbC..zbK, or a spot ink named by zbSpotName with a
	''' zbSpotTinta percentage when zbSpot is True.
	''' </summary>
	Public zbSpot As Boolean
	Public zbSpotName As String
	Public zbSpotTinta As Byte
	Public zbC As Int32
	Public zbM As Int32
	Public zbY As Int32
	Public zbK As Int32

	''' <summary>
	''' Set True by the two save handlers just before Close, so FormClosing skips its own redraw;
	''' reset to False at the end of each Load.
	''' </summary>
	Dim fc As Boolean = False
	''' <summary>
	''' Stays Nothing until the colour dialog first returns OK.
	''' </summary>
	Public KZB As ceTe.DynamicPDF.Color = Nothing

	Private Sub btn_KolorZnacznikaBrutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KolorZnacznikaBrutto.Click

		' ImpositionState is the exchange point with Form_Kolor. Values are written before the
		' dialog and read back only on OK, so Cancel leaves every zb* field unchanged.
		ImpositionState.CyanPercent = zbC
		ImpositionState.MagentaPercent = zbM
		ImpositionState.YellowPercent = zbY
		ImpositionState.BlackPercent = zbK
		ImpositionState.IsSpotColor = zbSpot
		ImpositionState.SpotColorName = zbSpotName
		ImpositionState.SpotTint = zbSpotTinta

		My.Forms.Form_Kolor.ShowDialog()

		If My.Forms.Form_Kolor.DialogResult = System.Windows.Forms.DialogResult.OK Then
			zbC = ImpositionState.CyanPercent
			zbM = ImpositionState.MagentaPercent
			zbY = ImpositionState.YellowPercent
			zbK = ImpositionState.BlackPercent
			zbSpot = ImpositionState.IsSpotColor
			zbSpotName = ImpositionState.SpotColorName
			zbSpotTinta = ImpositionState.SpotTint

			If Not zbSpot Then btn_KolorZnacznikaBrutto.Text = My.Resources.ResourceStrings.txtKolor & " c: " & zbC & " m: " & zbM & " y: " & zbY & " k: " & zbK
			If zbSpot Then btn_KolorZnacznikaBrutto.Text = My.Resources.ResourceStrings.txtKolor & " " & zbSpotName & ", " & My.Resources.ResourceStrings.txtOdcien & " " & zbSpotTinta & "%"

			' VB "/" yields a Double, so percentages become fractions. For example c=100, k=20
			' gives CmykColor(1, 0, 0, 0.2).
			If Not zbSpot Then KZB = New CmykColor(zbC / 100, zbM / 100, zbY / 100, zbK / 100)
			If zbSpot Then
				' The CMYK values serve as the ink's alternate colour, and a tint of 30 becomes
				' 0.3. The name "None" replaces this ink with ImpositionState.CutMarkInk.
				Dim ink As New SpotColorInk(zbSpotName, New CmykColor(zbC / 100, zbM / 100, zbY / 100, zbK / 100))
				KZB = New SpotColor(zbSpotTinta / 100, ink)
				If zbSpotName = "None" Then KZB = New SpotColor(zbSpotTinta / 100, ImpositionState.CutMarkInk)
				If zbSpotName <> "None" Then
					SettingsExporter.FontCache.Remove(zbSpotName)
					SettingsExporter.FontCache.Add(zbSpotName, zbC & "." & zbM & "." & zbY & "." & zbK)
				End If
			End If

			My.Forms.Form_Glowna.Rysuj_ctp(False)
		End If
	End Sub

	Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click


		' False selects the non-default save; the save-defaults button writes True and then False.
		SettingsExporter.SaveBruttoSettingsFile(My.Settings.Zestaw, False)

		fc = True

		Me.Close()

	End Sub

	Private Sub Znaczniki_Brutto_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

		ImpositionState.IsSplitPages = True
		' IsSplitPages is True only for the duration of this load.
		SettingsExporter.LoadTagConfig(SettingsExporter.BasePath & StringTable.StringTable.LookupString(94448), True)
		ImpositionState.IsSplitPages = False
		If Not fc Then My.Forms.Form_Glowna.Rysuj_ctp(False)

	End Sub


	Private Sub Znaczniki_Brutto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

		' The form stays invisible until the Shown handler raises Opacity, so the positioning and
		' enabling below are not seen in progress.
		Me.Opacity = 0
		SettingsExporter.ApplyColorScheme(Me)

		SettingsExporter.LoadTagConfig(SettingsExporter.BasePath & StringTable.StringTable.LookupString(94448), True)


		' Forcing "None" means that a later switch to spot colour in the dialog starts from the
		' CutMarkInk case.
		If Not zbSpot Then
			zbSpotName = "None"
			btn_KolorZnacznikaBrutto.Text = My.Resources.ResourceStrings.txtKolor & " c: " & zbC & " m: " & zbM & " y: " & zbY & " k: " & zbK
		End If
		If zbSpot Then btn_KolorZnacznikaBrutto.Text = My.Resources.ResourceStrings.txtKolor & " " & zbSpotName & ", " & My.Resources.ResourceStrings.txtOdcien & " " & zbSpotTinta & "%"

		' Aligns the form 68 pixels inside the main form's right edge and centres it vertically.
		' For example, main X=100, width 1200 and own width 300 give X=932.
		Me.Location = New Point(My.Forms.Form_Glowna.Location.X + My.Forms.Form_Glowna.Width - Me.Width - 68, My.Forms.Form_Glowna.Location.Y + (My.Forms.Form_Glowna.Height - Me.Height) / 2)

		My.Forms.Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = sb_BRUTTO.Value

		tlp2.Enabled = sb_BRUTTO.Value
		tlp_strony.Enabled = sb_BRUTTO.Value
		Sb_NaArkuszuPierwszymB.Enabled = sb_BRUTTO.Value

		' When the LP and GD lengths are linked, GD mirrors LP and cannot be edited.
		If sb_LPrGD.Value Then
			nud_ZnacznikiBruttoDlugoscGD.Value = nud_ZnacznikiBruttoDlugoscLP.Value
			nud_ZnacznikiBruttoDlugoscGD.Enabled = False
		Else
			nud_ZnacznikiBruttoDlugoscGD.Enabled = True
		End If

		nud_ZnacznikiBruttoDlugoscLP.Select()

		' The corner switch is disabled when the active source tab equals this literal or when
		' gripper single mode is on.
		If SettingsExporter.ActiveSourceTab = "bez znaczników c/p/s" Then
			sb_ZaznaczNaroznikiB.Enabled = False
		Else
			If ImpositionState.IsGripperSingleMode Then sb_ZaznaczNaroznikiB.Enabled = False
			If Not ImpositionState.IsGripperSingleMode Then sb_ZaznaczNaroznikiB.Enabled = True
		End If

		fc = False
	End Sub

	Private Sub btn_Anuluj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Anuluj.Click

		Me.Close()

	End Sub

	''' <summary>
	''' Applies the same enabling as Load, then recalculates the print area and redraws both this
	''' form and the main form.
	''' </summary>
	Private Sub sb_BRUTTO_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_BRUTTO.ValueChanged

		My.Forms.Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = sb_BRUTTO.Value

		tlp2.Enabled = sb_BRUTTO.Value
		tlp_strony.Enabled = sb_BRUTTO.Value
		Sb_NaArkuszuPierwszymB.Enabled = sb_BRUTTO.Value

		SettingsExporter.RecalculatePrintArea()
		Me.Redraw()
		My.Forms.Form_Glowna.Rysuj_ctp(False)

	End Sub

	Private Sub btn_ZapiszDomyslne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ZapiszDomyslne.Click
		SettingsExporter.SaveBruttoSettingsFile(My.Settings.Zestaw, True)
		SettingsExporter.SaveBruttoSettingsFile(My.Settings.Zestaw, False)

		fc = True

		Me.Close()
	End Sub

	Private Sub nud_ZnacznikiBruttoDlugoscLP_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_ZnacznikiBruttoDlugoscLP.ValueChanged


		' The control is disabled while the redraw runs and focus is restored afterwards only if
		' it had it.
		Dim hadFocus As Boolean = nud_ZnacznikiBruttoDlugoscLP.ContainsFocus
		nud_ZnacznikiBruttoDlugoscLP.Enabled = False

		If sb_LPrGD.Value Then
			nud_ZnacznikiBruttoDlugoscGD.Value = nud_ZnacznikiBruttoDlugoscLP.Value
		Else
			SettingsExporter.RecalculatePrintArea()
			My.Forms.Form_Glowna.Rysuj_ctp(False)
		End If

		If sb_LPrGD.Value Then nud_ZnacznikiBruttoDlugoscGD.Enabled = False

		nud_ZnacznikiBruttoDlugoscLP.Enabled = True
		If hadFocus Then nud_ZnacznikiBruttoDlugoscLP.Focus()

	End Sub

	''' <summary>
	''' Thickness needs only a redraw, with no print-area recalculation.
	''' </summary>
	Private Sub nud_ZnacznikiBruttoGrubosc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_ZnacznikiBruttoGrubosc.ValueChanged

		Dim hadFocus As Boolean = nud_ZnacznikiBruttoGrubosc.ContainsFocus
		nud_ZnacznikiBruttoGrubosc.Enabled = False

		My.Forms.Form_Glowna.Rysuj_ctp(False)

		nud_ZnacznikiBruttoGrubosc.Enabled = True
		If hadFocus Then nud_ZnacznikiBruttoGrubosc.Focus()

	End Sub

	Private Sub sb_ZaznaczNaroznikiB_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_ZaznaczNaroznikiB.ValueChanged

		My.Forms.Form_Glowna.Rysuj_ctp(False)

	End Sub

	Private Sub nud_ZnacznikiBruttoDlugoscGD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_ZnacznikiBruttoDlugoscGD.ValueChanged

		Dim hadFocus As Boolean = nud_ZnacznikiBruttoDlugoscGD.ContainsFocus
		nud_ZnacznikiBruttoDlugoscGD.Enabled = False

		SettingsExporter.RecalculatePrintArea()
		My.Forms.Form_Glowna.Rysuj_ctp(False)

		nud_ZnacznikiBruttoDlugoscGD.Enabled = True
		If hadFocus Then nud_ZnacznikiBruttoDlugoscGD.Focus()

	End Sub

	Private Sub sb_LPrGD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_LPrGD.ValueChanged


		If sb_LPrGD.Value Then
			' Copying LP into GD can raise GD's ValueChanged, which recalculates and redraws.
			nud_ZnacznikiBruttoDlugoscGD.Value = nud_ZnacznikiBruttoDlugoscLP.Value
			nud_ZnacznikiBruttoDlugoscGD.Enabled = False
			Exit Sub
		End If

		nud_ZnacznikiBruttoDlugoscGD.Enabled = True

	End Sub

	Private Sub RB_ZBAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_ZBAll.CheckedChanged

		' CheckedChanged fires on both the button being cleared and the one being set; testing
		' Checked limits this to one redraw per switch.
		If RB_ZBAll.Checked Then My.Forms.Form_Glowna.Rysuj_ctp(False)

	End Sub

	Private Sub RB_ZBNP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_ZBNP.CheckedChanged

		If RB_ZBNP.Checked Then My.Forms.Form_Glowna.Rysuj_ctp(False)

	End Sub

	Private Sub RB_ZBP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_ZBP.CheckedChanged

		If RB_ZBP.Checked Then My.Forms.Form_Glowna.Rysuj_ctp(False)

	End Sub

	Private Sub Sb_NaArkuszuPierwszymB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sb_NaArkuszuPierwszymB.ValueChanged
		My.Forms.Form_Glowna.Rysuj_ctp(False)
	End Sub

	Private Sub Znaczniki_Brutto_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
		' Makes the form visible only once it is on screen, after Load has finished its layout.
		Me.Opacity = 100
	End Sub
End Class
End Namespace
