' Checks the page total used for imposition and, only when the watermark flag is on, reports a
' problem or the resulting sheet counts on the main form. The total is the file list's row count,
' or GroupSize when the list is empty, and it is stored in SettingsExporter.RowTotal. Each failed
' check writes a warning to the panel and clears a local flag. If no check fails, the labels show
' counts built from FullGroupCount, ExtraSheets, FoldCount, BaseOffset, CursorIndex and PageCount,
' which this code only reads (except BaseOffset). The flag is returned so the caller knows whether
' the count passed.
Namespace Imposition
Partial Module LayoutCalculator

    ''' <summary>
    ''' Returns True untouched when the watermark flag is off, since no check runs then; otherwise
    ''' True only for a nonzero total that raised no warning.
    ''' </summary>
    Public Function ValidatePageCount() As Boolean
        'Warunki niezbedne do wygenerowania mozliwej ilosci skladek
        'nieparzysta ilosc stron
        'niepoprawna ilosc stron
        'ilosc stron nie podzielona na 4
        Dim switch_aktualizuj_txt As Boolean = True

        If App.Geometry.ImpositionState.IsWatermarkEnabled = True Then

            ' An empty list falls back to GroupSize, so the checks still have a total to test.
            If Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then
                SettingsExport.SettingsExporter.RowTotal = GroupSize
            Else
                SettingsExport.SettingsExporter.RowTotal = Form_Glowna.DGW_ListaPlikowM.RowCount
            End If


            ' Checks run in sequence and each later warning overwrites the panel text, so the last
            ' failing one is shown: 6 pages with one of these bindings shows the
            ' not-divisible-by-4 text, while 7 pages ends on the odd-count text.
            If ((SettingsExport.SettingsExporter.RowTotal Mod 4 <> 0) And (Form_Glowna.BI_SzytoKlejona.Checked Or Form_Glowna.BI_ZeszytowaANA.Checked Or Form_Glowna.BI_4Powielone.Checked Or Form_Glowna.BI_SzytoKlejona4.Checked)) Then
                Form_Glowna.PanelExM_podklad.Text = My.Resources.ResourceStrings.txtIlosc_stron_niepodzielna_przez_4
                switch_aktualizuj_txt = False
            End If
            ' Totals of 1 to 3 fail here; this binding set also includes BI_ZeszytowaAWA, and zero
            ' is left to the check below.
            If ((SettingsExport.SettingsExporter.RowTotal > 0) And (SettingsExport.SettingsExporter.RowTotal < 4) And (Form_Glowna.BI_ZeszytowaANA.Checked Or Form_Glowna.BI_ZeszytowaAWA.Checked Or Form_Glowna.BI_4Powielone.Checked Or Form_Glowna.BI_SzytoKlejona.Checked Or Form_Glowna.BI_SzytoKlejona4.Checked)) Then
                Form_Glowna.PanelExM_podklad.Text = My.Resources.ResourceStrings.txtIlosc_stron_mniejsza_4
                switch_aktualizuj_txt = False
            End If
            If (SettingsExport.SettingsExporter.RowTotal Mod 2 = 1) Then
                Form_Glowna.PanelExM_podklad.Text = My.Resources.ResourceStrings.txtIlosc_stron_nieparzysta
                switch_aktualizuj_txt = False
            End If
            ' A zero total clears the panel and returns False, but the undocking block below skips
            ' it because that block needs a nonzero total.
            If (SettingsExport.SettingsExporter.RowTotal = 0) Then
                Form_Glowna.PanelExM_podklad.Text = ""
                switch_aktualizuj_txt = False
            End If
            If ((SettingsExport.SettingsExporter.RowTotal <> 0) And (switch_aktualizuj_txt = True)) Then
                ' Default text is full sheets plus extra sheets; the binding checks below
                ' overwrite it, so the last matching option wins.
                Form_Glowna.Label4m_Text = My.Resources.ResourceStrings.txtIlosc_arkuszy & System.Drawing.Color.White.Name & My.Resources.ResourceStrings.txtP_N & System.Drawing.Color.RoyalBlue.Name
                Form_Glowna.Label_IloscPelnychArkuszy_M_Text = CStr(FullGroupCount) & " + " & CStr(ExtraSheets)

                If Form_Glowna.BI_SzytoKlejona.Checked = True Then
                    Form_Glowna.Label4m_Text = My.Resources.ResourceStrings.txtIlosc_skladek & System.Drawing.Color.White.Name & My.Resources.ResourceStrings.txtK_N & System.Drawing.Color.RoyalBlue.Name
                    Form_Glowna.Label_IloscPelnychArkuszy_M_Text = CStr(FoldCount) & " + " & CStr(BaseOffset) & System.Drawing.Color.DarkSlateGray.Name & My.Resources.ResourceStrings.txtStron.ToLower() & System.Drawing.Color.RoyalBlue.Name & " " & CStr(CursorIndex) & My.Resources.ResourceStrings.txtOkl
                End If
                If Form_Glowna.BI_SzytoKlejona4.Checked = True Then
                    Form_Glowna.Label4m_Text = My.Resources.ResourceStrings.txtIlosc_skladek & System.Drawing.Color.White.Name & My.Resources.ResourceStrings.txtK_N & System.Drawing.Color.RoyalBlue.Name
                    ' BaseOffset is not local, so this reassignment outlives the call.
                    If (CursorIndex > 0) Then BaseOffset = 1 Else BaseOffset = 0
                    ' Integer division, e.g. PageCount 40 with RowCount 2 gives 40 \ 8 = 5.
                    Form_Glowna.Label_IloscPelnychArkuszy_M_Text = CStr(PageCount \ (4 * SettingsExport.SettingsExporter.RowCount)) & " + " & CStr(BaseOffset) & System.Drawing.Color.DarkSlateGray.Name & My.Resources.ResourceStrings.txtStron.ToLower() & System.Drawing.Color.RoyalBlue.Name & " " & CStr(CursorIndex) & My.Resources.ResourceStrings.txtOkl
                End If
                ' / is floating division, so an odd PageCount such as 5 shows 2.5, whereas \
                ' truncates.
                If Form_Glowna.BI_StronyPowielone.Checked = True Then Form_Glowna.Label_IloscPelnychArkuszy_M_Text = CStr(PageCount / 2) & System.Drawing.Color.DarkSlateGray.Name & "..."
                If Form_Glowna.BI_4Powielone.Checked = True Then Form_Glowna.Label_IloscPelnychArkuszy_M_Text = CStr(PageCount \ 4) & System.Drawing.Color.DarkSlateGray.Name & "..."
                If Form_Glowna.BI_KartkiPowieloneK.Checked = True Then Form_Glowna.Label_IloscPelnychArkuszy_M_Text = CStr(PageCount / 2) & System.Drawing.Color.DarkSlateGray.Name & "..."
                If Form_Glowna.BI_4Powielone.Checked = True Then Form_Glowna.Label_IloscPelnychArkuszy_M_Text = CStr(PageCount \ 4) & System.Drawing.Color.DarkSlateGray.Name & "..."

                ' Enabled only when the list has rows, even if the total came from GroupSize.
                If Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then
                    Form_Glowna.ButtonX3_WykonajImpozycje_M.Enabled = False
                Else
                    Form_Glowna.ButtonX3_WykonajImpozycje_M.Enabled = True
                End If

            End If
            ' Any warning undocks TableLayoutPanelFortyEight and blocks the layout job.
            If ((SettingsExport.SettingsExporter.RowTotal <> 0) And (switch_aktualizuj_txt = False)) Then
                Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None
                Form_Glowna.ButtonX3_WykonajImpozycje_M.Enabled = False
            End If
            ' Repaints at once so the new texts, docking and button state are visible.
            Form_Glowna.Refresh()
        End If

        Return switch_aktualizuj_txt
    End Function

End Module
End Namespace
