' Saves the current state of three marker-settings forms (margin, netto and brutto) into text
' files, one file per form. Each Save routine builds a path under BasePath, opens a StreamWriter,
' calls the matching Write routine to fill it, and then closes the writer. Each Write routine
' reads control values straight from the default form instances in My.Forms. It writes a header
' line and a version line, then one or more lines of values joined by the string at table entry
' 40474. The Write routines only take an open writer, leaving opening and closing it to the
' caller.
Imports System.IO
Imports System.Globalization

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' The path uses the fixed name from entry 146134 unless numbered is True. In that case it is
    ''' prefix 146092, the preset number in decimal and suffix 145480, so preset 3 gives BasePath,
    ''' prefix, "3", suffix. presetNumber is not used when numbered is False.
    ''' </summary>
    Public Sub SaveMarginSettingsFile(ByVal presetNumber As Integer, ByVal numbered As Boolean)
        Dim path As String = BasePath & StringTable.StringTable.LookupString(146134)
        If numbered Then path = BasePath & StringTable.StringTable.LookupString(146092) & presetNumber & StringTable.StringTable.LookupString(145480)
        ' The writer is opened before the Try, so an error while creating the file reaches the
        ' caller, not the dialog below. A new StreamWriter on an existing path overwrites that
        ' file.
        Dim st As New StreamWriter(path)
        Try
            Cursor.Current = Cursors.WaitCursor
            ' The wait cursor is shown only while the lines are written, and is set back to
            ' Default once writing succeeds.
            WriteMarginSettings(st)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Any exception thrown while writing lands here: the user sees a message box, and the
            ' routine still goes on to close the writer.
            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(161450), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try

        ' Closing flushes the buffered text to disk and releases the file; it runs on both the
        ' normal path and the caught-error path.
        st.Close()
    End Sub
    ''' <summary>
    ''' Writes three lines: a fixed header, the version line, and one line of eleven values from the
    ''' margin form and the main form's margin toggle.
    ''' </summary>
    Public Sub WriteMarginSettings(ByVal st As StreamWriter)
        st.WriteLine(StringTable.StringTable.LookupString(159878))
        ' The version line is prefix 154524 followed by the application's major and minor numbers
        ' joined by the separator, so version 2.5 yields prefix, "2", separator, "5".
        st.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
        ' Decimal values from numeric boxes use InvariantCulture, so the decimal point does not
        ' depend on the user's locale. The other values use Visual Basic's default conversion, so
        ' Booleans become True or False. In the spot name each occurrence of the separator is
        ' replaced by entry 45912, so the name cannot split into extra fields. The field order
        ' here is the file layout.
        st.WriteLine(My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy_nud.Value.ToString(CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Marginesy.sb_DodajAple.Value & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Marginesy.kaSpot & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Marginesy.kaC & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Marginesy.kaK & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Marginesy.kaM & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Marginesy.kaY & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Value & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Marginesy.kaSpotName.Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)) & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Marginesy.kaSpotTinta & StringTable.StringTable.LookupString(40474) & My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked)
    End Sub
    ''' <summary>
    ''' Uses the same path rule as the margin file, with name 145500, numbered prefix 145442 and the
    ''' shared suffix 145480.
    ''' </summary>
    Public Sub SaveNettoSettingsFile(ByVal presetNumber As Integer, ByVal numbered As Boolean)
        Dim path As String = BasePath & StringTable.StringTable.LookupString(145500)
        If numbered Then path = BasePath & StringTable.StringTable.LookupString(145442) & presetNumber & StringTable.StringTable.LookupString(145480)
        Dim st As New StreamWriter(path)
        Try
            Cursor.Current = Cursors.WaitCursor
            WriteNettoSettings(st)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(161480), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try

        st.Close()
    End Sub
    ''' <summary>
    ''' Writes seven lines: header 160196, a version line with prefix 160222, then five data lines
    ''' from the netto form.
    ''' </summary>
    Public Sub WriteNettoSettings(ByVal st As StreamWriter)
        st.WriteLine(StringTable.StringTable.LookupString(160196))
        st.WriteLine(StringTable.StringTable.LookupString(160222) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
        ' Twelve values, with the same separator and spot-name handling as the margin line; the
        ' main form's netto toggle sits between the centre switch and the corners switch.
        st.WriteLine(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value.ToString(CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value.ToString(CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.znSpot & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.znC & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.znK & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.znM & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.znY & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.znSpotName.Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)) & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.znSpotTinta & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.SwitchNettoCenter.Value & StringTable.StringTable.LookupString(40474) & My.Forms.Form_Glowna.ButtonX_ZnacznikiNetto.Checked & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.SwitchNettoCorners.Value)
        ' Here the scroll value comes before the length; the brutto file writes the same pair in
        ' the opposite order.
        st.WriteLine(My.Forms.Znaczniki_Netto.sb_LPrGD.Value & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value.ToString(CultureInfo.InvariantCulture))
        ' Three radio-button Checked states, written as True or False.
        st.WriteLine(My.Forms.Znaczniki_Netto.RB_ZNAll.Checked & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.RB_ZNNP.Checked & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.RB_ZNP.Checked)
        st.WriteLine(My.Forms.Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value)
        ' The corner line holds the corner-stroke length in invariant culture, followed by the
        ' four corner check boxes in the order LG, LD, PG, PD.
        st.WriteLine(My.Forms.Znaczniki_Netto.nud_NettoDlugoscKreskiNaroznej.Value.ToString(CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.chb_NettoNaroznikLG.Checked & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.chb_NettoNaroznikLD.Checked & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.chb_NettoNaroznikPG.Checked & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Netto.chb_NettoNaroznikPD.Checked)
    End Sub

    ''' <summary>
    ''' Uses the same path rule, with name 94448 and numbered prefix 145542.
    ''' </summary>
    Public Sub SaveBruttoSettingsFile(ByVal presetNumber As Integer, ByVal numbered As Boolean)
        Dim path As String = BasePath & StringTable.StringTable.LookupString(94448)
        If numbered Then path = BasePath & StringTable.StringTable.LookupString(145542) & presetNumber & StringTable.StringTable.LookupString(145480)
        Dim st As New StreamWriter(path)
        Try
            Cursor.Current = Cursors.WaitCursor
            WriteBruttoSettings(st)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(161506), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try

        st.Close()
    End Sub
    ''' <summary>
    ''' Writes six lines: header 160718, a version line with prefix 93878, then four data lines from
    ''' the brutto form; there is no corner line like the netto file's last one.
    ''' </summary>
    Public Sub WriteBruttoSettings(ByVal st As StreamWriter)
        st.WriteLine(StringTable.StringTable.LookupString(160718))
        st.WriteLine(StringTable.StringTable.LookupString(93878) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
        ' Eleven values, ending with the main form's brutto toggle and then sb_ZaznaczNaroznikiB.
        st.WriteLine(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value.ToString(CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value.ToString(CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Brutto.zbSpot & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Brutto.zbC & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Brutto.zbK & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Brutto.zbM & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Brutto.zbY & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Brutto.zbSpotName.Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)) & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Brutto.zbSpotTinta & StringTable.StringTable.LookupString(40474) & My.Forms.Form_Glowna.ButtonX_ZnacznikiBrutto.Checked & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Brutto.sb_ZaznaczNaroznikiB.Value)
        ' The length comes first and sb_LPrGD second, the reverse of the netto file's matching
        ' line.
        st.WriteLine(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value.ToString(CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Brutto.sb_LPrGD.Value)
        st.WriteLine(My.Forms.Znaczniki_Brutto.RB_ZBAll.Checked & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Brutto.RB_ZBNP.Checked & StringTable.StringTable.LookupString(40474) & My.Forms.Znaczniki_Brutto.RB_ZBP.Checked)
        ' This single value on its own line is the last line of the brutto file.
        st.WriteLine(My.Forms.Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value)
    End Sub
End Module
End Namespace
