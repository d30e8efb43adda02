' A settings dialog for a marks group: its on/off switch, colour and numeric controls edit values
' that the main form's preview draws through Rysuj_ctp. Load reads saved marks from
' Znaczniki_BrutPas.json and places the dialog beside the main form. OK and the save-as-default
' button persist through SaveMarkSettings and raise a flag so closing skips the final redraw.
' Closing always reloads the JSON marks. The colour button hands its values to Form_Kolor through
' shared ImpositionState fields and reads them back only when the dialog returns OK.
Namespace Prinera
Public Class Znaczniki_BrutPas

    '----------------------------------------------------------------------------------------------------------------------
    'dane globalne
    Public zp2Spot As Boolean
    Public zp2SpotName As String
    Public zp2SpotTinta As Byte
    Public zp2C As Integer
    Public zp2M As Integer
    Public zp2Y As Integer
    Public zp2K As Integer
    ''' <summary>
    ''' Built from the zp2 fields when the colour dialog returns OK; until then it keeps whatever
    ''' value it already holds.
    ''' </summary>
    Public KZP2 As ceTe.DynamicPDF.Color = Nothing 'dane o znaczniku 2

    ''' <summary>
    ''' Set True by OK and save-as-default so FormClosing skips its redraw; Load resets it to False.
    ''' </summary>
    Private AnulujLadowanieStrony As Boolean = False
    '----------------------------------------------------------------------------------------------------------------------

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        SettingsExport.SettingsExporter.SaveMarkSettings(My.Settings.Zestaw, False)
        AnulujLadowanieStrony = True
        Me.Close()
    End Sub


    ''' <summary>
    ''' Runs on every close, including Cancel and the window's close box, so the JSON marks are
    ''' reloaded each time, with IsSplitPages held True only around that load.
    ''' </summary>
    Private Sub Forma_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        App.Geometry.ImpositionState.IsSplitPages = True
        SettingsExport.SettingsExporter.LoadBrutPasMarks(SettingsExport.SettingsExporter.BasePath & "Znaczniki_BrutPas.json", True)
        App.Geometry.ImpositionState.IsSplitPages = False
        ' Only a close without saving reaches this redraw.
        If AnulujLadowanieStrony = False Then My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub Forma_Load(sender As Object, e As EventArgs) Handles Me.Load
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        SettingsExport.SettingsExporter.LoadBrutPasMarks(SettingsExport.SettingsExporter.BasePath & "Znaczniki_BrutPas.json", True)
        My.Forms.Form_Glowna.ButtonX_ZnacznikiPasery2.Checked = sb_PASERY2.Value
        tlp12.Enabled = sb_PASERY2.Value
        ' Puts the right edge 68 px inside the main form's right edge and centres vertically, e.g.
        ' main X=100, width 1000, this width 300 gives X=732; main Y=50, height 800, this height
        ' 400 gives Y=250.
        Me.Location = New Point((My.Forms.Form_Glowna.Location.X + My.Forms.Form_Glowna.Width) - Me.Width - 68, CInt((My.Forms.Form_Glowna.Location.Y) + ((My.Forms.Form_Glowna.Height - Me.Height) / 2)))
        AnulujLadowanieStrony = False
        Me.btn_OK.Focus()
    End Sub

    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the main form's toggle button and the enabled state of tlp12 in step with the switch,
    ''' then redraws both this form and the preview.
    ''' </summary>
    Private Sub sb_PASERY2_ValueChanged(sender As Object, e As EventArgs) Handles sb_PASERY2.ValueChanged
        My.Forms.Form_Glowna.ButtonX_ZnacznikiPasery2.Checked = sb_PASERY2.Value
        tlp12.Enabled = sb_PASERY2.Value
        Me.btn_OK.Focus()
        Me.Redraw()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        ' Calls SaveMarkSettings twice for the same set, first with True, then with False.
        SettingsExport.SettingsExporter.SaveMarkSettings(My.Settings.Zestaw, True)
        SettingsExport.SettingsExporter.SaveMarkSettings(My.Settings.Zestaw, False)
        AnulujLadowanieStrony = True
        Me.Close()
    End Sub

    Private Sub btn_KolorPaser2_Click(sender As Object, e As EventArgs) Handles btn_KolorPaser2.Click
        ' The colour dialog reads and writes these ImpositionState fields, so Cyan goes through
        ' CyanPercent, Magenta through MagentaPercent, and so on. Values are read back only on OK.
        App.Geometry.ImpositionState.CyanPercent = zp2C
        App.Geometry.ImpositionState.MagentaPercent = zp2M
        App.Geometry.ImpositionState.YellowPercent = zp2Y
        App.Geometry.ImpositionState.BlackPercent = zp2K
        App.Geometry.ImpositionState.IsSpotColor = zp2Spot
        App.Geometry.ImpositionState.SpotColorName = zp2SpotName
        App.Geometry.ImpositionState.SpotTint = zp2SpotTinta


        My.Forms.Form_Kolor.ShowDialog()
        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then

            zp2C = App.Geometry.ImpositionState.CyanPercent
            zp2M = App.Geometry.ImpositionState.MagentaPercent
            zp2Y = App.Geometry.ImpositionState.YellowPercent
            zp2K = App.Geometry.ImpositionState.BlackPercent
            zp2Spot = App.Geometry.ImpositionState.IsSpotColor
            zp2SpotName = App.Geometry.ImpositionState.SpotColorName
            zp2SpotTinta = App.Geometry.ImpositionState.SpotTint

            ' Percentages become fractions for DynamicPDF, e.g. C=40 gives 0.4.
            If zp2Spot = False Then KZP2 = New ceTe.DynamicPDF.CmykColor(zp2C / 100, zp2M / 100, zp2Y / 100, zp2K / 100)
            If zp2Spot = True Then
                Dim KOLORZP1 As New ceTe.DynamicPDF.CmykColor(zp2C / 100, zp2M / 100, zp2Y / 100, zp2K / 100)
                Dim SPOTZP1 As New ceTe.DynamicPDF.SpotColorInk(zp2SpotName, KOLORZP1)
                ' Tint is also a percentage, e.g. 50 gives 0.5.
                KZP2 = New ceTe.DynamicPDF.SpotColor(zp2SpotTinta / 100, SPOTZP1)
                ' This one name replaces the ink just built with CutMarkInk, so its CMYK values
                ' are not used.
                If zp2SpotName = "Prinera_Cięcie/Perforacja" Then KZP2 = New ceTe.DynamicPDF.SpotColor(zp2SpotTinta / 100, App.Geometry.ImpositionState.CutMarkInk)
                If Not zp2SpotName = "Prinera_Cięcie/Perforacja" Then
                    ' Remove before Add replaces any entry under the same name, storing e.g.
                    ' "0,100,0,0".
                    SettingsExport.SettingsExporter.FontCache.Remove(zp2SpotName)
                    SettingsExport.SettingsExporter.FontCache.Add(zp2SpotName, zp2C & "," & zp2M & "," & zp2Y & "," & zp2K)
                End If
            End If
            My.Forms.Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub

    ''' <summary>
    ''' Each position and thickness control redraws the preview as soon as its value changes.
    ''' </summary>
    Private Sub V1_ValueChanged(sender As Object, e As EventArgs) Handles V1.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub V2_ValueChanged(sender As Object, e As EventArgs) Handles V2.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub H1_ValueChanged(sender As Object, e As EventArgs) Handles H1.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub H2_ValueChanged(sender As Object, e As EventArgs) Handles H2.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub nud_PaseryGrubosc2_ValueChanged_1(sender As Object, e As EventArgs) Handles nud_PaseryGrubosc2.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub
End Class
End Namespace
