' A settings dialog for marks drawn by the main form: each control change is pushed to shared
' state and followed by Form_Glowna.Rysuj_ctp(False) so the preview updates at once. Load and
' FormClosing both read the marks through SettingsExporter.LoadPaserMarks from the same path, and
' only OK and save-as-default write them with SavePaserSettings first. One of three mark variants
' is chosen through SettingsExporter.ExportIndex. The mark colour is edited in Form_Kolor by
' passing the zp fields through ImpositionState and back.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Public Class Znaczniki_Pasery
    Public zpSpot As Boolean
    Public zpSpotName As String
    Public zpSpotTinta As Byte
    ''' <summary>
    ''' Colour percentages, 0 to 100, divided by 100 when the PDF colour is built.
    ''' </summary>
    Public zpC As Integer
    Public zpM As Integer
    Public zpY As Integer
    Public zpK As Integer

    ''' <summary>
    ''' Colour built from the zp fields after the colour dialog returns OK; it stays Nothing until
    ''' then.
    ''' </summary>
    Public KZP As ceTe.DynamicPDF.Color = Nothing

    ''' <summary>
    ''' Set only by OK and save-as-default, so FormClosing can skip its extra redraw when the form
    ''' was closed after saving.
    ''' </summary>
    Private ZamknijForm As Boolean = False

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' False is passed here, while save-as-default also calls it with True first.
        SettingsExporter.SavePaserSettings(My.Settings.Zestaw, False)
        ZamknijForm = True
        Me.Close()
    End Sub

    Private Sub btn_Paser2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Paser2.Click
        ' The three buttons act as one choice: each click checks itself, clears the other two and
        ' stores its number, 1 to 3, in ExportIndex.
        btn_Paser2.Checked = True
        SettingsExporter.ExportIndex = 2
        btn_Paser1.Checked = False
        btn_Paser3.Checked = False
        btn_Paser2.Focus()
        Form_Glowna.Rysuj_ctp(False)
    End Sub
    Private Sub btn_Paser1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Paser1.Click
        btn_Paser1.Checked = True
        SettingsExporter.ExportIndex = 1
        btn_Paser2.Checked = False
        btn_Paser3.Checked = False
        btn_Paser1.Focus()
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub btn_Paser3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Paser3.Click
        btn_Paser3.Checked = True
        SettingsExporter.ExportIndex = 3
        btn_Paser1.Checked = False
        btn_Paser2.Checked = False
        btn_Paser3.Focus()
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub Znaczniki_Pasery_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' IsSplitPages is True only while the marks are reloaded and is reset straight after.
        ImpositionState.IsSplitPages = True
        SettingsExporter.LoadPaserMarks(SettingsExporter.BasePath + StringTable.StringTable.LookupString(92600), True)
        ImpositionState.IsSplitPages = False
        ' After Cancel or the window's close box, the reload is followed by a redraw so the
        ' preview shows the reloaded settings.
        If Not ZamknijForm Then
            Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub

    Private Sub Znaczniki_Pasery_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Kept invisible while settings are loaded and the form is positioned; Shown makes it
        ' visible.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        SettingsExporter.LoadPaserMarks(SettingsExporter.BasePath + StringTable.StringTable.LookupString(92600), True)
        Form_Glowna.ButtonX_ZnacznikiPasery.Checked = Me.sb_PASERY.Value
        ContentGrid.Enabled = Me.sb_PASERY.Value
        btn_Paser1.Checked = False
        btn_Paser2.Checked = False
        btn_Paser3.Checked = False
        ' Any ExportIndex outside 1 to 3 leaves no variant button checked.
        If SettingsExporter.ExportIndex = 1 Then btn_Paser1.Checked = True
        If SettingsExporter.ExportIndex = 2 Then btn_Paser2.Checked = True
        If SettingsExporter.ExportIndex = 3 Then btn_Paser3.Checked = True
        ' Places the form 68 pixels inside the main form's right edge and centres it vertically,
        ' e.g. main at X=100, width 1200, this width 300 gives X=100+1200-300-68=932; main Y=50,
        ' height 800, this height 400 gives Y=50+(400/2)=250.
        Me.Location = New System.Drawing.Point(Form_Glowna.Location.X + Form_Glowna.Width - Me.Width - 68, Form_Glowna.Location.Y + ((Form_Glowna.Height - Me.Height) / 2))
        nud_OdlegloscPaserowWlasna.Visible = sb_OdlegloscPaserowWlasna.Value
        ZamknijForm = False
        Me.btn_OK.Focus()
    End Sub

    Private Sub sb_PaseryPRZYRogach_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_PaseryPRZYRogach.ValueChanged
        ' The switch controls both the custom distance panel and which illustration is shown.
        CustomDistancePanel.Visible = sb_PaseryPRZYRogach.Value
        If sb_PaseryPRZYRogach.Value = False Then
            PictureBox1.Image = My.Resources.PaseryWnaroznikach
        Else
            PictureBox1.Image = My.Resources.PaseryPrzynaroznikach
        End If
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub sb_OdlegloscPaserowWlasna_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_OdlegloscPaserowWlasna.ValueChanged
        nud_OdlegloscPaserowWlasna.Visible = sb_OdlegloscPaserowWlasna.Value
        Form_Glowna.Rysuj_ctp(False)
        ' Focus moves to the distance box only when the switch has just made it visible.
        If nud_OdlegloscPaserowWlasna.Visible = True Then nud_OdlegloscPaserowWlasna.Focus()
    End Sub

    Private Sub LinkLabel_Click(sender, e) Handles LinkLabel.Click
        System.Diagnostics.Process.Start("http://www.product-help.example/paser-cd-dvd")
    End Sub

    Private Sub btn_Anuluj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub Znaczniki_Pasery_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Repeats the button sync from Load in case ExportIndex changed before the form was shown.
        btn_Paser1.Checked = False
        btn_Paser2.Checked = False
        btn_Paser3.Checked = False
        If SettingsExporter.ExportIndex = 1 Then btn_Paser1.Checked = True
        If SettingsExporter.ExportIndex = 2 Then btn_Paser2.Checked = True
        If SettingsExporter.ExportIndex = 3 Then btn_Paser3.Checked = True
        Me.Opacity = 100
        Me.btn_OK.Focus()
    End Sub

    Private Sub sb_PASERY_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_PASERY.ValueChanged
        ' The main form's toggle button and the content grid follow this master switch.
        Form_Glowna.ButtonX_ZnacznikiPasery.Checked = Me.sb_PASERY.Value
        ContentGrid.Enabled = Me.sb_PASERY.Value
        btn_Paser1.Checked = False
        btn_Paser2.Checked = False
        btn_Paser3.Checked = False
        If SettingsExporter.ExportIndex = 1 Then btn_Paser1.Checked = True
        If SettingsExporter.ExportIndex = 2 Then btn_Paser2.Checked = True
        If SettingsExporter.ExportIndex = 3 Then btn_Paser3.Checked = True
        Me.btn_OK.Focus()
        Me.Redraw()
        ' The print area is recalculated before the main redraw so the drawing uses the new area.
        SettingsExporter.RecalculatePrintArea()
        Form_Glowna.Rysuj_ctp(False)
    End Sub
    Private Sub sb_PaseryNarozneIKrawedziowe_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_PaseryNarozneIKrawedziowe.ValueChanged
        ' The corner grid is visible only while this switch is off.
        CornerGrid.Visible = Not sb_PaseryNarozneIKrawedziowe.Value
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ZapiszDomyslne.Click
        ' Saves with True and then with False, so both forms of the settings are written before
        ' closing.
        SettingsExporter.SavePaserSettings(My.Settings.Zestaw, True)
        SettingsExporter.SavePaserSettings(My.Settings.Zestaw, False)
        ZamknijForm = True
        Me.Close()
    End Sub


    Private Sub nud_PaserySrednica_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_PaserySrednica.ValueChanged
        ' Disabling a focused control moves focus away, so focus is noted first and restored after
        ' the redraw.
        Dim hadFocus As Boolean = nud_PaserySrednica.ContainsFocus
        nud_PaserySrednica.Enabled = False
        SettingsExporter.RecalculatePrintArea()
        Form_Glowna.Rysuj_ctp(False)
        nud_PaserySrednica.Enabled = True
        If hadFocus Then nud_PaserySrednica.Focus()
    End Sub
    Private Sub nud_PaseryBok_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_PaseryLongBok.ValueChanged, nud_PaseryShortBok.ValueChanged
        Dim hadFocus As Boolean = CType(sender, Control).ContainsFocus
        nud_PaseryShortBok.Enabled = False
        nud_PaseryLongBok.Enabled = False
        ' When both sizes are 0 the corner-and-edge option is forced off and locked; setting its
        ' Value to False also fires its own handler, which shows CornerGrid and redraws.
        If nud_PaseryShortBok.Value = 0 And nud_PaseryLongBok.Value = 0 Then
            sb_PaseryNarozneIKrawedziowe.Enabled = False
            sb_PaseryNarozneIKrawedziowe.Value = False
            CornerGrid.Visible = True
        Else
            sb_PaseryNarozneIKrawedziowe.Enabled = True
        End If
        Form_Glowna.Rysuj_ctp(False)
        nud_PaseryShortBok.Enabled = True
        nud_PaseryLongBok.Enabled = True
        If hadFocus Then CType(sender, Control).Focus()

    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        ' The colour dialog reads and writes ImpositionState, so the current values are copied in
        ' before it opens and copied back only on OK.
        ImpositionState.CyanPercent = zpC
        ImpositionState.MagentaPercent = zpM
        ImpositionState.YellowPercent = zpY
        ImpositionState.BlackPercent = zpK
        ImpositionState.IsSpotColor = zpSpot
        ImpositionState.SpotColorName = zpSpotName
        ImpositionState.SpotTint = zpSpotTinta
        Form_Kolor.ShowDialog()
        If Form_Kolor.DialogResult = DialogResult.OK Then
            zpC = ImpositionState.CyanPercent
            zpM = ImpositionState.MagentaPercent
            zpY = ImpositionState.YellowPercent
            zpK = ImpositionState.BlackPercent
            zpSpot = ImpositionState.IsSpotColor
            zpSpotName = ImpositionState.SpotColorName
            zpSpotTinta = ImpositionState.SpotTint

            If zpSpot = False Then
                ' Process colour: each percent becomes a 0 to 1 fraction, e.g. zpC=40 gives 0.4.
                KZP = New ceTe.DynamicPDF.CmykColor(zpC / 100, zpM / 100, zpY / 100, zpK / 100)
            End If

            If zpSpot = True Then
                ' A spot ink is built from its name with the CMYK values as its alternate colour,
                ' and the tint is also scaled, e.g. zpSpotTinta=50 gives 0.5.
                Dim zpColorSpotPaser As New ceTe.DynamicPDF.CmykColor(zpC / 100, zpM / 100, zpY / 100, zpK / 100)
                Dim zpSpotPaser As New ceTe.DynamicPDF.SpotColorInk(zpSpotName, zpColorSpotPaser)
                KZP = New ceTe.DynamicPDF.SpotColor(zpSpotTinta / 100, zpSpotPaser)

                ' For the spot name Biały the colour is rebuilt on ImpositionState.CutMarkInk
                ' instead of the ink just created.
                If zpSpotName = "Biały" Then KZP = New ceTe.DynamicPDF.SpotColor(zpSpotTinta / 100, ImpositionState.CutMarkInk)

                If zpSpotName <> "Biały" Then
                    ' The entry for this spot name is removed before Add so Add does not meet an
                    ' existing key; the value is the four percents joined by spaces, e.g. "0 100 0
                    ' 0".
                    SettingsExporter.FontCache.Remove(zpSpotName)
                    SettingsExporter.FontCache.Add(zpSpotName, zpC & " " & zpM & " " & zpY & " " & zpK)
                End If
            End If
            Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub
    Private Sub nud_OdlegloscPaserowWlasna_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_OdlegloscPaserowWlasna.ValueChanged
        Dim hadFocus As Boolean = nud_OdlegloscPaserowWlasna.ContainsFocus
        ' Same focus-preserving pattern as the diameter box: disable, redraw, re-enable, refocus
        ' if it had focus.
        nud_OdlegloscPaserowWlasna.Enabled = False
        Form_Glowna.Rysuj_ctp(False)
        nud_OdlegloscPaserowWlasna.Enabled = True
        If hadFocus Then nud_OdlegloscPaserowWlasna.Focus()
    End Sub
    Private Sub nud_PaseryGrubosc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_PaseryGrubosc.ValueChanged
        Dim hadFocus As Boolean = nud_PaseryGrubosc.ContainsFocus
        ' The thickness box follows the same disable, redraw, refocus sequence.
        nud_PaseryGrubosc.Enabled = False
        Form_Glowna.Rysuj_ctp(False)
        nud_PaseryGrubosc.Enabled = True
        If hadFocus Then nud_PaseryGrubosc.Focus()
    End Sub
End Class
End Namespace
