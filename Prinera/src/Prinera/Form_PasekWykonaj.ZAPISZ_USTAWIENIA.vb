' Saves the current imposition project as a line-oriented, tab-separated text file while this form
' shows a progress bar and a percentage label. ZAPISZ_USTAWIENIA reads values directly from
' Form_Opcje, Form_Glowna and Form_PapieryWyjscioweKreator and from the shared ImpositionState,
' SheetData and SettingsExporter state. It writes them in a fixed order: a header, option lines,
' the file grids, the per-cell mark grids, the sheet and fold grids, the SettingsExporter sections
' and, only in gripper single mode, the template sheet arrays. Each long loop checks
' ImpositionState.IsRotated as a cancel flag. A cancel or any exception inside the Try deletes the
' partly written file. After a successful save, the main window's title, save button and
' recent-project list are updated.
Imports DevComponents.DotNetBar
Imports System.IO
Imports System.Globalization.CultureInfo
Imports App.Geometry
Imports SettingsExport
Imports KeyHandling
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

#Region "Zapis ustawień"
    ''' <summary>
    ''' Writes the whole project to nazwa_pliku in one synchronous pass on the UI thread and returns
    ''' wynik1. The result is False only when the Catch ran; a finished save and a cancelled save
    ''' both return True. When Zamknij is True, the Finally block closes this form on every path
    ''' through the Try, whether the save finishes, fails or is cancelled.
    ''' </summary>
    Function ZAPISZ_USTAWIENIA(ByVal nazwa_pliku As String, ByVal Zamknij As Boolean) As Boolean

        ' Records the main window's current state in Form_Glowna.FormWindowStateCurrent before
        ' this form is shown.
        Form_Glowna.FormWindowStateCurrent = Form_Glowna.WindowState

        ' Clears the cancel flag at the start, so a cancel left over from an earlier run cannot
        ' abort this save at the first check inside the loops.
        ImpositionState.IsRotated = False
        ' Of the four mode flags, only Zapisywanie_projektu is True during the save. Nothing in
        ' this function resets them afterwards, so they keep these values after it returns.
        Wykonywanie_projektu = False
        Zapisywanie_projektu = True
        Wczytywanie_projektu = False
        Resetowanie_ustawien = False
        ' Shows the form and repaints it immediately with the saving caption, because the rest of
        ' the method runs without returning to the message loop.
        Me.Text = My.Resources.ResourceStrings.txtZapisywanie_projektu
        Me.Show()
        Refresh()

        ' wynik1 starts as True and only the Catch block sets it to False.
        Dim wynik1 As Boolean = True
        ' The writer is opened outside the Try, so an exception raised while opening the path is
        ' not handled by the Catch below and propagates to the caller. The StreamWriter(path)
        ' constructor creates the file or overwrites an existing one.
        Dim PlikTxt As New System.IO.StreamWriter(nazwa_pliku)

        Me.ProgressBarX2.Value = 0
        ' The progress maximum is derived from the grid sizes. For example, 5 rows in
        ' DGW_ListaPlikowI, 2 columns by 3 rows of cells and 4 columns in DGW_Arkusze give 4 +
        ' 2*3*4*2 = 52.
        Me.ProgressBarX2.Maximum = Convert.ToInt32((Form_Glowna.DGW_ListaPlikowI.RowCount - 1) + Form_Glowna.NUD_UzytkiKolumny.Value * Form_Glowna.NUD_UzytkiWiersze.Value * Form_Glowna.DGW_Arkusze.ColumnCount * 2)
        ' Adds the DGW_ListaPlikowM rows minus one and three ticks per DataGridView_Skladka_M row.
        ' With 6 and 8 rows, the example above grows to 52 + 5 + 24 = 81.
        Me.ProgressBarX2.Maximum = Me.ProgressBarX2.Maximum + (Form_Glowna.DGW_ListaPlikowM.RowCount - 1) + Form_Glowna.DataGridView_Skladka_M.RowCount * 3

        ' i, k and o are reused as loop counters by every section below. Which index each one
        ' stands for changes from section to section.
        Dim i, k, o As Integer
        i = 1
        k = 1
        o = 1
        Dim wiersz_txt As String = ""
        Try
            ' The header consists of a marker line, the major and minor version on separate lines,
            ' the active source tab, the target path, a script marker, the full version, today's
            ' date, a blank line, and then major and minor again joined by a tab.
            PlikTxt.WriteLine("Project")
            PlikTxt.WriteLine(My.Application.Info.Version.Major)
            PlikTxt.WriteLine(My.Application.Info.Version.Minor)
            PlikTxt.WriteLine(SettingsExporter.ActiveSourceTab)
            PlikTxt.WriteLine(nazwa_pliku)
            PlikTxt.WriteLine("Prinera script")
            PlikTxt.WriteLine(My.Application.Info.Version.ToString)
            ' CStr on a Date uses the current culture's short date format, so this line's text
            ' depends on the machine's regional settings.
            PlikTxt.WriteLine(CStr(Date.Today))
            PlikTxt.WriteLine("")
            PlikTxt.WriteLine("Prinera " & My.Application.Info.Version.Major & vbTab & My.Application.Info.Version.Minor)
            ' One tab-separated options line. It holds the settings set name, a series of option
            ' values, a fixed literal text field and a constant False as the last field. Booleans
            ' are written as True or False. Decimal values joined with & are formatted in the
            ' current culture, unlike the fields below that use InvariantCulture.
            PlikTxt.WriteLine(My.Settings.Zestaw & vbTab & Form_Opcje.SB_zmiana_rozmiaru.Value & vbTab & Form_Opcje.SB_fraza.Value & vbTab & Form_Opcje.SB_PrzeskladajAuto.Value & vbTab & Form_Opcje.SB_ZapisujUstawienia.Value & vbTab & Form_Opcje.SB_Nadpisuj.Value & vbTab & Form_Opcje.SB_ChwytNew.Value & vbTab & Form_Opcje.SB_KreatorRoznicaRozmiarow.Value & vbTab & Form_Opcje.NUD_RoznicaRozmiarow.Value & vbTab & Form_Opcje.NUD_Odstep12.Value & vbTab & "pole nazwy sumowania druków" & vbTab & Form_Opcje.SB_Ukryj.Value & vbTab & Form_Opcje.SB_Wierszami.Value & vbTab & False)
            ' Tab characters inside the colour name are replaced by the two characters \t. This
            ' keeps the field count of the tab-separated line fixed, whatever the user typed.
            ' Lengths here use InvariantCulture, so a value of 3.5 is always written with a
            ' period.
            PlikTxt.WriteLine(Form_Opcje.ZnacznikiCieciaOdleglosc.Value.ToString(InvariantCulture) & vbTab & Form_Opcje.ZnacznikiCieciaGrubosc.Value.ToString(InvariantCulture) & vbTab & Form_Opcje.zcSpot & vbTab & Form_Opcje.CutMarkCyan & vbTab & Form_Opcje.CutMarkBlack & vbTab & Form_Opcje.CutMarkMagenta & vbTab & Form_Opcje.CutMarkYellow & vbTab & Form_Opcje.zcName.Replace(vbTab, "\t") & vbTab & Form_Opcje.zcTinta & vbTab & Form_Opcje.SB_KreatorDodajZnacznikiCiecia.Value)
            ' The document title, author, subject and keywords are each written raw on their own
            ' line. A line break inside one of these texts would therefore spill onto the
            ' following line of the file.
            PlikTxt.WriteLine(Form_Opcje.TextBoxX_Tytul.Text)
            PlikTxt.WriteLine(Form_Opcje.TextBoxX_Autor.Text)
            PlikTxt.WriteLine(Form_Opcje.TextBoxX_Temat.Text)
            PlikTxt.WriteLine(Form_Opcje.TextBoxX_Keywords.Text)
            ' A marker line, followed by the default code setting on its own line.
            PlikTxt.WriteLine("Trimbox_default_kod")
            PlikTxt.WriteLine(My.Settings.Kod_default)
            ' Two six-field lines with the same layout: a switch value, a spinner value and four
            ' checkbox states.
            PlikTxt.WriteLine(Form_Opcje.sb_ZMB_N_13.Value & vbTab & Form_Opcje.ValueSpinnerSecondary.Value & vbTab & Form_Opcje.chb_ZMP_N_LR.Checked & vbTab & Form_Opcje.chb_ZMP_N_L.Checked & vbTab & Form_Opcje.chb_ZMP_N_R.Checked & vbTab & Form_Opcje.chb_ZMP_N_X.Checked)
            PlikTxt.WriteLine(Form_Opcje.sb_ZMB_P_SYM.Value & vbTab & Form_Opcje.ValueSpinnerPrimary.Value & vbTab & Form_Opcje.chb_ZMP_P_LR.Checked & vbTab & Form_Opcje.chb_ZMP_P_L.Checked & vbTab & Form_Opcje.chb_ZMP_P_R.Checked & vbTab & Form_Opcje.chb_ZMP_P_X.Checked)
            PlikTxt.WriteLine(Form_Opcje.sb_RysujSrodek12.Value)
            PlikTxt.WriteLine(Form_Opcje.SB_UmiescMakiety.Value)
            PlikTxt.WriteLine(Form_Opcje.SB_fraza2.Value)
            ' Paper A1 and B1 settings: the switch value, width and height, one line each.
            PlikTxt.WriteLine(Form_PapieryWyjscioweKreator.SB_A1ISO.Value & vbTab & Form_PapieryWyjscioweKreator.Nud_A1Szer.Value & vbTab & Form_PapieryWyjscioweKreator.Nud_A1Wys.Value)
            PlikTxt.WriteLine(Form_PapieryWyjscioweKreator.SB_B1ISO.Value & vbTab & Form_PapieryWyjscioweKreator.Nud_B1Szer.Value & vbTab & Form_PapieryWyjscioweKreator.Nud_B1Wys.Value)
            PlikTxt.WriteLine(Form_Opcje.SB_PaskiDensytometryczneNad.Value)
            PlikTxt.WriteLine(Form_Opcje.sum_b_Spot & vbTab & Form_Opcje.sum_b_C & vbTab & Form_Opcje.sum_b_K & vbTab & Form_Opcje.sum_b_M & vbTab & Form_Opcje.sum_b_Y & vbTab & Form_Opcje.sum_b_Name.Replace(vbTab, "\t") & vbTab & Form_Opcje.sum_b_Tinta & vbTab & Form_Opcje.Nud_BruttoLineSize.Value.ToString(InvariantCulture) & vbTab & Form_Opcje.SB_BruttoLineStyle.Value)
            PlikTxt.WriteLine(Form_Opcje.sum_n_Spot & vbTab & Form_Opcje.sum_n_C & vbTab & Form_Opcje.sum_n_K & vbTab & Form_Opcje.sum_n_M & vbTab & Form_Opcje.sum_n_Y & vbTab & Form_Opcje.sum_n_Name.Replace(vbTab, "\t") & vbTab & Form_Opcje.sum_n_Tinta & vbTab & Form_Opcje.Nud_NettoLineSize.Value.ToString(InvariantCulture) & vbTab & Form_Opcje.SB_NettoLineStyle.Value)
            PlikTxt.WriteLine(Form_Opcje.sum_m_Spot & vbTab & Form_Opcje.sum_m_C & vbTab & Form_Opcje.sum_m_K & vbTab & Form_Opcje.sum_m_M & vbTab & Form_Opcje.sum_m_Y & vbTab & Form_Opcje.sum_m_Name.Replace(vbTab, "\t") & vbTab & Form_Opcje.sum_m_Tinta & vbTab & Form_Opcje.Nud_MargLineSize.Value.ToString(InvariantCulture) & vbTab & Form_Opcje.SB_MargLineStyle.Value)
            PlikTxt.WriteLine(Form_Opcje.Nud_Margines.Value)
            PlikTxt.WriteLine(Form_Opcje.sum_txt_Spot & vbTab & Form_Opcje.sum_txt_C & vbTab & Form_Opcje.sum_txt_K & vbTab & Form_Opcje.sum_txt_M & vbTab & Form_Opcje.sum_txt_Y & vbTab & Form_Opcje.sum_txt_Name.Replace(vbTab, "\t") & vbTab & Form_Opcje.sum_txt_Tinta & vbTab & Form_Opcje.Nud_TekstSize.Value)
            PlikTxt.WriteLine(Form_Opcje.sum_cnt_Spot & vbTab & Form_Opcje.sum_cnt_C & vbTab & Form_Opcje.sum_cnt_K & vbTab & Form_Opcje.sum_cnt_M & vbTab & Form_Opcje.sum_cnt_Y & vbTab & Form_Opcje.sum_cnt_Name.Replace(vbTab, "\t") & vbTab & Form_Opcje.sum_cnt_Tinta & vbTab & Form_Opcje.Nud_KonturLineSize.Value.ToString(InvariantCulture))
            PlikTxt.WriteLine(Form_Opcje.SB_RysujBruttoLine.Value & vbTab & Form_Opcje.SB_RysujNettoLine.Value & vbTab & Form_Opcje.SB_RysujMargLine.Value & vbTab & Form_Opcje.SB_RysujKod.Value & vbTab & Form_Opcje.SB_RysujNr.Value & vbTab & Form_Opcje.SB_RysujRamkeZNazwa.Value)
            PlikTxt.WriteLine(Form_Opcje.NUD_PolozenieKodu.Value & vbTab & Form_Opcje.NUD_PolozenieRamki.Value & vbTab & Form_Opcje.NUD_PolozenieNumeru.Value)


            '-------------------------------------------------------------------------------'



            PlikTxt.WriteLine("DGW_ListaPlikowM")
            ' The row count is written before the rows themselves, so the number of row lines that
            ' follow is known up front. The marker written just above is followed by the rows of
            ' DGW_ListaPlikowI.
            PlikTxt.WriteLine(Form_Glowna.DGW_ListaPlikowI.RowCount)
            For k = 0 To (Form_Glowna.DGW_ListaPlikowI.RowCount - 1)
                ProgressBarX2.Value = ProgressBarX2.Value + 1
                ' The percentage is rounded by CInt. For example, 40 of 81 ticks gives 49.38,
                ' which is written as 49 %.
                LabelX1.Text = CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100) & " %"
                ' ImpositionState.IsRotated acts as the cancel flag while saving. When it is True
                ' the writer is closed and the partial file is deleted. With Zamknij True the
                ' form is closed too. The GoTo leaves the Try, and the Finally still runs before
                ' the Return.
                If ImpositionState.IsRotated = True Then
                    PlikTxt.Close()
                    If File.Exists(nazwa_pliku) Then File.Delete(nazwa_pliku)
                    If Zamknij = True Then
                        Me.Close()
                    End If
                    GoTo Done
                End If
                ' Each row becomes one line. Every cell is followed by a tab, so the line ends
                ' with a trailing tab.
                wiersz_txt = ""
                For i = 0 To (Form_Glowna.DGW_ListaPlikowI.ColumnCount - 1)
                    ' With late-bound Object comparison, = Nothing also matches an empty string, a
                    ' numeric zero or False. Cells holding those values are written as null as
                    ' well, not only empty cells.
                    If Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value = Nothing Then
                        wiersz_txt = wiersz_txt & "null" & vbTab
                    Else
                        ' Columns 3, 4, 7, 8 and 10 to 15 go through CDec and InvariantCulture, so
                        ' a width shown as 210,5 under a comma culture is written as 210.5. All
                        ' other columns are written with their ToString in the current culture. A
                        ' non-numeric value in one of the CDec columns throws, which ends in the
                        ' Catch and deletes the file.
                        If i <= 2 Then wiersz_txt = wiersz_txt & Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value.ToString & vbTab
                        If i = 3 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 4 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 5 Then wiersz_txt = wiersz_txt & Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value.ToString & vbTab
                        If i = 6 Then wiersz_txt = wiersz_txt & Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value.ToString & vbTab
                        If i = 7 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 8 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 9 Then wiersz_txt = wiersz_txt & Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value.ToString & vbTab
                        If i = 10 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 11 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 12 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 13 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 14 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 15 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        ' Every column from index 16 on is written as plain text, however many
                        ' extra columns the grid has.
                        If i >= 16 Then wiersz_txt = wiersz_txt & Form_Glowna.DGW_ListaPlikowI.Item(i, k).Value.ToString & vbTab
                    End If
                Next
                PlikTxt.WriteLine(wiersz_txt)
            Next
            ' The marker line is followed by the rows of DGW_ListaPlikowM, which are encoded
            ' exactly like the grid above.
            PlikTxt.WriteLine("DGW_ListaPlikowI")
            PlikTxt.WriteLine(Form_Glowna.DGW_ListaPlikowM.RowCount)
            For k = 0 To (Form_Glowna.DGW_ListaPlikowM.RowCount - 1)
                ProgressBarX2.Value = ProgressBarX2.Value + 1
                LabelX1.Text = CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100) & " %"
                If ImpositionState.IsRotated = True Then
                    PlikTxt.Close()
                    If File.Exists(nazwa_pliku) Then File.Delete(nazwa_pliku)
                    If Zamknij = True Then
                        Me.Close()
                    End If
                    GoTo Done
                End If
                wiersz_txt = ""
                For i = 0 To (Form_Glowna.DGW_ListaPlikowM.ColumnCount - 1)
                    If Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value = Nothing Then
                        wiersz_txt = wiersz_txt & "null" & vbTab
                    Else
                        If i <= 2 Then wiersz_txt = wiersz_txt & Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value.ToString & vbTab
                        If i = 3 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 4 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 5 Then wiersz_txt = wiersz_txt & Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value.ToString & vbTab
                        If i = 6 Then wiersz_txt = wiersz_txt & Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value.ToString & vbTab
                        If i = 7 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 8 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 9 Then wiersz_txt = wiersz_txt & Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value.ToString & vbTab
                        If i = 10 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 11 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 12 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 13 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 14 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i = 15 Then wiersz_txt = wiersz_txt & CDec(Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value).ToString(InvariantCulture) & vbTab
                        If i >= 16 Then wiersz_txt = wiersz_txt & Form_Glowna.DGW_ListaPlikowM.Item(i, k).Value.ToString & vbTab
                    End If
                Next
                PlikTxt.WriteLine(wiersz_txt)
            Next

            '---------------------------------------------------------------'
            PlikTxt.WriteLine("DGV_Projekt")

            ' In gripper single mode, the sheet counts come from the SheetData template. Otherwise
            ' X is the column count of DGW_Arkusze and Y comes from its current cell.
            Dim X As Integer = 1
            Dim Y As Integer = 1
            If ImpositionState.IsGripperSingleMode Then
                X = SheetData.TemplateSheetsX
            Else
                X = Form_Glowna.DGW_Arkusze.ColumnCount
            End If
            If ImpositionState.IsGripperSingleMode Then
                Y = SheetData.TemplateSheetsY
            Else
                ' Val reads the leading number of the cell's text and yields 0 when there is none:
                ' "12" gives 12, "12 ark" also gives 12. The Double result is then rounded into
                ' the Integer Y. A missing current cell throws a NullReferenceException, which
                ' leads to the Catch.
                Y = Val(Form_Glowna.DGW_Arkusze.CurrentCell.Value)
            End If

            ' The auto-rearrange switch, then X and Y.
            PlikTxt.WriteLine(Form_Opcje.SB_PrzeskladajAuto.Value & vbTab & X & vbTab & Y)
            ' Net width, net height and left bleed are in InvariantCulture, followed by the cell
            ' columns and rows. The Enabled state of four mode buttons comes next, then the
            ' Checked state of those same four, then Enabled and Checked of the fifth button, then
            ' the bleed-preview state.
            PlikTxt.WriteLine(Form_Glowna.NUD_HNetto_i.Value.ToString(InvariantCulture) & vbTab & Form_Glowna.NUD_VNetto_i.Value.ToString(InvariantCulture) & vbTab & Form_Glowna.NUD_Sl_i.Value.ToString(InvariantCulture) & vbTab & Form_Glowna.NUD_UzytkiKolumny.Value & vbTab & Form_Glowna.NUD_UzytkiWiersze.Value & vbTab & Form_Glowna.ButtonX_DwustronnyPelnyB.Enabled & vbTab & Form_Glowna.ButtonX_Jednostronny.Enabled & vbTab & Form_Glowna.ButtonX_DwustronnyNiepelnyB.Enabled & vbTab & Form_Glowna.ButtonX_DwustronnyNiepelnyC.Enabled & vbTab & Form_Glowna.ButtonX_DwustronnyPelnyB.Checked & vbTab & Form_Glowna.ButtonX_Jednostronny.Checked & vbTab & Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked & vbTab & Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked & vbTab & Form_Glowna.ButtonX_DwustronnyPelnyC.Enabled & vbTab & Form_Glowna.ButtonX_DwustronnyPelnyC.Checked & vbTab & Form_Glowna.btn_PokazSpadyI.Checked)

            Dim DGV_Projekt_Fraza As String = ""
            Dim DGV_Projekt_Fraza1 As String = ""
            Dim DGV_Projekt_Fraza2 As String = ""
            Dim DGV_Projekt_Fraza3 As String = ""

            ' Writes one line per cell per sheet, with the sheet as the outer loop, then rows,
            ' then columns. For example, X = 4 with 3 rows and 2 columns writes 24 lines.
            For o = 1 To X
                For k = 1 To Convert.ToInt32(Form_Glowna.NUD_UzytkiWiersze.Value)
                    For i = 1 To Convert.ToInt32(Form_Glowna.NUD_UzytkiKolumny.Value)
                        ProgressBarX2.Value = ProgressBarX2.Value + 1
                        LabelX1.Text = CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100) & " %"
                        If ImpositionState.IsRotated = True Then
                            PlikTxt.Close()
                            If File.Exists(nazwa_pliku) Then File.Delete(nazwa_pliku)
                            If Zamknij = True Then
                                Me.Close()
                            End If
                            GoTo Done
                        End If
                        DGV_Projekt_Fraza1 = ImpositionState.FoldMarkFlagGrid(i, k, o, 0)
                        DGV_Projekt_Fraza2 = ImpositionState.CutMarkFlagGrid(i, k, o, 0)
                        DGV_Projekt_Fraza3 = ImpositionState.MarkLabelGrid(i, k, o, 0)
                        PlikTxt.WriteLine(DGV_Projekt_Fraza1 & vbTab & DGV_Projekt_Fraza2 & vbTab & DGV_Projekt_Fraza3)

                    Next
                Next
            Next
            For o = 1 To X
                For k = 1 To Convert.ToInt32(Form_Glowna.NUD_UzytkiWiersze.Value)
                    For i = 1 To Convert.ToInt32(Form_Glowna.NUD_UzytkiKolumny.Value)
                        ProgressBarX2.Value = ProgressBarX2.Value + 1
                        LabelX1.Text = CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100) & " %"
                        If ImpositionState.IsRotated = True Then
                            PlikTxt.Close()
                            If File.Exists(nazwa_pliku) Then File.Delete(nazwa_pliku)
                            If Zamknij = True Then
                                Me.Close()
                            End If
                            GoTo Done
                        End If
                        ' Same three values as the loop above, but from layer 1 of each grid.
                        DGV_Projekt_Fraza1 = ImpositionState.FoldMarkFlagGrid(i, k, o, 1)
                        DGV_Projekt_Fraza2 = ImpositionState.CutMarkFlagGrid(i, k, o, 1)
                        DGV_Projekt_Fraza3 = ImpositionState.MarkLabelGrid(i, k, o, 1)
                        PlikTxt.WriteLine(DGV_Projekt_Fraza1 & vbTab & DGV_Projekt_Fraza2 & vbTab & DGV_Projekt_Fraza3)

                    Next
                Next
            Next


            PlikTxt.WriteLine(X & vbTab & Val(Form_Glowna.DGW_Arkusze.CurrentCell.Value))
            ' The equal-bleeds checkbox, followed by the left, right, top and bottom bleed values
            ' in InvariantCulture.
            PlikTxt.WriteLine(Form_Glowna.ChB_SpadyRowne_i.Checked & vbTab & Form_Glowna.NUD_Sl_i.Value.ToString(InvariantCulture) & vbTab & Form_Glowna.NUD_Sp_i.Value.ToString(InvariantCulture) & vbTab & Form_Glowna.NUD_Sg_i.Value.ToString(InvariantCulture) & vbTab & Form_Glowna.NUD_Sd_i.Value.ToString(InvariantCulture))
            ' A constant False field, followed by the preview-mode flag.
            PlikTxt.WriteLine(False & vbTab & SettingsExporter.IsPreviewMode)
            '---------------------------------------------------------------'

            PlikTxt.WriteLine("bezpiecznik_dgv_projekt")
            ' The column and row counts are repeated here. The block that follows has 2 * columns
            ' + 2 * rows lines: for each of layers 0 and 1, one line per column, then for each
            ' layer one line per row.
            PlikTxt.WriteLine(Form_Glowna.NUD_UzytkiKolumny.Value & vbTab & Form_Glowna.NUD_UzytkiWiersze.Value)
            For o = 0 To 1
                For i = 1 To Convert.ToInt32(Form_Glowna.NUD_UzytkiKolumny.Value)
                    ' Per-column scale and width in InvariantCulture, plus the column lock value.
                    ' The columns are indexed from 1 and the layers are 0 and 1.
                    DGV_Projekt_Fraza1 = ImpositionState.ScaleGrid(i, o).ToString(InvariantCulture)
                    DGV_Projekt_Fraza2 = ImpositionState.CellWidthGrid(i, o).ToString(InvariantCulture)
                    DGV_Projekt_Fraza3 = ImpositionState.ColumnLockedGrid(i, o)
                    PlikTxt.WriteLine(DGV_Projekt_Fraza1 & vbTab & DGV_Projekt_Fraza2 & vbTab & DGV_Projekt_Fraza3)
                Next
            Next
            For o = 0 To 1
                For k = 1 To Convert.ToInt32(Form_Glowna.NUD_UzytkiWiersze.Value)
                    ' Per-row offset and height in InvariantCulture, plus the row lock value, in
                    ' the same layer order as the column block.
                    DGV_Projekt_Fraza1 = ImpositionState.OffsetGrid(k, o).ToString(InvariantCulture)
                    DGV_Projekt_Fraza2 = ImpositionState.CellHeightGrid(k, o).ToString(InvariantCulture)
                    DGV_Projekt_Fraza3 = ImpositionState.CellLockedGrid(k, o)
                    PlikTxt.WriteLine(DGV_Projekt_Fraza1 & vbTab & DGV_Projekt_Fraza2 & vbTab & DGV_Projekt_Fraza3)
                Next
            Next
            '---------------------------------------------------------------'
            PlikTxt.WriteLine("DGW_Arkusze")
            ' The column and row counts, then an empty line, then the net size, the two bleed
            ' values on each axis and the equal-bleeds state for the second page set.
            PlikTxt.WriteLine(Form_Glowna.NUD_UzytkiKolumny.Value & vbTab & Form_Glowna.NUD_UzytkiWiersze.Value)
            PlikTxt.WriteLine("")
            PlikTxt.WriteLine(Form_Glowna.NUD_HNetto_m.Value.ToString(InvariantCulture) & vbTab & Form_Glowna.NUD_VNetto_m.Value.ToString(InvariantCulture) & vbTab & Form_Glowna.NUD_Sz_m.Value.ToString(InvariantCulture) & vbTab & Form_Glowna.NUD_Sw_m.Value.ToString(InvariantCulture) & vbTab & Form_Glowna.NUD_Sg_m.Value.ToString(InvariantCulture) & vbTab & Form_Glowna.NUD_Sd_m.Value.ToString(InvariantCulture) & vbTab & Form_Glowna.ChB_SpadyRowne_m.Checked)
            ' The checked state of five buttons in a fixed order, tab-separated.
            PlikTxt.WriteLine(Form_Glowna.ButtonX_2.Checked & vbTab & Form_Glowna.ButtonX_4.Checked & vbTab & Form_Glowna.ButtonX_8.Checked & vbTab & Form_Glowna.ButtonX_12.Checked & vbTab & Form_Glowna.ButtonX_16.Checked)
            ' The selected item of the folding scheme combo box. If nothing is selected, WriteLine
            ' receives Nothing and writes an empty line.
            PlikTxt.WriteLine(Form_Glowna.CBox_SchematFalcowania.SelectedItem)
            ' Grid step and row count, both taken from SettingsExporter.
            PlikTxt.WriteLine(SettingsExporter.GridStep & vbTab & SettingsExporter.RowCount)
            PlikTxt.WriteLine(Form_Glowna.BI_KlejonaAOA.Checked & vbTab & Form_Glowna.BI_ZeszytowaAWA.Checked & vbTab & Form_Glowna.BI_SzytoKlejona.Checked & vbTab & Form_Glowna.BI_KlejonaANA.Checked & vbTab & Form_Glowna.BI_StronyPowielone.Checked & vbTab & Form_Glowna.BI_ZeszytowaANA.Checked & vbTab & Form_Glowna.BI_4Powielone.Checked & vbTab & Form_Glowna.BI_KartkiPowieloneK.Checked & vbTab & Form_Glowna.BI_SzytoKlejona4.Checked)

            '---------------------------------------------------------------'

            PlikTxt.WriteLine("Skladka")
            ' The row count of DataGridView_Skladka_M is followed by one line per row.
            PlikTxt.WriteLine(Form_Glowna.DataGridView_Skladka_M.RowCount)

            For k = 0 To (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)
                ProgressBarX2.Value = ProgressBarX2.Value + 1
                LabelX1.Text = CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100) & " %"
                If ImpositionState.IsRotated = True Then
                    PlikTxt.Close()
                    If File.Exists(nazwa_pliku) Then File.Delete(nazwa_pliku)
                    If Zamknij = True Then
                        Me.Close()
                    End If
                    GoTo Done
                End If
                wiersz_txt = ""
                For i = 0 To (Form_Glowna.DataGridView_Skladka_M.ColumnCount - 1)
                    ' Every column except index 1 is written as text or as null, using the same
                    ' Nothing comparison as in the file grids.
                    If i <> 1 Then
                        If Form_Glowna.DataGridView_Skladka_M.Item(i, k).Value = Nothing Then
                            wiersz_txt = wiersz_txt & "null" & vbTab
                        Else
                            wiersz_txt = wiersz_txt & Form_Glowna.DataGridView_Skladka_M.Item(i, k).Value.ToString & vbTab
                        End If
                    End If
                    ' Column 1 is reduced to a marker: a cell equal to the localized txtNie text
                    ' becomes null, and any other value becomes x.
                    If i = 1 Then
                        If Form_Glowna.DataGridView_Skladka_M.Item(i, k).Value = My.Resources.ResourceStrings.txtNie Then
                            wiersz_txt = wiersz_txt & "null" & vbTab
                        Else
                            wiersz_txt = wiersz_txt & "x" & vbTab
                        End If
                    End If
                Next
                PlikTxt.WriteLine(wiersz_txt)
            Next


            ' The rotation grid follows the previous rows directly with its own row count and has
            ' no marker line. Cells are written as text or as null.
            PlikTxt.WriteLine(Form_Glowna.DataGridView_Obroty_M.RowCount)

            For k = 0 To (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)
                ProgressBarX2.Value = ProgressBarX2.Value + 1
                LabelX1.Text = CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100) & " %"
                If ImpositionState.IsRotated = True Then
                    PlikTxt.Close()
                    If File.Exists(nazwa_pliku) Then File.Delete(nazwa_pliku)
                    If Zamknij = True Then
                        Me.Close()
                    End If
                    GoTo Done
                End If
                wiersz_txt = ""
                For i = 0 To (Form_Glowna.DataGridView_Obroty_M.ColumnCount - 1)
                    If Form_Glowna.DataGridView_Obroty_M.Item(i, k).Value = Nothing Then
                        wiersz_txt = wiersz_txt & "null" & vbTab
                    Else
                        wiersz_txt = wiersz_txt & Form_Glowna.DataGridView_Obroty_M.Item(i, k).Value.ToString & vbTab
                    End If
                Next
                PlikTxt.WriteLine(wiersz_txt)
            Next


            ' Collects the zero-based indexes of the rows whose skosnie_m cell equals txtNie, each
            ' index followed by a tab. For example, rows 0 and 2 give 0, tab, 2, tab. With no
            ' matching rows, an empty line is written.
            Dim wiersz_do_wiersza As String = ""
            For k = 0 To (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)
                ProgressBarX2.Value = ProgressBarX2.Value + 1
                LabelX1.Text = CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100) & " %"
                If ImpositionState.IsRotated = True Then
                    PlikTxt.Close()
                    If File.Exists(nazwa_pliku) Then File.Delete(nazwa_pliku)
                    If Zamknij = True Then
                        Me.Close()
                    End If
                    GoTo Done
                End If
                If Form_Glowna.DataGridView_Skladka_M.Item("skosnie_m", k).Value = My.Resources.ResourceStrings.txtNie Then
                    wiersz_do_wiersza = wiersz_do_wiersza & k & vbTab
                End If
            Next
            PlikTxt.WriteLine(wiersz_do_wiersza)
            ' The distance value is written with a unit suffix. The suffix is MB when the selected
            ' brand's symbol equals BrandB's symbol, and GEM otherwise.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                PlikTxt.WriteLine(Form_Opcje.NUD_Odstep12.Value & " MB")
            Else
                PlikTxt.WriteLine(Form_Opcje.NUD_Odstep12.Value & " GEM")
            End If

            '------------------------------------------------'
            PlikTxt.WriteLine("Kolory_m")
            ' The colour section repeats the row count. Only one progress tick and one cancel
            ' check cover the whole section, before its rows are written.
            PlikTxt.WriteLine(Form_Glowna.DataGridView_Skladka_M.RowCount)
            ProgressBarX2.Value = ProgressBarX2.Value + 1
            LabelX1.Text = CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100) & " %"
            If ImpositionState.IsRotated = True Then
                PlikTxt.Close()
                If File.Exists(nazwa_pliku) Then File.Delete(nazwa_pliku)
                If Zamknij = True Then
                    Me.Close()
                End If
                GoTo Done
            End If
            For k = 0 To (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)
                wiersz_do_wiersza = ""


                For i = 0 To (Form_Glowna.DataGridView_Skladka_M.ColumnCount - 1)
                    ' Each cell's background colour is written by Color.Name. Known colours give
                    ' their name, and other colours give their ARGB value as eight hex digits.
                    ' Every cell is followed by a tab.
                    wiersz_do_wiersza = wiersz_do_wiersza & Form_Glowna.DataGridView_Skladka_M.Item(i, k).Style.BackColor.Name.ToString & vbTab
                Next
                PlikTxt.WriteLine(wiersz_do_wiersza)
            Next
            ' The order of these calls fixes the order of the sections they write to the file.
            ' Each call appends to the same open writer.
            SettingsExporter.WriteNettoSettings(PlikTxt)
            SettingsExporter.WriteBruttoSettings(PlikTxt)
            SettingsExporter.WritePaserSettings(PlikTxt)
            SettingsExporter.WriteDescriptionSettings(PlikTxt)
            SettingsExporter.WriteEdgeStripSettings(PlikTxt)
            SettingsExporter.WriteMarginSettings(PlikTxt)
            SettingsExporter.WriteCropMarks(PlikTxt)
            SettingsExporter.WriteFoldingSettings(PlikTxt)
            SettingsExporter.WriteReductionSettings(PlikTxt)
            SettingsExporter.WriteSignatureSettings(PlikTxt)
            SettingsExporter.WriteMainWindowSettings(PlikTxt)
            SettingsExporter.WriteCropSettings(PlikTxt)
            SettingsExporter.WriteHeader(PlikTxt)
            SettingsExporter.WriteBruttoPaserSettings(PlikTxt)
            SettingsExporter.WriteCustomMarks(PlikTxt)

            PlikTxt.WriteLine("FazaBig_i_Linii")
            ' The mode flag is written first, and the template block below is written only when it
            ' is True. A file saved in the other mode therefore ends, on this function's side,
            ' right after this line.
            PlikTxt.WriteLine(ImpositionState.IsGripperSingleMode)
            If ImpositionState.IsGripperSingleMode Then
                Dim ba As Integer
                ' The template width and height are each written on their own line. They are
                ' followed by the page counts, the sheet count and the double-sided and mirrored
                ' flags on one line.
                PlikTxt.WriteLine(SheetData.TemplateWidth)
                PlikTxt.WriteLine(SheetData.TemplateHeight)
                PlikTxt.WriteLine(SheetData.FrontPageCount & vbTab & SheetData.BackPageCount & vbTab & SheetData.SheetCount & vbTab & SheetData.DoubleSided & vbTab & SheetData.Mirrored)

                For i = 0 To SheetData.EnabledA.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledA.GetLength(1) - 1
                        ' Each line holds the flag value immediately followed by the first index,
                        ' then a tab and the second index. For example, True at (2, 3) gives
                        ' True2, tab, 3. Layer 0 of every array is written before layer 1, and the
                        ' arrays are written in order from EnabledA to EnabledH.
                        PlikTxt.WriteLine(SheetData.EnabledA(i, k, 0) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledA.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledA.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledA(i, k, 1) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledB.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledB.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledB(i, k, 0) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledB.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledB.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledB(i, k, 1) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledC.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledC.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledC(i, k, 0) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledC.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledC.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledC(i, k, 1) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledD.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledD.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledD(i, k, 0) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledD.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledD.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledD(i, k, 1) & "" & i & vbTab & k & "")
                    Next
                Next
                DGV_Projekt_Fraza1 = ""
                For i = 0 To SheetData.EnabledE.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledE.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledE(i, k, 0) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledE.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledE.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledE(i, k, 1) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledF.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledF.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledF(i, k, 0) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledF.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledF.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledF(i, k, 1) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledG.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledG.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledG(i, k, 0) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledG.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledG.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledG(i, k, 1) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledH.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledH.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledH(i, k, 0) & "" & i & vbTab & k & "")
                    Next
                Next
                For i = 0 To SheetData.EnabledH.GetLength(0) - 1
                    For k = 0 To SheetData.EnabledH.GetLength(1) - 1
                        PlikTxt.WriteLine(SheetData.EnabledH(i, k, 1) & "" & i & vbTab & k & "")
                    Next
                Next
                ba = 0
                For i = 0 To SheetData.PlacementsH.GetLength(0) - 1
                    For k = 0 To SheetData.PlacementsH.GetLength(1) - 1
                        For o = 0 To SheetData.PlacementsH.GetLength(2) - 1
                            ' The last index always runs from 1 to 10, whatever the array's fourth
                            ' dimension is. The first three dimensions follow the array's own
                            ' sizes.
                            For ba = 1 To 10
                                DGV_Projekt_Fraza1 = SheetData.PlacementsH(i, k, o, ba)
                                DGV_Projekt_Fraza2 = SheetData.PrimaryRotationH(i, k, o, ba)
                                DGV_Projekt_Fraza3 = SheetData.SecondaryRotationH(i, k, o, ba)
                                ' Each line holds the placement, the primary rotation and the
                                ' secondary rotation. The secondary rotation is followed directly
                                ' by the indexes i, k, o and ba, separated by tabs.
                                PlikTxt.WriteLine(DGV_Projekt_Fraza1 & vbTab & DGV_Projekt_Fraza2 & vbTab & DGV_Projekt_Fraza3 & "" & i & vbTab & k & vbTab & o & vbTab & ba & "")
                            Next
                        Next
                    Next
                Next
                ' The placement arrays are written in the order H, G, F, E, D, B, A, C. This
                ' differs from the A to H order used for the Enabled arrays above.
                For i = 0 To SheetData.PlacementsG.GetLength(0) - 1
                    For k = 0 To SheetData.PlacementsG.GetLength(1) - 1
                        For o = 0 To SheetData.PlacementsG.GetLength(2) - 1
                            For ba = 1 To 10
                                DGV_Projekt_Fraza1 = SheetData.PlacementsG(i, k, o, ba)
                                DGV_Projekt_Fraza2 = SheetData.PrimaryRotationG(i, k, o, ba)
                                DGV_Projekt_Fraza3 = SheetData.SecondaryRotationG(i, k, o, ba)
                                PlikTxt.WriteLine(DGV_Projekt_Fraza1 & vbTab & DGV_Projekt_Fraza2 & vbTab & DGV_Projekt_Fraza3 & "" & i & vbTab & k & vbTab & o & vbTab & ba & "")
                            Next
                        Next
                    Next
                Next
                For i = 0 To SheetData.PlacementsF.GetLength(0) - 1
                    For k = 0 To SheetData.PlacementsF.GetLength(1) - 1
                        For o = 0 To SheetData.PlacementsF.GetLength(2) - 1
                            For ba = 1 To 10
                                DGV_Projekt_Fraza1 = SheetData.PlacementsF(i, k, o, ba)
                                DGV_Projekt_Fraza2 = SheetData.PrimaryRotationF(i, k, o, ba)
                                DGV_Projekt_Fraza3 = SheetData.SecondaryRotationF(i, k, o, ba)
                                PlikTxt.WriteLine(DGV_Projekt_Fraza1 & vbTab & DGV_Projekt_Fraza2 & vbTab & DGV_Projekt_Fraza3 & "" & i & vbTab & k & vbTab & o & vbTab & ba & "")
                            Next
                        Next
                    Next
                Next
                For i = 0 To SheetData.PlacementsE.GetLength(0) - 1
                    For k = 0 To SheetData.PlacementsE.GetLength(1) - 1
                        For o = 0 To SheetData.PlacementsE.GetLength(2) - 1
                            For ba = 1 To 10
                                DGV_Projekt_Fraza1 = SheetData.PlacementsE(i, k, o, ba)
                                DGV_Projekt_Fraza2 = SheetData.PrimaryRotationE(i, k, o, ba)
                                DGV_Projekt_Fraza3 = SheetData.SecondaryRotationE(i, k, o, ba)
                                PlikTxt.WriteLine(DGV_Projekt_Fraza1 & vbTab & DGV_Projekt_Fraza2 & vbTab & DGV_Projekt_Fraza3 & "" & i & vbTab & k & vbTab & o & vbTab & ba & "")
                            Next
                        Next
                    Next
                Next
                For i = 0 To SheetData.PlacementsD.GetLength(0) - 1
                    For k = 0 To SheetData.PlacementsD.GetLength(1) - 1
                        For o = 0 To SheetData.PlacementsD.GetLength(2) - 1
                            For ba = 1 To 10
                                DGV_Projekt_Fraza1 = SheetData.PlacementsD(i, k, o, ba)
                                DGV_Projekt_Fraza2 = SheetData.PrimaryRotationD(i, k, o, ba)
                                DGV_Projekt_Fraza3 = SheetData.SecondaryRotationD(i, k, o, ba)
                                PlikTxt.WriteLine(DGV_Projekt_Fraza1 & vbTab & DGV_Projekt_Fraza2 & vbTab & DGV_Projekt_Fraza3 & "" & i & vbTab & k & vbTab & o & vbTab & ba & "")
                            Next
                        Next
                    Next
                Next
                For i = 0 To SheetData.PlacementsB.GetLength(0) - 1
                    For k = 0 To SheetData.PlacementsB.GetLength(1) - 1
                        For o = 0 To SheetData.PlacementsB.GetLength(2) - 1
                            For ba = 1 To 10
                                DGV_Projekt_Fraza1 = SheetData.PlacementsB(i, k, o, ba)
                                DGV_Projekt_Fraza2 = SheetData.PrimaryRotationB(i, k, o, ba)
                                DGV_Projekt_Fraza3 = SheetData.SecondaryRotationB(i, k, o, ba)
                                PlikTxt.WriteLine(DGV_Projekt_Fraza1 & vbTab & DGV_Projekt_Fraza2 & vbTab & DGV_Projekt_Fraza3 & "" & i & vbTab & k & vbTab & o & vbTab & ba & "")
                            Next
                        Next
                    Next
                Next
                For i = 0 To SheetData.PlacementsA.GetLength(0) - 1
                    For k = 0 To SheetData.PlacementsA.GetLength(1) - 1
                        For o = 0 To SheetData.PlacementsA.GetLength(2) - 1
                            For ba = 1 To 10
                                DGV_Projekt_Fraza1 = SheetData.PlacementsA(i, k, o, ba)
                                DGV_Projekt_Fraza2 = SheetData.PrimaryRotationA(i, k, o, ba)
                                DGV_Projekt_Fraza3 = SheetData.SecondaryRotationA(i, k, o, ba)
                                PlikTxt.WriteLine(DGV_Projekt_Fraza1 & vbTab & DGV_Projekt_Fraza2 & vbTab & DGV_Projekt_Fraza3 & "" & i & vbTab & k & vbTab & o & vbTab & ba & "")
                            Next
                        Next
                    Next
                Next
                For i = 0 To SheetData.PlacementsC.GetLength(0) - 1
                    For k = 0 To SheetData.PlacementsC.GetLength(1) - 1
                        For o = 0 To SheetData.PlacementsC.GetLength(2) - 1
                            For ba = 1 To 10
                                DGV_Projekt_Fraza1 = SheetData.PlacementsC(i, k, o, ba)
                                DGV_Projekt_Fraza2 = SheetData.PrimaryRotationC(i, k, o, ba)
                                DGV_Projekt_Fraza3 = SheetData.SecondaryRotationC(i, k, o, ba)
                                PlikTxt.WriteLine(DGV_Projekt_Fraza1 & vbTab & DGV_Projekt_Fraza2 & vbTab & DGV_Projekt_Fraza3 & "" & i & vbTab & k & vbTab & o & vbTab & ba & "")
                            Next
                        Next
                    Next
                Next
                ' Last in the template block: the active sheet index, then the left bleed in
                ' InvariantCulture.
                PlikTxt.WriteLine(ImpositionState.ActiveSheetIndex)
                PlikTxt.WriteLine(Form_Glowna.NUD_Sl_i.Value.ToString(InvariantCulture))
            End If

            ' This point is reached only after every section has been written without a cancel or
            ' an exception.
            Windows.Forms.Cursor.Current = Cursors.Default
            wynik1 = True
            ' The saved path is kept in ImpositionState.ExportFileSuffix. When it is not empty,
            ' the quick-save button is enabled and the ribbon title shows the file name without
            ' its extension, plus the printer and colour profile names.
            ImpositionState.ExportFileSuffix = nazwa_pliku
            If Not ImpositionState.ExportFileSuffix = "" Then
                Form_Glowna.ButtonItem_ZapiszUstawienia2.Enabled = True
                Form_Glowna.RibbonControl1.TitleText = "Prinera - " & IO.Path.GetFileNameWithoutExtension(ImpositionState.ExportFileSuffix) & " " & My.Resources.ResourceStrings.txtRozmiar_pola_zadruku & vbTab & ImpositionState.PrinterProfileName & " × " & ImpositionState.ColorProfileName
            Else
                Form_Glowna.ButtonItem_ZapiszUstawienia2.Enabled = False
            End If
            ' The recent-project list is updated only for these two source tabs, with a different
            ' suffix for each: " | " for the first MRU node and a single space for the save
            ' button. Saves started from any other tab leave the list unchanged.
            If SettingsExporter.ActiveSourceTab = "RibbonBarMRU_FirstNode" Then
                Form_Glowna.Aktualizuj_liste_ostatnich_projektow(nazwa_pliku & " | ")
            End If
            If SettingsExporter.ActiveSourceTab = "ButtonItem_ZapiszUstawienia" Then
                Form_Glowna.Aktualizuj_liste_ostatnich_projektow(nazwa_pliku & " ")
            End If
            ' The writer is closed here, before the Finally block, so the file is complete when
            ' this block ends.
            PlikTxt.Close()
        Catch ex As Exception
            ' Any exception raised inside the Try shows a warning with the path, closes the
            ' writer, deletes the partial file and makes the function return False.
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & ": " & nazwa_pliku, My.Resources.ResourceStrings.txtOstrzezenie, "OK", "", "", "?"c, False)
            PlikTxt.Close()
            If File.Exists(nazwa_pliku) Then File.Delete(nazwa_pliku)
            wynik1 = False
        Finally
            ' Runs after success, after an error, and also after a cancel's GoTo Done leaves the
            ' Try. Closing a StreamWriter that is already closed has no effect.
            Windows.Forms.Cursor.Current = Cursors.Default
            PlikTxt.Close()
            If Zamknij = True Then
                Me.Close()
            End If
        End Try
        ' This line is reached after a finished save or a caught error, but a cancel skips it
        ' because GoTo Done jumps straight to the label.
        PlikTxt.Close()

Done:
        ' Returns wynik1, which is False only when the Catch block ran.
        Return wynik1
    End Function
#End Region

End Class
End Namespace
