' Paints twelve tick-box swatches on a DotNetBar Office2007Form, using colours built from the
' per-patch settings in SettingsExport.SettingsExporter, and then has that exporter recalculate
' the print area. Odswiez_kostki does all of the painting. OnRefreshRequested calls it whenever
' any of the twelve boxes changes state, and then asks the main form to redraw through Rysuj_ctp.
' Swatch n reads the settings at index n, from 1 to 12. A second handler blanks ShiftLabel when
' the pointer leaves any box.
Imports DevComponents.DotNetBar

Namespace Prinera
Partial Public Class Znaczniki_Paski
    Inherits Office2007Form

    ''' <summary>
    ''' Recolours all twelve swatches in one pass, whichever box triggered the call. A ticked box
    ''' gets a shade worked out from its patch's cyan, magenta, yellow and black percentages plus a
    ''' tint-based alpha. A cleared box goes back to white. RecalculatePrintArea runs last, after
    ''' every swatch is painted, and it runs on each call even if no colour changed.
    ''' </summary>
    Public Sub Odswiez_kostki()
        ' The three channels are Integers, so each Double result is converted implicitly: it
        ' rounds to the nearest whole number, and exact halves go to the even neighbour. One set
        ' of variables serves all twelve blocks. A ticked block always assigns all three before
        ' FromArgb reads them, so no value from an earlier swatch carries over.
        Dim R, G, B As Integer
        ' Each of the twelve blocks follows the same rule and differs only in its index. In each
        ' channel, the fourth percentage (PatchBlackPercent) is added to one of the other three before
        ' scaling. 100 % maps to 2.55 × 100 = 255.
        If OptionCheckBox1.Checked Then
            ' The channel is 255 − 2.55 × (PatchCyanPercent + PatchBlackPercent), floored at 0 when the sum
            ' reaches 100 %. For example, 20 and 15 give 35 × 2.55 = 89.25, so the channel is
            ' 165.75, stored as 166 in the Integer. Only the lower bound is clamped: a negative
            ' sum gives a value above 255, and FromArgb then throws ArgumentException.
            If SettingsExport.SettingsExporter.PatchCyanPercent(1) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(1) * 2.55 < 255 Then R = 255 - (SettingsExport.SettingsExporter.PatchCyanPercent(1) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(1) * 2.55) Else R = 0
            ' Same rule for green, pairing PatchMagentaPercent with PatchBlackPercent. For example, 0 and 0 leave
            ' the channel at 255, the unshaded case.
            If SettingsExport.SettingsExporter.PatchMagentaPercent(1) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(1) * 2.55 < 255 Then G = 255 - (SettingsExport.SettingsExporter.PatchMagentaPercent(1) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(1) * 2.55) Else G = 0
            ' Same rule for blue, pairing PatchYellowPercent with PatchBlackPercent. Any sum of 100 % or more
            ' gives 0, so the three channels can all reach black through PatchBlackPercent alone.
            If SettingsExport.SettingsExporter.PatchYellowPercent(1) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(1) * 2.55 < 255 Then B = 255 - (SettingsExport.SettingsExporter.PatchYellowPercent(1) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(1) * 2.55) Else B = 0
            ' Alpha is PatchSpotTint × 2.5, so 100 gives 250 and 102 is the largest value that stays
            ' within the 0 to 255 FromArgb accepts. From 103 on, the product passes 255 and
            ' FromArgb throws ArgumentException. Unticked boxes use the three-argument overload,
            ' which is fully opaque white, so no tint stays on a cleared swatch.
            OptionCheckBox1.BackColor = Drawing.Color.FromArgb(SettingsExport.SettingsExporter.PatchSpotTint(1) * 2.5, R, G, B)
        Else : OptionCheckBox1.BackColor = Drawing.Color.FromArgb(255, 255, 255)
        End If

        ' Swatch 2. When PatchBlackPercent is 100, each channel sum is at least 255, so R, G and B
        ' all fall to 0 whatever the other three percentages are.
        If OptionCheckBox2.Checked Then
            ' The test is a strict less-than. A sum of exactly 100 % gives 255, which fails the
            ' test and takes the Else branch. That gives 0, the same result the subtraction would
            ' give.
            If SettingsExport.SettingsExporter.PatchCyanPercent(2) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(2) * 2.55 < 255 Then R = 255 - (SettingsExport.SettingsExporter.PatchCyanPercent(2) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(2) * 2.55) Else R = 0
            If SettingsExport.SettingsExporter.PatchMagentaPercent(2) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(2) * 2.55 < 255 Then G = 255 - (SettingsExport.SettingsExporter.PatchMagentaPercent(2) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(2) * 2.55) Else G = 0
            If SettingsExport.SettingsExporter.PatchYellowPercent(2) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(2) * 2.55 < 255 Then B = 255 - (SettingsExport.SettingsExporter.PatchYellowPercent(2) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(2) * 2.55) Else B = 0
            OptionCheckBox2.BackColor = Drawing.Color.FromArgb(SettingsExport.SettingsExporter.PatchSpotTint(2) * 2.5, R, G, B)
        Else : OptionCheckBox2.BackColor = Drawing.Color.FromArgb(255, 255, 255)
        End If

        ' Swatch 3. For example, cyan 33 with black 0 gives 84.15. The channel is then 170.85,
        ' which rounds to 171.
        If OptionCheckBox3.Checked Then
            If SettingsExport.SettingsExporter.PatchCyanPercent(3) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(3) * 2.55 < 255 Then R = 255 - (SettingsExport.SettingsExporter.PatchCyanPercent(3) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(3) * 2.55) Else R = 0
            If SettingsExport.SettingsExporter.PatchMagentaPercent(3) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(3) * 2.55 < 255 Then G = 255 - (SettingsExport.SettingsExporter.PatchMagentaPercent(3) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(3) * 2.55) Else G = 0
            If SettingsExport.SettingsExporter.PatchYellowPercent(3) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(3) * 2.55 < 255 Then B = 255 - (SettingsExport.SettingsExporter.PatchYellowPercent(3) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(3) * 2.55) Else B = 0
            OptionCheckBox3.BackColor = Drawing.Color.FromArgb(SettingsExport.SettingsExporter.PatchSpotTint(3) * 2.5, R, G, B)
        Else : OptionCheckBox3.BackColor = Drawing.Color.FromArgb(255, 255, 255)
        End If

        ' Swatch 4. A mixed example: cyan 60, magenta 40, yellow 0 and black 0 give R = 255 − 153
        ' = 102, G = 255 − 102 = 153 and B = 255, a light blue.
        If OptionCheckBox4.Checked Then
            If SettingsExport.SettingsExporter.PatchCyanPercent(4) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(4) * 2.55 < 255 Then R = 255 - (SettingsExport.SettingsExporter.PatchCyanPercent(4) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(4) * 2.55) Else R = 0
            If SettingsExport.SettingsExporter.PatchMagentaPercent(4) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(4) * 2.55 < 255 Then G = 255 - (SettingsExport.SettingsExporter.PatchMagentaPercent(4) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(4) * 2.55) Else G = 0
            If SettingsExport.SettingsExporter.PatchYellowPercent(4) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(4) * 2.55 < 255 Then B = 255 - (SettingsExport.SettingsExporter.PatchYellowPercent(4) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(4) * 2.55) Else B = 0
            OptionCheckBox4.BackColor = Drawing.Color.FromArgb(SettingsExport.SettingsExporter.PatchSpotTint(4) * 2.5, R, G, B)
        Else : OptionCheckBox4.BackColor = Drawing.Color.FromArgb(255, 255, 255)
        End If

        ' Swatch 5. The ticked and cleared paths write to the same BackColor, so the swatch always
        ' shows the state of its own box after each pass.
        If OptionCheckBox5.Checked Then
            If SettingsExport.SettingsExporter.PatchCyanPercent(5) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(5) * 2.55 < 255 Then R = 255 - (SettingsExport.SettingsExporter.PatchCyanPercent(5) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(5) * 2.55) Else R = 0
            If SettingsExport.SettingsExporter.PatchMagentaPercent(5) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(5) * 2.55 < 255 Then G = 255 - (SettingsExport.SettingsExporter.PatchMagentaPercent(5) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(5) * 2.55) Else G = 0
            If SettingsExport.SettingsExporter.PatchYellowPercent(5) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(5) * 2.55 < 255 Then B = 255 - (SettingsExport.SettingsExporter.PatchYellowPercent(5) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(5) * 2.55) Else B = 0
            OptionCheckBox5.BackColor = Drawing.Color.FromArgb(SettingsExport.SettingsExporter.PatchSpotTint(5) * 2.5, R, G, B)
        Else : OptionCheckBox5.BackColor = Drawing.Color.FromArgb(255, 255, 255)
        End If

        ' Swatch 6. Black alone, say 40 with the other three at 0, takes 102 from every channel.
        ' That leaves an even grey of 153, 153, 153.
        If OptionCheckBox6.Checked Then
            If SettingsExport.SettingsExporter.PatchCyanPercent(6) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(6) * 2.55 < 255 Then R = 255 - (SettingsExport.SettingsExporter.PatchCyanPercent(6) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(6) * 2.55) Else R = 0
            If SettingsExport.SettingsExporter.PatchMagentaPercent(6) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(6) * 2.55 < 255 Then G = 255 - (SettingsExport.SettingsExporter.PatchMagentaPercent(6) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(6) * 2.55) Else G = 0
            If SettingsExport.SettingsExporter.PatchYellowPercent(6) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(6) * 2.55 < 255 Then B = 255 - (SettingsExport.SettingsExporter.PatchYellowPercent(6) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(6) * 2.55) Else B = 0
            ' Here the alpha comes from PatchSpotTint(6) alone and does not depend on the colour
            ' percentages. A tint of 40 gives 100, so the swatch is partly transparent while its
            ' RGB stays the same.
            OptionCheckBox6.BackColor = Drawing.Color.FromArgb(SettingsExport.SettingsExporter.PatchSpotTint(6) * 2.5, R, G, B)
        Else : OptionCheckBox6.BackColor = Drawing.Color.FromArgb(255, 255, 255)
        End If

        ' Swatch 7. A sum above 100 % shows why the floor matters. Cyan 80 with black 30 is 280.5,
        ' so R is set to 0 instead of 255 − 280.5 = −25.5, which FromArgb would reject.
        If OptionCheckBox7.Checked Then
            If SettingsExport.SettingsExporter.PatchCyanPercent(7) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(7) * 2.55 < 255 Then R = 255 - (SettingsExport.SettingsExporter.PatchCyanPercent(7) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(7) * 2.55) Else R = 0
            If SettingsExport.SettingsExporter.PatchMagentaPercent(7) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(7) * 2.55 < 255 Then G = 255 - (SettingsExport.SettingsExporter.PatchMagentaPercent(7) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(7) * 2.55) Else G = 0
            If SettingsExport.SettingsExporter.PatchYellowPercent(7) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(7) * 2.55 < 255 Then B = 255 - (SettingsExport.SettingsExporter.PatchYellowPercent(7) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(7) * 2.55) Else B = 0
            OptionCheckBox7.BackColor = Drawing.Color.FromArgb(SettingsExport.SettingsExporter.PatchSpotTint(7) * 2.5, R, G, B)
        Else : OptionCheckBox7.BackColor = Drawing.Color.FromArgb(255, 255, 255)
        End If

        ' Swatch 8. Each percentage is scaled by 2.55 before the two are added. This equals
        ' scaling their sum, apart from floating-point rounding, which the Integer conversion then
        ' absorbs.
        If OptionCheckBox8.Checked Then
            If SettingsExport.SettingsExporter.PatchCyanPercent(8) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(8) * 2.55 < 255 Then R = 255 - (SettingsExport.SettingsExporter.PatchCyanPercent(8) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(8) * 2.55) Else R = 0
            If SettingsExport.SettingsExporter.PatchMagentaPercent(8) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(8) * 2.55 < 255 Then G = 255 - (SettingsExport.SettingsExporter.PatchMagentaPercent(8) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(8) * 2.55) Else G = 0
            If SettingsExport.SettingsExporter.PatchYellowPercent(8) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(8) * 2.55 < 255 Then B = 255 - (SettingsExport.SettingsExporter.PatchYellowPercent(8) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(8) * 2.55) Else B = 0
            OptionCheckBox8.BackColor = Drawing.Color.FromArgb(SettingsExport.SettingsExporter.PatchSpotTint(8) * 2.5, R, G, B)
        Else : OptionCheckBox8.BackColor = Drawing.Color.FromArgb(255, 255, 255)
        End If

        ' Swatch 9. On a cleared box, its four percentages and its tint are not read at all.
        ' Changes to them only show once the box is ticked again and this method runs.
        If OptionCheckBox9.Checked Then
            If SettingsExport.SettingsExporter.PatchCyanPercent(9) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(9) * 2.55 < 255 Then R = 255 - (SettingsExport.SettingsExporter.PatchCyanPercent(9) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(9) * 2.55) Else R = 0
            If SettingsExport.SettingsExporter.PatchMagentaPercent(9) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(9) * 2.55 < 255 Then G = 255 - (SettingsExport.SettingsExporter.PatchMagentaPercent(9) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(9) * 2.55) Else G = 0
            If SettingsExport.SettingsExporter.PatchYellowPercent(9) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(9) * 2.55 < 255 Then B = 255 - (SettingsExport.SettingsExporter.PatchYellowPercent(9) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(9) * 2.55) Else B = 0
            OptionCheckBox9.BackColor = Drawing.Color.FromArgb(SettingsExport.SettingsExporter.PatchSpotTint(9) * 2.5, R, G, B)
        Else : OptionCheckBox9.BackColor = Drawing.Color.FromArgb(255, 255, 255)
        End If

        ' Swatch 10. The settings are read fresh on every pass. After they change, calling this
        ' method again repaints the ticked swatches with the new values, even if no box was
        ' toggled.
        If OptionCheckBox10.Checked Then
            If SettingsExport.SettingsExporter.PatchCyanPercent(10) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(10) * 2.55 < 255 Then R = 255 - (SettingsExport.SettingsExporter.PatchCyanPercent(10) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(10) * 2.55) Else R = 0
            If SettingsExport.SettingsExporter.PatchMagentaPercent(10) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(10) * 2.55 < 255 Then G = 255 - (SettingsExport.SettingsExporter.PatchMagentaPercent(10) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(10) * 2.55) Else G = 0
            If SettingsExport.SettingsExporter.PatchYellowPercent(10) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(10) * 2.55 < 255 Then B = 255 - (SettingsExport.SettingsExporter.PatchYellowPercent(10) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(10) * 2.55) Else B = 0
            OptionCheckBox10.BackColor = Drawing.Color.FromArgb(SettingsExport.SettingsExporter.PatchSpotTint(10) * 2.5, R, G, B)
        Else : OptionCheckBox10.BackColor = Drawing.Color.FromArgb(255, 255, 255)
        End If

        ' Swatch 11. This block and the next must stay in step with the others. If one of them
        ' changes the formula or the index, only that swatch would differ from the rest.
        If OptionCheckBox11.Checked Then
            If SettingsExport.SettingsExporter.PatchCyanPercent(11) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(11) * 2.55 < 255 Then R = 255 - (SettingsExport.SettingsExporter.PatchCyanPercent(11) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(11) * 2.55) Else R = 0
            If SettingsExport.SettingsExporter.PatchMagentaPercent(11) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(11) * 2.55 < 255 Then G = 255 - (SettingsExport.SettingsExporter.PatchMagentaPercent(11) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(11) * 2.55) Else G = 0
            If SettingsExport.SettingsExporter.PatchYellowPercent(11) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(11) * 2.55 < 255 Then B = 255 - (SettingsExport.SettingsExporter.PatchYellowPercent(11) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(11) * 2.55) Else B = 0
            OptionCheckBox11.BackColor = Drawing.Color.FromArgb(SettingsExport.SettingsExporter.PatchSpotTint(11) * 2.5, R, G, B)
        Else : OptionCheckBox11.BackColor = Drawing.Color.FromArgb(255, 255, 255)
        End If

        ' Swatch 12 is the last block. Its index 12 is the highest patch slot this method reads,
        ' so the settings must hold entries up to 12.
        If OptionCheckBox12.Checked Then
            If SettingsExport.SettingsExporter.PatchCyanPercent(12) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(12) * 2.55 < 255 Then R = 255 - (SettingsExport.SettingsExporter.PatchCyanPercent(12) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(12) * 2.55) Else R = 0
            If SettingsExport.SettingsExporter.PatchMagentaPercent(12) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(12) * 2.55 < 255 Then G = 255 - (SettingsExport.SettingsExporter.PatchMagentaPercent(12) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(12) * 2.55) Else G = 0
            If SettingsExport.SettingsExporter.PatchYellowPercent(12) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(12) * 2.55 < 255 Then B = 255 - (SettingsExport.SettingsExporter.PatchYellowPercent(12) * 2.55 + SettingsExport.SettingsExporter.PatchBlackPercent(12) * 2.55) Else B = 0
            OptionCheckBox12.BackColor = Drawing.Color.FromArgb(SettingsExport.SettingsExporter.PatchSpotTint(12) * 2.5, R, G, B)
        Else : OptionCheckBox12.BackColor = Drawing.Color.FromArgb(255, 255, 255)
        End If
        ' This runs after the twelve BackColor assignments and before the caller redraws the main
        ' form. So whatever RecalculatePrintArea updates is current when Rysuj_ctp runs.
        SettingsExport.SettingsExporter.RecalculatePrintArea()
    End Sub

    ''' <summary>
    ''' One handler serves the CheckedChanged event of all twelve boxes and ignores sender. Toggling
    ''' any single box repaints every swatch, not just its own. A burst of changes runs the full
    ''' pass once per change.
    ''' </summary>
    Private Sub OnRefreshRequested(sender As Object, e As EventArgs) Handles OptionCheckBox1.CheckedChanged, OptionCheckBox2.CheckedChanged, OptionCheckBox3.CheckedChanged, OptionCheckBox4.CheckedChanged, OptionCheckBox5.CheckedChanged, OptionCheckBox6.CheckedChanged, OptionCheckBox7.CheckedChanged, OptionCheckBox8.CheckedChanged, OptionCheckBox9.CheckedChanged, OptionCheckBox10.CheckedChanged, OptionCheckBox11.CheckedChanged, OptionCheckBox12.CheckedChanged
        ' The swatches are repainted, and the print area recalculated, before the main form is
        ' told to redraw.
        Odswiez_kostki()
        ' Form_Glowna is reached through My.Forms, which creates the form's default instance if
        ' none exists yet. The False argument is passed unchanged on every toggle.
        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Leaving any of the twelve boxes blanks ShiftLabel, whichever box was left, since sender is
    ''' not checked. The label stays empty until other code sets its text again.
    ''' </summary>
    Private Sub ClearLabelText(sender As Object, e As EventArgs) Handles OptionCheckBox1.MouseLeave, OptionCheckBox2.MouseLeave, OptionCheckBox3.MouseLeave, OptionCheckBox4.MouseLeave, OptionCheckBox5.MouseLeave, OptionCheckBox6.MouseLeave, OptionCheckBox7.MouseLeave, OptionCheckBox8.MouseLeave, OptionCheckBox9.MouseLeave, OptionCheckBox10.MouseLeave, OptionCheckBox11.MouseLeave, OptionCheckBox12.MouseLeave
        ShiftLabel.Text = ""
    End Sub

End Class
End Namespace
