' A dialog that edits settings for the "netto" marks: line lengths, thickness, centre and corner
' marks, which pages get them, and their colour. Nearly every control handler asks
' Form_Glowna.Rysuj_ctp to redraw the main preview, and handlers that change lengths or switch the
' marks on or off first call SettingsExporter.RecalculatePrintArea. The colour is passed to
' Form_Kolor through shared ImpositionState fields and copied back only on OK. Closing reloads
' mark settings from SettingsExporter.BasePath, so edits survive only if OK or save-as-default
' wrote them first.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Public Class Znaczniki_Netto
    Inherits DevComponents.DotNetBar.Office2007Form
    ''' <summary>
    ''' The zn* fields keep the chosen colour while the form is open or closed; Load reads them to
    ''' label the colour button, so they must hold values before the form loads.
    ''' </summary>
    Public znSpot As Boolean
    Public znSpotName As String
    Public znSpotTinta As Byte
    Public znC As Integer
    Public znM As Integer
    Public znY As Integer
    Public znK As Integer
    ''' <summary>
    ''' Set True only by OK and save-as-default; FormClosing then skips its redraw. Load and Cancel
    ''' reset it to False.
    ''' </summary>
    Dim edycja As Boolean = False
    ''' <summary>
    ''' Stays Nothing until the colour dialog returns OK; after that it holds either a CMYK colour
    ''' or a spot colour.
    ''' </summary>
    Public LineColor As ceTe.DynamicPDF.Color = Nothing

    ''' <summary>
    ''' Form_Kolor reads and writes ImpositionState, so the current colour is copied there before
    ''' the dialog opens and copied back afterwards.
    ''' </summary>
    Private Sub btn_KolorZnacznikaNetto_Click(sender As Object, e As EventArgs) Handles btn_KolorZnacznikaNetto.Click
        ImpositionState.CyanPercent = znC
        ImpositionState.MagentaPercent = znM
        ImpositionState.YellowPercent = znY
        ImpositionState.BlackPercent = znK
        ImpositionState.IsSpotColor = znSpot
        ImpositionState.SpotColorName = znSpotName
        ImpositionState.SpotTint = znSpotTinta
        My.Forms.Form_Kolor.ShowDialog()


        ' On any result other than OK the zn* fields, the button text and LineColor keep their
        ' earlier values.
        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then

            znC = ImpositionState.CyanPercent
            znM = ImpositionState.MagentaPercent
            znY = ImpositionState.YellowPercent
            znK = ImpositionState.BlackPercent
            znSpot = ImpositionState.IsSpotColor
            znSpotName = ImpositionState.SpotColorName
            znSpotTinta = ImpositionState.SpotTint

            If znSpot = False Then
                ' For example, C0 M100 Y50 K10 gives the text "<txtKolor>: C0 M100 Y50 K10".
                btn_KolorZnacznikaNetto.Text = My.Resources.ResourceStrings.txtKolor + ": C" + CStr(znC) + " M" + CStr(znM) + " Y" + CStr(znY) + " K" + CStr(znK)
            End If
            If znSpot = True Then
                btn_KolorZnacznikaNetto.Text = My.Resources.ResourceStrings.txtKolor + ": " + znSpotName + " - " + My.Resources.ResourceStrings.txtOdcien + ": " + CStr(znSpotTinta) + "%"
            End If


            If znSpot = False Then
                ' Percentages become fractions for DynamicPDF: znM = 100 gives 1.0 and znY = 50
                ' gives 0.5.
                LineColor = New ceTe.DynamicPDF.CmykColor(CSng(znC / 100), CSng(znM / 100), CSng(znY / 100), CSng(znK / 100))
            End If

            If znSpot = True Then



                ' For a spot colour the CMYK values become the ink's alternate colour, and the
                ' tint is scaled the same way: a tint of 40 gives 0.4.
                Dim c1 As New ceTe.DynamicPDF.CmykColor(CSng(znC / 100), CSng(znM / 100), CSng(znY / 100), CSng(znK / 100))
                Dim s1 As New ceTe.DynamicPDF.SpotColorInk(znSpotName, c1)
                LineColor = New ceTe.DynamicPDF.SpotColor(CSng(znSpotTinta / 100), s1)

                ' The name "All" replaces the colour just built with one that uses
                ' ImpositionState.CutMarkInk, so the CMYK-based ink is discarded.
                If znSpotName = "All" Then LineColor = New ceTe.DynamicPDF.SpotColor(CSng(znSpotTinta / 100), ImpositionState.CutMarkInk)
                ' Other spot names are stored in FontCache as a "C|M|Y|K" string, such as
                ' "0|100|50|10". Remove runs first so that Add never meets an older entry under
                ' the same name.
                If znSpotName <> "All" Then
                    SettingsExporter.FontCache.Remove(znSpotName)
                    SettingsExporter.FontCache.Add(znSpotName, CStr(znC) & "|" & CStr(znM) & "|" & CStr(znY) & "|" & CStr(znK))
                End If
            End If
            ' The preview is redrawn only after OK.
            My.Forms.Form_Glowna.Rysuj_ctp(False)
        End If

    End Sub
    ''' <summary>
    ''' Runs on every close, including OK and Cancel. IsSplitPages is True only while the saved
    ''' settings load, and after Cancel that reload throws away unsaved edits.
    ''' </summary>
    Private Sub Znaczniki_Netto_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ImpositionState.IsSplitPages = True
        SettingsExporter.LoadMarkSettings(SettingsExporter.BasePath & "", True)
        ImpositionState.IsSplitPages = False
        If edycja = False Then My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub


    Private Sub Znaczniki_Netto_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The form stays invisible while it is filled and positioned; the Shown handler makes it
        ' visible.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        ' Controls must be loaded from settings before the switch values below are read.
        SettingsExporter.LoadMarkSettings(SettingsExporter.BasePath & "", True)

        If znSpot = False Then
            ' An empty name marks the colour as plain CMYK.
            znSpotName = ""
            btn_KolorZnacznikaNetto.Text = My.Resources.ResourceStrings.txtKolor + ": C" + CStr(znC) + " M" + CStr(znM) + " Y" + CStr(znY) + " K" + CStr(znK)

        End If
        If znSpot = True Then
            btn_KolorZnacznikaNetto.Text = My.Resources.ResourceStrings.txtKolor + ": " + znSpotName + " - " + My.Resources.ResourceStrings.txtOdcien + ": " + CStr(znSpotTinta) + "%"
        End If

        ' Keeps the main form's toggle and the dependent panel in step with the loaded switch.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiNetto.Checked = sb_NETTO.Value
        tlp3.Enabled = sb_NETTO.Value

        nud_ZnacznikiNettoDlugoscLP.Select()

        ' When sb_LPrGD is on, the GD length mirrors the LP length and cannot be edited.
        If sb_LPrGD.Value = True Then
            nud_ZnacznikiNettoDlugoscGD.Value = nud_ZnacznikiNettoDlugoscLP.Value
            nud_ZnacznikiNettoDlugoscGD.Enabled = False
        Else
            nud_ZnacznikiNettoDlugoscGD.Enabled = True
        End If

        tlp_ZaznaczNarozniki.Enabled = SwitchNettoCorners.Value
        Tlp_Narozniki.Enabled = SwitchNettoCorners.Value
        ' A TIFF source always disables the corner panel; otherwise it depends on gripper single
        ' mode.
        If SettingsExporter.ActiveSourceTab = "TIFF" Then
            TLP_NaroznikiNetto.Enabled = False
        Else
            If ImpositionState.IsGripperSingleMode = True Then TLP_NaroznikiNetto.Enabled = False
            If ImpositionState.IsGripperSingleMode = False Then TLP_NaroznikiNetto.Enabled = True
        End If


        ' Places the form 68 px inside the main form's right edge and centres it vertically. With
        ' the main form at X=100, width 1200, and this form 300 wide, X = 100+1200-300-68 = 932.
        Me.Location = New Point(My.Forms.Form_Glowna.Location.X + My.Forms.Form_Glowna.Width - Me.Width - 68, CInt(My.Forms.Form_Glowna.Location.Y + (My.Forms.Form_Glowna.Height - Me.Height) / 2))
        edycja = False
    End Sub

    ''' <summary>
    ''' Nothing is saved; FormClosing reloads the stored settings and redraws.
    ''' </summary>
    Private Sub btn_Anuluj_Click_1(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        edycja = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turning the marks on or off changes the print area, so it is recalculated before this form
    ''' and the preview are redrawn.
    ''' </summary>
    Private Sub sb_NETTO_ValueChanged(sender As Object, e As EventArgs) Handles sb_NETTO.ValueChanged
        My.Forms.Form_Glowna.ButtonX_ZnacznikiNetto.Checked = sb_NETTO.Value
        tlp3.Enabled = sb_NETTO.Value
        tlp_strony.Enabled = sb_NETTO.Value
        Sb_NaArkuszuPierwszymN.Enabled = sb_NETTO.Value

        SettingsExporter.RecalculatePrintArea()
        Me.Redraw()
        My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        ' The False flag writes the working settings set named by My.Settings.Zestaw.
        SettingsExporter.SaveNettoSettingsFile(My.Settings.Zestaw, False)
        edycja = True
        Me.Close()
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        ' Saves with the True flag and then with the False flag, so both writes finish before
        ' closing.
        SettingsExporter.SaveNettoSettingsFile(My.Settings.Zestaw, True)
        SettingsExporter.SaveNettoSettingsFile(My.Settings.Zestaw, False)
        edycja = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' The box is disabled while the work runs and then given focus again if it had focus before,
    ''' because disabling it removes focus.
    ''' </summary>
    Private Sub nud_ZnacznikiNettoDlugoscLP_ValueChanged(sender As Object, e As EventArgs) Handles nud_ZnacznikiNettoDlugoscLP.ValueChanged
        Dim hadFocus As Boolean = nud_ZnacznikiNettoDlugoscLP.ContainsFocus
        nud_ZnacznikiNettoDlugoscLP.Enabled = False
        ' When linked, setting the GD value raises GD's own handler, and that handler recalculates
        ' and redraws, so the else branch is needed only when the boxes are unlinked.
        If sb_LPrGD.Value = True Then
            nud_ZnacznikiNettoDlugoscGD.Value = nud_ZnacznikiNettoDlugoscLP.Value
        Else
            SettingsExporter.RecalculatePrintArea()
            My.Forms.Form_Glowna.Rysuj_ctp(False)
        End If
        ' GD's handler ends by enabling GD, so GD is locked again here.
        If sb_LPrGD.Value = True Then nud_ZnacznikiNettoDlugoscGD.Enabled = False
        nud_ZnacznikiNettoDlugoscLP.Enabled = True
        If hadFocus Then nud_ZnacznikiNettoDlugoscLP.Focus()

    End Sub

    Private Sub sb_ZaznaczSrodekNetto_ValueChanged(sender As Object, e As EventArgs) Handles SwitchNettoCenter.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub


    Private Sub sb_ZaznaczNaroznikiN_ValueChanged(sender As Object, e As EventArgs) Handles SwitchNettoCorners.ValueChanged
        tlp_ZaznaczNarozniki.Enabled = SwitchNettoCorners.Value
        Tlp_Narozniki.Enabled = SwitchNettoCorners.Value
        My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub

    ''' <summary>
    ''' Thickness does not change the print area, so only the preview is redrawn.
    ''' </summary>
    Private Sub nud_ZnacznikiNettoGrubosc_ValueChanged(sender As Object, e As EventArgs) Handles nud_ZnacznikiNettoGrubosc.ValueChanged
        Dim hadFocus As Boolean = nud_ZnacznikiNettoGrubosc.ContainsFocus
        nud_ZnacznikiNettoGrubosc.Enabled = False
        My.Forms.Form_Glowna.Rysuj_ctp(False)
        nud_ZnacznikiNettoGrubosc.Enabled = True
        If hadFocus Then nud_ZnacznikiNettoGrubosc.Focus()
    End Sub

    Private Sub nud_ZnacznikiNettoDlugoscGD_ValueChanged(sender As Object, e As EventArgs) Handles nud_ZnacznikiNettoDlugoscGD.ValueChanged
        Dim hadFocus As Boolean = nud_ZnacznikiNettoDlugoscGD.ContainsFocus
        nud_ZnacznikiNettoDlugoscGD.Enabled = False
        SettingsExporter.RecalculatePrintArea()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
        nud_ZnacznikiNettoDlugoscGD.Enabled = True
        If hadFocus Then nud_ZnacznikiNettoDlugoscGD.Focus()
    End Sub

    ''' <summary>
    ''' No redraw is needed here: assigning the GD value raises its handler, which redraws.
    ''' </summary>
    Private Sub sb_LPrGD_ValueChanged(sender As Object, e As EventArgs) Handles sb_LPrGD.ValueChanged
        If sb_LPrGD.Value = True Then
            nud_ZnacznikiNettoDlugoscGD.Value = nud_ZnacznikiNettoDlugoscLP.Value
            nud_ZnacznikiNettoDlugoscGD.Enabled = False
        Else
            nud_ZnacznikiNettoDlugoscGD.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both the radio button losing its check and the one gaining it;
    ''' testing Checked keeps it to one redraw per change.
    ''' </summary>
    Private Sub RB_ZNAll_CheckedChanged(sender As Object, e As EventArgs) Handles RB_ZNAll.CheckedChanged
        If RB_ZNAll.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub RB_ZNNP_CheckedChanged(sender As Object, e As EventArgs) Handles RB_ZNNP.CheckedChanged
        If RB_ZNNP.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub RB_ZNP_CheckedChanged(sender As Object, e As EventArgs) Handles RB_ZNP.CheckedChanged
        If RB_ZNP.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub Sb_NaArkuszuPierwszymN_ValueChanged(sender As Object, e As EventArgs) Handles Sb_NaArkuszuPierwszymN.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub

    Private Sub nud_NettoDlugoscKreskiNaroznej_ValueChanged(sender As Object, e As EventArgs) Handles nud_NettoDlugoscKreskiNaroznej.ValueChanged
        Dim hadFocus As Boolean = nud_NettoDlugoscKreskiNaroznej.ContainsFocus
        nud_NettoDlugoscKreskiNaroznej.Enabled = False
        My.Forms.Form_Glowna.Rysuj_ctp(False)
        nud_NettoDlugoscKreskiNaroznej.Enabled = True
        If hadFocus Then nud_NettoDlugoscKreskiNaroznej.Focus()
    End Sub

    ''' <summary>
    ''' One handler serves all four corner checkboxes.
    ''' </summary>
    Private Sub chb_NettoNaroznikPG_CheckedChanged(sender As Object, e As EventArgs) Handles chb_NettoNaroznikPG.CheckedChanged, chb_NettoNaroznikPD.CheckedChanged, chb_NettoNaroznikLG.CheckedChanged, chb_NettoNaroznikLD.CheckedChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub Znaczniki_Netto_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Makes visible the form that Load hid.
        Me.Opacity = 100
    End Sub
End Class
End Namespace
