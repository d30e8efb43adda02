' Handles events on the options form. One group manages the plate-size grid by filling the shared
' Form_DodajPlyte dialog from a grid row or with defaults. Another group asks the main form to
' redraw its preview through Rysuj_ctp(False), sometimes only for a given source tab ("I" or "M")
' or preview button. Two slider popups copy their range and value from spinners and write changes
' back to them. The remaining handlers set the dash styles for three kinds of lines and pass a
' colour back and forth to Form_Kolor through ImpositionState properties: they are written before
' the modal dialog opens and read back only after it returns OK.
Imports System.Globalization
Imports ceTe.DynamicPDF
Imports System.Management
Namespace Prinera
Partial Public Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Copies the five columns of the current grid row into the dialog and opens it in edit mode.
    ''' The handlers below disable this button whenever the grid has no rows, so CurrentCell is
    ''' expected to point at a row here.
    ''' </summary>
    Private Sub EditPlateClick(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ButtonX_EdytujPlyty.Click

        My.Forms.Form_DodajPlyte.TB_Nazwa.Text = DGWX_RozmiaryPlyt.Item(0, DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value
        My.Forms.Form_DodajPlyte.II_WymiarDluzszy.Value = DGWX_RozmiaryPlyt.Item(1, DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value
        My.Forms.Form_DodajPlyte.II_WymiarKrotszy.Value = DGWX_RozmiaryPlyt.Item(2, DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value
        ' Columns 3 and 4 are not assigned directly. CallByName calls a member, named by a
        ' string-table entry, on the cell value and passes "," and a second string-table entry as
        ' arguments. The result is parsed with the invariant culture, so the text that call
        ' returns must be in invariant decimal form, or Decimal.Parse throws.
        My.Forms.Form_DodajPlyte.II_Punch.Value = Decimal.Parse(CallByName(DGWX_RozmiaryPlyt.Item(3, DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value, StringTable.StringTable.LookupString(100618), CallType.Get, ",", StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
        My.Forms.Form_DodajPlyte.II_Chwyt.Value = Decimal.Parse(CallByName(DGWX_RozmiaryPlyt.Item(4, DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value, StringTable.StringTable.LookupString(100618), CallType.Get, ",", StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
        ' tryb_plyty "0" marks editing an existing row, and AddPlate sets "1" for a new one.
        ' ShowDialog is modal, so the handler does not return until the dialog closes.
        My.Forms.Form_DodajPlyte.tryb_plyty = "0"
        My.Forms.Form_DodajPlyte.Text = My.Resources.ResourceStrings.txtEdycja_definicji_plyty
        My.Forms.Form_DodajPlyte.ShowDialog()

    End Sub
    ''' <summary>
    ''' Removes the current row, then sets both buttons from the row count. Together the four checks
    ''' mean that a button is enabled exactly when at least one row remains.
    ''' </summary>
    Private Sub RemoveSelectedPlate(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ButtonX_UsunPlyty.Click

        DGWX_RozmiaryPlyt.Rows.RemoveAt(DGWX_RozmiaryPlyt.CurrentCell.RowIndex)
        If DGWX_RozmiaryPlyt.Rows.Count >= 1 Then ButtonX_EdytujPlyty.Enabled = True
        If DGWX_RozmiaryPlyt.Rows.Count >= 1 Then ButtonX_UsunPlyty.Enabled = True
        If DGWX_RozmiaryPlyt.Rows.Count = 0 Then ButtonX_EdytujPlyty.Enabled = False
        If DGWX_RozmiaryPlyt.Rows.Count = 0 Then ButtonX_UsunPlyty.Enabled = False
    End Sub
    ''' <summary>
    ''' Resets the dialog to an empty name, 100 for both dimensions and 10 for punch and grip, in
    ''' add mode.
    ''' </summary>
    Private Sub AddPlate(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ButtonX_DodajPlyte.Click

        My.Forms.Form_DodajPlyte.TB_Nazwa.Text = ""
        My.Forms.Form_DodajPlyte.II_WymiarDluzszy.Value = 100
        My.Forms.Form_DodajPlyte.II_WymiarKrotszy.Value = 100
        My.Forms.Form_DodajPlyte.II_Punch.Value = 10
        My.Forms.Form_DodajPlyte.II_Chwyt.Value = 10
        My.Forms.Form_DodajPlyte.tryb_plyty = "1"
        My.Forms.Form_DodajPlyte.Text = My.Resources.ResourceStrings.txtDodaj_nowa_definicje_plyty
        My.Forms.Form_DodajPlyte.ShowDialog()

        ' Button states are set only after the modal dialog has closed, so the count includes
        ' whatever the dialog left in the grid.
        If DGWX_RozmiaryPlyt.Rows.Count >= 1 Then ButtonX_EdytujPlyty.Enabled = True
        If DGWX_RozmiaryPlyt.Rows.Count >= 1 Then ButtonX_UsunPlyty.Enabled = True
        If DGWX_RozmiaryPlyt.Rows.Count = 0 Then ButtonX_EdytujPlyty.Enabled = False
        If DGWX_RozmiaryPlyt.Rows.Count = 0 Then ButtonX_UsunPlyty.Enabled = False

    End Sub
    ''' <summary>
    ''' Has no Handles clause. It does anything only when ButtonX_16 is checked, one of the two
    ''' binding options on the main form is checked, and the Skladka grid has at least one row.
    ''' </summary>
    Private Sub ReselectSkladkaRowWithWarning(ByVal d As System.Object, ByVal e As System.EventArgs)

        If My.Forms.Form_Glowna.ButtonX_16.Checked = True AndAlso (My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked = True Or My.Forms.Form_Glowna.BI_SzytoKlejona.Checked = True) AndAlso My.Forms.Form_Glowna.DataGridView_Skladka_M.Rows.Count > 0 Then

            ' The current row index is saved before PerformClick, so that the same row can be
            ' selected again after the click.
            Dim rowindex_start As Integer = My.Forms.Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y
            My.Forms.Form_Glowna.ButtonX_16.PerformClick()
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Focus()
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Select()
            ' Selecting column 0 of the saved row brings the selection back to where it was before
            ' the click. After that, the layout buttons are refreshed and the warning is shown.
            My.Forms.Form_Glowna.DataGridView_Skladka_M(0, rowindex_start).Selected = True

            Imposition.LayoutCalculator.RefreshLayoutButtons(True)

            SettingsExport.SettingsExporter.ShowMessageDialog(StringTable.StringTable.LookupString(100636), My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)


        End If
    End Sub
    Private Sub ShowDefaultOrderDialog(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ButtonOK2.Click
        My.Forms.Form_DomyslnaKolejnoscNiepelnych.ShowDialog()
    End Sub
    ''' <summary>
    ''' _initialized is cleared before Close, so any code that tests it while the form closes or
    ''' later sees the form as not initialised.
    ''' </summary>
    Private Sub CancelAndClose(ByVal d As System.Object, ByVal e As System.EventArgs) Handles btn_Anuluj.Click

        _initialized = False
        Me.Close()

    End Sub
    ''' <summary>
    ''' Redraws only when all three hold: the active source tab is "I", gripper single mode is on,
    ''' and the add-cut-marks switch is on. Because And does not short-circuit, all three operands
    ''' are evaluated every time.
    ''' </summary>
    Private Sub ZnacznikiCieciaOdleglosc_ValueChanged(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ZnacznikiCieciaOdleglosc.ValueChanged

        If SettingsExport.SettingsExporter.ActiveSourceTab = "I" And App.Geometry.ImpositionState.IsGripperSingleMode And SB_KreatorDodajZnacznikiCiecia.Value = True Then
            My.Forms.Form_Glowna.Rysuj_ctp(False)
        End If

    End Sub
    ''' <summary>
    ''' Uses the same three-part condition as the distance handler, so the thickness and the
    ''' distance redraw under identical rules.
    ''' </summary>
    Private Sub RedrawOnCutMarkThicknessChanged(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ZnacznikiCieciaGrubosc.ValueChanged

        If SettingsExport.SettingsExporter.ActiveSourceTab = "I" And App.Geometry.ImpositionState.IsGripperSingleMode And SB_KreatorDodajZnacznikiCiecia.Value = True Then
            My.Forms.Form_Glowna.Rysuj_ctp(False)
        End If

    End Sub
    ''' <summary>
    ''' Sets the impose buttons for both tabs on the main form to the opposite of the switch: switch
    ''' on hides them, switch off shows them.
    ''' </summary>
    Private Sub SetImpositionButtonsVisible(ByVal d As System.Object, ByVal e As System.EventArgs) Handles SB_Ukryj.ValueChanged

        If SB_Ukryj.Value = True Then
            My.Forms.Form_Glowna.ButtonX3_WykonajImpozycje_I.Visible = False
            My.Forms.Form_Glowna.ButtonX3_WykonajImpozycje_M.Visible = False
        Else
            My.Forms.Form_Glowna.ButtonX3_WykonajImpozycje_I.Visible = True
            My.Forms.Form_Glowna.ButtonX3_WykonajImpozycje_M.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' The spinner is enabled only while the switch is on. The redraw runs whatever the tab or
    ''' switch state.
    ''' </summary>
    Private Sub ToggleOddZmbEnabled(ByVal d As System.Object, ByVal e As System.EventArgs) Handles sb_ZMB_N_13.ValueChanged

        ValueSpinnerSecondary.Enabled = sb_ZMB_N_13.Value
        My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    Private Sub TogglePairZmbEnabled(ByVal d As System.Object, ByVal e As System.EventArgs) Handles sb_ZMB_P_SYM.ValueChanged

        ValueSpinnerPrimary.Enabled = sb_ZMB_P_SYM.Value
        My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    ''' <summary>
    ''' This redraw also runs when the slider writes its value into the spinner, so dragging the
    ''' slider updates the preview through this handler.
    ''' </summary>
    Private Sub RequestPreviewRedraw(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ValueSpinnerSecondary.ValueChanged

        My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    Private Sub RequestPreviewRedrawNow(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ValueSpinnerPrimary.ValueChanged

        My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    ''' <summary>
    ''' Each time the popup opens, the slider takes the spinner's bounds and value. The slider can
    ''' therefore never go beyond the range the spinner accepts.
    ''' </summary>
    Private Sub SyncOddSliderFromSpinner(ByVal d As System.Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles SuwakNieparzysty.PopupOpen

        SliderNieparzysty.Minimum = ValueSpinnerSecondary.Minimum
        SliderNieparzysty.Maximum = ValueSpinnerSecondary.Maximum
        SliderNieparzysty.Value = ValueSpinnerSecondary.Value

    End Sub
    ''' <summary>
    ''' Writes the slider value back to the spinner. Setting the slider value when the popup opens
    ''' also fires this handler, which writes back the same value.
    ''' </summary>
    Private Sub SyncOddSpinnerFromSlider(ByVal d As System.Object, ByVal e As System.EventArgs) Handles SliderNieparzysty.ValueChanged

        ValueSpinnerSecondary.Value = SliderNieparzysty.Value

    End Sub
    ''' <summary>
    ''' Works like the odd-page popup, but is paired with the primary spinner.
    ''' </summary>
    Private Sub SyncPairSliderFromSpinner(ByVal d As System.Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles SuwakParzysty.PopupOpen

        SliderParzysty.Minimum = ValueSpinnerPrimary.Minimum
        SliderParzysty.Maximum = ValueSpinnerPrimary.Maximum
        SliderParzysty.Value = ValueSpinnerPrimary.Value

    End Sub
    Private Sub SyncPairSpinnerFromSlider(ByVal d As System.Object, ByVal e As System.EventArgs) Handles SliderParzysty.ValueChanged

        ValueSpinnerPrimary.Value = SliderParzysty.Value

    End Sub
    ''' <summary>
    ''' Each of these checkbox handlers redraws only when its box becomes checked. Clearing a box
    ''' does not redraw.
    ''' </summary>
    Private Sub RedrawOnNormalLrChanged(ByVal d As System.Object, ByVal e As System.EventArgs) Handles chb_ZMP_N_LR.CheckedChanged

        If chb_ZMP_N_LR.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    Private Sub chb_ZMP_N_L_CheckedChanged(ByVal d As System.Object, ByVal e As System.EventArgs) Handles chb_ZMP_N_L.CheckedChanged

        If chb_ZMP_N_L.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    Private Sub RedrawOnNormalRightChanged(ByVal d As System.Object, ByVal e As System.EventArgs) Handles chb_ZMP_N_R.CheckedChanged

        If chb_ZMP_N_R.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    Private Sub chb_ZMP_N_X_CheckedChanged(ByVal d As System.Object, ByVal e As System.EventArgs) Handles chb_ZMP_N_X.CheckedChanged

        If chb_ZMP_N_X.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    Private Sub RedrawOnPairedLrChanged(ByVal d As System.Object, ByVal e As System.EventArgs) Handles chb_ZMP_P_LR.CheckedChanged

        If chb_ZMP_P_LR.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    Private Sub RedrawOnPairedLeftChanged(ByVal d As System.Object, ByVal e As System.EventArgs) Handles chb_ZMP_P_L.CheckedChanged

        If chb_ZMP_P_L.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    Private Sub chb_ZMP_P_R_CheckedChanged(ByVal d As System.Object, ByVal e As System.EventArgs) Handles chb_ZMP_P_R.CheckedChanged

        If chb_ZMP_P_R.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    Private Sub RedrawOnPairedXChanged(ByVal d As System.Object, ByVal e As System.EventArgs) Handles chb_ZMP_P_X.CheckedChanged

        If chb_ZMP_P_X.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    ''' <summary>
    ''' Redraws only on the "M" tab, and only when LayoutCalculator.ValidatePageCount returns True.
    ''' </summary>
    Private Sub RedrawOnPreviewMChecked(ByVal d As System.Object, ByVal e As System.EventArgs) Handles sb_RysujSrodek12.ValueChanged

        If SettingsExport.SettingsExporter.ActiveSourceTab = "M" And Imposition.LayoutCalculator.ValidatePageCount() Then My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    Private Sub ShowPaperCreator(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ButtonX_RozmiaryPodstawoweKreator.Click

        My.Forms.Form_PapieryWyjscioweKreator.ShowDialog()

    End Sub
    ''' <summary>
    ''' Eight switches share this handler. All three styles are recomputed from the current switch
    ''' values each time, so the result does not depend on which switch fired: on gives DashLarge
    ''' and off gives Solid.
    ''' </summary>
    Private Sub ApplyLineStyles(ByVal d As System.Object, ByVal e As System.EventArgs) Handles SB_BruttoLineStyle.ValueChanged, SB_NettoLineStyle.ValueChanged, SB_MargLineStyle.ValueChanged, SB_RysujBruttoLine.ValueChanged, SB_RysujNr.ValueChanged, SB_RysujKod.ValueChanged, SB_RysujMargLine.ValueChanged, SB_RysujNettoLine.ValueChanged

        If SB_BruttoLineStyle.Value = True Then
            BStyle = LineStyle.DashLarge
        Else
            BStyle = LineStyle.Solid
        End If

        If SB_NettoLineStyle.Value = True Then
            NStyle = LineStyle.DashLarge
        Else
            NStyle = LineStyle.Solid
        End If

        If SB_MargLineStyle.Value = True Then
            MStyle = LineStyle.DashLarge
        Else
            MStyle = LineStyle.Solid
        End If

        ' The redraw requires the preview button that belongs to the active tab. With preview off
        ' on that tab, the new styles are only stored.
        If SettingsExport.SettingsExporter.ActiveSourceTab = "M" And My.Forms.Form_Glowna.btn_PreviewTrueM.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)
        If SettingsExport.SettingsExporter.ActiveSourceTab = "I" And My.Forms.Form_Glowna.btn_PreviewTrueI.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    ''' <summary>
    ''' Numeric size and margin changes follow the same preview-gated redraw rule as the line-style
    ''' switches.
    ''' </summary>
    Private Sub RedrawPreviewIfChecked(ByVal d As System.Object, ByVal e As System.EventArgs) Handles Nud_BruttoLineSize.ValueChanged, Nud_NettoLineSize.ValueChanged, Nud_MargLineSize.ValueChanged, Nud_TekstSize.ValueChanged, Nud_KonturLineSize.ValueChanged, Nud_Margines.ValueChanged

        If SettingsExport.SettingsExporter.ActiveSourceTab = "M" And My.Forms.Form_Glowna.btn_PreviewTrueM.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)
        If SettingsExport.SettingsExporter.ActiveSourceTab = "I" And My.Forms.Form_Glowna.btn_PreviewTrueI.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub
    Private Sub ShowColorDialog(ByVal d As System.Object, ByVal e As System.EventArgs) Handles Btn_KolorBruttoLine.Click

        ' Form_Kolor exchanges data only through these ImpositionState properties, so the stored
        ' colour is copied there before the dialog opens.
        App.Geometry.ImpositionState.CyanPercent = Me.sum_b_C
        App.Geometry.ImpositionState.MagentaPercent = Me.sum_b_M
        App.Geometry.ImpositionState.YellowPercent = Me.sum_b_Y
        App.Geometry.ImpositionState.BlackPercent = Me.sum_b_K
        App.Geometry.ImpositionState.IsSpotColor = Me.sum_b_Spot
        App.Geometry.ImpositionState.SpotColorName = Me.sum_b_Name
        App.Geometry.ImpositionState.SpotTint = Me.sum_b_Tinta

        My.Forms.Form_Kolor.ShowDialog()

        ' Only OK copies the values back. On cancel, the sum_b_ fields and K_sum_b keep their
        ' earlier values.
        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then

            Me.sum_b_C = App.Geometry.ImpositionState.CyanPercent
            Me.sum_b_M = App.Geometry.ImpositionState.MagentaPercent
            Me.sum_b_Y = App.Geometry.ImpositionState.YellowPercent
            Me.sum_b_K = App.Geometry.ImpositionState.BlackPercent
            Me.sum_b_Spot = App.Geometry.ImpositionState.IsSpotColor
            Me.sum_b_Name = App.Geometry.ImpositionState.SpotColorName
            Me.sum_b_Tinta = App.Geometry.ImpositionState.SpotTint

            If sum_b_Spot = False Then
                ' Percentages become fractions from 0 to 1 through floating-point division. For
                ' example, C=100, M=50, Y=0 and K=20 give 1.0, 0.5, 0.0 and 0.2.
                K_sum_b = New CmykColor(CSng(sum_b_C / 100), CSng(sum_b_M / 100), CSng(sum_b_Y / 100), CSng(sum_b_K / 100))
            End If

            If sum_b_Spot = True Then

                ' A spot colour is built as a named ink with a CMYK equivalent, with the tint
                ' converted the same way: a tint of 40 becomes 0.4.
                Dim WebsafeSpotInk As New CmykColor(CSng(sum_b_C / 100), CSng(sum_b_M / 100), CSng(sum_b_Y / 100), CSng(sum_b_K / 100))
                Dim WebsafeSpot As New SpotColorInk(sum_b_Name, WebsafeSpotInk)
                K_sum_b = New SpotColor(CSng(sum_b_Tinta / 100), WebsafeSpot)
                ' When the name equals this string-table entry, the shared CutMarkInk replaces the
                ' ink just built, with the same tint.
                If (sum_b_Name = StringTable.StringTable.LookupString(41502)) Then
                    K_sum_b = New SpotColor(CSng(sum_b_Tinta / 100), App.Geometry.ImpositionState.CutMarkInk)
                End If

                ' For any other name, the FontCache entry for that name is removed and added again
                ' as comma-joined percentages. For example, C=0, M=100, Y=0 and K=0 are stored as
                ' "0,100,0,0".
                If (sum_b_Name <> StringTable.StringTable.LookupString(41502)) Then

                    SettingsExport.SettingsExporter.FontCache.Remove(sum_b_Name)
                    SettingsExport.SettingsExporter.FontCache.Add(sum_b_Name, sum_b_C & "," & sum_b_M & "," & sum_b_Y & "," & sum_b_K)

                End If

            End If

            ' The preview is redrawn with the new colour only after OK, and under the same tab and
            ' preview-button rule as the line settings.
            If SettingsExport.SettingsExporter.ActiveSourceTab = "M" And My.Forms.Form_Glowna.btn_PreviewTrueM.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)
            If SettingsExport.SettingsExporter.ActiveSourceTab = "I" And My.Forms.Form_Glowna.btn_PreviewTrueI.Checked = True Then My.Forms.Form_Glowna.Rysuj_ctp(False)

        End If

    End Sub

End Class
End Namespace
