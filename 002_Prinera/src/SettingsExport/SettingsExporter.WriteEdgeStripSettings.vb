Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' The file has no field names, so each value is identified only by its line and its place
    ''' within that line. Reordering or adding lines changes the format.
    ''' </summary>
    Public Sub WriteEdgeStripSettings(ByVal d As System.IO.StreamWriter)

        '############### Sekcjia Paski Krawędziowe ###############
        d.WriteLine("#Paski odginane")
        ' The version is written as Major;Minor, for example "3;2", with the same separator as the
        ' data fields.
        d.WriteLine("Version " & My.Application.Info.Version.Major & ";" & My.Application.Info.Version.Minor)
        d.WriteLine(My.Forms.Znaczniki_Paski.sb_PaskiZewnetrzne.Value)
        d.WriteLine(My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value & ";" & My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value & ";" & My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value)
        ' The decimal fields use the invariant culture, so the decimal point is always "."
        ' whatever the Windows locale.
        d.WriteLine(My.Forms.Znaczniki_Paski.nud_Paski_SzerokoscKostki.Value.ToString(Globalization.CultureInfo.InvariantCulture) & ";" & My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value.ToString(Globalization.CultureInfo.InvariantCulture) & ";" & My.Forms.Znaczniki_Paski.nud_IloscStref.Value)
        d.WriteLine(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex & ";" & My.Forms.Znaczniki_Paski.SB_PrzytnijPasek.Value & ";" & My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value.ToString(Globalization.CultureInfo.InvariantCulture) & ";" & My.Forms.Znaczniki_Paski.SB_Wycentrowany.Value)
        d.WriteLine(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value.ToString(Globalization.CultureInfo.InvariantCulture))
        ' Booleans are written as "True" or "False", twelve per line.
        d.WriteLine(My.Forms.Znaczniki_Paski.OptionCheckBox1.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox2.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox3.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox4.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox5.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox6.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox7.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox8.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox9.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox10.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox11.Checked & ";" & My.Forms.Znaczniki_Paski.OptionCheckBox12.Checked)
        d.WriteLine(PageNumbers(1) & ";" & PageNumbers(2) & ";" & PageNumbers(3) & ";" & PageNumbers(4) & ";" & PageNumbers(5) & ";" & PageNumbers(6) & ";" & PageNumbers(7) & ";" & PageNumbers(8) & ";" & PageNumbers(9) & ";" & PageNumbers(10) & ";" & PageNumbers(11) & ";" & PageNumbers(12))
        d.WriteLine(PageOffsets(1) & ";" & PageOffsets(2) & ";" & PageOffsets(3) & ";" & PageOffsets(4) & ";" & PageOffsets(5) & ";" & PageOffsets(6) & ";" & PageOffsets(7) & ";" & PageOffsets(8) & ";" & PageOffsets(9) & ";" & PageOffsets(10) & ";" & PageOffsets(11) & ";" & PageOffsets(12))
        d.WriteLine(PageRotations(1) & ";" & PageRotations(2) & ";" & PageRotations(3) & ";" & PageRotations(4) & ";" & PageRotations(5) & ";" & PageRotations(6) & ";" & PageRotations(7) & ";" & PageRotations(8) & ";" & PageRotations(9) & ";" & PageRotations(10) & ";" & PageRotations(11) & ";" & PageRotations(12))
        d.WriteLine(PageWidths(1) & ";" & PageWidths(2) & ";" & PageWidths(3) & ";" & PageWidths(4) & ";" & PageWidths(5) & ";" & PageWidths(6) & ";" & PageWidths(7) & ";" & PageWidths(8) & ";" & PageWidths(9) & ";" & PageWidths(10) & ";" & PageWidths(11) & ";" & PageWidths(12))
        d.WriteLine(PageEnabled(1) & ";" & PageEnabled(2) & ";" & PageEnabled(3) & ";" & PageEnabled(4) & ";" & PageEnabled(5) & ";" & PageEnabled(6) & ";" & PageEnabled(7) & ";" & PageEnabled(8) & ";" & PageEnabled(9) & ";" & PageEnabled(10) & ";" & PageEnabled(11) & ";" & PageEnabled(12))
        ' A ";" in a label is turned into "," so the label stays one field. The change is kept in
        ' the file, and every label must be non-null.
        d.WriteLine(PageLabels(1).Replace(";", ",") & ";" & PageLabels(2).Replace(";", ",") & ";" & PageLabels(3).Replace(";", ",") & ";" & PageLabels(4).Replace(";", ",") & ";" & PageLabels(5).Replace(";", ",") & ";" & PageLabels(6).Replace(";", ",") & ";" & PageLabels(7).Replace(";", ",") & ";" & PageLabels(8).Replace(";", ",") & ";" & PageLabels(9).Replace(";", ",") & ";" & PageLabels(10).Replace(";", ",") & ";" & PageLabels(11).Replace(";", ",") & ";" & PageLabels(12).Replace(";", ","))
        d.WriteLine(PageFlags(1) & ";" & PageFlags(2) & ";" & PageFlags(3) & ";" & PageFlags(4) & ";" & PageFlags(5) & ";" & PageFlags(6) & ";" & PageFlags(7) & ";" & PageFlags(8) & ";" & PageFlags(9) & ";" & PageFlags(10) & ";" & PageFlags(11) & ";" & PageFlags(12))
        d.WriteLine(My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked)

    End Sub

End Module
End Namespace
