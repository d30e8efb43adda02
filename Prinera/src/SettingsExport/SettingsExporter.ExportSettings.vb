' ExportSettings writes the current option values to a text file, one setting group per line, in a
' fixed order. Most values come from controls and fields on the open Form_Opcje and
' Form_PapieryWyjscioweKreator instances, plus a few My.Settings values. Fields on a line are
' joined with the same looked-up string, so the meaning of each value depends only on its line and
' its position in that line. After writing, it saves My.Settings and restores the cursor. Any
' exception while writing is reported through a message dialog.
Imports System.IO

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Reads control state directly from the default form instances, so it exports whatever those
    ''' controls currently show. It does not need to be called from the options dialog.
    ''' </summary>
    Public Sub ExportSettings()
        ' The path is BasePath followed by a looked-up file name. StreamWriter(String) creates the
        ' file or overwrites an existing one. The writer is opened before the Try, so if opening
        ' fails, the exception goes to the caller and no dialog is shown.
        Dim ustawienia As New StreamWriter(BasePath & StringTable.LookupString(100568))
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' The first two lines are a fixed header and the application version written as Major,
            ' separator, Minor. A version of 3.7 gives "3", separator, "7" after the header
            ' prefix.
            ustawienia.WriteLine(StringTable.LookupString(112690))
            ustawienia.WriteLine(StringTable.LookupString(161330) & My.Application.Info.Version.Major & StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
            ' This line has thirteen fields. A different looked-up string sits between
            ' NUD_Odstep12 and SB_Ukryj instead of the usual joiner. The last field is always the
            ' constant False.
            ustawienia.WriteLine(My.Settings.Zestaw & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_zmiana_rozmiaru.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_fraza.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_PrzeskladajAuto.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_ZapisujUstawienia.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_Nadpisuj.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_ChwytNew.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_KreatorRoznicaRozmiarow.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.NUD_RoznicaRozmiarow.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.NUD_Odstep12.Value & StringTable.LookupString(112730) & My.Forms.Form_Opcje.SB_Ukryj.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_Wierszami.Value & StringTable.LookupString(40474) & False)
            ' The two cut-mark numbers use ToString with InvariantCulture, so their decimal
            ' separator does not follow the machine's culture. Values joined with & alone use the
            ' default conversion. Any joiner string inside zcName is replaced with another
            ' looked-up string, so the name cannot add fields to the line.
            ustawienia.WriteLine(My.Forms.Form_Opcje.ZnacznikiCieciaOdleglosc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.LookupString(40474) & My.Forms.Form_Opcje.ZnacznikiCieciaGrubosc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.LookupString(40474) & My.Forms.Form_Opcje.zcSpot & StringTable.LookupString(40474) & My.Forms.Form_Opcje.CutMarkCyan & StringTable.LookupString(40474) & My.Forms.Form_Opcje.CutMarkBlack & StringTable.LookupString(40474) & My.Forms.Form_Opcje.CutMarkMagenta & StringTable.LookupString(40474) & My.Forms.Form_Opcje.CutMarkYellow & StringTable.LookupString(40474) & My.Forms.Form_Opcje.zcName.Replace(StringTable.LookupString(40474), StringTable.LookupString(45912)) & StringTable.LookupString(40474) & My.Forms.Form_Opcje.zcTinta & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_KreatorDodajZnacznikiCiecia.Value)

            ' The title, author, subject and keywords are written raw, each on its own line. Text
            ' that contains a line break therefore produces extra lines and shifts everything
            ' after it.
            ustawienia.WriteLine(My.Forms.Form_Opcje.TextBoxX_Tytul.Text)
            ustawienia.WriteLine(My.Forms.Form_Opcje.TextBoxX_Autor.Text)
            ustawienia.WriteLine(My.Forms.Form_Opcje.TextBoxX_Temat.Text)
            ustawienia.WriteLine(My.Forms.Form_Opcje.TextBoxX_Keywords.Text)

            ' A fixed looked-up line precedes the stored default Kod setting.
            ustawienia.WriteLine(StringTable.LookupString(68022))
            ustawienia.WriteLine(My.Settings.Kod_default)

            ' This is the secondary group with six fields. Checkbox states are written as the
            ' Boolean text produced by &, such as "True". The primary line below has the same
            ' layout plus a seventh field from SB_OznaczenieSzerokosciArkuszaZMB.
            ustawienia.WriteLine(My.Forms.Form_Opcje.sb_ZMB_N_13.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.ValueSpinnerSecondary.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.chb_ZMP_N_LR.Checked & StringTable.LookupString(40474) & My.Forms.Form_Opcje.chb_ZMP_N_L.Checked & StringTable.LookupString(40474) & My.Forms.Form_Opcje.chb_ZMP_N_R.Checked & StringTable.LookupString(40474) & My.Forms.Form_Opcje.chb_ZMP_N_X.Checked)

            ustawienia.WriteLine(My.Forms.Form_Opcje.sb_ZMB_P_SYM.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.ValueSpinnerPrimary.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.chb_ZMP_P_LR.Checked & StringTable.LookupString(40474) & My.Forms.Form_Opcje.chb_ZMP_P_L.Checked & StringTable.LookupString(40474) & My.Forms.Form_Opcje.chb_ZMP_P_R.Checked & StringTable.LookupString(40474) & My.Forms.Form_Opcje.chb_ZMP_P_X.Checked & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_OznaczenieSzerokosciArkuszaZMB.Value)

            ustawienia.WriteLine(My.Forms.Form_Opcje.sb_RysujSrodek12.Value)
            ustawienia.WriteLine(My.Forms.Form_Opcje.SB_UmiescMakiety.Value)
            ustawienia.WriteLine(My.Forms.Form_Opcje.SB_fraza2.Value)
            ' These lines come from the output paper wizard form: an ISO switch, width and height
            ' for A1, then the same three fields for B1.
            ustawienia.WriteLine(My.Forms.Form_PapieryWyjscioweKreator.SB_A1ISO.Value & StringTable.LookupString(40474) & My.Forms.Form_PapieryWyjscioweKreator.Nud_A1Szer.Value & StringTable.LookupString(40474) & My.Forms.Form_PapieryWyjscioweKreator.Nud_A1Wys.Value)

            ustawienia.WriteLine(My.Forms.Form_PapieryWyjscioweKreator.SB_B1ISO.Value & StringTable.LookupString(40474) & My.Forms.Form_PapieryWyjscioweKreator.Nud_B1Szer.Value & StringTable.LookupString(40474) & My.Forms.Form_PapieryWyjscioweKreator.Nud_B1Wys.Value)

            ustawienia.WriteLine(My.Forms.Form_Opcje.SB_PaskiDensytometryczneNad.Value)

            ' The brutto, netto and margin lines share one layout of nine fields: spot, C, K, M,
            ' Y, escaped name, tint, invariant-culture line size and line style.
            ustawienia.WriteLine(My.Forms.Form_Opcje.sum_b_Spot & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_b_C & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_b_K & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_b_M & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_b_Y & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_b_Name.Replace(StringTable.LookupString(40474), StringTable.LookupString(45912)) & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_b_Tinta & StringTable.LookupString(40474) & My.Forms.Form_Opcje.Nud_BruttoLineSize.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_BruttoLineStyle.Value)

            ustawienia.WriteLine(My.Forms.Form_Opcje.sum_n_Spot & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_n_C & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_n_K & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_n_M & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_n_Y & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_n_Name.Replace(StringTable.LookupString(40474), StringTable.LookupString(45912)) & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_n_Tinta & StringTable.LookupString(40474) & My.Forms.Form_Opcje.Nud_NettoLineSize.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_NettoLineStyle.Value)

            ustawienia.WriteLine(My.Forms.Form_Opcje.sum_m_Spot & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_m_C & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_m_K & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_m_M & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_m_Y & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_m_Name.Replace(StringTable.LookupString(40474), StringTable.LookupString(45912)) & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_m_Tinta & StringTable.LookupString(40474) & My.Forms.Form_Opcje.Nud_MargLineSize.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_MargLineStyle.Value)

            ustawienia.WriteLine(My.Forms.Form_Opcje.Nud_Margines.Value)

            ' The text colour line ends with Nud_TekstSize.Value joined by plain &, without the
            ' invariant formatting used for the line sizes.
            ustawienia.WriteLine(My.Forms.Form_Opcje.sum_txt_Spot & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_txt_C & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_txt_K & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_txt_M & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_txt_Y & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_txt_Name.Replace(StringTable.LookupString(40474), StringTable.LookupString(45912)) & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_txt_Tinta & StringTable.LookupString(40474) & My.Forms.Form_Opcje.Nud_TekstSize.Value)

            ' The contour line has eight fields and ends with its line size, with no style field.
            ustawienia.WriteLine(My.Forms.Form_Opcje.sum_cnt_Spot & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_cnt_C & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_cnt_K & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_cnt_M & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_cnt_Y & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_cnt_Name.Replace(StringTable.LookupString(40474), StringTable.LookupString(45912)) & StringTable.LookupString(40474) & My.Forms.Form_Opcje.sum_cnt_Tinta & StringTable.LookupString(40474) & My.Forms.Form_Opcje.Nud_KonturLineSize.Value.ToString(System.Globalization.CultureInfo.InvariantCulture))

            ' Six drawing switches appear in order: brutto, netto, margin lines, code, number and
            ' named frame. The next line holds the three matching position values for code, frame
            ' and number.
            ustawienia.WriteLine(My.Forms.Form_Opcje.SB_RysujBruttoLine.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_RysujNettoLine.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_RysujMargLine.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_RysujKod.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_RysujNr.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.SB_RysujRamkeZNazwa.Value)

            ustawienia.WriteLine(My.Forms.Form_Opcje.NUD_PolozenieKodu.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.NUD_PolozenieRamki.Value & StringTable.LookupString(40474) & My.Forms.Form_Opcje.NUD_PolozenieNumeru.Value)

            ustawienia.WriteLine(My.Forms.Form_Opcje.SB_Linearyzacja.Value)

            ' My.Settings.Save persists application settings separately from the exported file.
            ' This includes Zestaw and Kod_default, which were read above.
            My.Settings.Save()
            ' The cursor is reset only on the success path. After a caught exception it stays as
            ' set until something else changes it.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' This catches failures from any write or read above, including a missing control
            ' value. It shows the cannot-save message instead of rethrowing.
            Call ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien, My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "!"c, False)
        End Try
        ' Close runs after both the normal path and a handled exception. It flushes whatever lines
        ' were written, so a failure midway leaves a partial file.
        ustawienia.Close()
    End Sub

End Module
End Namespace
