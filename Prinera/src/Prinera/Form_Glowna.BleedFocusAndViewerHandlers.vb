' Event handlers of the main form keep its controls, the shared imposition state and the preview
' in step. They cover the row-shift and edge-skip switches, the sheet context menu, and imposition
' runs over a chosen subset of sheets. Subset runs fill SettingsExporter.PageSelectionFlags, click
' the run button and then restore the state they changed. Bleed fields are painted red while bleed
' display is on, and per-field fokusa* flags make each field's first highlight redraw the preview
' once. Most handlers end in Rysuj_ctp(False), which repaints the preview from the state just
' changed.
Imports O2S.Components.PDFView4NET
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport
Imports KeyHandling
Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Enables the row table from the switch, then recalculates rows, columns and die and redraws.
    ''' IsProcessingCanceled is cleared whenever the switch goes off.
    ''' </summary>
    Private Sub OnRowShiftToggled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_PrzesuniecieOnOff.ValueChanged
        tlp_Wiersz.Enabled = sb_PrzesuniecieOnOff.Value
        If tlp_Wiersz.Enabled = False Then ImpositionState.IsProcessingCanceled = False
        ' With the switch on, the flag is cleared only when both page height and page width are
        ' zero; one nonzero dimension leaves it as it was.
        If tlp_Wiersz.Enabled = True And PageHeightNumeric.Value = 0 And PageWidthNumeric.Value = 0 Then ImpositionState.IsProcessingCanceled = False
        AktualizujWierszeKolumnyWykrojnik()
        Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Handles both switches. It seeds the first label cell when it holds no value and picks the
    ''' edge-skip switch's OnText from one of two resource strings based on the row-shift switch. It
    ''' then recalculates and redraws, as the row-shift handler does.
    ''' </summary>
    Private Sub OnEdgeSkipTextRefresh(ByVal sender As Object, ByVal e As EventArgs) Handles sb_PrzesuniecieWierszy.ValueChanged, sb_PominKrancowe.ValueChanged
        If ImpositionState.CellLabelGrid(0, 0, 0) = Nothing Then ImpositionState.CellLabelGrid(0, 0, 0) = StringTable.StringTable.LookupString(145250)
        If sb_PrzesuniecieWierszy.Value = False Then sb_PominKrancowe.OnText = My.Resources.ResourceStrings.txtPominKrancowePrawe
        If sb_PrzesuniecieWierszy.Value = True Then sb_PominKrancowe.OnText = My.Resources.ResourceStrings.txtPominKrancoweDolne
        Me.Refresh()
        AktualizujWierszeKolumnyWykrojnik()
        Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Raises ButtonItem8's click on the options form before showing it modally, so the dialog
    ''' opens with that item already acted on.
    ''' </summary>
    Private Sub OnOpenOptionsClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DefiniujPolozenieZMB.Click
        Form_Opcje.ButtonItem8.RaiseClick()
        Form_Opcje.ShowDialog()
    End Sub

    ''' <summary>
    ''' Two rule sets chosen by IsGripperSingleMode. Each requires the active sheet to be marked
    ''' ready, and "without this sheet" also needs more than one sheet. For example, with one
    ''' finished sheet in single mode only "this sheet only" is enabled.
    ''' </summary>
    Private Sub OnMenuPopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles Menu_Arkusze.PopupOpen 'włącz/wyłącz pozycje w menu kontekstowym arkuszy
        ' Outside single mode, readiness comes from ArrangementFlags and the count from
        ' SettingsExporter.MergeCount.
        If ImpositionState.IsGripperSingleMode = False Then
            If ImpositionState.ArrangementFlags(ImpositionState.ActiveSheetIndex) Then
                btn_WykonajTylkoTenArkusz.Enabled = True
            Else
                btn_WykonajTylkoTenArkusz.Enabled = False
            End If
            If ImpositionState.ArrangementFlags(ImpositionState.ActiveSheetIndex) = True And SettingsExporter.MergeCount > 1 Then btn_WykonajBezTegoArkusza.Enabled = True Else btn_WykonajBezTegoArkusza.Enabled = False
        End If

        ' In single mode, readiness comes from SheetData.PageDone and the count from
        ' SheetData.SheetCount.
        If ImpositionState.IsGripperSingleMode = True Then
            If SheetData.PageDone(ImpositionState.ActiveSheetIndex) Then
                btn_WykonajTylkoTenArkusz.Enabled = True
            Else
                btn_WykonajTylkoTenArkusz.Enabled = False
            End If
            If SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True And SheetData.SheetCount > 1 Then btn_WykonajBezTegoArkusza.Enabled = True Else btn_WykonajBezTegoArkusza.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Runs imposition on every sheet except the active one, although its name says otherwise; it
    ''' is wired to btn_WykonajBezTegoArkusza. NumerOryginalu holds the active index during the run
    ''' and is put back to 0 afterwards.
    ''' </summary>
    Private Sub OnRunOnlyThisSheetClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_WykonajBezTegoArkusza.Click 'wykonaj pomin 
        ImpositionState.NumerOryginalu = ImpositionState.ActiveSheetIndex
        ' ReDim without Preserve yields a fresh array whose elements all start False. The final
        ' array spans 0..ColumnCount, and index 0 stays False.
        ReDim SettingsExporter.PageSelectionFlags(0)
        ReDim SettingsExporter.PageSelectionFlags(DGW_Arkusze.ColumnCount)
        ' Example: with 4 columns and active sheet 2, the loop sets 1..4 True, then index 2 is
        ' cleared, leaving sheets 1, 3 and 4 selected.
        For Pos As Integer = 1 To DGW_Arkusze.ColumnCount
            SettingsExporter.PageSelectionFlags(Pos) = True
        Next
        SettingsExporter.PageSelectionFlags(ImpositionState.ActiveSheetIndex) = False
        ' PerformClick raises the run button's Click handler on this thread, so the flags and
        ' NumerOryginalu must be set before this call and reset only after it.
        ButtonX3_WykonajImpozycje.PerformClick()
        ImpositionState.NumerOryginalu = 0
    End Sub

    ''' <summary>
    ''' Runs imposition on the active sheet alone. IsDuplexSheet is True only while the run button's
    ''' handler executes.
    ''' </summary>
    Private Sub btn_WykonajTylkoTenArkusz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_WykonajTylkoTenArkusz.Click 'wykonaj tylko 
        ImpositionState.IsDuplexSheet = True
        ReDim SettingsExporter.PageSelectionFlags(0)
        ' The fresh array is all False, so only the active index is set. For example, with 4
        ' columns and active sheet 3, only flag 3 is True.
        ReDim SettingsExporter.PageSelectionFlags(DGW_Arkusze.ColumnCount)
        SettingsExporter.PageSelectionFlags(ImpositionState.ActiveSheetIndex) = True
        ButtonX3_WykonajImpozycje.PerformClick()
        ImpositionState.IsDuplexSheet = False
    End Sub

    ''' <summary>
    ''' Mirrors the ribbon's enabled state onto the cursor and the main panels. Disabling the ribbon
    ''' shows a wait cursor and locks the file lists, zoom bars, sheets, folding grid, finishing
    ''' options and marks together.
    ''' </summary>
    Private Sub OnRibbonEnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonControl1.EnabledChanged 'kursor oczekiwania
        If RibbonControl1.Enabled = True Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        If RibbonControl1.Enabled = False Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        DGW_ListaPlikowM.Enabled = RibbonControl1.Enabled
        DGW_ListaPlikowI.Enabled = RibbonControl1.Enabled
        tlp_ZoomViewerM.Enabled = RibbonControl1.Enabled
        tlp_ZoomViewerI.Enabled = RibbonControl1.Enabled
        Tlp_Arkusze.Enabled = RibbonControl1.Enabled
        DataGridView_Skladka_M.Enabled = RibbonControl1.Enabled
        exp_OpcjeWykonczeniowe.Enabled = RibbonControl1.Enabled
        TLP_Znaczniki.Enabled = RibbonControl1.Enabled
        ' Repaints at once so the cursor and disabled look appear before any following work.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' A left click edits universal marks in the modal dialog, then copies its switch onto this
    ''' button and recalculates the print area. A right click flips the switch without opening the
    ''' dialog.
    ''' </summary>
    Private Sub OnUniversalMarkMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiUniversal.MouseUp
        If e.Button = MouseButtons.Left Then
            CustomMarksDialog.ShowDialog()
            ButtonX_ZnacznikiUniversal.Checked = CustomMarksDialog.sb_UNIWERSALNY.Value
            SettingsExporter.RecalculatePrintArea()
            ' Returns keyboard focus to the main grid.
            tabela.Focus()
        End If

        If e.Button = MouseButtons.Right Then
            CustomMarksDialog.sb_UNIWERSALNY.Value = Not CustomMarksDialog.sb_UNIWERSALNY.Value
            ' Saves the flipped switch into the settings set named by My.Settings.Zestaw before
            ' the button reflects it.
            SettingsExporter.SaveSettings2(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiUniversal.Checked = CustomMarksDialog.sb_UNIWERSALNY.Value
            tabela.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same left/right pattern for net marks. Here the right-click path saves with
    ''' SaveNettoSettingsFile and also recalculates the print area.
    ''' </summary>
    Private Sub OnNettoMarkMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiNetto.MouseUp
        If e.Button = MouseButtons.Left Then
            Znaczniki_Netto.ShowDialog()
            ButtonX_ZnacznikiNetto.Checked = Znaczniki_Netto.sb_NETTO.Value
            SettingsExporter.RecalculatePrintArea()
            tabela.Focus()
        End If


        If e.Button = MouseButtons.Right Then
            Znaczniki_Netto.sb_NETTO.Value = Not Znaczniki_Netto.sb_NETTO.Value
            SettingsExporter.SaveNettoSettingsFile(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiNetto.Checked = Znaczniki_Netto.sb_NETTO.Value
            SettingsExporter.RecalculatePrintArea()
            tabela.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The copy-to-books button follows the MULTI tab's enabled state.
    ''' </summary>
    Private Sub OnCopyButtonEnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonTabItem_MULTI.EnabledChanged
        ButtonX_SkopiujDoKsiazek.Enabled = RibbonTabItem_MULTI.Enabled
    End Sub


    Private Sub OnSlIFocused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Sl_i.GotFocus 'kolorowanie pól spadów fokus
        If NUD_Sl_i.Focused = True And btn_PokazSpadyI.Checked = True Then
            NUD_Sl_i.BackColor = Color.Red
            If ChB_SpadyRowne_i.Checked = True Then
                NUD_Sd_i.BackColor = NUD_Sl_i.BackColor
                NUD_Sg_i.BackColor = NUD_Sl_i.BackColor
                NUD_Sp_i.BackColor = NUD_Sl_i.BackColor
            Else
                NUD_Sd_i.BackColor = NUD_HNetto_i.BackColor
                NUD_Sd_i.Refresh()
                fokusaID = False
                NUD_Sg_i.BackColor = NUD_HNetto_i.BackColor
                NUD_Sg_i.Refresh()
                fokusaIG = False
                NUD_Sp_i.BackColor = NUD_HNetto_i.BackColor
                NUD_Sp_i.Refresh()
                fokusaIP = False
            End If
            ' Redraws only when settings are not loading and this field was not already
            ' highlighted; setting the flag first stops repeated focus from redrawing again.
            If SettingsExporter.IsLoading = False And fokusaIL = False Then fokusaIL = True : Rysuj_ctp(False)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the left field, this handler ignores the equal-bleeds box: the other three fields
    ''' always revert and lose their flags.
    ''' </summary>
    Private Sub OnSdIFocused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Sd_i.GotFocus 'kolorowanie pól spadów fokus
        If NUD_Sd_i.Focused = True And btn_PokazSpadyI.Checked = True Then
            NUD_Sd_i.BackColor = Color.Red
            NUD_Sl_i.BackColor = NUD_HNetto_i.BackColor
            NUD_Sl_i.Refresh()
            fokusaIL = False
            NUD_Sg_i.BackColor = NUD_HNetto_i.BackColor
            NUD_Sg_i.Refresh()
            fokusaIG = False
            NUD_Sp_i.BackColor = NUD_HNetto_i.BackColor
            NUD_Sp_i.Refresh()
            fokusaIP = False
            If SettingsExporter.IsLoading = False And fokusaID = False Then fokusaID = True : Rysuj_ctp(False)
        End If
    End Sub

    Private Sub OnSgIFocused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Sg_i.GotFocus 'kolorowanie pól spadów fokus
        If NUD_Sg_i.Focused = True And btn_PokazSpadyI.Checked = True Then
            NUD_Sg_i.BackColor = Color.Red
            NUD_Sl_i.BackColor = NUD_HNetto_i.BackColor
            NUD_Sl_i.Refresh()
            fokusaIL = False
            NUD_Sp_i.BackColor = NUD_HNetto_i.BackColor
            NUD_Sp_i.Refresh()
            fokusaIP = False
            NUD_Sd_i.BackColor = NUD_HNetto_i.BackColor
            NUD_Sd_i.Refresh()
            fokusaID = False
            If SettingsExporter.IsLoading = False And fokusaIG = False Then fokusaIG = True : Rysuj_ctp(False)
        End If
    End Sub

    Private Sub OnSpIFocused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Sp_i.GotFocus 'kolorowanie pól spadów fokus
        If NUD_Sp_i.Focused = True And btn_PokazSpadyI.Checked = True Then
            NUD_Sp_i.BackColor = Color.Red
            NUD_Sl_i.BackColor = NUD_HNetto_i.BackColor
            NUD_Sl_i.Refresh()
            fokusaIL = False
            NUD_Sg_i.BackColor = NUD_HNetto_i.BackColor
            NUD_Sg_i.Refresh()
            fokusaIG = False
            NUD_Sd_i.BackColor = NUD_HNetto_i.BackColor
            NUD_Sd_i.Refresh()
            fokusaID = False
            If SettingsExporter.IsLoading = False And fokusaIP = False Then fokusaIP = True : Rysuj_ctp(False)
        End If
    End Sub

    ''' <summary>
    ''' Bleed fields of the M group.
    ''' </summary>
    Private Sub OnSzMFocused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Sz_m.GotFocus 'kolorowanie pól spadów fokus składki
        If NUD_Sz_m.Focused = True And btn_PokazSpadyM.Checked = True Then
            NUD_Sz_m.BackColor = Color.Red
            ' With equal bleeds checked, Sz, Sd and Sg show red together while Sw reverts. Only
            ' Sw's flag is cleared in this branch; the Sd and Sg flags keep their values.
            If ChB_SpadyRowne_m.Checked = True Then
                NUD_Sw_m.BackColor = NUD_HNetto_m.BackColor
                NUD_Sw_m.Refresh()
                fokusaIWm = False
                NUD_Sd_m.BackColor = Color.Red
                NUD_Sg_m.BackColor = Color.Red
            Else
                NUD_Sd_m.BackColor = NUD_HNetto_m.BackColor
                NUD_Sd_m.Refresh()
                fokusaIDm = False
                NUD_Sg_m.BackColor = NUD_HNetto_m.BackColor
                NUD_Sg_m.Refresh()
                fokusaIGm = False
                NUD_Sw_m.BackColor = NUD_HNetto_m.BackColor
                NUD_Sw_m.Refresh()
                fokusaIWm = False
            End If
            If SettingsExporter.IsLoading = False And fokusaIZm = False Then fokusaIZm = True : Rysuj_ctp(False)
        End If
    End Sub

    ''' <summary>
    ''' Top M field: the other three revert and lose their flags, whatever the equal-bleeds box
    ''' says.
    ''' </summary>
    Private Sub OnSgMFocused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Sg_m.GotFocus 'kolorowanie pól spadów fokus składki
        If NUD_Sg_m.Focused = True And btn_PokazSpadyM.Checked = True Then
            NUD_Sg_m.BackColor = Color.Red
            NUD_Sz_m.BackColor = NUD_HNetto_m.BackColor
            NUD_Sz_m.Refresh()
            fokusaIZm = False
            NUD_Sd_m.BackColor = NUD_HNetto_m.BackColor
            NUD_Sd_m.Refresh()
            fokusaIDm = False
            NUD_Sw_m.BackColor = NUD_HNetto_m.BackColor
            NUD_Sw_m.Refresh()
            fokusaIWm = False
            If SettingsExporter.IsLoading = False And fokusaIGm = False Then fokusaIGm = True : Rysuj_ctp(False)
        End If
    End Sub

    ''' <summary>
    ''' The preview resolution choice only applies when JPG previews are generated.
    ''' </summary>
    Private Sub OnPreviewJpgCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChB_GenerujPrevJpg.ValueChanged
        cb_GenerujPrevPpi.Enabled = ChB_GenerujPrevJpg.Value
    End Sub

    ''' <summary>
    ''' The offset amount is editable only when centering is off; the preview follows at once.
    ''' </summary>
    Private Sub OnCenteringModeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_Centruj.CheckedChanged
        nud_Centrowanie.Enabled = Not rb_Centruj.Checked
        Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Choosing the shift option moves focus straight to the offset amount.
    ''' </summary>
    Private Sub OnShiftModeChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_Przesun.CheckedChanged
        If rb_Przesun.Checked = True Then nud_Centrowanie.Focus()
    End Sub

    Private Sub OnRedrawRequested2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_Centrowanie.ValueChanged
        Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Bottom M field: same pattern as the top field.
    ''' </summary>
    Private Sub OnSdMFocused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Sd_m.GotFocus 'kolorowanie pól spadów fokus składki
        If NUD_Sd_m.Focused = True And btn_PokazSpadyM.Checked = True Then
            NUD_Sd_m.BackColor = Color.Red
            NUD_Sz_m.BackColor = NUD_HNetto_m.BackColor
            NUD_Sz_m.Refresh()
            fokusaIZm = False
            NUD_Sg_m.BackColor = NUD_HNetto_m.BackColor
            NUD_Sg_m.Refresh()
            fokusaIGm = False
            NUD_Sw_m.BackColor = NUD_HNetto_m.BackColor
            NUD_Sw_m.Refresh()
            fokusaIWm = False
            If SettingsExporter.IsLoading = False And fokusaIDm = False Then fokusaIDm = True : Rysuj_ctp(False)
        End If
    End Sub


    ''' <summary>
    ''' Both branches swap the button symbol between two looked-up strings. Turning bleed display
    ''' off also clears every I-group highlight and flag, so the next highlight after turning it
    ''' back on redraws again.
    ''' </summary>
    Private Sub OnShowBleedsIChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_PokazSpadyI.CheckedChanged 'pokazywanie spadow
        If btn_PokazSpadyI.Checked = True Then
            btn_PokazSpadyI.Symbol = StringTable.StringTable.LookupString(48718)
        End If

        If btn_PokazSpadyI.Checked = False Then
            btn_PokazSpadyI.Symbol = StringTable.StringTable.LookupString(51484)
            ' Checked before the colours are reset, so a redraw happens only if a red highlight
            ' was actually visible and settings are not loading.
            If (NUD_Sl_i.BackColor = Color.Red Or NUD_Sp_i.BackColor = Color.Red Or NUD_Sg_i.BackColor = Color.Red Or NUD_Sd_i.BackColor = Color.Red) And SettingsExporter.IsLoading = False Then Rysuj_ctp(False)
            NUD_Sl_i.BackColor = NUD_HNetto_i.BackColor
            NUD_Sd_i.BackColor = NUD_HNetto_i.BackColor
            NUD_Sg_i.BackColor = NUD_HNetto_i.BackColor
            NUD_Sp_i.BackColor = NUD_HNetto_i.BackColor
            fokusaIL = False
            fokusaIP = False
            fokusaIG = False
            fokusaID = False
            NUD_Sl_i.Refresh()
            NUD_Sd_i.Refresh()
            NUD_Sg_i.Refresh()
            NUD_Sp_i.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' M-group counterpart of the handler above, with the same ordering: test for red, then reset
    ''' colours and flags.
    ''' </summary>
    Private Sub OnShowBleedsMChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_PokazSpadyM.CheckedChanged 'pokazywanie spadow
        If btn_PokazSpadyM.Checked = True Then
            btn_PokazSpadyM.Symbol = StringTable.StringTable.LookupString(48718)
        End If

        If btn_PokazSpadyM.Checked = False Then
            btn_PokazSpadyM.Symbol = StringTable.StringTable.LookupString(51484)
            If (NUD_Sz_m.BackColor = Color.Red Or NUD_Sw_m.BackColor = Color.Red Or NUD_Sg_m.BackColor = Color.Red Or NUD_Sd_m.BackColor = Color.Red) And SettingsExporter.IsLoading = False Then Rysuj_ctp(False)
            NUD_Sw_m.BackColor = NUD_HNetto_m.BackColor
            NUD_Sz_m.BackColor = NUD_HNetto_m.BackColor
            NUD_Sg_m.BackColor = NUD_HNetto_m.BackColor
            NUD_Sd_m.BackColor = NUD_HNetto_m.BackColor
            fokusaIWm = False
            fokusaIZm = False
            fokusaIGm = False
            fokusaIDm = False
            NUD_Sw_m.Refresh()
            NUD_Sz_m.Refresh()
            NUD_Sg_m.Refresh()
            NUD_Sd_m.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Enabled, the radial menu borders take CP_FilePDF_i.ChunkColor; disabled, they are gray.
    ''' </summary>
    Private Sub OnRadialBorderColorUpdate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rm_Marki.EnabledChanged
        If rm_Marki.Enabled = True Then rm_Marki.Colors.RadialMenuButtonBorder = CP_FilePDF_i.ChunkColor
        If rm_Marki.Enabled = False Then rm_Marki.Colors.RadialMenuButtonBorder = Color.Gray
    End Sub

    Public Sub Viewery_I_FitWidth()
        sc_VieweryI.Visible = False
        btn_Lupka_I.Checked = False
        btn_WorkMode_I.Checked = False
        Viewer1I.WorkMode = UserInteractiveWorkMode.None
        Viewer2I.WorkMode = UserInteractiveWorkMode.None
        Viewer1I.Cursor = Cursors.Default
        Viewer2I.Cursor = Cursors.Default
        Viewer2I.Zoom = Viewer1I.Zoom
        Viewer1I.ZoomMode = PDFZoomMode.FitWidth
        Viewer2I.ZoomMode = PDFZoomMode.FitWidth
        ' Copying the first viewer's zoom after both switch to FitWidth leaves the pair at the
        ' same scale.
        Viewer2I.Zoom = Viewer1I.Zoom
        sc_VieweryI.Visible = True
    End Sub

    Public Sub Viewery_M_FitWidth()
        sc_VieweryM.Visible = False
        btn_Lupka_M.Checked = False
        btn_WorkMode_M.Checked = False
        Viewer1M.WorkMode = UserInteractiveWorkMode.None
        Viewer2M.WorkMode = UserInteractiveWorkMode.None
        Viewer1M.Cursor = Cursors.Default
        Viewer2M.Cursor = Cursors.Default
        Viewer2M.Zoom = Viewer1M.Zoom
        Viewer1M.ZoomMode = PDFZoomMode.FitWidth
        Viewer2M.ZoomMode = PDFZoomMode.FitWidth
        Viewer2M.Zoom = Viewer1M.Zoom
        sc_VieweryM.Visible = True
    End Sub

    ''' <summary>
    ''' Runs on Click but reads Checked. Checked gives a red background and one symbol; unchecked
    ''' takes btn_KompletRight's colour and the other symbol.
    ''' </summary>
    Private Sub OnMultiSheetCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_UzytekWieloarkuszowy.Click
        If ButtonX_UzytekWieloarkuszowy.Checked = True Then
            ButtonX_UzytekWieloarkuszowy.Symbol = StringTable.StringTable.LookupString(144368)
            ButtonX_UzytekWieloarkuszowy.BackColor = Color.Red
        Else
            ButtonX_UzytekWieloarkuszowy.Symbol = StringTable.StringTable.LookupString(75966)
            ButtonX_UzytekWieloarkuszowy.BackColor = btn_KompletRight.BackColor
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected rows up one when IsDoubleSidedOutput is set. It then refreshes the
    ''' folding for whichever source tab is active, renumbers and returns focus to the grid.
    ''' </summary>
    Private Sub OnPreviousPageClicked(ByVal d As System.Object, ByVal e As System.EventArgs) Handles item_JedenDoGory.Click
        If ImpositionState.IsDoubleSidedOutput = True Then MoveSelectedRows(-1)
        ' In a single-line If, everything after Then, the nested If included, belongs to the outer
        ' condition. So a redraw needs both the matching tab and its true-preview button checked.
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then Podsumuj_skladke_I() : If btn_PreviewTrueI.Checked = True Then Rysuj_ctp(False)
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then Zmien_skladke_M() : If btn_PreviewTrueM.Checked = True Then Rysuj_ctp(False)
        Przenumeruj()
        tabela.Focus()
    End Sub

    ''' <summary>
    ''' Same as the upward move, but with an offset of +1.
    ''' </summary>
    Private Sub OnNextPageClicked(ByVal d As System.Object, ByVal e As System.EventArgs) Handles item_JedenDodolu.Click
        If ImpositionState.IsDoubleSidedOutput = True Then MoveSelectedRows(1)
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then Podsumuj_skladke_I() : If btn_PreviewTrueI.Checked = True Then Rysuj_ctp(False)
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then Zmien_skladke_M() : If btn_PreviewTrueM.Checked = True Then Rysuj_ctp(False)
        Przenumeruj()
        tabela.Focus()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler; it opens the same
    ''' modal dialog as ButtonX1.
    ''' </summary>
    Private Sub OnShiftLpClicked(ByVal d As System.Object, ByVal e As System.EventArgs)
        Form_PrzesuniecieLP_na_plycie.ShowDialog()
    End Sub

    Private Sub OnShiftLpMenuClicked(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Form_PrzesuniecieLP_na_plycie.ShowDialog()
    End Sub

End Class
End Namespace
