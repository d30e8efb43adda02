' A settings dialog for spine signature marks. Saved mark settings are reloaded from file both
' when the dialog opens and when it closes. The user can pick a CMYK or spot colour for the mark,
' and almost every control change asks the main form to redraw its preview through Rysuj_ctp. The
' colour travels to Form_Kolor and back through ImpositionState's shared fields, then becomes a
' DynamicPDF colour in SignatureSource. OK and save-default set AniulujOperacjeForm so that
' FormClosing skips its final redraw.
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Public Class Znaczniki_Sygnatura
    ' The built-in registration entry of the spot list (SettingsExporter adds it), and the C;M;Y;K separator.
    Private Const RegistrationInkName As String = "Registration", CmykSeparator As String = ";"

    ''' <summary>
    ''' Mark colour as whole percentages per channel. They are divided by 100 when a DynamicPDF
    ''' colour is built, so a value of 50 becomes 0.5.
    ''' </summary>
    Public zSG_Spot As Boolean 'true oznacza kolor spotowy
    Public zSG_SpotName As String
    ''' <summary>
    ''' Spot tint as a percentage, for example 80 gives a SpotColor tint of 0.8.
    ''' </summary>
    Public zSG_SpotTinta As Byte
    Public zSG_C As Integer
    Public zSG_M As Integer
    Public zSG_Y As Integer
    Public zSG_K As Integer
    ''' <summary>
    ''' Rebuilt only when Form_Kolor returns OK. Until then it keeps whatever value it had.
    ''' </summary>
    Public SignatureSource As ceTe.DynamicPDF.Color = Nothing
    ''' <summary>
    ''' True once OK or save-default has run. FormClosing then skips its redraw.
    ''' </summary>
    Private AniulujOperacjeForm As Boolean = False
    Private Sub Znaczniki_Sygnatura_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' IsSplitPages is raised only for the duration of this reload and is dropped right after
        ' it.
        ImpositionState.IsSplitPages = True
        ' Runs on every close. After cancel this throws away unsaved edits. After OK it reads back
        ' the settings that were just saved.
        SettingsExporter.LoadSignatureMarks(SettingsExporter.BasePath & My.Resources.ResourceStrings.Znaczniki_Sygnatura_StringZ1, True)
        ImpositionState.IsSplitPages = False

        ' Only closes not made by OK or save-default reach this redraw, so the preview shows the
        ' settings that were just reloaded.
        If Me.AniulujOperacjeForm = False Then
            Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub
    Private Sub Znaczniki_Sygnatura_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays invisible while it is laid out. The Shown handler makes it visible again.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)

        SettingsExporter.LoadSignatureMarks(SettingsExporter.BasePath & My.Resources.ResourceStrings.Znaczniki_Sygnatura_StringZ1, True)
        ' Builds the button caption as either a C/M/Y/K readout or a spot name plus tint,
        ' depending on zSG_Spot.
        If zSG_Spot = False Then
            btn_KolorSygnaturyGrzbietowej.Text = My.Resources.ResourceStrings.txtKolor & My.Resources.ResourceStrings.txtCMYK0 & zSG_C & My.Resources.ResourceStrings.txtCMYK1 & zSG_M & My.Resources.ResourceStrings.txtCMYK2 & zSG_Y & My.Resources.ResourceStrings.txtCMYK3 & zSG_K
        End If

        If zSG_Spot = True Then
            btn_KolorSygnaturyGrzbietowej.Text = My.Resources.ResourceStrings.txtKolor & My.Resources.ResourceStrings.txtKolorSpotowy & zSG_SpotName & My.Resources.ResourceStrings.txtNowyAkapit & My.Resources.ResourceStrings.txtOdcien & My.Resources.ResourceStrings.txtKolorSpotowy & zSG_SpotTinta & My.Resources.ResourceStrings.txtProcent
        End If
        ' Same height and picture switch as SB_SygnaturaPolozenieStale_ValueChanged. The
        ' fixed-position option needs 334 pixels to show TLP_SygnaturaStala, and 272 pixels are
        ' used when it is hidden.
        If SB_SygnaturaPolozenieStale.Value = True Then
            Me.OptionsGroup.Height = 334
            Me.TLP_SygnaturaStala.Visible = True
            PictureBox1.Image = My.Resources.Resources.sygnatura_stala
        Else
            Me.OptionsGroup.Height = 272
            Me.TLP_SygnaturaStala.Visible = False
            PictureBox1.Image = My.Resources.Resources.sygnatura_zmienna1
        End If
        ' Visibility follows the edge switch, but Enabled is overwritten below by sb_SYGNATURA.
        ' With edge on and signature off, the colour-mode layout is visible but disabled.
        Me.ColorModeLayout.Enabled = sb_SygnaturaNaKrawedzi.Value
        Me.ColorModeLayout.Visible = ColorModeLayout.Enabled
        ' Places the dialog 68 pixels in from the main form's right edge and centres it
        ' vertically. For example, a main form at X=100 and 1200 wide, with a 400-wide dialog,
        ' gives X = 100 + 1200 - 400 - 68 = 832.
        Me.Location = New Point(Form_Glowna.Location.X + Form_Glowna.Width - Me.Width - 68, CInt(Form_Glowna.Location.Y + ((Form_Glowna.Height - Me.Height) / 2)))

        Form_Glowna.ButtonX_ZnacznikiSygnaturaG.Checked = sb_SYGNATURA.Value
        Me.SectionsLayout.Enabled = sb_SYGNATURA.Value
        Me.ColorModeLayout.Enabled = sb_SYGNATURA.Value
        Me.sb_SygnaturaNaKrawedzi.Enabled = sb_SYGNATURA.Value
        AniulujOperacjeForm = False
    End Sub
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        ' Saves with False only. Save-default calls SaveSettings with True and then with False.
        SettingsExporter.SaveSettings(My.Settings.Zestaw, False)
        AniulujOperacjeForm = True
        Me.Close()
    End Sub
    Private Sub btn_KolorSygnaturyGrzbietowej_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_KolorSygnaturyGrzbietowej.Click
        ' Form_Kolor exchanges the colour through these shared fields: CyanPercent holds C, MagentaPercent
        ' M, YellowPercent Y, BlackPercent K and IsSpotColor the spot flag.
        ImpositionState.CyanPercent = zSG_C
        ImpositionState.MagentaPercent = zSG_M
        ImpositionState.YellowPercent = zSG_Y
        ImpositionState.BlackPercent = zSG_K
        ImpositionState.IsSpotColor = zSG_Spot
        ImpositionState.SpotColorName = zSG_SpotName
        ImpositionState.SpotTint = zSG_SpotTinta

        ' Modal call. The fields set above are read back only when the result is OK, so cancelling
        ' the colour dialog leaves everything unchanged.
        Form_Kolor.ShowDialog()
        If Form_Kolor.DialogResult = System.Windows.Forms.DialogResult.OK Then
            zSG_C = ImpositionState.CyanPercent
            zSG_M = ImpositionState.MagentaPercent
            zSG_Y = ImpositionState.YellowPercent
            zSG_K = ImpositionState.BlackPercent
            zSG_Spot = ImpositionState.IsSpotColor
            zSG_SpotName = ImpositionState.SpotColorName
            zSG_SpotTinta = ImpositionState.SpotTint
            If zSG_Spot = False Then
                btn_KolorSygnaturyGrzbietowej.Text = My.Resources.ResourceStrings.txtKolor & My.Resources.ResourceStrings.txtCMYK0 & zSG_C & My.Resources.ResourceStrings.txtCMYK1 & zSG_M & My.Resources.ResourceStrings.txtCMYK2 & zSG_Y & My.Resources.ResourceStrings.txtCMYK3 & zSG_K
            End If

            If zSG_Spot = True Then
                btn_KolorSygnaturyGrzbietowej.Text = My.Resources.ResourceStrings.txtKolor & My.Resources.ResourceStrings.txtKolorSpotowy & zSG_SpotName & My.Resources.ResourceStrings.txtNowyAkapit & My.Resources.ResourceStrings.txtOdcien & My.Resources.ResourceStrings.txtKolorSpotowy & zSG_SpotTinta & My.Resources.ResourceStrings.txtProcent
            End If

            If zSG_Spot = False Then
                ' VB's / operator divides in floating point, so 25 becomes 0.25 rather than 0.
                SignatureSource = New ceTe.DynamicPDF.CmykColor(zSG_C / 100, zSG_M / 100, zSG_Y / 100, zSG_K / 100)
            End If
            If zSG_Spot = True Then
                ' The spot ink carries the CMYK values as its process equivalent. The tint is then
                ' applied on top of that ink.
                Dim cmyktmp As New ceTe.DynamicPDF.CmykColor(zSG_C / 100, zSG_M / 100, zSG_Y / 100, zSG_K / 100)
                Dim SpotColorInkTmp As New ceTe.DynamicPDF.SpotColorInk(zSG_SpotName, cmyktmp)
                SignatureSource = New ceTe.DynamicPDF.SpotColor(zSG_SpotTinta / 100, SpotColorInkTmp)
                ' The registration entry uses the shared CutMarkInk instead of a newly built ink.
                If zSG_SpotName = RegistrationInkName Then
                    SignatureSource = New ceTe.DynamicPDF.SpotColor(zSG_SpotTinta / 100, ImpositionState.CutMarkInk)
                End If

                If zSG_SpotName <> RegistrationInkName Then
                    ' The name is removed and then added, so the cache holds only the latest
                    ' "C;M;Y;K" string for that name, for example "0;100;0;0". Registration is
                    ' never stored here.
                    SettingsExporter.FontCache.Remove(zSG_SpotName)
                    SettingsExporter.FontCache.Add(zSG_SpotName, zSG_C & CmykSeparator & zSG_M & CmykSeparator & zSG_Y & CmykSeparator & zSG_K)
                End If
            End If
            ' The preview is redrawn only after a confirmed colour change.
            Form_Glowna.Rysuj_ctp(False)
        End If


    End Sub

    Private Sub Znaczniki_Sygnatura_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Opacity = 100
        ' Puts the first input in focus once the form is visible.
        SgUpDown.Select()
    End Sub

    Private Sub btn_Anuluj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Master switch. It mirrors its state to the main form's toggle button and enables or disables
    ''' every sub-option.
    ''' </summary>
    Private Sub sb_SYGNATURA_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_SYGNATURA.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiSygnaturaG.Checked = sb_SYGNATURA.Value
        Me.SectionsLayout.Enabled = sb_SYGNATURA.Value
        Me.ColorModeLayout.Enabled = sb_SYGNATURA.Value
        Me.sb_SygnaturaNaKrawedzi.Enabled = sb_SYGNATURA.Value
        Form_Glowna.Rysuj_ctp(False)
        SgUpDown.Select()
        Me.Redraw()
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ZapiszDomyslne.Click
        ' Writes with True and then with False, and afterwards closes without the extra redraw,
        ' like OK.
        SettingsExporter.SaveSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveSettings(My.Settings.Zestaw, False)
        AniulujOperacjeForm = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Switches between the fixed-position and variable-position layouts and their preview images.
    ''' </summary>
    Private Sub SB_SygnaturaPolozenieStale_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_SygnaturaPolozenieStale.ValueChanged
        If SB_SygnaturaPolozenieStale.Value = True Then
            Me.OptionsGroup.Height = 334
            Me.TLP_SygnaturaStala.Visible = True
            PictureBox1.Image = My.Resources.Resources.sygnatura_stala
        Else
            Me.OptionsGroup.Height = 272
            Me.TLP_SygnaturaStala.Visible = False
            PictureBox1.Image = My.Resources.Resources.sygnatura_zmienna1
        End If
        Form_Glowna.Rysuj_ctp(False)
    End Sub


    Private Sub SgUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SgUpDown.ValueChanged
        ' The control is disabled during the redraw so it cannot take input meanwhile. Disabling a
        ' focused control moves focus away, so focus is given back only if it was inside the
        ' control beforehand.
        Dim hadFocus As Boolean = SgUpDown.ContainsFocus
        SgUpDown.Enabled = False
        Form_Glowna.Rysuj_ctp(False)
        SgUpDown.Enabled = True
        If hadFocus Then SgUpDown.Focus()
    End Sub

    ''' <summary>
    ''' Same disable, redraw and refocus pattern as SgUpDown_ValueChanged.
    ''' </summary>
    Private Sub nud_DlugoscSygnatury_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_DlugoscSygnatury.ValueChanged
        Dim hadFocus As Boolean = nud_DlugoscSygnatury.ContainsFocus
        nud_DlugoscSygnatury.Enabled = False
        Form_Glowna.Rysuj_ctp(False)
        nud_DlugoscSygnatury.Enabled = True
        If hadFocus Then nud_DlugoscSygnatury.Focus()
    End Sub

    ''' <summary>
    ''' Same disable, redraw and refocus pattern as SgUpDown_ValueChanged.
    ''' </summary>
    Private Sub nud_PoczatekSygnatury_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_PoczatekSygnatury.ValueChanged
        Dim hadFocus As Boolean = nud_PoczatekSygnatury.ContainsFocus
        nud_PoczatekSygnatury.Enabled = False
        Form_Glowna.Rysuj_ctp(False)
        nud_PoczatekSygnatury.Enabled = True
        If hadFocus Then nud_PoczatekSygnatury.Focus()
    End Sub

    ''' <summary>
    ''' Same disable, redraw and refocus pattern as SgUpDown_ValueChanged.
    ''' </summary>
    Private Sub nud_PasekKlejowy_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_PasekKlejowy.ValueChanged
        Dim hadFocus As Boolean = nud_PasekKlejowy.ContainsFocus
        nud_PasekKlejowy.Enabled = False
        Form_Glowna.Rysuj_ctp(False)
        nud_PasekKlejowy.Enabled = True
        If hadFocus Then nud_PasekKlejowy.Focus()
    End Sub

    Private Sub sb_NumerowanieSygnatur_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_NumerowanieSygnatur.ValueChanged
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Showing or hiding the colour-mode layout follows this switch, then the preview is redrawn.
    ''' </summary>
    Private Sub sb_SygnaturaNaKrawedzi_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_SygnaturaNaKrawedzi.ValueChanged
        Me.ColorModeLayout.Enabled = sb_SygnaturaNaKrawedzi.Value
        Me.ColorModeLayout.Visible = ColorModeLayout.Enabled
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the radio being cleared and the one being set. Reacting only
    ''' to Checked = True means one switch among RadioSg, RadioSd and RadioSgd causes a single
    ''' redraw.
    ''' </summary>
    Private Sub SgCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioSg.CheckedChanged
        If RadioSg.Checked = True Then
            Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub

    Private Sub SdCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioSd.CheckedChanged
        If RadioSd.Checked = True Then
            Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub

    Private Sub SgdCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioSgd.CheckedChanged
        If RadioSgd.Checked = True Then
            Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub

    ''' <summary>
    ''' Any change of this switch only triggers a preview redraw.
    ''' </summary>
    Private Sub sb_KrawedzieNaParzystych_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_KrawedzieNaParzystych.ValueChanged
        Form_Glowna.Rysuj_ctp(False)
    End Sub

End Class
End Namespace
