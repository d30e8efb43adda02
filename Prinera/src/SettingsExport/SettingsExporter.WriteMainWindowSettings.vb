' Serializes the state of the main window into a text stream as one block of lines that begins
' with a "SAVE GLOWNA" header. It also includes a few controls from the file-joining form and the
' plate-shift form. Each line joins control values with "." separators and carries no field names,
' so each value's meaning depends only on its line's position and its place within the line. Paper
' and plate sizes are parsed from combo text split on whitespace; if that parsing fails, the size
' list is refilled and its first entry is used instead. PageHeightIndex and PrinterName are set
' here just before they are written.
Namespace SettingsExport
Partial Module SettingsExporter
    ''' <summary>
    ''' Writes to the caller's StreamWriter but never opens, flushes or closes it, so the caller
    ''' owns the stream. It reads the forms' default instances directly, so their controls must
    ''' exist when it is called.
    ''' </summary>
    Public Sub WriteMainWindowSettings(d As System.IO.StreamWriter)

        d.WriteLine("SAVE GLOWNA")
        ' Only the major and minor version parts are written, e.g. version 3.2.x.y gives
        ' "version.3.2".
        d.WriteLine("version." & CStr(My.Application.Info.Version.Major) & "." & CStr(My.Application.Info.Version.Minor))
        d.WriteLine(Form_Glowna.RB_TrybOffsetowy.Value)
        'Zapis tryb Marginesów
        If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = False Then PageHeightIndex = 1
        If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then PageHeightIndex = 2
        If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = False Then PageHeightIndex = 3
        If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True Then PageHeightIndex = 4
        If Form_Glowna.sb_RozmiarPapieru.Checked = True And Form_Glowna.sb_RozmiarPapieru_ZMB.Value = False Then PageHeightIndex = 5
        If Form_Glowna.sb_RozmiarPapieru.Checked = True And Form_Glowna.sb_RozmiarPapieru_ZMB.Value = True Then PageHeightIndex = 6
        If Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True And Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = False Then PageHeightIndex = 7
        If Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True And Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = True Then PageHeightIndex = 8
        If Form_Glowna.sb_RozmiarPlyty.Checked = True And Form_Glowna.sb_RozmiarPlyty_ZMB.Value = False Then PageHeightIndex = 9
        If Form_Glowna.sb_RozmiarPlyty.Checked = True And Form_Glowna.sb_RozmiarPlyty_ZMB.Value = True Then PageHeightIndex = 10
        If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety_ZMB.Value = False Then PageHeightIndex = 11
        If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety_ZMB.Value = True Then PageHeightIndex = 12
        ' PageHeightIndex comes from the twelve checks above: each checked option gives an odd
        ' code when its ZMB switch is off and the next even code when it is on, e.g.
        ' sb_RozmiarPlyty checked with ZMB on gives 10. If several options are checked, the last
        ' matching check wins. If none is checked, the variable keeps its earlier value. A
        ' SelectedIndex of -1 is written as "-1".
        d.WriteLine(CStr(PageHeightIndex) & "." & CStr(Form_Glowna.NUD_KorektaRozmiaruPlyty.SelectedIndex) & "." & CStr(Form_Glowna.CB_template_I.SelectedIndex))
        'Papier offset
        Try
            ' Split() with no arguments splits on whitespace. If the first token equals the
            ' temporary-size marker, that token is written; otherwise the third token is written,
            ' so text "A B C" stores "C". Text with fewer than three tokens throws and falls into
            ' the Catch.
            Dim AryPI() As String = Form_Glowna.CB_papier_offset_text.Split()
            If AryPI(0) = My.Resources.ResourceStrings.txtTymczasowy Then
                d.WriteLine(AryPI(0).ToString & "." & Form_Glowna.NUD_RPapieru_Szer_I.Value & "." & Form_Glowna.NUD_RPapieru_Wys_I.Value)
            End If
            If AryPI(0) <> My.Resources.ResourceStrings.txtTymczasowy Then
                d.WriteLine(AryPI(2).ToString & "." & Form_Glowna.NUD_RPapieru_Szer_I.Value & "." & Form_Glowna.NUD_RPapieru_Wys_I.Value)
            End If
        Catch wyjatek As Exception
            ' The paper list is refilled, its first entry is selected, and the same token rule is
            ' applied to that entry. An exception thrown here is not caught and leaves the method
            ' with only the lines written so far in the stream.
            FillPaperSizes()
            Form_Glowna.CB_papier_I.SelectedIndex = 0
            Dim AryPI() As String = Form_Glowna.CB_papier_I.SelectedItem.ToString.Split()
            If AryPI(0) = My.Resources.ResourceStrings.txtTymczasowy Then
                d.WriteLine(AryPI(0).ToString & "." & Form_Glowna.NUD_RPapieru_Szer_I.Value & "." & Form_Glowna.NUD_RPapieru_Wys_I.Value)
            End If
            If AryPI(0) <> My.Resources.ResourceStrings.txtTymczasowy Then
                d.WriteLine(AryPI(2).ToString & "." & Form_Glowna.NUD_RPapieru_Szer_I.Value & "." & Form_Glowna.NUD_RPapieru_Wys_I.Value)
            End If
        End Try
        'Rozmiar płyty
        Try
            ' Uses the same token rule as the offset paper, but this line carries five fields:
            ' name, width, height, bottom margin and NUD_Lapki_I.
            Dim ARyPL() As String = Form_Glowna.CB_plates_text.Split()
            If ARyPL(0) = My.Resources.ResourceStrings.txtTymczasowy Then
                d.WriteLine(ARyPL(0).ToString & "." & Form_Glowna.NUD_RPlyty_Szer_I.Value & "." & Form_Glowna.NUD_RPlyty_Wys_I.Value & "." & Form_Glowna.NUD_MarginesDolny_I.Value & "." & Form_Glowna.NUD_Lapki_I.Value)
            End If
            If ARyPL(0) <> My.Resources.ResourceStrings.txtTymczasowy Then
                d.WriteLine(ARyPL(2).ToString & "." & Form_Glowna.NUD_RPlyty_Szer_I.Value & "." & Form_Glowna.NUD_RPlyty_Wys_I.Value & "." & Form_Glowna.NUD_MarginesDolny_I.Value & "." & Form_Glowna.NUD_Lapki_I.Value)
            End If
        Catch wyjatek As Exception
            ' Refills the plate list and applies the same rule to its first entry.
            FillBoardSizes()
            Form_Glowna.CB_plyty_I.SelectedIndex = 0
            Dim ARyPL() As String = Form_Glowna.CB_plyty_I.SelectedItem.ToString.Split()
            If ARyPL(0) = My.Resources.ResourceStrings.txtTymczasowy Then
                d.WriteLine(ARyPL(0).ToString & "." & Form_Glowna.NUD_RPlyty_Szer_I.Value & "." & Form_Glowna.NUD_RPlyty_Wys_I.Value & "." & Form_Glowna.NUD_MarginesDolny_I.Value & "." & Form_Glowna.NUD_Lapki_I.Value)
            End If
            If ARyPL(0) <> My.Resources.ResourceStrings.txtTymczasowy Then
                d.WriteLine(ARyPL(2).ToString & "." & Form_Glowna.NUD_RPlyty_Szer_I.Value & "." & Form_Glowna.NUD_RPlyty_Wys_I.Value & "." & Form_Glowna.NUD_MarginesDolny_I.Value & "." & Form_Glowna.NUD_Lapki_I.Value)
            End If
        End Try
        'Impozycja
        d.WriteLine(Form_Glowna.ChB_CentrujOsPozioma_I.Value & "." & Form_Glowna.ChB_PasekKontrolnyPlyty_I.Value)
        d.WriteLine(Form_Glowna.SB_PZ_CyfraPapier.Value & "." & Form_Glowna.ChB_Cyfra_DodajParzysta.Value & "." & Form_Glowna.sb_DodajSummary.Value)
        'Rozmiar papieru cyfra
        Try
            ' The digital paper size uses the same token rule as the offset paper, with the _Cyfra
            ' width and height controls.
            Dim ARyPP() As String = Form_Glowna.CB_papier_cyfra_text.Split()
            If ARyPP(0) = My.Resources.ResourceStrings.txtTymczasowy Then
                d.WriteLine(ARyPP(0).ToString & "." & Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value & "." & Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
            End If
            If ARyPP(0) <> My.Resources.ResourceStrings.txtTymczasowy Then
                d.WriteLine(ARyPP(2).ToString & "." & Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value & "." & Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
            End If
        Catch wyjatek As Exception
            ' Mirrors the offset fallback but selects the first entry of CB_papier_cyfra.
            FillPaperSizes()
            Form_Glowna.CB_papier_cyfra.SelectedIndex = 0
            Dim ARyPP() As String = Form_Glowna.CB_papier_cyfra.SelectedItem.ToString.Split()
            If ARyPP(0) = My.Resources.ResourceStrings.txtTymczasowy Then
                d.WriteLine(ARyPP(0).ToString & "." & Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value & "." & Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
            End If
            If ARyPP(0) <> My.Resources.ResourceStrings.txtTymczasowy Then
                d.WriteLine(ARyPP(2).ToString & "." & Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value & "." & Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
            End If
        End Try

        ' Decimals use InvariantCulture, so the written form does not depend on the user's
        ' regional settings. Boolean values concatenate as "True" or "False".
        d.WriteLine(Form_Glowna.sb_OstatniaScinka.Value & "." & Form_Glowna.DI_X_Nieparzysta.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "." & Form_Glowna.DI_Y_Nieparzysta.Value.ToString(Globalization.CultureInfo.InvariantCulture))

        ' Maps the KeyPoint symbol to a code already wrapped in dots; code 3 is never produced. If
        ' no symbol matches, PrinterName keeps its previous value.
        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemLeft.Symbol Then PrinterName = ".1."
        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemRight.Symbol Then PrinterName = ".2."
        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemTop.Symbol Then PrinterName = ".4."
        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemBottom.Symbol Then PrinterName = ".5."

        ' An extra "." is added before PrinterName, so this line ends with two dots before the
        ' code, e.g. "...Y..2." when KeyPoint matches itemRight.
        d.WriteLine(Form_Glowna.sb_ParzystaNiezaleznie.Value & "." & Form_Glowna.sb_OsiePapieru.Value & "." & Form_Glowna.DI_X_Parzysta.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "." & Form_Glowna.DI_Y_Parzysta.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "." & PrinterName)
        ' A constant line, always "0.False.False.0.0", that depends on no control but still takes
        ' one position in the sequence.
        d.WriteLine(0 & "." & False & "." & False & "." & 0 & "." & 0)

        ' ChB_1 is written here and again in the file-joining line further down.
        d.WriteLine(Form_Glowna.SB_Perfector.Value & "." & Form_LaczeniePlikow.ChB_1.Checked & "." & Form_Glowna.ChB_Optymalizacja.Value & "." & Form_Glowna.ChB_OtworzOstatniPlik.Value & "." & Form_Glowna.ChB_OtworzOstatniFolder.Value)
        ' sb_RozmiarPlyty_ZMB is written on its own line here even though it already fed into
        ' PageHeightIndex.
        d.WriteLine(Form_Glowna.sb_RozmiarPlyty_ZMB.Value)
        d.WriteLine(Form_Glowna.RB_MakietaNajwyzej.Value & "." & Form_Glowna.RB_MakietaCyfraNajwyzej.Value)
        d.WriteLine(Form_Glowna.SB_DodajMakieteCyfra.Value & "." & Form_Glowna.CB_template_cyfra.SelectedIndex & "." & Form_Glowna.ChB_GenerujPrevJpg.Value)
        d.WriteLine(Form_Glowna.SB_DodajTrimBox.Value)
        d.WriteLine(Form_Glowna.sb_PokazujArkusz.Value)
        ' Each of these two lines holds a checkbox flag followed by four culture-invariant
        ' decimals. All four values are written even when the flag is checked.
        d.WriteLine(Form_Glowna.ChB_SpadyRowne_i.Checked & "." & Form_Glowna.NUD_Sl_i.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "." & Form_Glowna.NUD_Sp_i.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "." & Form_Glowna.NUD_Sg_i.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "." & Form_Glowna.NUD_Sd_i.Value.ToString(Globalization.CultureInfo.InvariantCulture))
        d.WriteLine(Form_Glowna.ChB_SpadyRowne_m.Checked & "." & Form_Glowna.NUD_Sz_m.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "." & Form_Glowna.NUD_Sw_m.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "." & Form_Glowna.NUD_Sg_m.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "." & Form_Glowna.NUD_Sd_m.Value.ToString(Globalization.CultureInfo.InvariantCulture))
        d.WriteLine(Form_Glowna.sb_PrzetworzPloterownica.Value)
        ' Combines two culture-invariant decimals with three switch values.
        d.WriteLine(Form_Glowna.PageWidthNumeric.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "." & Form_Glowna.PageHeightNumeric.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "." & Form_Glowna.sb_PrzesuniecieWierszy.Value & "." & Form_Glowna.sb_PrzesuniecieOnOff.Value & "." & Form_Glowna.sb_PominKrancowe.Value)
        ' DieCutText and the PPI combo text are written verbatim, so their content forms the whole
        ' line.
        d.WriteLine(Form_Glowna.DieCutText.Text)
        d.WriteLine(Form_Glowna.cb_GenerujPrevPpi.Text)
        d.WriteLine(Form_Glowna.rb_Centruj.Checked & "." & Form_Glowna.rb_Przesun.Checked & "." & Form_Glowna.nud_Centrowanie.Value.ToString(Globalization.CultureInfo.InvariantCulture))
        ' These values come from Form_PrzesuniecieLP_na_plycie, so that form's default instance is
        ' read too.
        d.WriteLine(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "." & Form_PrzesuniecieLP_na_plycie.nud_PP.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "." & Form_PrzesuniecieLP_na_plycie.sb_ParzystaNiezaleznieOD.Value)
        ' All seven checkbox states of the file-joining form, in a fixed order.
        d.WriteLine(Form_LaczeniePlikow.ChB_1.Checked & "." & Form_LaczeniePlikow.ChB_1O.Checked & "." & Form_LaczeniePlikow.ChB_1A.Checked & "." & Form_LaczeniePlikow.ChB_A.Checked & "." & Form_LaczeniePlikow.ChB_AO.Checked & "." & Form_LaczeniePlikow.ChB_1AO.Checked & "." & Form_LaczeniePlikow.ChB_O.Checked)
        ' Nothing marks the end of the block, so its length is set only by the number of WriteLine
        ' calls in this method; adding, removing or reordering one shifts every later position.
        d.WriteLine(Form_Glowna.SB_PytajONazwe2.Value & "." & Form_Glowna.SB_PytajZakres2.Value)
    End Sub
End Module
End Namespace
