' A dialog for crop-mark settings that previews each change on the main form. Load hides the
' dialog, applies the colour scheme, places it beside the main form and loads crop marks from
' file, and Shown then reveals it. OK and save-defaults save settings and set Z_OK before closing.
' The closing handler always reloads crop marks from file, and redraws the main form only when
' Z_OK is still False.
Namespace Prinera
Public Class Znaczniki_Crop
    Public zSG_Spot As Boolean
    Public zSG_SpotName As String
    Public zSG_SpotTinta As Byte
    Public Cyan As Integer
    Public Magenta As Integer
    Public Yellow As Integer
    Public Black As Integer
    ''' <summary>
    ''' Set True only by the OK and save-defaults handlers, and reset on Load so that each opening
    ''' starts unconfirmed.
    ''' </summary>
    Private Z_OK As Boolean = False


    ''ustawienie/inicjalizacja
    ''sekcja ustawienia i wyglądu formy ustawień
    ''przestłoczenie form systemowych
    Private Sub Ustawienia_FromClosing(ByVal Sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' IsSplitPages is True only for this reload and is set back to False straight after.
        App.Geometry.ImpositionState.IsSplitPages = True
        SettingsExport.SettingsExporter.LoadCropMarks(SettingsExport.SettingsExporter.BasePath & "<crop marks file>", True)
        App.Geometry.ImpositionState.IsSplitPages = False
        ' After Cancel or closing the window, the main form is redrawn using the values just
        ' reloaded from file.
        If Z_OK = False Then Form_Glowna.Rysuj_ctp(False)
    End Sub
    Private Sub Znaczniki_CROP_RectangelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Opacity = 0
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        ' The dialog sits 68 pixels inside the main form's right edge and is centred vertically;
        ' for X=100, Width=1000 and a dialog width of 300, it lands at X=732.
        Me.Location = New Point(Form_Glowna.Location.X + Form_Glowna.Width - Me.Width - 68, CInt(Form_Glowna.Location.Y + ((Form_Glowna.Height - Me.Height) / 2)))
        SettingsExport.SettingsExporter.LoadCropMarks(SettingsExport.SettingsExporter.BasePath & "<crop marks file>", True)
        Z_OK = False
    End Sub
    Private Sub Ustawienia_Z_OK_WYBÓR(ByVal sender As Object, ByVal e As EventArgs) Handles btn_OK.Click
        SettingsExport.SettingsExporter.SaveCropSettings(My.Settings.Zestaw, False)
        Z_OK = True
        Me.Close()
    End Sub
    Private Sub Ustawienia_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Me.Opacity = 100
        nud_CropTrimBox.Focus()
    End Sub
    Private Sub Ustaw_Z_Cancel(ByVal Sender As Object, ByVal e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub
    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        ' Saves with the True flag, then makes the same False-flag save as OK.
        SettingsExport.SettingsExporter.SaveCropSettings(My.Settings.Zestaw, True)
        SettingsExport.SettingsExporter.SaveCropSettings(My.Settings.Zestaw, False)
        Z_OK = True
        Me.Close()
    End Sub
    Private Sub sb_CROP_ValueChanged(sender As Object, e As EventArgs) Handles sb_CROP.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiCrop.Checked = sb_CROP.Value
        OptionsLayout.Enabled = sb_CROP.Value
        Form_Glowna.Rysuj_ctp(False)
        Me.Redraw()
    End Sub

    Private Sub nud_CropTrimBox_ValueChanged(sender As Object, e As EventArgs) Handles nud_CropTrimBox.ValueChanged
        Dim hadFocus As Boolean = nud_CropTrimBox.ContainsFocus
        ' The box is disabled during the redraw, then focus is given back if it had focus before.
        nud_CropTrimBox.Enabled = False
        Form_Glowna.Rysuj_ctp(False)
        nud_CropTrimBox.Enabled = True
        If hadFocus Then nud_CropTrimBox.Focus()
    End Sub
End Class
End Namespace
