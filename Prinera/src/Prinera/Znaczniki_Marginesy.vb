' A dialog for mark and margin settings in the main form's imposition preview, plus a fill colour
' kept as CMYK percentages or a spot name and tint. Load fills the controls from the margin
' settings file and places the dialog beside the main form. Control changes go into
' ImpositionState or SettingsExporter and then call Form_Glowna.Rysuj_ctp to redraw. The colour is
' edited through Form_Kolor, with ImpositionState as the exchange area. Closing always reloads the
' settings file and redraws the main form unless OK or save-default set Anuluj.
Imports DevComponents
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Znaczniki_Marginesy
#Region "Zmienne"
    ''' <summary>
    ''' The colour fields are public so a caller can set them before the form loads, since Load
    ''' builds the button caption from them; kaSpot chooses which caption form is used.
    ''' </summary>
    Public kaSpot As Boolean
    Public kaSpotName As String
    Public kaSpotTinta As Byte
    Public kaC, kaM, kaY, kaK As Integer
    ''' <summary>
    ''' Stays Nothing until a colour is accepted in Form_Kolor.
    ''' </summary>
    Public KAPLA As ceTe.DynamicPDF.Color = Nothing
    ''' <summary>
    ''' True only after OK or save-default, and it makes FormClosing skip the redraw; Load resets it
    ''' to False.
    ''' </summary>
    Dim Anuluj As Boolean = False
#End Region
#Region "Konstruktory"
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
#End Region
#Region "Zachowanie okna"

    Private Sub Form_Kolor_Papieru_FormClosing(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                        Handles Me.FormClosing
        ImpositionState.IsSplitPages = True
        ' Each close reloads the settings file, so live edits are replaced by whatever that file
        ' holds; after OK or save-default it was just written.
        SettingsExporter.LoadMarginSettings(SettingsExporter.BasePath + "Znaczniki_Marginesy.xml", True)
        ImpositionState.IsSplitPages = False
        If Not Anuluj Then My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub

    Private Sub Form_Kolor_Papieru_Load(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles Me.Load
        ' The form is hidden while it loads and positions itself, and Shown makes it visible
        ' again.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        SettingsExporter.LoadMarginSettings(SettingsExporter.BasePath + "Znaczniki_Marginesy.xml", True)

        ' For example, a process colour gives "...: C=0 M=100 Y=0 K=0", and a spot colour gives
        ' its name followed by the tint percentage.
        If Not kaSpot Then btn_KolorPapieru.Text = (My.Resources.ResourceStrings.txt_Kolor_apli + ": C=" & kaC & " M=" & kaM & " Y=" & kaY & " K=" & kaK)
        If kaSpot Then btn_KolorPapieru.Text = (My.Resources.ResourceStrings.txt_Kolor_apli + ": " + kaSpotName + " " + My.Resources.ResourceStrings.txtOdcien + ": " & kaSpotTinta & "%")

        ' This rule matches the one in the offset handler: an extra offset of zero or less
        ' disables the outer-bleed switch.
        If nud_OdstepDodatkowy_nud.Value <= 0 Then Me.sb_Spad_Zewnetrzne.Enabled = False Else Me.sb_Spad_Zewnetrzne.Enabled = True

        ' Puts the right edge 68 px inside the main form's right edge, centred vertically; e.g.
        ' main X=100, width 1200, this width 300 gives X=932, and main Y=50, height 800, this
        ' height 400 gives Y=250.
        Me.Location = New Point(My.Forms.Form_Glowna.Location.X + My.Forms.Form_Glowna.Width - Me.Width - 68, My.Forms.Form_Glowna.Location.Y + (My.Forms.Form_Glowna.Height - Me.Height) / 2)


        ' Keeps the main form's toggle button and the layout panel in step with the margins
        ' switch.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = sb_MARGINESY.Value
        MarginLayout.Enabled = sb_MARGINESY.Value
        Anuluj = False

    End Sub

    Private Sub btn_KolorPapieru_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles btn_KolorPapieru.Click
        ' Form_Kolor reads and writes ImpositionState, so the current colour is copied in first
        ' and copied back only when the dialog returns OK.
        ImpositionState.CyanPercent = kaC
        ImpositionState.MagentaPercent = kaM
        ImpositionState.YellowPercent = kaY
        ImpositionState.BlackPercent = kaK
        ImpositionState.IsSpotColor = kaSpot
        ImpositionState.SpotColorName = kaSpotName
        ImpositionState.SpotTint = kaSpotTinta

        My.Forms.Form_Kolor.ShowDialog()

        If My.Forms.Form_Kolor.DialogResult = DialogResult.OK Then

            kaC = ImpositionState.CyanPercent
            kaM = ImpositionState.MagentaPercent
            kaY = ImpositionState.YellowPercent
            kaK = ImpositionState.BlackPercent
            kaSpot = ImpositionState.IsSpotColor
            kaSpotName = ImpositionState.SpotColorName
            kaSpotTinta = ImpositionState.SpotTint

            If Not kaSpot Then btn_KolorPapieru.Text = (My.Resources.ResourceStrings.txt_Kolor_apli + ": C=" & kaC & " M=" & kaM & " Y=" & kaY & " K=" & kaK)
            If kaSpot Then btn_KolorPapieru.Text = (My.Resources.ResourceStrings.txt_Kolor_apli + ": " + kaSpotName + " " + My.Resources.ResourceStrings.txtOdcien + ": " & kaSpotTinta & "%")

            ' DynamicPDF colour components run from 0 to 1, so the percentages are divided by 100;
            ' e.g. kaM=35 becomes 0.35.
            If Not kaSpot Then KAPLA = New ceTe.DynamicPDF.CmykColor(kaC / 100, kaM / 100, kaY / 100, kaK / 100)
            If kaSpot Then
                ' The spot ink uses a CMYK alternate built from the same percentages, and the tint
                ' is also scaled to 0–1.
                Dim cmykcolor1 As New ceTe.DynamicPDF.CmykColor(kaC / 100, kaM / 100, kaY / 100, kaK / 100)
                Dim spotcolorNazwaKoloruPALETY1 As New ceTe.DynamicPDF.SpotColorInk(kaSpotName, cmykcolor1)
                KAPLA = New ceTe.DynamicPDF.SpotColor(kaSpotTinta / 100, spotcolorNazwaKoloruPALETY1)
                ' The name "AppColor" replaces the ink just built with ImpositionState.CutMarkInk,
                ' keeping the same tint.
                If kaSpotName = "AppColor" Then
                    KAPLA = New ceTe.DynamicPDF.SpotColor(kaSpotTinta / 100, ImpositionState.CutMarkInk)
                End If
                If kaSpot AndAlso kaSpotName <> "AppColor" Then
                    ' The entry is removed before the add so that only one entry stays per spot
                    ' name, and the value is stored as "C;M;Y;K", e.g. "0;100;0;0".
                    SettingsExporter.FontCache.Remove(kaSpotName)
                    SettingsExporter.FontCache.Add(kaSpotName, kaC & ";" & kaM & ";" & kaY & ";" & kaK)
                End If
            End If

            My.Forms.Form_Glowna.Rysuj_ctp(False)

        End If
    End Sub


    Private Sub btn_Anuluj_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles btn_Anuluj.Click
        Me.Close()
    End Sub


    Private Sub btn_OK_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles btn_OK.Click
        ' OK saves with False, while the save-default button saves with True and then with False.
        SettingsExporter.SaveMarginSettingsFile(My.Settings.Zestaw, False)
        Anuluj = True
        Me.Close()
    End Sub

    Private Sub btn_WyzerujSpady_Click(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) _
                                       Handles btn_WyzerujSpady.Click
        ' Bleeds are zeroed only on whichever of the two source tabs is active; if neither lookup
        ' string matches, only the redraw runs.
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            My.Forms.Form_Glowna.NUD_Sz_m.Value = 0
            My.Forms.Form_Glowna.NUD_Sw_m.Value = 0
            My.Forms.Form_Glowna.NUD_Sg_m.Value = 0
            My.Forms.Form_Glowna.NUD_Sd_m.Value = 0
        End If

        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            My.Forms.Form_Glowna.NUD_Sl_i.Value = 0
            My.Forms.Form_Glowna.NUD_Sp_i.Value = 0
            My.Forms.Form_Glowna.NUD_Sd_i.Value = 0
            My.Forms.Form_Glowna.NUD_Sg_i.Value = 0
        End If

        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub Form5_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Opacity = 100
        Me.nud_OdstepDodatkowy_nud.Focus()

    End Sub

#End Region

    ''' <summary>
    ''' The print area is recalculated before the main preview is redrawn, and this form is redrawn
    ''' last.
    ''' </summary>
    Private Sub sb_MARGINESY_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sb_MARGINESY.ValueChanged
        My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = sb_MARGINESY.Value
        MarginLayout.Enabled = sb_MARGINESY.Value
        SettingsExporter.RecalculatePrintArea()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
        Redraw()

    End Sub

    Private Sub BTN_ZapiszDomyslne_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ZapiszDomyslne.Click
        SettingsExporter.SaveMarginSettingsFile(My.Settings.Zestaw, True)
        SettingsExporter.SaveMarginSettingsFile(My.Settings.Zestaw, False)
        Anuluj = True
        Me.Close()
    End Sub


    Private Sub nud_OdstepDodatkowy_nud_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nud_OdstepDodatkowy_nud.ValueChanged
        ' Disabling the control drops its focus, so whether it had focus is stored here and focus
        ' is restored after it is re-enabled.
        Dim hadFocus As Boolean = Me.nud_OdstepDodatkowy_nud.ContainsFocus
        Me.nud_OdstepDodatkowy_nud.Enabled = False
        ' wMax becomes the largest bleed on the active tab, or just the first field when the
        ' equal-bleeds box is checked; e.g. bleeds 3, 5, 2, 4 give wMax=5.
        Dim wMax As Single = 0
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            wMax = My.Forms.Form_Glowna.NUD_Sl_i.Value
            If My.Forms.Form_Glowna.ChB_SpadyRowne_i.Checked = False Then

                If My.Forms.Form_Glowna.NUD_Sg_i.Value > wMax Then wMax = My.Forms.Form_Glowna.NUD_Sg_i.Value
                If My.Forms.Form_Glowna.NUD_Sd_i.Value > wMax Then wMax = My.Forms.Form_Glowna.NUD_Sd_i.Value
                If My.Forms.Form_Glowna.NUD_Sp_i.Value > wMax Then wMax = My.Forms.Form_Glowna.NUD_Sp_i.Value
            End If

        End If
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            wMax = My.Forms.Form_Glowna.NUD_Sw_m.Value
            If My.Forms.Form_Glowna.ChB_SpadyRowne_i.Checked = False Then
                If My.Forms.Form_Glowna.NUD_Sg_m.Value > wMax Then wMax = My.Forms.Form_Glowna.NUD_Sg_m.Value
                If My.Forms.Form_Glowna.NUD_Sd_m.Value > wMax Then wMax = My.Forms.Form_Glowna.NUD_Sd_m.Value
                If My.Forms.Form_Glowna.NUD_Sz_m.Value > wMax Then wMax = My.Forms.Form_Glowna.NUD_Sz_m.Value
            End If
        End If

        ImpositionState.MarkOffsetMargin = Me.nud_OdstepDodatkowy_nud.Value

        ' A negative offset larger than the largest bleed is shown in red; with wMax=5, an offset
        ' of -6 turns red and -5 does not.
        If ImpositionState.MarkOffsetMargin < 0 Then
            If (-ImpositionState.MarkOffsetMargin > wMax) Then
                nud_OdstepDodatkowy_nud.ForeColor = Color.Red
            Else
                nud_OdstepDodatkowy_nud.ForeColor = ForeColor
            End If
        Else
            nud_OdstepDodatkowy_nud.ForeColor = ForeColor
        End If

        If ImpositionState.MarkOffsetMargin <= 0 Then
            Me.sb_Spad_Zewnetrzne.Enabled = False
        Else
            Me.sb_Spad_Zewnetrzne.Enabled = True
        End If
        ' The print area must be recalculated from the new offset before the preview is redrawn.
        SettingsExporter.RecalculatePrintArea()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
        Me.nud_OdstepDodatkowy_nud.Enabled = True
        If hadFocus Then Me.nud_OdstepDodatkowy_nud.Focus()
        Refresh()
    End Sub

    ''' <summary>
    ''' This switch only triggers a redraw of the main preview.
    ''' </summary>
    Private Sub sb_DodajAple_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sb_DodajAple.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' The outer-bleed switch only triggers a redraw of the main preview.
    ''' </summary>
    Private Sub sb_Spad_Zewnetrzne_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sb_Spad_Zewnetrzne.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub
End Class
End Namespace
