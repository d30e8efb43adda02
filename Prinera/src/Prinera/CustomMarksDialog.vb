' A dialog for editing custom marks on odd and even pages, left and right, where each side has an
' on/off switch and a horizontal and vertical value control. Every change to a switch or a value
' asks the main form to redraw with Rysuj_ctp(False), so the preview follows the edits live.
' Loading reads the custom markers from a settings file, enables controls from their switches and
' caps the vertical values at PaperHeightAdjust. Closing reads the same file again. Popup sliders
' copy a vertical control's range and value and write changes back into it.
Imports DevComponents.DotNetBar
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Public Class CustomMarksDialog
    Public zwSpot As Boolean
    Public zwSpotName As String
    Public zwSpotTinta As Byte
    'CMYK
    Public CyanValue, MagentaValue, YellowValue, BlackValue As Integer

    ''' <summary>
    ''' Set True only by the OK and save-default buttons just before Close, so FormClosing skips its
    ''' final redraw. Load resets it to False, so a reopened dialog starts in the unsaved state.
    ''' </summary>
    Private zamykaniezakonczone As Boolean = False

    ''' <summary>
    ''' Runs on every close path: OK, save-default, cancel or the title bar. IsSplitPages is True
    ''' only while the markers load and is then set to False, not restored to any earlier value.
    ''' </summary>
    Private Sub CustomMarksDialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ImpositionState.IsSplitPages = True
        SettingsExporter.LoadCustomMarkers(SettingsExporter.BasePath & StringTable.StringTable.LookupString(78294), True)
        ImpositionState.IsSplitPages = False
        ' On a close that did not save, the main form is redrawn so the preview shows the markers
        ' just reloaded from the file.
        If Not zamykaniezakonczone Then
            My.Forms.Form_Glowna.Rysuj_ctp(False)
        End If

    End Sub
    Private Sub CustomMarksDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The form stays invisible until Shown restores its opacity, so the colour scheme,
        ' enabling and repositioning below are not seen while they happen.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        SettingsExporter.LoadCustomMarkers(SettingsExporter.BasePath & StringTable.StringTable.LookupString(78294), True)

        ' The switch values are read after the markers load, so each pair of value controls starts
        ' enabled or disabled to match its switch.
        OddLeftHorizontal.Enabled = OddLeftSwitch.Value
        OddLeftVertical.Enabled = OddLeftSwitch.Value
        OddRightHorizontal.Enabled = OddRightSwitch.Value
        OddRightVertical.Enabled = OddRightSwitch.Value
        EvenLeftHorizontal.Enabled = EvenLeftSwitch.Value
        EvenLeftVertical.Enabled = EvenLeftSwitch.Value
        EvenRightHorizontal.Enabled = EvenRightSwitch.Value
        EvenRightVertical.Enabled = EvenRightSwitch.Value

        ' Caps all four vertical controls at the adjusted paper height. The popup sliders copy
        ' this maximum each time they open.
        OddLeftVertical.Maximum = ImpositionState.PaperHeightAdjust
        EvenLeftVertical.Maximum = ImpositionState.PaperHeightAdjust

        OddRightVertical.Maximum = ImpositionState.PaperHeightAdjust
        EvenRightVertical.Maximum = ImpositionState.PaperHeightAdjust


        ValuesLayoutPanel.Enabled = sb_UNIWERSALNY.Value
        ' Puts the dialog's right edge 68 pixels inside the main form's right edge and centres it
        ' vertically. For example, with the main form at X=100, Y=50, size 1200x800 and the dialog
        ' at 300x400: X = 100+1200-300-68 = 932 and Y = 50+(800-400)/2 = 250.
        Me.Location = New Point(My.Forms.Form_Glowna.Location.X + My.Forms.Form_Glowna.Width - Me.Width - 68, My.Forms.Form_Glowna.Location.Y + (My.Forms.Form_Glowna.Height - Me.Height) / 2)
        zamykaniezakonczone = False
    End Sub
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' Saves the current settings set with the False flag. The flag is then set, so FormClosing
        ' skips its redraw.
        SettingsExporter.SaveSettings2(My.Settings.Zestaw, False)
        zamykaniezakonczone = True
        Me.Close()
    End Sub
    Private Sub btn_Anuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Anuluj.Click
        ' Saves nothing. FormClosing still reloads the markers from the file and redraws the main
        ' form.
        Me.Close()
    End Sub

    Private Sub sb_UNIWERSALNY_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_UNIWERSALNY.ValueChanged
        ' Mirrors the universal switch onto the main form's toggle button and enables the value
        ' panel only while it is on. The print area is recalculated before the redraw so that the
        ' preview uses the new area.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiUniversal.Checked = sb_UNIWERSALNY.Value
        ValuesLayoutPanel.Enabled = sb_UNIWERSALNY.Value
        SettingsExporter.RecalculatePrintArea()
        My.Forms.Form_Glowna.Rysuj_ctp(False)
        Me.Redraw()
    End Sub


    Private Sub btn_ZapiszDomyslne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ZapiszDomyslne.Click
        ' Saves the current set twice, first with True and then with False, and then closes the
        ' same way OK does.
        SettingsExporter.SaveSettings2(My.Settings.Zestaw, True)
        SettingsExporter.SaveSettings2(My.Settings.Zestaw, False)
        zamykaniezakonczone = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each side's switch enables or disables its own horizontal and vertical controls, then
    ''' redraws. The other three switches follow the same pattern.
    ''' </summary>
    Private Sub OddLeftSwitch_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OddLeftSwitch.ValueChanged
        OddLeftHorizontal.Enabled = OddLeftSwitch.Value
        OddLeftVertical.Enabled = OddLeftSwitch.Value
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub OddRightSwitch_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OddRightSwitch.ValueChanged
        OddRightHorizontal.Enabled = OddRightSwitch.Value
        OddRightVertical.Enabled = OddRightSwitch.Value
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub EvenLeftSwitch_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EvenLeftSwitch.ValueChanged
        EvenLeftHorizontal.Enabled = EvenLeftSwitch.Value
        EvenLeftVertical.Enabled = EvenLeftSwitch.Value
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub EvenRightSwitch_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EvenRightSwitch.ValueChanged
        EvenRightHorizontal.Enabled = EvenRightSwitch.Value
        EvenRightVertical.Enabled = EvenRightSwitch.Value
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' The value handlers only trigger a redraw and pass no values to it.
    ''' </summary>
    Private Sub OddLeftHorizontal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OddLeftHorizontal.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub OddLeftVertical_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OddLeftVertical.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub OddRightHorizontal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OddRightHorizontal.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub OddRightVertical_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OddRightVertical.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub EvenLeftVertical_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EvenLeftVertical.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub EvenRightVertical_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EvenRightVertical.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub EvenLeftHorizontal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EvenLeftHorizontal.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub EvenRightHorizontal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EvenRightHorizontal.ValueChanged
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' The range is copied before the value, so the value fits within the slider's new minimum and
    ''' maximum.
    ''' </summary>
    Private Sub SuwakNieparzystyL_PopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles SuwakNieparzystyL.PopupOpen
        Me.SliderNieparzystyL.Minimum = OddLeftVertical.Minimum
        Me.SliderNieparzystyL.Maximum = OddLeftVertical.Maximum
        Me.SliderNieparzystyL.Value = OddLeftVertical.Value
    End Sub

    Private Sub SliderNieparzystyL_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SliderNieparzystyL.ValueChanged
        ' Writing into the vertical control raises that control's ValueChanged event, so a slider
        ' move also redraws the main form.
        Me.OddLeftVertical.Value = SliderNieparzystyL.Value

    End Sub
    Private Sub SuwakNieparzystyP_PopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles SuwakNieparzystyP.PopupOpen
        Me.SliderNieparzystyP.Minimum = OddRightVertical.Minimum
        Me.SliderNieparzystyP.Maximum = OddRightVertical.Maximum
        Me.SliderNieparzystyP.Value = OddRightVertical.Value
    End Sub

    Private Sub SliderNieparzystyP_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SliderNieparzystyP.ValueChanged
        Me.OddRightVertical.Value = SliderNieparzystyP.Value

    End Sub
    Private Sub SuwakParzystyL_PopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles SuwakParzystyL.PopupOpen
        Me.SliderParzystyL.Minimum = EvenLeftVertical.Minimum
        Me.SliderParzystyL.Maximum = EvenLeftVertical.Maximum
        Me.SliderParzystyL.Value = EvenLeftVertical.Value
    End Sub

    Private Sub SliderParzystyL_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SliderParzystyL.ValueChanged
        Me.EvenLeftVertical.Value = SliderParzystyL.Value

    End Sub
    Private Sub SuwakParzystyP_PopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles SuwakParzystyP.PopupOpen
        Me.SliderParzystyP.Minimum = EvenRightVertical.Minimum
        Me.SliderParzystyP.Maximum = EvenRightVertical.Maximum
        Me.SliderParzystyP.Value = EvenRightVertical.Value
    End Sub

    Private Sub SliderParzystyP_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SliderParzystyP.ValueChanged
        Me.EvenRightVertical.Value = SliderParzystyP.Value

    End Sub
    Private Sub CustomMarksDialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Brings the form back to full visibility once it is on screen, ending the hidden state
        ' set in Load.
        Me.Opacity = 100
    End Sub
End Class
End Namespace
