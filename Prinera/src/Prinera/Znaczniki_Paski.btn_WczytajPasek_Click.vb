' Holds handlers for a DotNetBar form that edits the colour-patch strip settings. The largest
' handler reads a strip file line by line, in a fixed order, into the form's twelve check boxes,
' its size controls and the 1-based per-patch arrays on SettingsExport.SettingsExporter. The other
' handlers react to control changes by calling SettingsExporter.RecalculatePrintArea and
' Form_Glowna.Rysuj_ctp, so the main form's preview follows the settings.
' App.Geometry.ImpositionState.IsWatermarkEnabled is shared state here: the loader sets it to
' True, and the strips toggle sets it only for the length of one recalculation.
Namespace Prinera
Partial Public Class Znaczniki_Paski
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' The file is read strictly by position, with no field names, so each ReadLine below belongs
    ''' to one fixed slot. Inserting, removing or reordering a read shifts every later field and
    ''' breaks both old and new files.
    ''' </summary>
    Private Sub btn_WczytajPasek_Click(ByVal d As System.Object, ByVal e As System.EventArgs) Handles btn_WczytajPasek.Click

        If OpenFileDialogPaski.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Declared outside the Try so the Catch block can still close the reader when parsing
            ' fails partway.
            Dim Nazwa_pliku As System.IO.StreamReader = Nothing
            Try
                Nazwa_pliku = New System.IO.StreamReader(OpenFileDialogPaski.FileName)

                ' The first line must be the literal marker, compared with case. Any other first
                ' line shows a warning, closes the reader and leaves without touching the form.
                If Nazwa_pliku.ReadLine <> "IMPOSEPLUS" Then
                    SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik_ze_starszej_wersji1 & "IMPOSEPLUS" & My.Resources.ResourceStrings.txtPlik_ze_starszej_wersji2, My.Resources.ResourceStrings.txtOstrzezenie, "OK", "", "", "!"c, False)
                    Nazwa_pliku.Close()
                    Exit Sub
                End If
                ' The file's version is compared with Major and Minor joined as text, not added.
                ' For version 3.2 the limit is "3" & "2" = 32, so a file that stores 33 is refused
                ' and one that stores 31 is accepted.
                If CInt(Nazwa_pliku.ReadLine) > CInt(CStr(My.Application.Info.Version.Major) & CStr(My.Application.Info.Version.Minor)) Then
                    SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik_z_nowszej_wersji & "IMPOSEPLUS" & My.Resources.ResourceStrings.txtUaktualnij_program, My.Resources.ResourceStrings.txtOstrzezenie, "OK", "", "", "!"c, False)
                    Nazwa_pliku.Close()
                    Exit Sub
                End If

                ' Twelve lines, one for each check box in order 1 to 12. Each goes through CBool,
                ' so text such as "True" or "False" or a number is expected.
                OptionCheckBox1.Checked = CBool(Nazwa_pliku.ReadLine)
                OptionCheckBox2.Checked = CBool(Nazwa_pliku.ReadLine)
                OptionCheckBox3.Checked = CBool(Nazwa_pliku.ReadLine)
                OptionCheckBox4.Checked = CBool(Nazwa_pliku.ReadLine)
                OptionCheckBox5.Checked = CBool(Nazwa_pliku.ReadLine)
                OptionCheckBox6.Checked = CBool(Nazwa_pliku.ReadLine)
                OptionCheckBox7.Checked = CBool(Nazwa_pliku.ReadLine)
                OptionCheckBox8.Checked = CBool(Nazwa_pliku.ReadLine)
                OptionCheckBox9.Checked = CBool(Nazwa_pliku.ReadLine)
                OptionCheckBox10.Checked = CBool(Nazwa_pliku.ReadLine)
                OptionCheckBox11.Checked = CBool(Nazwa_pliku.ReadLine)
                OptionCheckBox12.Checked = CBool(Nazwa_pliku.ReadLine)

                ' Twelve blocks of four integers follow, one block per patch index 1 to 12, always
                ' in cyan, magenta, yellow, black order. These write straight into shared arrays
                ' on SettingsExporter, not into controls on this form.
                SettingsExport.SettingsExporter.PatchCyanPercent(1) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchMagentaPercent(1) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchYellowPercent(1) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchBlackPercent(1) = CInt(Nazwa_pliku.ReadLine())

                SettingsExport.SettingsExporter.PatchCyanPercent(2) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchMagentaPercent(2) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchYellowPercent(2) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchBlackPercent(2) = CInt(Nazwa_pliku.ReadLine())

                SettingsExport.SettingsExporter.PatchCyanPercent(3) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchMagentaPercent(3) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchYellowPercent(3) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchBlackPercent(3) = CInt(Nazwa_pliku.ReadLine())

                SettingsExport.SettingsExporter.PatchCyanPercent(4) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchMagentaPercent(4) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchYellowPercent(4) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchBlackPercent(4) = CInt(Nazwa_pliku.ReadLine())

                SettingsExport.SettingsExporter.PatchCyanPercent(5) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchMagentaPercent(5) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchYellowPercent(5) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchBlackPercent(5) = CInt(Nazwa_pliku.ReadLine())

                SettingsExport.SettingsExporter.PatchCyanPercent(6) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchMagentaPercent(6) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchYellowPercent(6) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchBlackPercent(6) = CInt(Nazwa_pliku.ReadLine())

                SettingsExport.SettingsExporter.PatchCyanPercent(7) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchMagentaPercent(7) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchYellowPercent(7) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchBlackPercent(7) = CInt(Nazwa_pliku.ReadLine())

                SettingsExport.SettingsExporter.PatchCyanPercent(8) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchMagentaPercent(8) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchYellowPercent(8) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchBlackPercent(8) = CInt(Nazwa_pliku.ReadLine())

                SettingsExport.SettingsExporter.PatchCyanPercent(9) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchMagentaPercent(9) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchYellowPercent(9) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchBlackPercent(9) = CInt(Nazwa_pliku.ReadLine())

                SettingsExport.SettingsExporter.PatchCyanPercent(10) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchMagentaPercent(10) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchYellowPercent(10) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchBlackPercent(10) = CInt(Nazwa_pliku.ReadLine())

                SettingsExport.SettingsExporter.PatchCyanPercent(11) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchMagentaPercent(11) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchYellowPercent(11) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchBlackPercent(11) = CInt(Nazwa_pliku.ReadLine())

                SettingsExport.SettingsExporter.PatchCyanPercent(12) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchMagentaPercent(12) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchYellowPercent(12) = CInt(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchBlackPercent(12) = CInt(Nazwa_pliku.ReadLine())

                ' Four lines are consumed here in this order before the spot data begins. Each is
                ' assigned to a NumericUpDown, whose Value setter throws if the number is outside
                ' the control's Minimum and Maximum, which sends control to the Catch.
                nud_Paski_SzerokoscKostki.Value = CDec(Nazwa_pliku.ReadLine())
                nud_Paski_SzerokoscKostki.Value = CDec(Nazwa_pliku.ReadLine())
                nud_Paski_WysokoscKostki.Value = CDec(Nazwa_pliku.ReadLine())
                nud_IloscStref.Value = CDec(Nazwa_pliku.ReadLine())

                ' Each of the twelve patches then gets three lines: a spot flag, a spot name and a
                ' tint.
                SettingsExport.SettingsExporter.PatchIsSpot(1) = CBool(Nazwa_pliku.ReadLine())
                ' Because the format is one value per line, a name containing line breaks is
                ' stored with "|n" in their place, and this turns it back into vbNewLine.
                SettingsExport.SettingsExporter.PatchSpotName(1) = Nazwa_pliku.ReadLine.Replace("|n", vbNewLine)
                ' CByte only accepts 0 to 255 after rounding. A tint outside that range raises an
                ' overflow exception, which lands in the Catch.
                SettingsExport.SettingsExporter.PatchSpotTint(1) = CByte(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchIsSpot(2) = CBool(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchSpotName(2) = Nazwa_pliku.ReadLine.Replace("|n", vbNewLine)
                SettingsExport.SettingsExporter.PatchSpotTint(2) = CByte(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchIsSpot(3) = CBool(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchSpotName(3) = Nazwa_pliku.ReadLine.Replace("|n", vbNewLine)
                SettingsExport.SettingsExporter.PatchSpotTint(3) = CByte(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchIsSpot(4) = CBool(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchSpotName(4) = Nazwa_pliku.ReadLine.Replace("|n", vbNewLine)
                SettingsExport.SettingsExporter.PatchSpotTint(4) = CByte(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchIsSpot(5) = CBool(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchSpotName(5) = Nazwa_pliku.ReadLine.Replace("|n", vbNewLine)
                SettingsExport.SettingsExporter.PatchSpotTint(5) = CByte(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchIsSpot(6) = CBool(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchSpotName(6) = Nazwa_pliku.ReadLine.Replace("|n", vbNewLine)
                SettingsExport.SettingsExporter.PatchSpotTint(6) = CByte(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchIsSpot(7) = CBool(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchSpotName(7) = Nazwa_pliku.ReadLine.Replace("|n", vbNewLine)
                SettingsExport.SettingsExporter.PatchSpotTint(7) = CByte(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchIsSpot(8) = CBool(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchSpotName(8) = Nazwa_pliku.ReadLine.Replace("|n", vbNewLine)
                SettingsExport.SettingsExporter.PatchSpotTint(8) = CByte(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchIsSpot(9) = CBool(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchSpotName(9) = Nazwa_pliku.ReadLine.Replace("|n", vbNewLine)
                SettingsExport.SettingsExporter.PatchSpotTint(9) = CByte(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchIsSpot(10) = CBool(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchSpotName(10) = Nazwa_pliku.ReadLine.Replace("|n", vbNewLine)
                SettingsExport.SettingsExporter.PatchSpotTint(10) = CByte(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchIsSpot(11) = CBool(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchSpotName(11) = Nazwa_pliku.ReadLine.Replace("|n", vbNewLine)
                SettingsExport.SettingsExporter.PatchSpotTint(11) = CByte(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchIsSpot(12) = CBool(Nazwa_pliku.ReadLine())
                SettingsExport.SettingsExporter.PatchSpotName(12) = Nazwa_pliku.ReadLine.Replace("|n", vbNewLine)
                SettingsExport.SettingsExporter.PatchSpotTint(12) = CByte(Nazwa_pliku.ReadLine())

                ' Runs only after every field is read, so the cubes are redrawn from the complete
                ' new values.
                Odswiez_kostki()

                App.Geometry.ImpositionState.IsWatermarkEnabled = True
                SettingsExport.SettingsExporter.RecalculatePrintArea()
                Nazwa_pliku.Close()
            Catch ex As Exception
                ' Whatever was assigned before the failing line keeps its new value, because
                ' nothing is rolled back. The cubes are still refreshed below so the form shows
                ' that mixed state.
                If Nazwa_pliku IsNot Nothing Then Nazwa_pliku.Close()
                SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_odczytac_paska & vbCrLf & OpenFileDialogPaski.FileName, My.Resources.ResourceStrings.txtOstrzezenie, "OK", "", "", "!"c, False)
                Odswiez_kostki()
                App.Geometry.ImpositionState.IsWatermarkEnabled = True
            End Try
        End If
        ' Runs after a full load, after a failed load and after a cancelled dialog. The two header
        ' checks leave the method earlier and skip it.
        Refresh()
    End Sub
    ''' <summary>
    ''' Fires each time the cut value changes.
    ''' </summary>
    Private Sub RedrawStrips(ByVal d As System.Object, ByVal e As System.EventArgs) Handles nud_OdcieciePaska.ValueChanged
        Dim hadFocus As Boolean = nud_OdcieciePaska.ContainsFocus
        ' The control is disabled while the preview and print area are rebuilt. Disabling a
        ' focused WinForms control moves focus elsewhere, so the earlier focus state is used to
        ' give focus back afterwards.
        nud_OdcieciePaska.Enabled = False
        Form_Glowna.Rysuj_ctp(False)
        SettingsExport.SettingsExporter.RecalculatePrintArea()
        nud_OdcieciePaska.Enabled = True
        If hadFocus Then nud_OdcieciePaska.Focus()
    End Sub

    Private Sub ToggleCropVisibility(ByVal d As System.Object, ByVal e As System.EventArgs) Handles SB_PrzytnijPasek.ValueChanged
        ' SB_PrzytnijPasek.Value is a Boolean here and directly shows or hides the cut amount and
        ' its centring switch. The print area is recalculated before the preview is redrawn, so
        ' the drawing uses the new area.
        nud_OdcieciePaska.Visible = SB_PrzytnijPasek.Value
        SB_Wycentrowany.Visible = SB_PrzytnijPasek.Value
        SettingsExport.SettingsExporter.RecalculatePrintArea()
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' One handler serves the MouseUp of all twelve check boxes, and only a right-button release
    ''' does anything.
    ''' </summary>
    Private Sub HandleCubeRightClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OptionCheckBox4.MouseUp, OptionCheckBox9.MouseUp, OptionCheckBox8.MouseUp, OptionCheckBox7.MouseUp, OptionCheckBox12.MouseUp, OptionCheckBox11.MouseUp, OptionCheckBox10.MouseUp, OptionCheckBox3.MouseUp, OptionCheckBox2.MouseUp, OptionCheckBox1.MouseUp, OptionCheckBox6.MouseUp, OptionCheckBox5.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' sender is typed Object, so Name is resolved by late binding. The index passed on is
            ' Val applied to the name with its first character removed, and Val reads only a
            ' leading numeric prefix of its argument.
            DefiniujKolorKostki(CInt(Val(Microsoft.VisualBasic.Right(sender.Name.ToString, Len(sender.Name.ToString) - 1))))
        End If
    End Sub

    Private Sub CloseForm(ByVal d As System.Object, ByVal e As System.EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub RefreshPreview(ByVal d As System.Object, ByVal e As System.EventArgs) Handles SB_Wycentrowany.ValueChanged
        Form_Glowna.Rysuj_ctp(False)
    End Sub
    Private Sub ResetOpacityAndRefreshCubes(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Form.Opacity is a Double that WinForms clamps to the range 0 to 1, so 100 gives a fully
        ' opaque form. The cubes are refreshed once the form is actually on screen.
        Me.Opacity = 100
        Odswiez_kostki()
    End Sub
    ''' <summary>
    ''' Mirrors the master strips switch onto the main form's toolbar button and enables or disables
    ''' every option group here to match it.
    ''' </summary>
    Private Sub ApplyStripsEnabled(ByVal d As System.Object, ByVal e As System.EventArgs) Handles sb_PASKI.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiPaski.Checked = sb_PASKI.Value
        sb_PaskiZewnetrzne.Enabled = sb_PASKI.Value
        gp_PZewnetrzny.Enabled = sb_PASKI.Value
        gp_Programowy.Enabled = sb_PASKI.Value
        StripeOptionsGroup.Enabled = sb_PASKI.Value
        tlp3.Enabled = sb_PASKI.Value
        Me.Redraw()

        ' The flag is forced to True only for the RecalculatePrintArea call and then put back to
        ' its earlier value. The recalculation therefore runs as if the flag were set, without
        ' changing it for later code.
        Dim tmpAktualizacja_Checkbox_Strony As Boolean = App.Geometry.ImpositionState.IsWatermarkEnabled
        App.Geometry.ImpositionState.IsWatermarkEnabled = True
        SettingsExport.SettingsExporter.RecalculatePrintArea()
        App.Geometry.ImpositionState.IsWatermarkEnabled = tmpAktualizacja_Checkbox_Strony
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub SaveStripSettingsAndClose(ByVal d As System.Object, ByVal e As System.EventArgs) Handles btn_ZapiszDomyslne.Click
        ' The same settings set is saved twice, once with True and once with False. The order of
        ' the two calls is kept as written.
        SettingsExport.SettingsExporter.SaveStripeSettings(My.Settings.Zestaw, True)
        SettingsExport.SettingsExporter.SaveStripeSettings(My.Settings.Zestaw, False)

        ' Set before Close, so the flag is already true when the form's closing events run, which
        ' happens synchronously inside Close.
        _confirmed = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Changing the strip's position recalculates the print area first, so the redraw on the main
    ''' form uses the updated area.
    ''' </summary>
    Private Sub RefreshStripView(ByVal d As System.Object, ByVal e As System.EventArgs) Handles SB_PasekNaGorze.ValueChanged
        SettingsExport.SettingsExporter.RecalculatePrintArea()
        Form_Glowna.Rysuj_ctp(False)
    End Sub
End Class
End Namespace
