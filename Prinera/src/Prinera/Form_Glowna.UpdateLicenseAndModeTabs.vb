' Sets up the main form's ribbon and layout controls from the license state and switches the form
' between its MONO and MULTI working modes. UpdateLicense fills the EvaluationMonitor variant,
' language and user fields, builds a start-page string from substrings of the variant, and resets
' the layout buttons to visible. A Select Case then hides button groups and fires commands whose
' Executed handlers switch the mode. Both mode handlers share SettingsExporter.ActiveSourceTab as
' a guard and only act when it differs from their own key, so UpdateLicense clears it first. Each
' handler repoints the shared tabela grid, copies mode-specific ImpositionState values and flips
' the Split_MonoMulti panels.
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Imaging
Imports DevComponents.DotNetBar
Imports DynamicPDF
Imports System.Drawing.Printing
Imports System.Management
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Drawing
Imports DevComponents.DotNetBar.SuperGrid
Imports Infralution.Licensing.Forms


Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Refreshes the license labels and decides which ribbon tabs and binding buttons stay visible,
    ''' then starts the matching mode through its command; the trial part runs first and the
    ''' licensed part only if the loaded flag is still True afterwards.
    ''' </summary>
    Public Sub UpdateLicense()
        EduLabelItem.Visible = False
        ' The trial label is shown only when no license is loaded, and it keeps that state even if
        ' the flag is forced to False further down.
        lbl_Trial.Visible = Not Infralution.Licensing.Forms.EvaluationMonitor.Licencja_Zaladowana
        If Not Infralution.Licensing.Forms.EvaluationMonitor.Licencja_Zaladowana Then
            ' Without a license, the variant defaults to the string at key 146388, so the
            ' start-page checks below test that string instead of license data.
            EvaluationMonitor.Lic_Wariant = StringTable.StringTable.LookupString(146388)
            ' For the user name matching key 146398, the limit is set to 31, which is at least 30,
            ' so the check below takes the demonstration-text branch.
            If Environment.UserName.ToLower = StringTable.StringTable.LookupString(146398) Then
                SettingsExport.SettingsExporter.PageCountLimit = 31
            End If
            ' Below 30 the label shows the remaining count, e.g. a PageCountLimit of 25 appends
            ' "5" to EndTrial; at 30 or more only the demonstration text is shown.
            If SettingsExport.SettingsExporter.PageCountLimit < 30 Then
                lbl_Trial.Text = My.Resources.ResourceStrings.EndTrial & CStr(30 - SettingsExport.SettingsExporter.PageCountLimit)
            Else
                lbl_Trial.Text = My.Resources.ResourceStrings.TrybDemonstracyjny
            End If
            Lbl_StatusLicencji.Text = EvaluationMonitor.LicencseStatus
        End If
        ' This runs after the trial block, so for the matching user with a loaded license neither
        ' block runs: the trial label stays hidden and the license fields are not filled in this
        ' call.
        If Environment.UserName.ToLower = StringTable.StringTable.LookupString(146398) Then
            EvaluationMonitor.Licencja_Zaladowana = False
        End If
        If EvaluationMonitor.Licencja_Zaladowana = True Then
            ' AuthenticationData is split on "•" into variant, language and user, e.g. "A•B•C"
            ' gives A, B and C; only the third field has a fallback.
            Dim splLicense As String() = My.Application.CurrentLicense.AuthenticationData.Split("•"c)
            EvaluationMonitor.Lic_Wariant = splLicense(0)
            EvaluationMonitor.Lic_Language = splLicense(1)
            Try
                ' A value with only two fields throws here and the catch leaves Lic_User empty
                ' instead of stopping the update.
                EvaluationMonitor.Lic_User = splLicense(2)
            Catch ex As Exception
                EvaluationMonitor.Lic_User = ""
            End Try
            Lbl_StatusLicencji.Text = EvaluationMonitor.LicencseStatus
            ' The splash screen is touched only while visible, and Refresh makes it repaint the
            ' user line at once during startup.
            If My.Forms.SplashScreen1.Visible Then
                My.Forms.SplashScreen1.Lbl_user.Text = My.Resources.ResourceStrings.txtLicencjadla & StringTable.StringTable.LookupString(46014) & EvaluationMonitor.Lic_User
                My.Forms.SplashScreen1.Refresh()
            End If
        End If
        ' Concatenates each of the three key strings found in the variant, in the order 2992,
        ' 56930, 6182. A variant containing two of them produces a combined string, which matches
        ' a Case only if it equals one of the other keys' strings; with no match, every item stays
        ' visible and no mode command is fired.
        Dim Strona_startowa As String = ""
        If InStr(EvaluationMonitor.Lic_Wariant, StringTable.StringTable.LookupString(2992)) > 0 Then Strona_startowa = StringTable.StringTable.LookupString(2992)
        If InStr(EvaluationMonitor.Lic_Wariant, StringTable.StringTable.LookupString(56930)) > 0 Then Strona_startowa += StringTable.StringTable.LookupString(56930)
        If InStr(EvaluationMonitor.Lic_Wariant, StringTable.StringTable.LookupString(6182)) > 0 Then Strona_startowa += StringTable.StringTable.LookupString(6182)
        ' Everything is made visible first so that items hidden by an earlier call are restored
        ' before the Select Case hides the groups for the current variant.
        Lbl_ArkuszeNieFalcowane.Visible = True
        BI_KlejonaANA.Visible = True
        BI_StronyPowielone.Visible = True
        BI_ZeszytowaANA.Visible = True
        BI_4Powielone.Visible = True
        BI_KartkiPowieloneK.Visible = True
        BI_SzytoKlejona4.Visible = True
        Lbl_ArkuszeFalcowane.Visible = True
        BI_KlejonaAOA.Visible = True
        BI_SzytoKlejona.Visible = True
        BI_ZeszytowaAWA.Visible = True
        RibbonTabItem_PRINERA.Visible = True
        RibbonTabItem_MULTI.Visible = True

        Select Case Strona_startowa
            Case StringTable.StringTable.LookupString(2992)
                RibbonTabItem_PRINERA.Visible = True
                RibbonTabItem_MULTI.Visible = False
                ' Clearing ActiveSourceTab defeats the guard in the mode handler, so it performs
                ' its full setup even when that mode is already active.
                SettingsExport.SettingsExporter.ActiveSourceTab = ""
                CMD_RibbonTabItem_MONO_Click.Execute()
            ' Hides the non-folded sheet group, selects the KlejonaAOA binding and its companion
            ' command, and leaves only the MULTI tab.
            Case StringTable.StringTable.LookupString(56930)
                Lbl_ArkuszeNieFalcowane.Visible = False
                BI_KlejonaANA.Visible = False
                BI_StronyPowielone.Visible = False
                BI_ZeszytowaANA.Visible = False
                BI_4Powielone.Visible = False
                BI_KartkiPowieloneK.Visible = False
                BI_SzytoKlejona4.Visible = False
                CMD_BI_KlejonaAOA.Execute()
                CMD_ButtonX_2.Execute()
                RibbonTabItem_PRINERA.Visible = False
                RibbonTabItem_MULTI.Visible = True
                SettingsExport.SettingsExporter.ActiveSourceTab = ""
                CMD_RibbonTabItem_MULTI_Click.Execute()
            ' Mirror of the previous case: hides the folded sheet group, selects KlejonaANA and
            ' leaves only the MULTI tab.
            Case StringTable.StringTable.LookupString(6182)
                Lbl_ArkuszeFalcowane.Visible = False
                BI_KlejonaAOA.Visible = False
                BI_SzytoKlejona.Visible = False
                BI_ZeszytowaAWA.Visible = False
                CMD_BI_KlejonaANA.Execute()
                CMD_ButtonX_2.Execute()
                RibbonTabItem_PRINERA.Visible = False
                RibbonTabItem_MULTI.Visible = True
                SettingsExport.SettingsExporter.ActiveSourceTab = ""
                CMD_RibbonTabItem_MULTI_Click.Execute()
            ' Same button hiding as the 56930 case, but both tabs stay visible and the form starts
            ' in MONO mode.
            Case StringTable.StringTable.LookupString(146438)
                Lbl_ArkuszeNieFalcowane.Visible = False
                BI_KlejonaANA.Visible = False
                BI_StronyPowielone.Visible = False
                BI_ZeszytowaANA.Visible = False
                BI_4Powielone.Visible = False
                BI_KartkiPowieloneK.Visible = False
                BI_SzytoKlejona4.Visible = False
                CMD_BI_KlejonaAOA.Execute()
                CMD_ButtonX_2.Execute()
                RibbonTabItem_PRINERA.Visible = True
                RibbonTabItem_MULTI.Visible = True
                SettingsExport.SettingsExporter.ActiveSourceTab = ""
                CMD_RibbonTabItem_MONO_Click.Execute()
            ' Same button hiding as the 6182 case, with both tabs visible and MONO as the starting
            ' mode.
            Case StringTable.StringTable.LookupString(146446)
                Lbl_ArkuszeFalcowane.Visible = False
                BI_KlejonaAOA.Visible = False
                BI_SzytoKlejona.Visible = False
                BI_ZeszytowaAWA.Visible = False
                CMD_BI_KlejonaANA.Execute()
                CMD_ButtonX_2.Execute()
                RibbonTabItem_PRINERA.Visible = True
                RibbonTabItem_MULTI.Visible = True
                SettingsExport.SettingsExporter.ActiveSourceTab = ""
                CMD_RibbonTabItem_MONO_Click.Execute()
            ' Only the MULTI tab is shown, and all binding buttons stay visible.
            Case StringTable.StringTable.LookupString(146454)
                RibbonTabItem_PRINERA.Visible = False
                RibbonTabItem_MULTI.Visible = True
                SettingsExport.SettingsExporter.ActiveSourceTab = ""
                CMD_RibbonTabItem_MULTI_Click.Execute()
            Case StringTable.StringTable.LookupString(146388)
                RibbonTabItem_PRINERA.Visible = True
                RibbonTabItem_MULTI.Visible = True
                SettingsExport.SettingsExporter.ActiveSourceTab = ""
                CMD_RibbonTabItem_MONO_Click.Execute()
        End Select


        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Single-line If: both statements after Else belong to the Else branch, so a hidden grid is
    ''' undocked and shrunk to zero size and takes no layout space.
    ''' </summary>
    Private Sub DataGridView_Skladka_M_VisibleChanged(sender As Object, e As EventArgs) Handles DataGridView_Skladka_M.VisibleChanged
        If DataGridView_Skladka_M.Visible Then DataGridView_Skladka_M.Dock = DockStyle.Fill Else DataGridView_Skladka_M.Dock = DockStyle.None : DataGridView_Skladka_M.Size = New Drawing.Size(0, 0)
    End Sub

#Region "Przełączanie trybu pracy MONO-MULTI"
    ''' <summary>
    ''' Switches to MULTI mode; the guard skips all work when MULTI is already the active source
    ''' tab.
    ''' </summary>
    Private Sub CMD_RibbonTabItem_MULTI_Click_Executed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_RibbonTabItem_MULTI_Click.Executed
        If SettingsExport.SettingsExporter.ActiveSourceTab <> StringTable.StringTable.LookupString(71436) Then
            RibbonTabItem_MULTI.Checked = True
            SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436)
            ' Stores the MULTI grid's top visible row so the scroll position can be restored
            ' later.
            SettingsExport.SettingsExporter.SavedScrollIndex = DGW_ListaPlikowM.FirstDisplayedScrollingRowIndex
            tabela = DGW_ListaPlikowM
            ' MULTI takes the double-sided flag from booklet mode and its scale factors from the
            ' top and bottom margins, whereas MONO uses gang mode and the left and right margins.
            App.Geometry.ImpositionState.IsDoubleSidedOutput = App.Geometry.ImpositionState.IsBookletMode
            App.Geometry.ImpositionState.ScaleFactorX = App.Geometry.ImpositionState.SheetMarginTop
            App.Geometry.ImpositionState.ScaleFactorY = App.Geometry.ImpositionState.SheetMarginBottom
            ' The shared execute button takes the enabled state of the MULTI-specific button.
            ButtonX3_WykonajImpozycje.Enabled = ButtonX3_WykonajImpozycje_M.Enabled
            DiesExpandablePanel.Expanded = False
            DiesExpandablePanel.Enabled = False
            ButtonX_ZnacznikiRedukcja.Visible = True
            ButtonX_ZnacznikiSygnaturaG.Visible = True
            ButtonX_ZnacznikiCrop.Visible = True
            My.Forms.Znaczniki_Netto.TLP_NaroznikiNetto.Enabled = False
            ' The three checks run in order and each overrides the one before; e.g. with
            ' ZeszytowaAWA and KlejonaAOA both checked the second block wins, and with no matching
            ' button checked both enabled states are left unchanged.
            If BI_ZeszytowaAWA.Checked = True Or BI_ZeszytowaANA.Checked = True Or BI_4Powielone.Checked = True Then
                ButtonX_ZnacznikiSygnaturaG.Enabled = False
                ButtonX_ZnacznikiRedukcja.Enabled = True
            End If
            If BI_KlejonaAOA.Checked = True Or BI_SzytoKlejona.Checked = True Then
                ButtonX_ZnacznikiSygnaturaG.Enabled = True
                ButtonX_ZnacznikiRedukcja.Enabled = False
            End If
            If BI_StronyPowielone.Checked = True Or BI_KartkiPowieloneK.Checked = True Or BI_KlejonaANA.Checked = True Then
                ButtonX_ZnacznikiSygnaturaG.Enabled = False
                ButtonX_ZnacznikiRedukcja.Enabled = False
            End If
            Item_AutoWypelnianiePelne.Visible = False
            ButtonX_ZnacznikiFalcowanie.Visible = True
            ButtonX_ZnacznikiWycinarek.Visible = False
            App.Geometry.ImpositionState.IsAutoRotate = True
            btnWykonajSzablon.Visible = False
            ' Preview file generation is enabled only for landscape output.
            If SettingsExport.SettingsExporter.IsLandscape Then Tlp_GenerujPlikiPogladowe.Enabled = True Else Tlp_GenerujPlikiPogladowe.Enabled = False
            sb_PrzetworzPloterownica.Enabled = False

            SB_PZ_CyfraPapier.Enabled = True
            RB_TrybOffsetowy.Enabled = True

            SettingsExport.SettingsExporter.RecalculatePrintArea()


            ' The plate preview is redrawn only when the panel is docked Fill, which the
            ' DockChanged handler pairs with it being visible.
            If TableLayoutPanelFortyEight.Dock = DockStyle.Fill Then Rysuj_ctp_M(True)
            ' A splitter distance of 0 together with the panel flags shows only the MULTI side.
            Split_MonoMulti.SplitterDistance = 0
            Split_MonoMulti.Panel1.Visible = False
            Split_MonoMulti.Panel2.Visible = True
            CMD_VieweryM_Fit.Execute()
            ' The tooltip text ends with the number of currently selected rows.
            GetToolTip().SetToolTip(DGW_ListaPlikowM, StringTable.StringTable.LookupString(143740) & DGW_ListaPlikowM.SelectedRows.Count)
            Me.Refresh()
            NUD_HNetto_m.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Switches to MONO mode; it uses the same guard on ActiveSourceTab with its own key.
    ''' </summary>
    Private Sub CMD_RibbonTabItem_MONO_Click_Executed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_RibbonTabItem_MONO_Click.Executed
        If SettingsExport.SettingsExporter.ActiveSourceTab <> StringTable.StringTable.LookupString(71346) Then
            RibbonTabItem_PRINERA.Checked = True
            SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346)
            ' The error level setting comes from one of two key strings, chosen by the gripper
            ' single mode flag.
            If App.Geometry.ImpositionState.IsGripperSingleMode Then SettingsExport.SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(25860) Else SettingsExport.SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111610)
            SettingsExport.SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex

            tabela = DGW_ListaPlikowI
            App.Geometry.ImpositionState.IsDoubleSidedOutput = App.Geometry.ImpositionState.IsGangMode
            App.Geometry.ImpositionState.ScaleFactorX = App.Geometry.ImpositionState.SheetMarginLeft
            App.Geometry.ImpositionState.ScaleFactorY = App.Geometry.ImpositionState.SheetMarginRight

            ButtonX3_WykonajImpozycje.Enabled = ButtonX3_WykonajImpozycje_I.Enabled

            ' The dies panel can be used only when the single-sided button is checked; otherwise
            ' it is collapsed and disabled.
            If ButtonX_Jednostronny.Checked Then
                DiesExpandablePanel.Enabled = True
            Else
                DiesExpandablePanel.Expanded = False
                DiesExpandablePanel.Enabled = False
            End If

            ButtonX_ZnacznikiRedukcja.Visible = False
            ButtonX_ZnacznikiSygnaturaG.Visible = False
            ButtonX_ZnacznikiFalcowanie.Visible = False
            ButtonX_ZnacznikiCrop.Visible = False
            ButtonX_ZnacznikiWycinarek.Visible = True

            My.Forms.Znaczniki_Netto.TLP_NaroznikiNetto.Enabled = True
            ' Parity flags. For example, 4 plate columns sets IsLoadComplete to True and 3 sets it
            ' to False. PlateRowCount sets IsDirty the same way.
            If App.Geometry.ImpositionState.PlateColumnsCount Mod 2 = 0 Then SettingsExport.SettingsExporter.IsLoadComplete = True Else SettingsExport.SettingsExporter.IsLoadComplete = False
            If App.Geometry.ImpositionState.PlateRowCount Mod 2 = 0 Then SettingsExport.SettingsExporter.IsDirty = True Else SettingsExport.SettingsExporter.IsDirty = False

            SettingsExport.SettingsExporter.RecalculatePrintArea()
            ' Reading Item(0, 0) needs DGW_Arkusze to have at least one row and column. With And,
            ' every operand is evaluated, not short-circuited.
            If InStr(DGW_Arkusze.Item(0, 0).Value, StringTable.StringTable.LookupString(110012)) > 0 And DGW_ListaPlikowI.RowCount > 0 Then
                btnWykonajSzablon.Visible = True
            Else
                btnWykonajSzablon.Visible = False
            End If
            If SettingsExport.SettingsExporter.IsLandscape Then
                Tlp_GenerujPlikiPogladowe.Enabled = True
                sb_PrzetworzPloterownica.Enabled = True
            Else
                Tlp_GenerujPlikiPogladowe.Enabled = False
                sb_PrzetworzPloterownica.Enabled = False
            End If
            ' The template button visibility is recomputed here with the extra MergeCount = 1
            ' condition, so this result replaces the one set above.
            If InStr(DGW_Arkusze.Item(0, 0).Value, StringTable.StringTable.LookupString(110012)) > 0 And DGW_ListaPlikowI.RowCount > 0 And SettingsExport.SettingsExporter.MergeCount = 1 Then
                btnWykonajSzablon.Visible = True
            Else
                btnWykonajSzablon.Visible = False
            End If

            ' With the UCHIDA switch on, digital paper mode is forced and both options are locked.
            ' Otherwise their enabled state is left as it was, which the MULTI handler sets to
            ' True.
            If My.Forms.Znaczniki_UCHIDA.sb_UCHIDA.Value Then
                RB_TrybOffsetowy.Value = False
                SB_PZ_CyfraPapier.Value = True
                SB_PZ_CyfraPapier.Enabled = False
                RB_TrybOffsetowy.Enabled = False
            End If


            Podsumuj_skladke_I()
            ' The print area is recalculated again after the summary so that the plate drawing
            ' uses the updated values.
            SettingsExport.SettingsExporter.RecalculatePrintArea()
            Rysuj_ctp(True)
            CMD_VieweryI_Fit.Execute()
            Split_MonoMulti.Panel2.Visible = False
            Split_MonoMulti.Panel1.Visible = True
            ' Moving the splitter to the full width shows only the MONO side.
            Split_MonoMulti.SplitterDistance = Split_MonoMulti.Width
            GetToolTip().SetToolTip(DGW_ListaPlikowI, StringTable.StringTable.LookupString(143740) & DGW_ListaPlikowI.SelectedRows.Count)
            NUD_HNetto_i.Focus()
        End If
    End Sub

    ''' <summary>
    ''' When undocked, the panel is hidden and shrunk to zero size; the placeholder text is set only
    ''' if the MULTI grid has rows.
    ''' </summary>
    Private Sub TableLayoutPanelFortyEight_DockChanged(sender As Object, e As EventArgs) Handles TableLayoutPanelFortyEight.DockChanged
        If TableLayoutPanelFortyEight.Dock = DockStyle.None Then
            If DGW_ListaPlikowM.Rows.Count > 0 Then PanelExM_podklad.Text = StringTable.StringTable.LookupString(146462)
            TableLayoutPanelFortyEight.Size = New Size(0, 0)
            TableLayoutPanelFortyEight.Visible = False
        Else
            TableLayoutPanelFortyEight.Visible = True
            PanelExM_podklad.Text = ""
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' While the placeholder text is shown, the whole ribbon is disabled; clearing the text on
    ''' re-dock enables it again through this handler.
    ''' </summary>
    Private Sub PanelExM_podklad_TextChanged(sender As Object, e As EventArgs) Handles PanelExM_podklad.TextChanged
        If PanelExM_podklad.Text = StringTable.StringTable.LookupString(146462) Then
            RibbonControl1.Enabled = False
        Else
            RibbonControl1.Enabled = True
        End If
    End Sub

#End Region

End Class
End Namespace
