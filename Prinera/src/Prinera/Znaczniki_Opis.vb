' Drives a modal settings window for the printed label text and its colours. It turns eight ink
' slots' CMYK and tint values into coloured previews, edits three further text colours and up to
' four spot inks through a shared colour dialog, and enables or disables the layout panels. Values
' reach the dialog through public fields of the shared ImpositionState: a handler copies its
' values there, opens My.Forms.Form_Kolor, and on OK copies them back and, for the three text
' colours, builds a DynamicPDF colour. Most changes end with Form_Glowna.Rysuj_ctp(False), often
' after SettingsExporter.RecalculatePrintArea. Load reads the label settings and fills the
' previews; closing reloads them, and the nieOK flag decides whether closing also redraws.
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Public Class Znaczniki_Opis

    ''' <summary>
    ''' Per-slot ink data, with C, M, Y and K held as percentages (0–100). Slot n belongs to
    ''' InkSwitchn and Kn_text. Slots 1–4 are only previewed here, while slots 5–8 are also edited
    ''' through btn_K5 to btn_K8. Only indices 1 to 8 are used in this file, so element 0 is left
    ''' untouched.
    ''' </summary>
    Public Tablica_C_Opis(8), Tablica_M_Opis(8), Tablica_Y_Opis(8), Tablica_K_Opis(8) As Integer
    Public Tablica_SpotName_Opis(8) As String
    Public Tablica_Spot_Opis(8) As Boolean
    ''' <summary>
    ''' Tint percentage per slot, stored as a Byte. Pokaz_Kolory_Opisu multiplies it by 2.5 to get
    ''' the preview alpha, so 100 gives an alpha of 250.
    ''' </summary>
    Public Tablica_Tinta_Opis(8) As Byte
    ''' <summary>
    ''' Three independent colour sets, each edited by its own button. The id* values feed KID, the
    ''' ip* values feed KIP, and the iplik* values feed KIPlik.
    ''' </summary>
    Public idSpot, ipSpot, iplikSpot As Boolean
    Public idSpotName, ipSpotName, iplikSpotName As String
    Public idSpotTinta, ipSpotTinta, iplikSpotTinta As Byte
    Public idC, idM, idY, idK, ipC, ipM, ipY, ipK, iplikC, iplikM, iplikY, iplikK As Integer
    ''' <summary>
    ''' Within this form these are assigned only after the matching colour dialog closes with OK.
    ''' Each one is a CMYK colour or a spot colour, depending on that set's spot flag.
    ''' </summary>
    Public KIP As ceTe.DynamicPDF.Color = Nothing
    Public KIPlik As ceTe.DynamicPDF.Color = Nothing
    Public KID As ceTe.DynamicPDF.Color = Nothing
    ''' <summary>
    ''' Set to True by the two save buttons just before Close. FormClosing reads it to skip the
    ''' final redraw, and Load resets it for the next opening.
    ''' </summary>
    Dim nieOK As Boolean = False

    ''' <summary>
    ''' Builds an RGB preview for each enabled slot with a naive CMYK-to-RGB rule: each channel is
    ''' 255 minus 2.55 times (its ink plus black), floored at 0. For example, C=40 and K=20 give red
    ''' = 255 − (102 + 51) = 102. The rule uses only C, M, Y, K and tint; the spot flag is not
    ''' consulted.
    ''' </summary>
    Public Sub Pokaz_Kolory_Opisu()
        ' Slots whose switch is off keep their previous ForeColor; only their Enabled state
        ' changes further down.
        If InkSwitch1.Value Then
            ' ItemsAcross, ItemsDown and GapWidth of the shared ImpositionState serve as scratch
            ' red, green and blue values. After this method runs, they hold the channels of the
            ' last enabled slot. With C=80 and K=30 the sum is 204 + 76.5 = 280.5, which is not
            ' below 255, so the channel becomes 0.
            If (Tablica_C_Opis(1) * 2.55 + Tablica_K_Opis(1) * 2.55) < 255 Then ImpositionState.ItemsAcross = 255 - (Tablica_C_Opis(1) * 2.55 + Tablica_K_Opis(1) * 2.55) Else ImpositionState.ItemsAcross = 0
            If (Tablica_M_Opis(1) * 2.55 + Tablica_K_Opis(1) * 2.55) < 255 Then ImpositionState.ItemsDown = 255 - (Tablica_M_Opis(1) * 2.55 + Tablica_K_Opis(1) * 2.55) Else ImpositionState.ItemsDown = 0
            If (Tablica_Y_Opis(1) * 2.55 + Tablica_K_Opis(1) * 2.55) < 255 Then ImpositionState.GapWidth = 255 - (Tablica_Y_Opis(1) * 2.55 + Tablica_K_Opis(1) * 2.55) Else ImpositionState.GapWidth = 0
            ' The alpha comes from the tint, so a tint of 0 makes the text fully transparent
            ' whatever the ink. Arguments outside 0–255 make Color.FromArgb throw.
            K1_text.ForeColor = Color.FromArgb(Tablica_Tinta_Opis(1) * 2.5, ImpositionState.ItemsAcross, ImpositionState.ItemsDown, ImpositionState.GapWidth)
        End If
        If InkSwitch2.Value Then
            If (Tablica_C_Opis(2) * 2.55 + Tablica_K_Opis(2) * 2.55) < 255 Then ImpositionState.ItemsAcross = 255 - (Tablica_C_Opis(2) * 2.55 + Tablica_K_Opis(2) * 2.55) Else ImpositionState.ItemsAcross = 0
            If (Tablica_M_Opis(2) * 2.55 + Tablica_K_Opis(2) * 2.55) < 255 Then ImpositionState.ItemsDown = 255 - (Tablica_M_Opis(2) * 2.55 + Tablica_K_Opis(2) * 2.55) Else ImpositionState.ItemsDown = 0
            If (Tablica_Y_Opis(2) * 2.55 + Tablica_K_Opis(2) * 2.55) < 255 Then ImpositionState.GapWidth = 255 - (Tablica_Y_Opis(2) * 2.55 + Tablica_K_Opis(2) * 2.55) Else ImpositionState.GapWidth = 0
            K2_text.ForeColor = Color.FromArgb(Tablica_Tinta_Opis(2) * 2.5, ImpositionState.ItemsAcross, ImpositionState.ItemsDown, ImpositionState.GapWidth)
        End If
        If InkSwitch3.Value Then
            If (Tablica_C_Opis(3) * 2.55 + Tablica_K_Opis(3) * 2.55) < 255 Then ImpositionState.ItemsAcross = 255 - (Tablica_C_Opis(3) * 2.55 + Tablica_K_Opis(3) * 2.55) Else ImpositionState.ItemsAcross = 0
            If (Tablica_M_Opis(3) * 2.55 + Tablica_K_Opis(3) * 2.55) < 255 Then ImpositionState.ItemsDown = 255 - (Tablica_M_Opis(3) * 2.55 + Tablica_K_Opis(3) * 2.55) Else ImpositionState.ItemsDown = 0
            If (Tablica_Y_Opis(3) * 2.55 + Tablica_K_Opis(3) * 2.55) < 255 Then ImpositionState.GapWidth = 255 - (Tablica_Y_Opis(3) * 2.55 + Tablica_K_Opis(3) * 2.55) Else ImpositionState.GapWidth = 0
            K3_text.ForeColor = Color.FromArgb(Tablica_Tinta_Opis(3) * 2.5, ImpositionState.ItemsAcross, ImpositionState.ItemsDown, ImpositionState.GapWidth)
        End If
        If InkSwitch4.Value Then
            If (Tablica_C_Opis(4) * 2.55 + Tablica_K_Opis(4) * 2.55) < 255 Then ImpositionState.ItemsAcross = 255 - (Tablica_C_Opis(4) * 2.55 + Tablica_K_Opis(4) * 2.55) Else ImpositionState.ItemsAcross = 0
            If (Tablica_M_Opis(4) * 2.55 + Tablica_K_Opis(4) * 2.55) < 255 Then ImpositionState.ItemsDown = 255 - (Tablica_M_Opis(4) * 2.55 + Tablica_K_Opis(4) * 2.55) Else ImpositionState.ItemsDown = 0
            If (Tablica_Y_Opis(4) * 2.55 + Tablica_K_Opis(4) * 2.55) < 255 Then ImpositionState.GapWidth = 255 - (Tablica_Y_Opis(4) * 2.55 + Tablica_K_Opis(4) * 2.55) Else ImpositionState.GapWidth = 0
            K4_text.ForeColor = Color.FromArgb(Tablica_Tinta_Opis(4) * 2.5, ImpositionState.ItemsAcross, ImpositionState.ItemsDown, ImpositionState.GapWidth)
        End If
        'Kolory dodatkowe
        If InkSwitch5.Value Then
            If (Tablica_C_Opis(5) * 2.55 + Tablica_K_Opis(5) * 2.55) < 255 Then ImpositionState.ItemsAcross = 255 - (Tablica_C_Opis(5) * 2.55 + Tablica_K_Opis(5) * 2.55) Else ImpositionState.ItemsAcross = 0
            If (Tablica_M_Opis(5) * 2.55 + Tablica_K_Opis(5) * 2.55) < 255 Then ImpositionState.ItemsDown = 255 - (Tablica_M_Opis(5) * 2.55 + Tablica_K_Opis(5) * 2.55) Else ImpositionState.ItemsDown = 0
            If (Tablica_Y_Opis(5) * 2.55 + Tablica_K_Opis(5) * 2.55) < 255 Then ImpositionState.GapWidth = 255 - (Tablica_Y_Opis(5) * 2.55 + Tablica_K_Opis(5) * 2.55) Else ImpositionState.GapWidth = 0
            K5_text.ForeColor = Color.FromArgb(Tablica_Tinta_Opis(5) * 2.5, ImpositionState.ItemsAcross, ImpositionState.ItemsDown, ImpositionState.GapWidth)
        End If
        If InkSwitch6.Value Then
            If (Tablica_C_Opis(6) * 2.55 + Tablica_K_Opis(6) * 2.55) < 255 Then ImpositionState.ItemsAcross = 255 - (Tablica_C_Opis(6) * 2.55 + Tablica_K_Opis(6) * 2.55) Else ImpositionState.ItemsAcross = 0
            If (Tablica_M_Opis(6) * 2.55 + Tablica_K_Opis(6) * 2.55) < 255 Then ImpositionState.ItemsDown = 255 - (Tablica_M_Opis(6) * 2.55 + Tablica_K_Opis(6) * 2.55) Else ImpositionState.ItemsDown = 0
            If (Tablica_Y_Opis(6) * 2.55 + Tablica_K_Opis(6) * 2.55) < 255 Then ImpositionState.GapWidth = 255 - (Tablica_Y_Opis(6) * 2.55 + Tablica_K_Opis(6) * 2.55) Else ImpositionState.GapWidth = 0
            K6_text.ForeColor = Color.FromArgb(Tablica_Tinta_Opis(6) * 2.5, ImpositionState.ItemsAcross, ImpositionState.ItemsDown, ImpositionState.GapWidth)
        End If
        If InkSwitch7.Value Then
            If (Tablica_C_Opis(7) * 2.55 + Tablica_K_Opis(7) * 2.55) < 255 Then ImpositionState.ItemsAcross = 255 - (Tablica_C_Opis(7) * 2.55 + Tablica_K_Opis(7) * 2.55) Else ImpositionState.ItemsAcross = 0
            If (Tablica_M_Opis(7) * 2.55 + Tablica_K_Opis(7) * 2.55) < 255 Then ImpositionState.ItemsDown = 255 - (Tablica_M_Opis(7) * 2.55 + Tablica_K_Opis(7) * 2.55) Else ImpositionState.ItemsDown = 0
            If (Tablica_Y_Opis(7) * 2.55 + Tablica_K_Opis(7) * 2.55) < 255 Then ImpositionState.GapWidth = 255 - (Tablica_Y_Opis(7) * 2.55 + Tablica_K_Opis(7) * 2.55) Else ImpositionState.GapWidth = 0
            K7_text.ForeColor = Color.FromArgb(Tablica_Tinta_Opis(7) * 2.5, ImpositionState.ItemsAcross, ImpositionState.ItemsDown, ImpositionState.GapWidth)
        End If
        If InkSwitch8.Value Then
            If (Tablica_C_Opis(8) * 2.55 + Tablica_K_Opis(8) * 2.55) < 255 Then ImpositionState.ItemsAcross = 255 - (Tablica_C_Opis(8) * 2.55 + Tablica_K_Opis(8) * 2.55) Else ImpositionState.ItemsAcross = 0
            If (Tablica_M_Opis(8) * 2.55 + Tablica_K_Opis(8) * 2.55) < 255 Then ImpositionState.ItemsDown = 255 - (Tablica_M_Opis(8) * 2.55 + Tablica_K_Opis(8) * 2.55) Else ImpositionState.ItemsDown = 0
            If (Tablica_Y_Opis(8) * 2.55 + Tablica_K_Opis(8) * 2.55) < 255 Then ImpositionState.GapWidth = 255 - (Tablica_Y_Opis(8) * 2.55 + Tablica_K_Opis(8) * 2.55) Else ImpositionState.GapWidth = 0
            K8_text.ForeColor = Color.FromArgb(Tablica_Tinta_Opis(8) * 2.5, ImpositionState.ItemsAcross, ImpositionState.ItemsDown, ImpositionState.GapWidth)
        End If

        ' The edit buttons exist only for slots 5 to 8 and are shown only while their switch is
        ' on.
        btn_K5.Visible = InkSwitch5.Value
        btn_K6.Visible = InkSwitch6.Value
        btn_K7.Visible = InkSwitch7.Value
        btn_K8.Visible = InkSwitch8.Value

        K1_text.Enabled = InkSwitch1.Value
        K2_text.Enabled = InkSwitch2.Value
        K3_text.Enabled = InkSwitch3.Value
        K4_text.Enabled = InkSwitch4.Value

        K5_text.Enabled = InkSwitch5.Value
        K6_text.Enabled = InkSwitch6.Value
        K7_text.Enabled = InkSwitch7.Value
        K8_text.Enabled = InkSwitch8.Value

    End Sub '--------procedura Pokaz_Kolory_Opisu()

    ''' <summary>
    ''' Runs on every close, including OK, Save defaults, Cancel and the window's own close button.
    ''' </summary>
    Private Sub Znaczniki_Opis_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' IsSplitPages is held True only for the duration of the reload, so anything reading it
        ' during LoadLabelSettings sees True. It is always False again afterwards.
        ImpositionState.IsSplitPages = True
        SettingsExporter.LoadLabelSettings(SettingsExporter.BasePath + "", True)
        ImpositionState.IsSplitPages = False
        ' OK and Save defaults set nieOK before closing, so the main preview is redrawn here only
        ' when the form closes any other way.
        If nieOK = False Then My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' The form starts invisible and Shown makes it visible, so loading and repositioning happen
    ''' out of sight.
    ''' </summary>
    Private Sub Znaczniki_Opis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        ' Settings are loaded before Pokaz_Kolory_Opisu, because the preview reads the switches
        ' and slot arrays that the load fills.
        SettingsExporter.LoadLabelSettings(SettingsExporter.BasePath + "", True)

        Pokaz_Kolory_Opisu()

        ' Aligns the form 68 pixels inside the right edge of Form_Glowna and centres it
        ' vertically. With Form_Glowna at X=100, Y=50, 1200×800 and this form 300×500, the result
        ' is (932, 200).
        Me.Location = New Point(My.Forms.Form_Glowna.Location.X + My.Forms.Form_Glowna.Width - Me.Width - 68, My.Forms.Form_Glowna.Location.Y + (My.Forms.Form_Glowna.Height - Me.Height) / 2)

        ' Repeats the enable logic of sb_OPIS_ValueChanged without recalculating or redrawing. The
        ' expanders always start collapsed.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiOpis.Checked = sb_OPIS.Value
        PositionLayout.Enabled = sb_OPIS.Value
        ModeLayout.Enabled = sb_OPIS.Value
        FontLayout.Enabled = sb_OPIS.Value

        InkExpander.Expanded = False
        TextExpander.Expanded = False
        InkExpander.Enabled = sb_OPIS.Value
        TextExpander.Enabled = sb_OPIS.Value

        nieOK = False
    End Sub

    Private Sub InkSwitch1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ImpositionState.IsDoubleSidedOutput Then K2_text.Enabled = InkSwitch1.Value
    End Sub

    Private Sub InkSwitch2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ImpositionState.IsDoubleSidedOutput Then K3_text.Enabled = InkSwitch2.Value
    End Sub

    Private Sub InkSwitch3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ImpositionState.IsDoubleSidedOutput Then K3_text.Enabled = InkSwitch3.Value
    End Sub

    Private Sub InkSwitch4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ImpositionState.IsDoubleSidedOutput Then K4_text.Enabled = InkSwitch4.Value
    End Sub


    ''' <summary>
    ''' Edits the id* colour set through Form_Kolor. Cancel leaves the fields and KID unchanged and
    ''' skips the redraw.
    ''' </summary>
    Private Sub btn_KolorInfDodatkowych_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KolorInfDodatkowych.Click
        ImpositionState.CyanPercent = idC
        ImpositionState.MagentaPercent = idM
        ImpositionState.YellowPercent = idY
        ImpositionState.BlackPercent = idK
        ImpositionState.IsSpotColor = idSpot
        ImpositionState.SpotColorName = idSpotName
        ImpositionState.SpotTint = idSpotTinta
        My.Forms.Form_Kolor.ShowDialog()
        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            idC = ImpositionState.CyanPercent
            idM = ImpositionState.MagentaPercent
            idY = ImpositionState.YellowPercent
            idK = ImpositionState.BlackPercent
            idSpot = ImpositionState.IsSpotColor
            idSpotName = ImpositionState.SpotColorName
            idSpotTinta = ImpositionState.SpotTint
            ' VB's / is floating division, so a 40 % cyan becomes 0.4, not 0.
            If idSpot = False Then KID = New ceTe.DynamicPDF.CmykColor(idC / 100, idM / 100, idY / 100, idK / 100)
            ' For a spot colour, the CMYK values become the alternate colour of a SpotColorInk
            ' named after the spot, and the tint is scaled the same way (100 → 1.0).
            If idSpot = True Then
                Dim kkk As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(idC / 100, idM / 100, idY / 100, idK / 100)
                Dim ink As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(idSpotName, kkk)
                KID = New ceTe.DynamicPDF.SpotColor(idSpotTinta / 100, ink)
                ' The names "Regi" and "Registration" (exact, case-sensitive) discard the newly
                ' built ink and reuse ImpositionState.CutMarkInk with the same tint.
                If (idSpotName = "Regi" Or idSpotName = "Registration") Then KID = New ceTe.DynamicPDF.SpotColor(idSpotTinta / 100, ImpositionState.CutMarkInk)
            End If
            My.Forms.Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub '--------procedura btn_KolorInfDodatkowych_Click()

    ''' <summary>
    ''' Saves the current set named by My.Settings.Zestaw with the flag False. Setting nieOK then
    ''' suppresses the redraw in FormClosing, although the label settings are still reloaded there.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        SettingsExporter.SaveSettings3(My.Settings.Zestaw, False)
        nieOK = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' The main preview is redrawn whatever result the definition dialog returns.
    ''' </summary>
    Private Sub btn_Definiuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Definiuj.Click
        My.Forms.Form_ArkuszStronaDefinicja.ShowDialog()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub '-------procedura btn_Definiuj_Click()

    ''' <summary>
    ''' Same flow as btn_KolorInfDodatkowych_Click, but for the ip* fields and KIP, including the
    ''' registration-name substitution.
    ''' </summary>
    Private Sub btn_KolorInfPodstawowych_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KolorInfPodstawowych.Click
        ImpositionState.CyanPercent = ipC
        ImpositionState.MagentaPercent = ipM
        ImpositionState.YellowPercent = ipY
        ImpositionState.BlackPercent = ipK
        ImpositionState.IsSpotColor = ipSpot
        ImpositionState.SpotColorName = ipSpotName
        ImpositionState.SpotTint = ipSpotTinta
        My.Forms.Form_Kolor.ShowDialog()
        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            ipC = ImpositionState.CyanPercent
            ipM = ImpositionState.MagentaPercent
            ipY = ImpositionState.YellowPercent
            ipK = ImpositionState.BlackPercent
            ipSpot = ImpositionState.IsSpotColor
            ipSpotName = ImpositionState.SpotColorName
            ipSpotTinta = ImpositionState.SpotTint
            If ipSpot = False Then KIP = New ceTe.DynamicPDF.CmykColor(ipC / 100, ipM / 100, ipY / 100, ipK / 100)
            If ipSpot = True Then
                Dim kkk As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(ipC / 100, ipM / 100, ipY / 100, ipK / 100)
                Dim ink As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(ipSpotName, kkk)
                KIP = New ceTe.DynamicPDF.SpotColor(ipSpotTinta / 100, ink)
                If (ipSpotName = "Regi" Or ipSpotName = "Registration") Then KIP = New ceTe.DynamicPDF.SpotColor(ipSpotTinta / 100, ImpositionState.CutMarkInk)
            End If
            My.Forms.Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub '--------procedura btn_KolorInfPodstawowych_Click()

    ''' <summary>
    ''' Wired to all eight switches, so any switch change rebuilds every preview and redraws. This
    ''' also happens when btn_K5 to btn_K8 change a switch value on OK, which makes that click
    ''' refresh twice.
    ''' </summary>
    Private Sub InkSwitch4_ValueChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InkSwitch4.ValueChanged, InkSwitch3.ValueChanged, InkSwitch2.ValueChanged, InkSwitch1.ValueChanged, InkSwitch8.ValueChanged, InkSwitch7.ValueChanged, InkSwitch6.ValueChanged, InkSwitch5.ValueChanged
        Pokaz_Kolory_Opisu()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub '-------procedura InkSwitch4_ValueChanged1()

    ''' <summary>
    ''' The spot ink editor hands its values to the colour dialog through shared ImpositionState
    ''' fields. CyanPercent, MagentaPercent, YellowPercent and BlackPercent carry C, M, Y and K, IsSpotColor carries
    ''' the spot flag, SpotColorName the name and SpotTint the tint. The ink name is taken from the
    ''' label text, not from Tablica_SpotName_Opis.
    ''' </summary>
    Private Sub btn_K5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_K5.Click
        ' Values go out from slot 5 of the arrays and, on OK, come back into the same slot.
        ImpositionState.CyanPercent = Tablica_C_Opis(5)
        ImpositionState.MagentaPercent = Tablica_M_Opis(5)
        ImpositionState.YellowPercent = Tablica_Y_Opis(5)
        ImpositionState.BlackPercent = Tablica_K_Opis(5)
        ImpositionState.IsSpotColor = Tablica_Spot_Opis(5)
        ImpositionState.SpotColorName = K5_text.Text
        ImpositionState.SpotTint = Tablica_Tinta_Opis(5)

        ' Form_Kolor is the shared default instance, so its CMYK button is disabled only while
        ' this dialog is open. Clicking the spot button first opens the dialog in spot mode, and
        ' re-enabling afterwards keeps the other colour buttons working in both modes.
        My.Forms.Form_Kolor.ButtonX_ColorCMYK.Enabled = False
        My.Forms.Form_Kolor.ButtonX_ColorSpot.PerformClick()
        My.Forms.Form_Kolor.ShowDialog()
        My.Forms.Form_Kolor.ButtonX_ColorCMYK.Enabled = True

        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            Tablica_C_Opis(5) = ImpositionState.CyanPercent
            Tablica_M_Opis(5) = ImpositionState.MagentaPercent
            Tablica_Y_Opis(5) = ImpositionState.YellowPercent
            Tablica_K_Opis(5) = ImpositionState.BlackPercent
            Tablica_Spot_Opis(5) = ImpositionState.IsSpotColor
            Tablica_Tinta_Opis(5) = ImpositionState.SpotTint
            ' The name lives only in K5_text. A non-spot result clears the label.
            If Tablica_Spot_Opis(5) = True Then K5_text.Text = ImpositionState.SpotColorName Else K5_text.Text = ""
            ' The slot stays switched on only for a spot colour with a non-empty name. Any other
            ' OK result turns the slot off, which hides btn_K5 through Pokaz_Kolory_Opisu.
            If Tablica_Spot_Opis(5) = True And ImpositionState.SpotColorName <> "" Then InkSwitch5.Value = True Else InkSwitch5.Value = False
            Tablica_Tinta_Opis(5) = ImpositionState.SpotTint
        End If

        ' Runs after Cancel too, so closing the dialog always refreshes the preview and the main
        ' drawing.
        Pokaz_Kolory_Opisu()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub '-------procedura btn_K5_Click()

    ''' <summary>
    ''' Same flow as btn_K5_Click, applied to slot 6, K6_text and InkSwitch6.
    ''' </summary>
    Private Sub btn_K6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_K6.Click
        ImpositionState.CyanPercent = Tablica_C_Opis(6)
        ImpositionState.MagentaPercent = Tablica_M_Opis(6)
        ImpositionState.YellowPercent = Tablica_Y_Opis(6)
        ImpositionState.BlackPercent = Tablica_K_Opis(6)
        ImpositionState.IsSpotColor = Tablica_Spot_Opis(6)
        ImpositionState.SpotColorName = K6_text.Text
        ImpositionState.SpotTint = Tablica_Tinta_Opis(6)

        My.Forms.Form_Kolor.ButtonX_ColorCMYK.Enabled = False
        My.Forms.Form_Kolor.ButtonX_ColorSpot.PerformClick()
        My.Forms.Form_Kolor.ShowDialog()
        My.Forms.Form_Kolor.ButtonX_ColorCMYK.Enabled = True

        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            Tablica_C_Opis(6) = ImpositionState.CyanPercent
            Tablica_M_Opis(6) = ImpositionState.MagentaPercent
            Tablica_Y_Opis(6) = ImpositionState.YellowPercent
            Tablica_K_Opis(6) = ImpositionState.BlackPercent
            Tablica_Spot_Opis(6) = ImpositionState.IsSpotColor
            Tablica_Tinta_Opis(6) = ImpositionState.SpotTint
            If Tablica_Spot_Opis(6) = True Then K6_text.Text = ImpositionState.SpotColorName Else K6_text.Text = ""
            If Tablica_Spot_Opis(6) = True And ImpositionState.SpotColorName <> "" Then InkSwitch6.Value = True Else InkSwitch6.Value = False
            Tablica_Tinta_Opis(6) = ImpositionState.SpotTint
        End If

        Pokaz_Kolory_Opisu()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub '-------procedura btn_K6_Click()

    ''' <summary>
    ''' Same flow as btn_K5_Click, applied to slot 7, K7_text and InkSwitch7.
    ''' </summary>
    Private Sub btn_K7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_K7.Click
        ImpositionState.CyanPercent = Tablica_C_Opis(7)
        ImpositionState.MagentaPercent = Tablica_M_Opis(7)
        ImpositionState.YellowPercent = Tablica_Y_Opis(7)
        ImpositionState.BlackPercent = Tablica_K_Opis(7)
        ImpositionState.IsSpotColor = Tablica_Spot_Opis(7)
        ImpositionState.SpotColorName = K7_text.Text
        ImpositionState.SpotTint = Tablica_Tinta_Opis(7)

        My.Forms.Form_Kolor.ButtonX_ColorCMYK.Enabled = False
        My.Forms.Form_Kolor.ButtonX_ColorSpot.PerformClick()
        My.Forms.Form_Kolor.ShowDialog()
        My.Forms.Form_Kolor.ButtonX_ColorCMYK.Enabled = True

        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            Tablica_C_Opis(7) = ImpositionState.CyanPercent
            Tablica_M_Opis(7) = ImpositionState.MagentaPercent
            Tablica_Y_Opis(7) = ImpositionState.YellowPercent
            Tablica_K_Opis(7) = ImpositionState.BlackPercent
            Tablica_Spot_Opis(7) = ImpositionState.IsSpotColor
            Tablica_Tinta_Opis(7) = ImpositionState.SpotTint
            If Tablica_Spot_Opis(7) = True Then K7_text.Text = ImpositionState.SpotColorName Else K7_text.Text = ""
            If Tablica_Spot_Opis(7) = True And ImpositionState.SpotColorName <> "" Then InkSwitch7.Value = True Else InkSwitch7.Value = False
            Tablica_Tinta_Opis(7) = ImpositionState.SpotTint
        End If

        Pokaz_Kolory_Opisu()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub '-------procedura btn_K7_Click()

    ''' <summary>
    ''' Same flow as btn_K5_Click, applied to slot 8, K8_text and InkSwitch8.
    ''' </summary>
    Private Sub btn_K8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_K8.Click
        ImpositionState.CyanPercent = Tablica_C_Opis(8)
        ImpositionState.MagentaPercent = Tablica_M_Opis(8)
        ImpositionState.YellowPercent = Tablica_Y_Opis(8)
        ImpositionState.BlackPercent = Tablica_K_Opis(8)
        ImpositionState.IsSpotColor = Tablica_Spot_Opis(8)
        ImpositionState.SpotColorName = K8_text.Text
        ImpositionState.SpotTint = Tablica_Tinta_Opis(8)

        My.Forms.Form_Kolor.ButtonX_ColorCMYK.Enabled = False
        My.Forms.Form_Kolor.ButtonX_ColorSpot.PerformClick()
        My.Forms.Form_Kolor.ShowDialog()
        My.Forms.Form_Kolor.ButtonX_ColorCMYK.Enabled = True

        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            Tablica_C_Opis(8) = ImpositionState.CyanPercent
            Tablica_M_Opis(8) = ImpositionState.MagentaPercent
            Tablica_Y_Opis(8) = ImpositionState.YellowPercent
            Tablica_K_Opis(8) = ImpositionState.BlackPercent
            Tablica_Spot_Opis(8) = ImpositionState.IsSpotColor
            Tablica_Tinta_Opis(8) = ImpositionState.SpotTint
            If Tablica_Spot_Opis(8) = True Then K8_text.Text = ImpositionState.SpotColorName Else K8_text.Text = ""
            If Tablica_Spot_Opis(8) = True And ImpositionState.SpotColorName <> "" Then InkSwitch8.Value = True Else InkSwitch8.Value = False
            Tablica_Tinta_Opis(8) = ImpositionState.SpotTint
        End If

        Pokaz_Kolory_Opisu()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub '-------procedura btn_K8_Click()

    ''' <summary>
    ''' Wired to btn_Wybierz. It opens the definition dialog for the additional information and
    ''' redraws whatever that dialog returns.
    ''' </summary>
    Private Sub RB_Wsio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Wybierz.Click
        My.Forms.Form_InfoDodatkoweDefinicja.ShowDialog()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so MarginLeft is written in either
    ''' case. The redraw runs only for the box that became checked.
    ''' </summary>
    Private Sub Pt5Box_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pt5Box.CheckedChanged
        SettingsExporter.MarginLeft = 5
        ' RecalculatePrintArea runs only while chb_OpisNaBoku is checked.
        If chb_OpisNaBoku.Checked = True Then SettingsExporter.RecalculatePrintArea()
        If Pt5Box.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Same pattern as Pt5Box with the value 10.
    ''' </summary>
    Private Sub Pt10Box_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pt10Box.CheckedChanged
        SettingsExporter.MarginLeft = 10
        If chb_OpisNaBoku.Checked = True Then SettingsExporter.RecalculatePrintArea()
        If Pt10Box.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Same pattern as Pt5Box with the value 7.
    ''' </summary>
    Private Sub Pt7Box_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pt7Box.CheckedChanged
        SettingsExporter.MarginLeft = 7
        If chb_OpisNaBoku.Checked = True Then SettingsExporter.RecalculatePrintArea()
        If Pt7Box.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Same pattern as Pt5Box with the value 12.
    ''' </summary>
    Private Sub Pt12Box_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pt12Box.CheckedChanged
        SettingsExporter.MarginLeft = 12
        If chb_OpisNaBoku.Checked = True Then SettingsExporter.RecalculatePrintArea()
        If Pt12Box.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Same pattern as Pt5Box with the value 14.
    ''' </summary>
    Private Sub Pt14Box_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pt14Box.CheckedChanged
        SettingsExporter.MarginLeft = 14
        If chb_OpisNaBoku.Checked = True Then SettingsExporter.RecalculatePrintArea()
        If Pt14Box.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Leaves nieOK False, so FormClosing reloads the label settings and redraws.
    ''' </summary>
    Private Sub btn_Anuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same flow as btn_KolorInfDodatkowych_Click, but for the iplik* fields and KIPlik.
    ''' </summary>
    Private Sub btn_KolorNazwyPliku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KolorNazwyPliku.Click
        ImpositionState.CyanPercent = iplikC
        ImpositionState.MagentaPercent = iplikM
        ImpositionState.YellowPercent = iplikY
        ImpositionState.BlackPercent = iplikK
        ImpositionState.IsSpotColor = iplikSpot
        ImpositionState.SpotColorName = iplikSpotName
        ImpositionState.SpotTint = iplikSpotTinta
        My.Forms.Form_Kolor.ShowDialog()
        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            iplikC = ImpositionState.CyanPercent
            iplikM = ImpositionState.MagentaPercent
            iplikY = ImpositionState.YellowPercent
            iplikK = ImpositionState.BlackPercent
            iplikSpot = ImpositionState.IsSpotColor
            iplikSpotName = ImpositionState.SpotColorName
            iplikSpotTinta = ImpositionState.SpotTint
            If iplikSpot = False Then KIPlik = New ceTe.DynamicPDF.CmykColor(iplikC / 100, iplikM / 100, iplikY / 100, iplikK / 100)
            If iplikSpot = True Then
                Dim kkk As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(iplikC / 100, iplikM / 100, iplikY / 100, iplikK / 100)
                Dim ink As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(iplikSpotName, kkk)
                KIPlik = New ceTe.DynamicPDF.SpotColor(iplikSpotTinta / 100, ink)
                If (iplikSpotName = "Regi" Or iplikSpotName = "Registration") Then KIPlik = New ceTe.DynamicPDF.SpotColor(iplikSpotTinta / 100, ImpositionState.CutMarkInk)
            End If
            My.Forms.Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub

    ''' <summary>
    ''' The file-name colour button and its label follow this switch.
    ''' </summary>
    Private Sub sb_OpisPlik_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_OpisPlik.ValueChanged
        btn_KolorNazwyPliku.Visible = sb_OpisPlik.Value
        FileNameLabel.Enabled = sb_OpisPlik.Value
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' The definition and colour buttons for the basic information, and their label, follow this
    ''' switch.
    ''' </summary>
    Private Sub sb_OpisP_ArkuszStrona_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_OpisP_ArkuszStrona.ValueChanged
        btn_Definiuj.Visible = sb_OpisP_ArkuszStrona.Value
        btn_KolorInfPodstawowych.Visible = sb_OpisP_ArkuszStrona.Value
        BasicColorLabel.Enabled = sb_OpisP_ArkuszStrona.Value
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' The selection and colour buttons for the additional information, and their label, follow
    ''' this switch.
    ''' </summary>
    Private Sub sb_OpisDod_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_OpisDod.ValueChanged
        btn_Wybierz.Visible = sb_OpisDod.Value
        btn_KolorInfDodatkowych.Visible = sb_OpisDod.Value
        AdditionalInfoLabel.Enabled = sb_OpisDod.Value
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Mirrors the switch onto the main form's button and re-enables the layout panels. Each toggle
    ''' collapses both expanders.
    ''' </summary>
    Private Sub sb_OPIS_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_OPIS.ValueChanged
        My.Forms.Form_Glowna.ButtonX_ZnacznikiOpis.Checked = sb_OPIS.Value
        PositionLayout.Enabled = sb_OPIS.Value
        ModeLayout.Enabled = sb_OPIS.Value
        FontLayout.Enabled = sb_OPIS.Value

        InkExpander.Expanded = False
        TextExpander.Expanded = False
        InkExpander.Enabled = sb_OPIS.Value
        TextExpander.Enabled = sb_OPIS.Value
        ' The print area is recalculated before Rysuj_ctp, so the redraw sees the new area.
        ' Me.Redraw then repaints this form.
        SettingsExporter.RecalculatePrintArea()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
        Me.Redraw()
    End Sub

    ''' <summary>
    ''' Calls SaveSettings3 twice for the same set, first with True and then with False, then closes
    ''' without the FormClosing redraw.
    ''' </summary>
    Private Sub btn_ZapiszDomyslne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ZapiszDomyslne.Click
        SettingsExporter.SaveSettings3(My.Settings.Zestaw, True)
        SettingsExporter.SaveSettings3(My.Settings.Zestaw, False)
        nieOK = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' RB_Arial and RB_Courier share the same font choice, and each handler applies whichever radio
    ''' is checked. If neither is checked, Form_Glowna's fonts stay as they were.
    ''' </summary>
    Private Sub RB_Arial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Arial.CheckedChanged
        If RB_Arial.Checked = True Then
            My.Forms.Form_Glowna.MyFontB = My.Forms.Form_Glowna.MyFontBoldH
            My.Forms.Form_Glowna.MyFontN = My.Forms.Form_Glowna.MyFontNormalH
        End If
        If RB_Courier.Checked = True Then
            My.Forms.Form_Glowna.MyFontB = My.Forms.Form_Glowna.MyFontBoldC
            My.Forms.Form_Glowna.MyFontN = My.Forms.Form_Glowna.MyFontNormalC
        End If

        ' Runs on both the uncheck and the check event of a switch, while the redraw below runs
        ' only for the newly checked radio.
        SettingsExporter.RecalculatePrintArea()

        If RB_Arial.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Same body as RB_Arial_CheckedChanged, except that the redraw is guarded by RB_Courier.
    ''' </summary>
    Private Sub RB_Courier_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Courier.CheckedChanged
        If RB_Arial.Checked = True Then
            My.Forms.Form_Glowna.MyFontB = My.Forms.Form_Glowna.MyFontBoldH
            My.Forms.Form_Glowna.MyFontN = My.Forms.Form_Glowna.MyFontNormalH
        End If
        If RB_Courier.Checked = True Then
            My.Forms.Form_Glowna.MyFontB = My.Forms.Form_Glowna.MyFontBoldC
            My.Forms.Form_Glowna.MyFontN = My.Forms.Form_Glowna.MyFontNormalC
        End If
        SettingsExporter.RecalculatePrintArea()
        If RB_Courier.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Redraws when the text box is validated, so an edited label shows in the main preview.
    ''' e.Cancel is never set, so focus always leaves.
    ''' </summary>
    Private Sub K1_text_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles K1_text.Validating
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub K2_text_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles K2_text.Validating
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub K3_text_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles K3_text.Validating
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub K4_text_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles K4_text.Validating
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Each placement checkbox recalculates the print area first and then redraws, so the preview
    ''' follows the new placement.
    ''' </summary>
    Private Sub chb_OpisNaBoku_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb_OpisNaBoku.CheckedChanged
        SettingsExporter.RecalculatePrintArea()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub chb_OpisNaGorze_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb_OpisNaGorze.CheckedChanged
        SettingsExporter.RecalculatePrintArea()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub chb_OpisNaWPoziomej_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb_OpisNaWPoziomej.CheckedChanged
        SettingsExporter.RecalculatePrintArea()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub chb_OpisNaWPionowej_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb_OpisNaWPionowej.CheckedChanged
        SettingsExporter.RecalculatePrintArea()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Makes the form visible once it has been shown, ending the hidden state set in Load.
    ''' </summary>
    Private Sub Znaczniki_Opis_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Opacity = 100
    End Sub

End Class
End Namespace
