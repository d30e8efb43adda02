' Writes the edge-strip section of a settings export as a fixed sequence of text lines. The values
' come from the Znaczniki_Paski form, from per-patch arrays read at indices 1 through 12, and from
' one button on Form_Glowna. Fields within a line are joined with semicolons, so a reader of this
' format must take the lines in this exact order and split each one on ";".
Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' The caller owns d and must have it open at the point where this section belongs; this method
    ''' neither flushes nor closes it.
    ''' </summary>
    Public Sub WriteEdgeStripSettings(ByVal d As System.IO.StreamWriter)

        '############### Sekcjia Paski Krawędziowe ###############
        d.WriteLine("#Paski odginane")
        ' Major and minor are joined by ";" like every other field, so version 3.7 is written as
        ' "Version 3;7".
        d.WriteLine("Version " & My.Application.Info.Version.Major & ";" & My.Application.Info.Version.Minor)
        d.WriteLine(My.Forms.Znaczniki_Paski.sb_PaskiZewnetrzne.Value)
        d.WriteLine(My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value & ";" & My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value & ";" & My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value)
        ' The decimal values are formatted with the invariant culture so a point is always the
        ' decimal separator; for example, 2.5 is written as "2.5" even under a locale that would
        ' write "2,5".
        d.WriteLine(My.Forms.Znaczniki_Paski.nud_Paski_SzerokoscKostki.Value.ToString(Globalization.CultureInfo.InvariantCulture) & ";" & My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value.ToString(Globalization.CultureInfo.InvariantCulture) & ";" & My.Forms.Znaczniki_Paski.nud_IloscStref.Value)
        ' SelectedIndex is -1 when nothing in the list is selected, and that value is written
        ' unchanged.
        d.WriteLine(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex & ";" & My.Forms.Znaczniki_Paski.SB_PrzytnijPasek.Value & ";" & My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value.ToString(Globalization.CultureInfo.InvariantCulture) & ";" & My.Forms.Znaczniki_Paski.SB_Wycentrowany.Value)
        d.WriteLine(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value.ToString(Globalization.CultureInfo.InvariantCulture))
        ' Booleans concatenated with & become the text "True" or "False", giving twelve fields,
        ' one per option checkbox.
        d.WriteLine(My.Forms.Znaczniki_Paski.OptionCheckBox1.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox2.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox3.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox4.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox5.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox6.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox7.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox8.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox9.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox10.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox11.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox12.Checked)
        ' This line and each patch line after it hold twelve fields, taken from indices 1 through
        ' 12 of one array; index 0 is never written.
        d.WriteLine(PatchCyanPercent(1) & ";" & PatchCyanPercent(2) & ";" & PatchCyanPercent(3) & ";" & PatchCyanPercent(4) & ";" & PatchCyanPercent(5) & ";" & PatchCyanPercent(6) & ";" & PatchCyanPercent(7) & ";" & PatchCyanPercent(8) & ";" & PatchCyanPercent(9) & ";" & PatchCyanPercent(10) & ";" & PatchCyanPercent(11) & ";" & PatchCyanPercent(12))
        d.WriteLine(PatchMagentaPercent(1) & ";" & PatchMagentaPercent(2) & ";" & PatchMagentaPercent(3) & ";" & PatchMagentaPercent(4) & ";" & PatchMagentaPercent(5) & ";" & PatchMagentaPercent(6) & ";" & PatchMagentaPercent(7) & ";" & PatchMagentaPercent(8) & ";" & PatchMagentaPercent(9) & ";" & PatchMagentaPercent(10) & ";" & PatchMagentaPercent(11) & ";" & PatchMagentaPercent(12))
        d.WriteLine(PatchYellowPercent(1) & ";" & PatchYellowPercent(2) & ";" & PatchYellowPercent(3) & ";" & PatchYellowPercent(4) & ";" & PatchYellowPercent(5) & ";" & PatchYellowPercent(6) & ";" & PatchYellowPercent(7) & ";" & PatchYellowPercent(8) & ";" & PatchYellowPercent(9) & ";" & PatchYellowPercent(10) & ";" & PatchYellowPercent(11) & ";" & PatchYellowPercent(12))
        d.WriteLine(PatchBlackPercent(1) & ";" & PatchBlackPercent(2) & ";" & PatchBlackPercent(3) & ";" & PatchBlackPercent(4) & ";" & PatchBlackPercent(5) & ";" & PatchBlackPercent(6) & ";" & PatchBlackPercent(7) & ";" & PatchBlackPercent(8) & ";" & PatchBlackPercent(9) & ";" & PatchBlackPercent(10) & ";" & PatchBlackPercent(11) & ";" & PatchBlackPercent(12))
        d.WriteLine(PatchIsSpot(1) & ";" & PatchIsSpot(2) & ";" & PatchIsSpot(3) & ";" & PatchIsSpot(4) & ";" & PatchIsSpot(5) & ";" & PatchIsSpot(6) & ";" & PatchIsSpot(7) & ";" & PatchIsSpot(8) & ";" & PatchIsSpot(9) & ";" & PatchIsSpot(10) & ";" & PatchIsSpot(11) & ";" & PatchIsSpot(12))
        ' Semicolons inside spot names are replaced with commas so that a name cannot split into
        ' extra fields. For example, "A;B" is stored as "A,B", and the original semicolon cannot
        ' be restored on reading.
        d.WriteLine(PatchSpotName(1).Replace(";", ",") & ";" & PatchSpotName(2).Replace(";", ",") & ";" & PatchSpotName(3).Replace(";", ",") & ";" & PatchSpotName(4).Replace(";", ",") & ";" & PatchSpotName(5).Replace(";", ",") & ";" & PatchSpotName(6).Replace(";", ",") & ";" & PatchSpotName(7).Replace(";", ",") & ";" & PatchSpotName(8).Replace(";", ",") & ";" & PatchSpotName(9).Replace(";", ",") & ";" & PatchSpotName(10).Replace(";", ",") & ";" & PatchSpotName(11).Replace(";", ",") & ";" & PatchSpotName(12).Replace(";", ","))
        d.WriteLine(PatchSpotTint(1) & ";" & PatchSpotTint(2) & ";" & PatchSpotTint(3) & ";" & PatchSpotTint(4) & ";" & PatchSpotTint(5) & ";" & PatchSpotTint(6) & ";" & PatchSpotTint(7) & ";" & PatchSpotTint(8) & ";" & PatchSpotTint(9) & ";" & PatchSpotTint(10) & ";" & PatchSpotTint(11) & ";" & PatchSpotTint(12))
        ' The section ends with the Checked state of ButtonX_ZnacznikiPaski on the main form,
        ' written as "True" or "False".
        d.WriteLine(My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked)

    End Sub

End Module
End Namespace
