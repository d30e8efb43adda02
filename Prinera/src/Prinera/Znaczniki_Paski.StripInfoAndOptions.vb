' Handles events on the strip-marks dialog. Hovering a colour patch shows its spot tint or CMYK
' values, and the offset box and the external-strip switch update the controls' colours, enabled
' state or visibility. The template list either shows a template's size or opens its file. Most
' handlers end by calling SettingsExporter.RecalculatePrintArea and then
' Form_Glowna.Rysuj_ctp(False), so the print area is recomputed before the preview is redrawn.
' Template data is read from ImpositionState arrays starting at element 1.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Znaczniki_Paski
    Inherits DevComponents.DotNetBar.Office2007Form


    ''' <summary>
    ''' This is the shared MouseMove handler for the twelve patch checkboxes. A pure white
    ''' background counts as an empty patch and clears the label. Otherwise the sender's Name picks
    ''' the patch number; for example "K7" gives 7. A name outside K1 to K12 leaves numer at its
    ''' default of 0.
    ''' </summary>
    Private Sub ShowStripInfo(ByVal d As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
            OptionCheckBox1.MouseMove, OptionCheckBox2.MouseMove, OptionCheckBox3.MouseMove, OptionCheckBox4.MouseMove, OptionCheckBox5.MouseMove, OptionCheckBox6.MouseMove, OptionCheckBox7.MouseMove, OptionCheckBox8.MouseMove, OptionCheckBox9.MouseMove, OptionCheckBox10.MouseMove, OptionCheckBox11.MouseMove, OptionCheckBox12.MouseMove
        Dim numer As Integer

        If CType(d, CheckBox).BackColor <> Color.FromArgb(255, 255, 255) Then
            If d.Name = "K1" Then
                numer = 1
            End If
            If d.Name = "K2" Then
                numer = 2
            End If
            If d.Name = "K3" Then
                numer = 3
            End If
            If d.Name = "K4" Then
                numer = 4
            End If
            If d.Name = "K5" Then
                numer = 5
            End If
            If d.Name = "K6" Then
                numer = 6
            End If
            If d.Name = "K7" Then
                numer = 7
            End If
            If d.Name = "K8" Then
                numer = 8
            End If
            If d.Name = "K9" Then
                numer = 9
            End If
            If d.Name = "K10" Then
                numer = 10
            End If
            If d.Name = "K11" Then
                numer = 11
            End If
            If d.Name = "K12" Then
                numer = 12
            End If

            ' A spot patch shows its name and tint, for example "Name: <tint text>: 40%". A
            ' process patch shows all four of its CMYK percentages instead.
            If SettingsExporter.PatchIsSpot(numer) = True Then
                ShiftLabel.Text = SettingsExporter.PatchSpotName(numer) & ": " & My.Resources.ResourceStrings.txtOdcien & ": " & SettingsExporter.PatchSpotTint(numer) & "%"
            Else
                ShiftLabel.Text = "C=" & SettingsExporter.PatchCyanPercent(numer) & " M=" & SettingsExporter.PatchMagentaPercent(numer) & " Y=" & SettingsExporter.PatchYellowPercent(numer) & " K=" & SettingsExporter.PatchBlackPercent(numer) & ""
            End If
        Else
            ShiftLabel.Text = ""
        End If
    End Sub

    Private Sub SaveSettingsAndClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' The stripe settings are saved under My.Settings.Zestaw before closing. _confirmed then
        ' records that the dialog was ended with OK.
        SettingsExporter.SaveStripeSettings(My.Settings.Zestaw, False)
        _confirmed = True
        Close()

    End Sub

    Private Sub UpdateOffsetColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_OdsuniecieBrodzikow.ValueChanged
        ' Focus is captured first because the control is disabled next. It is given back at the
        ' end only if the user was in the control.
        Dim hadFocus As Boolean = nud_OdsuniecieBrodzikow.ContainsFocus
        ' The control stays disabled while the print area is recalculated and the preview is
        ' redrawn.
        nud_OdsuniecieBrodzikow.Enabled = False
        SettingsExporter.RecalculatePrintArea()

        ' The three checks run in order, and a later match overrides an earlier one. With
        ' SheetOffsetY at 5, a value of -3 gives red text on white. A value of -7 passes both
        ' negative checks and ends as white on red. Any value of 0 or more resets to black on
        ' white.
        If nud_OdsuniecieBrodzikow.Value < 0 Then
            nud_OdsuniecieBrodzikow.ForeColor = Color.Red
            nud_OdsuniecieBrodzikow.BackColor = Color.White
        End If
        If nud_OdsuniecieBrodzikow.Value < -ImpositionState.SheetOffsetY Then
            nud_OdsuniecieBrodzikow.ForeColor = Color.White
            nud_OdsuniecieBrodzikow.BackColor = Color.Red
        End If

        If nud_OdsuniecieBrodzikow.Value >= 0 Then
            nud_OdsuniecieBrodzikow.ForeColor = Color.Black
            nud_OdsuniecieBrodzikow.BackColor = Color.White
        End If


        Form_Glowna.Rysuj_ctp(False)
        nud_OdsuniecieBrodzikow.Enabled = True
        If hadFocus Then nud_OdsuniecieBrodzikow.Focus()
    End Sub


    Private Sub ToggleExternalStrips(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_PaskiZewnetrzne.ValueChanged

        ' With external strips on, an empty template list disables the stripe options, offset and
        ' width controls, and a non-empty list keeps them enabled. In both cases the external
        ' panel replaces the built-in one.
        If sb_PaskiZewnetrzne.Value = True Then
            If ListBox1.Items.Count = 0 Then
                StripeOptionsGroup.Enabled = False
                nud_OdsuniecieBrodzikow.Enabled = False
                WidthLabel.Enabled = False
                gp_Programowy.Visible = False
                gp_PZewnetrzny.Visible = True
            Else
                StripeOptionsGroup.Enabled = True
                nud_OdsuniecieBrodzikow.Enabled = True
                WidthLabel.Enabled = True
                gp_PZewnetrzny.Visible = True
                gp_Programowy.Visible = False
            End If

        End If


        ' Switching back to built-in strips always re-enables the controls and swaps the two
        ' panels back.
        If sb_PaskiZewnetrzne.Value = False Then
            StripeOptionsGroup.Enabled = True
            nud_OdsuniecieBrodzikow.Enabled = True
            WidthLabel.Enabled = True
            gp_PZewnetrzny.Visible = False
            gp_Programowy.Visible = True

        End If

        ' Odswiez_kostki runs before the print area is recalculated, and the redraw comes last, so
        ' it uses the new area.
        Odswiez_kostki()
        SettingsExporter.RecalculatePrintArea()
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub OpenSelectedLink(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.MouseDoubleClick
        ' The template arrays start at element 1, so list index 0 maps to element 1; with no
        ' selection, SelectedIndex is -1 and nothing is opened.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Process.Start(ImpositionState.TemplateNamesA(ListBox1.SelectedIndex + 1))
    End Sub


    Private Sub ShowDimensions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' List index 0 maps to array element 1. Width and height are multiplied by ScaleFactor and
        ' rounded to one decimal before " mm" is added.
        UnitLabel.Text = My.Resources.ResourceStrings.txtSzerokosc & ": " & Math.Round(CSng(ImpositionState.TemplateNamesB(ListBox1.SelectedIndex + 1) * SettingsExporter.ScaleFactor), 1) & " mm" & My.Resources.ResourceStrings.txtWysokosc & ": " & Math.Round(CSng(ImpositionState.TemplateNamesC(ListBox1.SelectedIndex + 1) * SettingsExporter.ScaleFactor), 1) & " mm" & " Kolory: " & ImpositionState.TemplateNamesD(ListBox1.SelectedIndex + 1)

        SettingsExporter.RecalculatePrintArea()
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub OnEmptyClick(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

End Class
End Namespace
