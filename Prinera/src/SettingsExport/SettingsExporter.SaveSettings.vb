' Writes the state of the main form's controls to text files under BasePath, so they can be read
' back when the program starts again. Each routine builds a path from BasePath and a name looked
' up in the string table, then opens a StreamWriter on it. It writes inside a Try block and closes
' the writer after the block. SaveSettings and SaveImpositionSettings each write a header line, a
' version line and one line of field values joined by one looked-up separator, so a reader must
' split on that separator and expect the fields in the written order. SaveSettingsFile hands all
' content to WriteMainWindowSettings, and a failed write is reported through ShowMessageDialog.
Imports System.IO
Namespace SettingsExport
Partial Module SettingsExporter

    ' <summary>
    ' zapisuje ustawienia do pliku, z którego będą odczytywane przy ponownym uruchomieniu programu
    ' </summary>
    Public Sub SaveSettings()
        ' BasePath and the looked-up file name are joined directly, with nothing inserted between
        ' them.
        Dim cs As String = BasePath & StringTable.StringTable.LookupString(114050)
        ' The writer is opened before the Try, so only errors raised while writing reach the Catch
        ' below.
        Dim sWriter As New StreamWriter(cs)
        Try
            sWriter.WriteLine(StringTable.StringTable.LookupString(156596))
            ' Version line: a prefix, then the application's major and minor version numbers with
            ' the field separator between them; version 2.5 gives prefix, 2, separator, 5.
            sWriter.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
            Dim cat As Integer = 0
            ' Each button group becomes one integer. The checks run in order and a later checked
            ' button overwrites an earlier one, so with ButtonX_8 checked cat is 8, and with none
            ' checked it stays 0.
            If Form_Glowna.ButtonX_2.Checked = True Then cat = 2
            If Form_Glowna.ButtonX_4.Checked = True Then cat = 4
            If Form_Glowna.ButtonX_8.Checked = True Then cat = 8
            If Form_Glowna.ButtonX_12.Checked = True Then cat = 12
            If Form_Glowna.ButtonX_16.Checked = True Then cat = 16
            Dim aws As Integer = 0
            ' The AWS buttons use the same last-match encoding, giving 1 to 8, or 0 when none is
            ' checked.
            If Form_Glowna.AWS1.Checked = True Then aws = 1
            If Form_Glowna.AWS2.Checked = True Then aws = 2
            If Form_Glowna.AWS3.Checked = True Then aws = 3
            If Form_Glowna.AWS4.Checked = True Then aws = 4
            If Form_Glowna.AWS5.Checked = True Then aws = 5
            If Form_Glowna.AWS6.Checked = True Then aws = 6
            If Form_Glowna.AWS7.Checked = True Then aws = 7
            If Form_Glowna.AWS8.Checked = True Then aws = 8
            Dim aws2 As Integer = 0
            ' The AWSC buttons map to 1 to 4, or 0 when none is checked.
            If Form_Glowna.AWSC1.Checked = True Then aws2 = 1
            If Form_Glowna.AWSC2.Checked = True Then aws2 = 2
            If Form_Glowna.AWSC3.Checked = True Then aws2 = 3
            If Form_Glowna.AWSC4.Checked = True Then aws2 = 4
            Dim c_11 As Boolean = Form_Glowna.ButtonX_Jednostronny.Checked
            Dim c_12 As Boolean = Form_Glowna.ButtonX_DwustronnyPelnyB.Checked
            Dim c_13 As Boolean = Form_Glowna.ButtonX_DwustronnyPelnyC.Checked
            Dim c_14 As Boolean = Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked
            Dim c_15 As Boolean = Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked
            Dim iTyp As Integer = 0
            ' The binding buttons map to 1 to 9 in the order tested here, and a reader of the file
            ' must use the same numbering.
            If Form_Glowna.BI_KlejonaAOA.Checked = True Then iTyp = 1
            If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then iTyp = 2
            If Form_Glowna.BI_SzytoKlejona.Checked = True Then iTyp = 3
            If Form_Glowna.BI_KlejonaANA.Checked = True Then iTyp = 4
            If Form_Glowna.BI_StronyPowielone.Checked = True Then iTyp = 5
            If Form_Glowna.BI_KartkiPowieloneK.Checked = True Then iTyp = 6
            If Form_Glowna.BI_ZeszytowaANA.Checked = True Then iTyp = 7
            If Form_Glowna.BI_4Powielone.Checked = True Then iTyp = 8
            If Form_Glowna.BI_SzytoKlejona4.Checked = True Then iTyp = 9
            ' Thirteen fields on one line. Decimal values use InvariantCulture, so the decimal
            ' mark is the same in any locale. Booleans are concatenated as True or False, and
            ' SelectedIndex is -1 when nothing is selected in the combo box.
            sWriter.WriteLine(Form_Glowna.NUD_HNetto_m.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & Form_Glowna.NUD_VNetto_m.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & Form_Glowna.ChB_SpadyRowne_m.Checked & StringTable.StringTable.LookupString(40474) & Form_Glowna.NUD_Sz_m.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & Form_Glowna.NUD_Sw_m.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & Form_Glowna.NUD_Sg_m.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & Form_Glowna.NUD_Sd_m.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & cat & StringTable.StringTable.LookupString(40474) & Form_Glowna.CBox_SchematFalcowania.SelectedIndex & StringTable.StringTable.LookupString(40474) & aws & StringTable.StringTable.LookupString(40474) & aws2 & StringTable.StringTable.LookupString(40474) & iTyp & StringTable.StringTable.LookupString(40474) & Form_Glowna.btn_PokazSpadyM.Checked)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' The dialog text joins the shared cannot-save message with a looked-up suffix, and
            ' each of the three routines passes a different suffix id.
            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(161340), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try
        ' Placed after End Try, this runs on both the success path and the caught-error path, and
        ' it flushes buffered text to the file.
        sWriter.Close()
    End Sub


    ' <summary>
    ' zapisuje ustawienia do pliku, z którego będą odczytywane przy ponownym uruchomieniu programu
    ' </summary>
    Public Sub SaveImpositionSettings()
        ' This targets a different looked-up file name than SaveSettings and writes its own header
        ' line.
        Dim cs As String = BasePath & StringTable.StringTable.LookupString(114010)
        Dim sWriter As New StreamWriter(cs)
        Try
            ' A wait cursor is shown while writing and is set back to the default once the line is
            ' written.
            Cursor.Current = Cursors.WaitCursor
            sWriter.WriteLine(StringTable.StringTable.LookupString(156454))
            sWriter.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
            Dim cat As Integer = 0
            ' cat records preview mode: 90 when IsPreviewMode is True, 0 otherwise.
            If IsPreviewMode = False Then cat = 0
            If IsPreviewMode = True Then cat = 90
            Dim c_11 As Integer = 0
            ' The five print-side buttons collapse into one value from 1 to 5. The last checked
            ' button wins, and the value is 0 when none is checked.
            If Form_Glowna.ButtonX_Jednostronny.Checked = True Then c_11 = 1
            If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Then c_11 = 2
            If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then c_11 = 3
            If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True Then c_11 = 4
            If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True Then c_11 = 5
            ' Twelve fields on one line, ending with the bleed-display toggle. This order is the
            ' one a reader of this file must follow.
            sWriter.WriteLine(Form_Glowna.NUD_HNetto_i.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & Form_Glowna.NUD_VNetto_i.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & cat & StringTable.StringTable.LookupString(40474) & Form_Glowna.NUD_UzytkiKolumny.Value & StringTable.StringTable.LookupString(40474) & Form_Glowna.NUD_UzytkiWiersze.Value & StringTable.StringTable.LookupString(40474) & Form_Glowna.ChB_SpadyRowne_i.Checked & StringTable.StringTable.LookupString(40474) & Form_Glowna.NUD_Sl_i.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & Form_Glowna.NUD_Sp_i.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & Form_Glowna.NUD_Sg_i.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & Form_Glowna.NUD_Sd_i.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.StringTable.LookupString(40474) & c_11 & StringTable.StringTable.LookupString(40474) & Form_Glowna.btn_PokazSpadyI.Checked)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(161364), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try
        sWriter.Close()
    End Sub


    ' <summary>
    ' Zapisuje konfigurację impozycji
    ' </summary>
    Public Sub SaveSettingsFile(ByVal iLvl As Integer, ByVal iWybrana As Boolean)
        ' This is the default target, used when no numbered file is requested.
        Dim sf As String = BasePath & StringTable.StringTable.LookupString(146346)
        If iWybrana = True Then
            ' With iWybrana True the name is a prefix, then iLvl, then a suffix; iLvl 3 gives
            ' prefix & "3" & suffix, so each level gets its own file.
            sf = BasePath & StringTable.StringTable.LookupString(146308) & iLvl & StringTable.StringTable.LookupString(145480)
        End If
        Dim sWriter As New StreamWriter(sf)
        Try
            Cursor.Current = Cursors.WaitCursor


            ' All content comes from WriteMainWindowSettings, which receives the open writer. This
            ' routine only opens the file, reports errors and closes it.
            WriteMainWindowSettings(sWriter)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(161386), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try
        ' Close runs after either path and releases the file that WriteMainWindowSettings wrote
        ' into.
        sWriter.Close()
    End Sub

End Module
End Namespace
