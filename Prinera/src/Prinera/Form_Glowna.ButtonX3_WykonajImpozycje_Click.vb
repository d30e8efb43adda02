' Runs the imposition job when any of the three execute buttons is clicked. The handler first sets
' up shared state: the number of generation passes, a default merge checkbox and the
' page-selection flags, and it checks where description markers can go. It then branches on the
' active source tab (lookups 71346 and 71436). Each branch asks its own confirmation questions,
' may take an output file name through SaveFileDialog1, and calls
' Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE once per pass, disposing that form after each
' call. Data moves through shared ImpositionState and SettingsExporter members rather than
' parameters, so the order of the setup steps matters.
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET

Imports DevComponents.DotNetBar.SuperGrid

Imports System.IO
Imports Infralution.Licensing
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports System.Management
Imports SettingsExport
Imports App.Geometry
Imports Imposition

Namespace Prinera
Partial Public Class Form_Glowna
   Inherits DevComponents.DotNetBar.Office2007RibbonForm
   ''' <summary>
   ''' One handler serves all three execute buttons, so every path below must work the same
   ''' whichever button was pressed. A cancelled question either jumps to koniec or leaves with Exit
   ''' Sub. Both skip the final Refresh.
   ''' </summary>
   Private Sub ButtonX3_WykonajImpozycje_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX3_WykonajImpozycje_I.Click, ButtonX3_WykonajImpozycje_M.Click, ButtonX3_WykonajImpozycje.Click
      ' IsRotated is cleared at the start because it is read after generation to decide whether to
      ' leave before the cursor is reset.
      ImpositionState.IsRotated = False
      ' The pass count is computed here from the current IsSplitPages value, before IsSplitPages
      ' is cleared further down. With the summary switch on and split pages off, generation runs
      ' twice; otherwise it runs once.
      If SB_DodajSummary.Value = True And Not ImpositionState.IsSplitPages Then ' juz teraz informacja musi byc przlaczana
         ilosc_przebiegow = 2
      Else
         ilosc_przebiegow = 1
      End If
      ' If none of the seven merge options on Form_LaczeniePlikow is ticked, ChB_1 is ticked so
      ' that generation always has a merge mode.
      If Not Form_LaczeniePlikow.ChB_1.Checked And Not Form_LaczeniePlikow.ChB_1O.Checked And Not Form_LaczeniePlikow.ChB_1A.Checked And Not Form_LaczeniePlikow.ChB_A.Checked And Not Form_LaczeniePlikow.ChB_AO.Checked And Not Form_LaczeniePlikow.ChB_1AO.Checked And Not Form_LaczeniePlikow.ChB_O.Checked Then
         Form_LaczeniePlikow.ChB_1.Checked = True
      End If
      Dim flaga_blad As Boolean = False
      ' Each enabled description position needs at least 2 units of its matching margin or strip.
      ' Any position that lacks room sets the error flag. The three checks only ever set the flag
      ' and never clear it.
      If ButtonX_ZnacznikiOpis.Checked = True And Znaczniki_Opis.chb_OpisNaGorze.Checked = True And ImpositionState.SheetOffsetY < 2 Then flaga_blad = True
      If ButtonX_ZnacznikiOpis.Checked = True And Znaczniki_Opis.chb_OpisNaWPionowej.Checked = True And SettingsExporter.XPosition < 2 Then flaga_blad = True
      If ButtonX_ZnacznikiOpis.Checked = True And Znaczniki_Opis.chb_OpisNaWPoziomej.Checked = True And SettingsExporter.StripHeightLimit < 2 Then flaga_blad = True

      If flaga_blad = True Then
         ' ShowMessageDialog returns the number of the button pressed. A return of 2 (the second
         ' button) aborts the job; any other answer continues even though the description may not
         ' fit.
         Dim odp As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtOpisNiemozliwy, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)
         If odp = 2 Then GoTo koniec
      End If

      ' Page selection on the tab given by lookup 71346 either comes from the range dialog or
      ' covers every sheet column.
      If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71346) Then
         If SB_PytajZakres2.Value = True Then
            ' The range dialog is shown only for non-duplex sheets with DigitalPrinterMode 0. In
            ' other cases the existing PageSelectionFlags are used unchanged.
            If Not ImpositionState.IsDuplexSheet And ImpositionState.DigitalPrinterMode = 0 Then ' uzytkownik chce zapytac o zakres i dla I gdy nie ma juz drukarki cyfrowej
               Dim dr As Integer = Form_ZakresArkuszy.ShowDialog() ' wybiera zakres
               If dr = System.Windows.Forms.DialogResult.Cancel Then
                  GoTo koniec
               End If
            End If
         Else
            ' The array is emptied and then sized to ColumnCount + 1, so index 0 is unused and the
            ' indexes match 1-based column numbers. With 3 columns it holds 4 entries, and entries
            ' 1 to 3 are set True.
            ReDim SettingsExporter.PageSelectionFlags(0)
            ReDim SettingsExporter.PageSelectionFlags(DGW_Arkusze.ColumnCount)
            ' The shared ImpositionState.PlatePageCount is the loop counter, so it is overwritten.
            ' After the loop it is left at ColumnCount + 1, for example 4 with 3 columns.
            For ImpositionState.PlatePageCount = 1 To DGW_Arkusze.ColumnCount
               SettingsExporter.PageSelectionFlags(ImpositionState.PlatePageCount) = True
            Next
         End If
      End If
      ' The same selection logic as above, for the lookup 71436 tab. Here the dialog is not
      ' limited by duplex or printer mode, and the count comes from the rows of
      ' DataGridView_Skladka_M.
      If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71436) Then
         If SB_PytajZakres2.Value = True Then
            Dim dr As Integer = Form_ZakresArkuszy.ShowDialog() ' wybiera zakres
            If dr = System.Windows.Forms.DialogResult.Cancel Then
               GoTo koniec
            End If
         Else
            ReDim SettingsExporter.PageSelectionFlags(0)
            ReDim SettingsExporter.PageSelectionFlags(DataGridView_Skladka_M.Rows.Count)
            ' PlatePageCount is overwritten in the same way and ends at the row count + 1.
            For ImpositionState.PlatePageCount = 1 To DataGridView_Skladka_M.Rows.Count
               SettingsExporter.PageSelectionFlags(ImpositionState.PlatePageCount) = True
            Next
         End If
      End If
      ' These run after page selection, so both see the final PageSelectionFlags.
      ObliczIloscGenerowanychPlikow(True)
      SettingsExporter.CleanOutputDirectory()

      LayoutCalculator.ForceSecondaryGrid = False
      ' Clearing IsSplitPages here has no effect on the pass count, which was already fixed at the
      ' top.
      ImpositionState.IsSplitPages = False
      ' A failed check shows a message and leaves with Exit Sub rather than GoTo, so Refresh is
      ' skipped as well.
      If Weryfikuj_przed_wykonaj() = False Then ' gdy zle nazwy to tu je zmieniam
         SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtBladWeryfikacji, My.Resources.ResourceStrings.txtOstrzezenie, 1, "", "", "?"c, False)
         Exit Sub
      End If
      SettingsExporter.DecorationsEnabled = False

      Okresl_Startowy_nazwa_testpdf_full()

      SettingsExporter.ErrorLevelSetting = "Start: "
      ' On this tab, every row of DataGridView_Skladka_M must contain the abbreviation of the
      ' selected brand in the column named by lookup 76618.
      If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71436) Then ' gdy skladamy tylko z magazynu
         Dim nazwamarki_pelnazostana As String = ""
         Dim las As Boolean = True
         ' Only the two brands compared here set an abbreviation. For any other symbol, the string
         ' keeps its initial value.
         If rm_Marki.Symbol = BrandC.Symbol Then
            nazwamarki_pelnazostana = My.Resources.ResourceStrings.skrotMC
         End If
         If rm_Marki.Symbol = BrandB.Symbol Then
            nazwamarki_pelnazostana = My.Resources.ResourceStrings.skrotMB
         End If
         Dim tresc_komunikatu As String = My.Resources.ResourceStrings.komunikat_o_skladce_z_inna_marka
         If DataGridView_Skladka_M.RowCount > 0 Then
            ' The shared OutputPageCount is the loop counter. The scan stops at the first row that
            ' lacks the abbreviation, and one such row is enough to trigger the question.
            For ImpositionState.OutputPageCount = 0 To DataGridView_Skladka_M.RowCount - 1
               If InStr(DataGridView_Skladka_M.Item(StringTable.LookupString(76618), ImpositionState.OutputPageCount).Value, nazwamarki_pelnazostana) = 0 Then
                  las = False
                  Exit For
               End If
            Next
         End If
         If las = False Then
            Dim ja As Integer = SettingsExporter.ShowMessageDialog(tresc_komunikatu & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)
            ' Button 1 accepts the mismatch. The save dialog then starts in the folder of the
            ' stored output path, with the overwrite prompt turned off. Any other answer cancels
            ' the whole job.
            If ja = 1 Then
               SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(ImpositionState.LastErrorCode)
               SaveFileDialog1.OverwritePrompt = False
               las = True
            Else
               las = False
               Exit Sub
            End If
         End If
         ' With the perfector switch enabled and on, the message is replaced and las is forced
         ' False, so a second question is always asked. This happens even when the brand scan
         ' passed.
         If SB_Perfector.Enabled = True And SB_Perfector.Value = True Then
            tresc_komunikatu = My.Resources.ResourceStrings.txtMontaz_z_marka_czolowa2
            las = False
         End If
         If las = False Then
            Dim ja As Integer = SettingsExporter.ShowMessageDialog(tresc_komunikatu & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)
            If ja = 1 Then
               SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(ImpositionState.LastErrorCode)
               SaveFileDialog1.OverwritePrompt = False
               las = True
            Else
               Exit Sub
            End If
         Else
            SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(ImpositionState.LastErrorCode)
            SaveFileDialog1.OverwritePrompt = False
         End If
      End If
      ' The stored file name is offered only when both option switches are on. Otherwise the
      ' dialog starts with an empty name.
      If Form_Opcje.SB_fraza2.Value And Form_Opcje.SB_fraza.Value Then
         SaveFileDialog1.FileName = System.IO.Path.GetFileName(ImpositionState.LastErrorCode)
      Else
         SaveFileDialog1.FileName = ""
      End If

      ' Generation on the lookup 71346 tab takes one of two paths, chosen by IsGripperSingleMode.
      If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71346) Then
         If Not ImpositionState.IsGripperSingleMode Then
            ' When the bleeds are not marked as equal, the four bleed values are compared in
            ' pairs. The first unequal pair asks one question, and flattirs then suppresses the
            ' rest. With Sd = Sg = 3 and Sl = Sp = 5, the first two pairs match and the third (Sd
            ' against Sl) asks. The last three checks are skipped.
            If Not ChB_SpadyRowne_i.Checked Then
               Dim flattirs As Boolean = True
               If NUD_Sd_i.Value <> NUD_Sg_i.Value And flattirs = True Then
                  Dim odp As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtAkcydensy_rozne_spady1 & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)
                  If odp = 2 Then GoTo koniec
                  flattirs = False
               End If
               If NUD_Sl_i.Value <> NUD_Sp_i.Value And flattirs = True Then
                  Dim odp As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtAkcydensy_rozne_spady1 & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)
                  If odp = 2 Then GoTo koniec
                  flattirs = False
               End If
               If NUD_Sd_i.Value <> NUD_Sl_i.Value And flattirs = True Then
                  Dim odp As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtAkcydensy_rozne_spady1 & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)
                  If odp = 2 Then GoTo koniec
                  flattirs = False
               End If
               If NUD_Sd_i.Value <> NUD_Sp_i.Value And flattirs = True Then
                  Dim odp As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtAkcydensy_rozne_spady1 & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)
                  If odp = 2 Then GoTo koniec
                  flattirs = False
               End If
               If NUD_Sg_i.Value <> NUD_Sl_i.Value And flattirs = True Then
                  Dim odp As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtAkcydensy_rozne_spady1 & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)
                  If odp = 2 Then GoTo koniec
                  flattirs = False
               End If
               If NUD_Sg_i.Value <> NUD_Sp_i.Value And flattirs = True Then
                  Dim odp As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtAkcydensy_rozne_spady1 & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)
                  If odp = 2 Then GoTo koniec
                  flattirs = False
               End If
            End If
            ImpositionState.IsRotated = False
            ' The active sheet index is saved here and put back after generation, so the selection
            ' that was in effect before the run is restored.
            Dim nr_wybranych_stron_zabieg As Integer = ImpositionState.ActiveSheetIndex
            SettingsExporter.ErrorLevelSetting = "Start: "
            ' Nothing can be generated when MergeCount is 0, so the job stops with a message.
            If SettingsExporter.MergeCount = 0 Then
               Dim odp As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txt_Zaden_zajety, My.Resources.ResourceStrings.txtKomunikat, 1, "", "", "?"c, False)
               Exit Sub
            End If
            SettingsExporter.DecorationsEnabled = False
            If SB_PytajONazwe2.Value = True Then
               SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(ImpositionState.LastErrorCode)
               SaveFileDialog1.FileName = System.IO.Path.GetFileName(ImpositionState.LastErrorCode)
               ' Cancelling the save dialog ends the job. If OK is pressed, the chosen path
               ' replaces the stored one and is used by generation.
               If SaveFileDialog1.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
                  GoTo koniec
               End If
               ImpositionState.LastErrorCode = SaveFileDialog1.FileName

               ' The output file is prepared only when both option switches are off. The loop
               ' retries until preparation succeeds and gives up only when the file is reported
               ' locked. A locked file ends the job without generating.
               If Form_Opcje.SB_fraza2.Value = False And Form_Opcje.SB_fraza.Value = False Then
                  Do Until ImpositionState.TryPrepareOutputFile(ImpositionState.LastErrorCode) = True
                     If ImpositionState.IsOutputFileLocked = True Then
                        Exit Do
                     End If
                  Loop
                  If ImpositionState.IsOutputFileLocked = True Then
                     GoTo koniec
                  End If
               End If

               ' Each pass calls the generator and then disposes Form_PasekWykonaj. The next pass
               ' therefore works with a fresh instance of that form.
               For przebieg = 1 To ilosc_przebiegow
                  Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(True)
                  Form_PasekWykonaj.Dispose()
               Next
            End If

            ' This block tests the opposite value of SB_PytajONazwe2, so it runs when no file name
            ' is asked for.
            If SB_PytajONazwe2.Value = False Then
               For przebieg = 1 To ilosc_przebiegow
                  Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(True)
                  Form_PasekWykonaj.Dispose()
               Next
            End If

            ImpositionState.ActiveSheetIndex = nr_wybranych_stron_zabieg
         End If
         ' In gripper single mode the file counts are calculated again before generation. A
         ' cancelled save dialog simply generates nothing, and no output-file preparation is done
         ' on this path.
         If ImpositionState.IsGripperSingleMode Then
            ImpositionState.IsRotated = False
            SettingsExporter.ErrorLevelSetting = "Start: "
            ObliczIloscGenerowanychPlikow(True)
            If SB_PytajONazwe2.Value = True Then
               SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(ImpositionState.LastErrorCode)
               SaveFileDialog1.FileName = System.IO.Path.GetFileName(ImpositionState.LastErrorCode)
               If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                  ImpositionState.LastErrorCode = SaveFileDialog1.FileName
                  For przebieg = 1 To ilosc_przebiegow
                     Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(True)
                     Form_PasekWykonaj.Dispose()
                  Next
               End If
            End If
            If SB_PytajONazwe2.Value = False Then
               For przebieg = 1 To ilosc_przebiegow
                  Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(True)
                  Form_PasekWykonaj.Dispose()
               Next
            End If
         End If
      End If

      ' Generation on the lookup 71436 tab is held back by three flags. All three must be True for
      ' output to be produced.
      If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71436) Then
         Dim bez_bledu_tabeli_stron As Boolean = True
         Dim bez_bledu_wybor_stron_montazowych_do_wykonania As Boolean = True
         Dim odp_pytanie_jesli_spad_dolny_rozny_od_gornego_ale_tylko_w_drukach_powielanych As Boolean = True
         ' An empty page table stops the job at once with a message.
         If ((tabela).RowCount = 0) Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtTabela_stron_pusta & StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtWykonanie_niemozliwe, My.Resources.ResourceStrings.txtOstrzezenie, 1, "", "", "?"c, False)
            bez_bledu_wybor_stron_montazowych_do_wykonania = False
            Exit Sub
         End If
         ObliczIloscGenerowanychPlikow(False)
         ' This applies when ButtonX_8 is on, the net height is less than the net width and
         ' repeated pages are chosen. If the two values Sz and Sw differ, a picture of the layout
         ' variant for the current LayoutCalculator mode is shown. The dialog's result is not
         ' read.
         If ButtonX_8.Checked And NUD_HNetto_m.Value < NUD_VNetto_m.Value And BI_StronyPowielone.Checked = True Then ' DLA DRUKU Sztywna i przy p
            If LayoutCalculator.Mode = komunikat_DO_PIONU_1 And NUD_Sz_m.Value <> NUD_Sw_m.Value Then
               Form_Wariant.PictureBox1.Image = My.Resources.Resources.wariant3
               Form_Wariant.ShowDialog()
            End If
            If LayoutCalculator.Mode = komunikat_DO_PIONU_2 And NUD_Sz_m.Value <> NUD_Sw_m.Value Then
               Form_Wariant.PictureBox1.Image = My.Resources.Resources.wariant4
               Form_Wariant.ShowDialog()
            End If
         End If
         bez_bledu_wybor_stron_montazowych_do_wykonania = True
         If (bez_bledu_wybor_stron_montazowych_do_wykonania = True) Then
            ' A value of Sw above 0 with any of the four binding types asks a three-button
            ' question. Button 1 resets Sw to 0 and continues. Button 2 keeps the value, focuses
            ' the field and continues. Button 3 focuses the field and blocks generation. Any other
            ' return leaves the flag True.
            If (NUD_Sw_m.Value > 0 And (BI_ZeszytowaAWA.Checked = True Or BI_ZeszytowaANA.Checked = True Or BI_4Powielone.Checked = True Or BI_SzytoKlejona.Checked = True)) Then
               Dim uu As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtFrez_wiekszy_od_0a, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, My.Resources.ResourceStrings.txtAnuluj, "?"c, False)
               If uu = 1 Then
                  NUD_Sw_m.Value = 0
                  bez_bledu_tabeli_stron = True
               End If
               If uu = 2 Then
                  bez_bledu_tabeli_stron = True
                  NUD_Sw_m.Focus()
               End If
               If uu = 3 Then
                  bez_bledu_tabeli_stron = False
                  NUD_Sw_m.Focus()
               End If
            End If
         Else
            bez_bledu_tabeli_stron = True
         End If
         If (bez_bledu_wybor_stron_montazowych_do_wykonania = True) Then
            ' Different top and bottom bleeds matter only for repeated pages. If they differ but
            ' repeated pages are off, the flag stays at its initial True.
            If NUD_Sg_m.Value <> NUD_Sd_m.Value Then
               If BI_StronyPowielone.Checked = True Then
                  ' The dialog's return value alone decides whether the bleed flag allows
                  ' generation.
                  If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtSpadDG_rozne_1 & StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtSpadDG_rozne_2 & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                     odp_pytanie_jesli_spad_dolny_rozny_od_gornego_ale_tylko_w_drukach_powielanych = True
                  Else
                     odp_pytanie_jesli_spad_dolny_rozny_od_gornego_ale_tylko_w_drukach_powielanych = False
                  End If
               End If
            Else
               odp_pytanie_jesli_spad_dolny_rozny_od_gornego_ale_tylko_w_drukach_powielanych = True
            End If
         End If
         If (bez_bledu_wybor_stron_montazowych_do_wykonania = True And bez_bledu_tabeli_stron = True And odp_pytanie_jesli_spad_dolny_rozny_od_gornego_ale_tylko_w_drukach_powielanych = True) Then
            ' In this branch the dialog is prefilled with both the folder and the file name of the
            ' stored path. A cancelled dialog produces no output but still reaches Refresh.
            If SB_PytajONazwe2.Value = True Then
               SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(ImpositionState.LastErrorCode)
               SaveFileDialog1.FileName = System.IO.Path.GetFileName(ImpositionState.LastErrorCode)
               If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                  ImpositionState.LastErrorCode = SaveFileDialog1.FileName

                  If Form_Opcje.SB_fraza2.Value = False And Form_Opcje.SB_fraza.Value = False Then
                     ' This uses the same retry-until-prepared loop as above, but here a locked
                     ' file leaves with Exit Sub.
                     Do Until ImpositionState.TryPrepareOutputFile(ImpositionState.LastErrorCode) = True
                        If ImpositionState.IsOutputFileLocked = True Then
                           Exit Do
                        End If
                     Loop
                     If ImpositionState.IsOutputFileLocked = True Then
                        Exit Sub
                     End If
                  End If

                  SettingsExporter.DecorationsEnabled = False
                  For przebieg = 1 To ilosc_przebiegow
                     Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(True)
                     Form_PasekWykonaj.Dispose()
                  Next
                  ' A WarningCount above 0 after generation means some items were not included, so
                  ' a warning is shown.
                  If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71436) And SettingsExporter.WarningCount > 0 Then
                     Dim r As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_wszystkie_ujete, My.Resources.ResourceStrings.txtOstrzezenie, 1, "", "", ChrW(&HF095), False)
                  End If
                  ' After a rotated run the handler returns at once. The cursor reset and Refresh
                  ' are not done.
                  If ImpositionState.IsRotated = True Then Exit Sub
                  Cursor.Current = Cursors.Default
               End If
            End If
            ' This is the generation path with no file-name question. It does not prepare the
            ' output file and uses the stored path as it is.
            If SB_PytajONazwe2.Value = False Then
               SettingsExporter.DecorationsEnabled = False
               For przebieg = 1 To ilosc_przebiegow
                  Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(True)
                  Form_PasekWykonaj.Dispose()
               Next
               If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71436) And SettingsExporter.WarningCount > 0 Then
                  Dim r As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_wszystkie_ujete, My.Resources.ResourceStrings.txtOstrzezenie, 1, "", "", ChrW(&HF095), False)
               End If
               If ImpositionState.IsRotated = True Then Exit Sub
               Cursor.Current = Cursors.Default
            End If
         End If
      End If
      ' Reached only on paths that did not exit or jump to koniec.
      Refresh()
koniec:
   End Sub
End Class
End Namespace
