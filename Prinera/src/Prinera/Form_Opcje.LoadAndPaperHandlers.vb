' Manages the options form's lifecycle and its paper, plate and cut-mark settings. On load the
' form is made invisible and restyled, then settings are loaded, and the cut-mark caption and the
' three PDF line styles are derived from the current values. On Shown the first grid rows are
' selected, the edit and delete buttons are set and the form is made visible. On closing, paper
' sizes, plate sizes and settings are reloaded, and the main preview may be redrawn. The cut-mark
' colour goes to the colour dialog through ImpositionState fields and comes back the same way;
' paper edits go through Form_DodajPapier, and each grid change is followed by re-evaluating the
' edit and delete buttons.
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports SettingsExport
Imports App.Geometry
Imports Imposition

Namespace Prinera
Partial Public Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Reloads paper sizes, plate sizes and settings from disk when the form closes, then decides
    ''' whether the main preview needs redrawing.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal d As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' zmiana_kolorow is True only while the three reloads run and is reset right after them,
        ' so anything that checks it sees it set only during this reload.
        Form_Glowna.zmiana_kolorow = True
        SettingsExporter.LoadPaperSizes()
        SettingsExporter.LoadPlateSizes()
        SettingsExporter.LoadSettings(SettingsExporter.BasePath & StringTable.StringTable.LookupString(100568))
        Form_Glowna.zmiana_kolorow = False

        ' On the "PL" tab the redraw depends only on _initialized being False; on other tabs
        ' ValidatePageCount must also return True, and because the test uses And rather than
        ' AndAlso, ValidatePageCount runs even when _initialized is True.
        If SettingsExporter.ActiveSourceTab = "PL" Then
            If _initialized = False Then Call Form_Glowna.Rysuj_ctp(False)
        Else
            If _initialized = False And LayoutCalculator.ValidatePageCount() = True Then Call Form_Glowna.Rysuj_ctp(False)
        End If

    End Sub

    Private Sub InitializeAppearance(ByVal d As Object, ByVal e As EventArgs) Handles Me.Load

        ' The form stays fully transparent while it is restyled; InitializeSelections sets Opacity
        ' back when the Shown event fires.
        Me.Opacity = 0

        SettingsExporter.ApplyColorScheme(Me)

        ' The title panel takes the form's background colour with no border, so the navigation
        ' pane blends into the form.
        Me.NavigationPane.TitlePanel.Style.BackColor1.Color = Me.BackColor
        Me.NavigationPane.TitlePanel.Style.BackColor2.Color = Me.BackColor
        Me.NavigationPane.TitlePanel.Style.BorderWidth = 0
        Me.NavigationPane.TitlePanel.Style.Alignment = System.Drawing.StringAlignment.Center


        Me.NavigationPanePanel1.Style.BackColor1.Color = Me.BackColor
        Me.NavigationPanePanel1.Style.BackColor2.Color = Me.BackColor
        Me.NavigationPanePanel2.Style.BackColor1.Color = Me.BackColor
        Me.NavigationPanePanel2.Style.BackColor2.Color = Me.BackColor
        Me.NavigationPanePanel3.Style.BackColor1.Color = Me.BackColor
        Me.NavigationPanePanel3.Style.BackColor2.Color = Me.BackColor
        Me.NavigationPanePanel4.Style.BackColor1.Color = Me.BackColor
        Me.NavigationPanePanel4.Style.BackColor2.Color = Me.BackColor
        Me.NavigationPanePanel5.Style.BackColor1.Color = Me.BackColor
        Me.NavigationPanePanel5.Style.BackColor2.Color = Me.BackColor
        Me.NavigationPanePanel6.Style.BackColor1.Color = Me.BackColor
        Me.NavigationPanePanel6.Style.BackColor2.Color = Me.BackColor
        Me.NavigationPanePanel7.Style.BackColor1.Color = Me.BackColor
        Me.NavigationPanePanel7.Style.BackColor2.Color = Me.BackColor
        Me.NavigationPanePanel8.Style.BackColor1.Color = Me.BackColor
        Me.NavigationPanePanel8.Style.BackColor2.Color = Me.BackColor

        Me.NavigationPanePanel8.Select()

        Me.NavigationPanePanel9.Style.BackColor1.Color = Me.BackColor
        Me.NavigationPanePanel9.Style.BackColor2.Color = Me.BackColor

        Me.NavigationPanePanel1.Style.BorderWidth = 0
        Me.NavigationPanePanel2.Style.BorderWidth = 0
        Me.NavigationPanePanel3.Style.BorderWidth = 0
        Me.NavigationPanePanel4.Style.BorderWidth = 0
        Me.NavigationPanePanel5.Style.BorderWidth = 0
        Me.NavigationPanePanel6.Style.BorderWidth = 0
        Me.NavigationPanePanel7.Style.BorderWidth = 0
        Me.NavigationPanePanel8.Style.BorderWidth = 0
        Me.NavigationPanePanel9.Style.BorderWidth = 0

        ' Loads settings from the same path the closing handler uses; the caption and line styles
        ' below are computed from the values in place after this load.
        SettingsExporter.LoadSettings(SettingsExporter.BasePath & StringTable.StringTable.LookupString(100568))

        ' For a process colour the name is forced to "Black", so if the user later picks spot mode
        ' in EditCutMarkColor without renaming, the shared ImpositionState.CutMarkInk is used.
        If zcSpot = False Then
            zcName = "Black"
            Me.Button_KolorZnacznikaCiecia.Text = My.Resources.ResourceStrings.txtKolor & " C:" & Me.CutMarkCyan & " M:" & Me.CutMarkMagenta & " Y:" & Me.CutMarkYellow & " K:" & Me.CutMarkBlack
        End If
        If zcSpot = True Then
            Me.Button_KolorZnacznikaCiecia.Text = My.Resources.ResourceStrings.txtKolor & " " & Me.zcName & " " & My.Resources.ResourceStrings.txtOdcien & " " & Me.zcTinta & "%"
        End If

        ' Clearing _initialized here is what allows HandleFormClosing to redraw the preview.
        _initialized = False

        ' Each line-style switch maps True to DashLarge and False to Solid, filling BStyle, NStyle
        ' and MStyle in turn.
        If Me.SB_BruttoLineStyle.Value = True Then
            Me.BStyle = ceTe.DynamicPDF.LineStyle.DashLarge
        Else
            Me.BStyle = ceTe.DynamicPDF.LineStyle.Solid
        End If

        If Me.SB_NettoLineStyle.Value = True Then
            Me.NStyle = ceTe.DynamicPDF.LineStyle.DashLarge
        Else
            Me.NStyle = ceTe.DynamicPDF.LineStyle.Solid
        End If

        If Me.SB_MargLineStyle.Value = True Then
            Me.MStyle = ceTe.DynamicPDF.LineStyle.DashLarge
        Else
            Me.MStyle = ceTe.DynamicPDF.LineStyle.Solid
        End If

        ' The pane layout is recalculated after the style changes so that the new borders and
        ' colours take effect before the form is shown.
        Me.NavigationPane.RecalcLayout()
        Me.Refresh()

    End Sub

    Private Sub ConfirmPaperReset(ByVal d As Object, ByVal e As EventArgs) Handles ButtonX_PrzywrocPapiery.Click
        Dim result As Integer

        ' Asks the user to confirm that the paper definitions will be replaced.
        result = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtDefnicje_papierow_zastapione & My.Resources.ResourceStrings._2enter & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)

        ' Only a result of 1 rewrites the defaults and reloads paper sizes; any other result
        ' changes nothing, but the button state below is still re-evaluated.
        If result = 1 Then
            SettingsExporter.WriteDefaultPrintLayout(True)
            SettingsExporter.LoadPaperSizes()

        End If

        ' Edit and delete are enabled only while the paper grid holds at least one row, because
        ' both act on the current row.
        If Me.DGWX_RozmiaryPapierow.Rows.Count >= 1 Then
            Me.ButtonX_EdytujPapiery.Enabled = True
            Me.ButtonX_UsunPapiery.Enabled = True
        Else
            Me.ButtonX_EdytujPapiery.Enabled = False
            Me.ButtonX_UsunPapiery.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Runs once the form is first displayed, after the load handler has restyled it invisibly.
    ''' </summary>
    Private Sub InitializeSelections(ByVal d As Object, ByVal e As EventArgs) Handles Me.Shown

        If Me.DGWX_RozmiaryPlyt.Rows.Count >= 1 Then
            ' Selecting the first row when the grid is not empty gives the edit and delete buttons
            ' a row to act on; with an empty grid both buttons are disabled instead.
            Me.DGWX_RozmiaryPlyt.Rows(0).Selected = True
            Me.ButtonX_EdytujPlyty.Enabled = True
            Me.ButtonX_UsunPlyty.Enabled = True
        Else
            Me.ButtonX_EdytujPlyty.Enabled = False
            Me.ButtonX_UsunPlyty.Enabled = False
        End If


        If Me.DGWX_RozmiaryPapierow.Rows.Count >= 1 Then
            Me.DGWX_RozmiaryPapierow.Rows(0).Selected = True
            Me.ButtonX_EdytujPapiery.Enabled = True
            Me.ButtonX_UsunPapiery.Enabled = True
        Else
            Me.ButtonX_EdytujPapiery.Enabled = False
            Me.ButtonX_UsunPapiery.Enabled = False
        End If

        ' Each spinner is enabled only while its switch is on.
        Me.ValueSpinnerSecondary.Enabled = Me.sb_ZMB_N_13.Value
        Me.ValueSpinnerPrimary.Enabled = Me.sb_ZMB_P_SYM.Value
        ' Makes the form visible again, undoing the zero opacity set in InitializeAppearance.
        Me.Opacity = 100

        sb_ZMB_N_13.Focus()

    End Sub

    Private Sub ConfirmPlateReset(ByVal d As Object, ByVal e As EventArgs) Handles ButtonX_PrzywrocPlyty.Click
        Dim result As Integer

        result = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtDefnicje_plyt_zastapione & My.Resources.ResourceStrings._2enter & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)

        If result = 1 Then
            ' A result of 1 writes the default settings with True and then reloads plate sizes
            ' into the plate grid; the plate button state is re-evaluated either way.
            SettingsExporter.CreateDefaultSettings(True)
            SettingsExporter.LoadPlateSizes()
        End If

        If Me.DGWX_RozmiaryPlyt.Rows.Count >= 1 Then
            Me.ButtonX_EdytujPlyty.Enabled = True
            Me.ButtonX_UsunPlyty.Enabled = True
        Else
            Me.ButtonX_EdytujPlyty.Enabled = False
            Me.ButtonX_UsunPlyty.Enabled = False
        End If

    End Sub

    Private Sub EditCutMarkColor(ByVal d As Object, ByVal e As EventArgs) Handles Button_KolorZnacznikaCiecia.Click

        ' The colour dialog reads and writes these ImpositionState fields regardless of their
        ' names: CyanPercent carries cyan, MagentaPercent magenta, YellowPercent yellow, BlackPercent black,
        ' IsSpotColor the spot flag, SpotColorName the ink name and SpotTint the tint. The read-back
        ' below must use the same mapping.
        ImpositionState.CyanPercent = Me.CutMarkCyan
        ImpositionState.MagentaPercent = Me.CutMarkMagenta
        ImpositionState.YellowPercent = Me.CutMarkYellow
        ImpositionState.BlackPercent = Me.CutMarkBlack
        ImpositionState.IsSpotColor = Me.zcSpot
        ImpositionState.SpotColorName = Me.zcName
        ImpositionState.SpotTint = Me.zcTinta

        ' Form_Kolor is modal, so the read-back below runs only after the user closes it.
        Form_Kolor.ShowDialog()

        ' On any result other than OK the form's own fields keep their old values, while
        ' ImpositionState keeps the values copied into it above.
        If Form_Kolor.DialogResult = DialogResult.OK Then

            Me.CutMarkCyan = ImpositionState.CyanPercent
            Me.CutMarkMagenta = ImpositionState.MagentaPercent
            Me.CutMarkYellow = ImpositionState.YellowPercent
            Me.CutMarkBlack = ImpositionState.BlackPercent
            Me.zcSpot = ImpositionState.IsSpotColor
            Me.zcName = ImpositionState.SpotColorName
            Me.zcTinta = ImpositionState.SpotTint

            ' A process colour shows its four percentages, e.g. C:0 M:0 Y:0 K:100; a spot colour
            ' shows its name and tint, e.g. a tint of 50 ends in "50%".
            If Me.zcSpot = False Then
                Me.Button_KolorZnacznikaCiecia.Text = My.Resources.ResourceStrings.txtKolor & " C:" & Me.CutMarkCyan & " M:" & Me.CutMarkMagenta & " Y:" & Me.CutMarkYellow & " K:" & Me.CutMarkBlack
            End If

            If Me.zcSpot = True Then
                Me.Button_KolorZnacznikaCiecia.Text = My.Resources.ResourceStrings.txtKolor & " " & Me.zcName & " " & My.Resources.ResourceStrings.txtOdcien & " " & Me.zcTinta & "%"
            End If


            If Me.zcSpot = False Then
                ' Percentages are divided by 100 into the 0–1 range that CmykColor takes, e.g. K
                ' 100 becomes 1.0 and M 50 becomes 0.5.
                Me.CutMarkColor = New ceTe.DynamicPDF.CmykColor(Me.CutMarkCyan / 100, Me.CutMarkMagenta / 100, Me.CutMarkYellow / 100, Me.CutMarkBlack / 100)
            End If

            If Me.zcSpot = True Then

                ' A spot colour is built from a CMYK alternate made from the same percentages,
                ' wrapped in a SpotColorInk named zcName, with the tint scaled the same way, e.g.
                ' 30 becomes 0.3.
                Dim CmykZC As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(Me.CutMarkCyan / 100, Me.CutMarkMagenta / 100, Me.CutMarkYellow / 100, Me.CutMarkBlack / 100)
                Dim SIZC As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(Me.zcName, CmykZC)
                Me.CutMarkColor = New ceTe.DynamicPDF.SpotColor(Me.zcTinta / 100, SIZC)

                ' The name "Black" replaces the ink just built with the shared
                ' ImpositionState.CutMarkInk, so the CMYK values entered do not affect that ink.
                If Me.zcName = "Black" Then

                    Me.CutMarkColor = New ceTe.DynamicPDF.SpotColor(Me.zcTinta / 100, ImpositionState.CutMarkInk)

                End If

                If Me.zcName <> "Black" Then

                    ' The entry for this ink name is removed before the Add, so repeated edits of
                    ' the same ink replace its stored "C,M,Y,K" string, e.g. "0,100,0,0", instead
                    ' of adding a second one.
                    SettingsExporter.FontCache.Remove(Me.zcName)
                    SettingsExporter.FontCache.Add(Me.zcName, Me.CutMarkCyan & "," & Me.CutMarkMagenta & "," & Me.CutMarkYellow & "," & Me.CutMarkBlack)

                End If
            End If
        End If

    End Sub

    Private Sub ToggleCutMarkParams(ByVal d As Object, ByVal e As EventArgs) Handles SB_KreatorDodajZnacznikiCiecia.ValueChanged
        ' The cut-mark parameter group follows the switch, and the preview is redrawn only on the
        ' "PL" tab in gripper single mode.
        Me.ZC_Parametry.Enabled = Me.SB_KreatorDodajZnacznikiCiecia.Value
        If SettingsExporter.ActiveSourceTab = "PL" And ImpositionState.IsGripperSingleMode = True Then Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub ToggleSizeDifferenceGroup(ByVal d As Object, ByVal e As EventArgs) Handles SB_KreatorRoznicaRozmiarow.ValueChanged
        Me.GP_RoznicaRozmiarow.Enabled = Me.SB_KreatorRoznicaRozmiarow.Value
    End Sub

    Private Sub RefreshPreview(ByVal d As Object, ByVal e As EventArgs) Handles NUD_Odstep12.ValueChanged
        ' The print area is recalculated on every change of this value, but the preview is redrawn
        ' only for double-sided output on the "PL" tab with ButtonX_12 checked.
        SettingsExporter.RecalculatePrintArea()

        If ImpositionState.IsDoubleSidedOutput = True AndAlso (SettingsExporter.ActiveSourceTab = "PL" And Form_Glowna.ButtonX_12.Checked = True) Then
            Call Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub

    Private Sub UpdateGripImages(ByVal d As Object, ByVal e As EventArgs) Handles SB_ChwytNew.ValueChanged

        ' The two grip pictures swap between their active and "off" images: switch off shows A
        ' active and B off, switch on shows the reverse.
        If Me.SB_ChwytNew.Value = False Then
            Me.PictureBoxA.Image = My.Resources.chwytA
            Me.PictureBoxB.Image = My.Resources.chwytBoff
        Else
            Me.PictureBoxA.Image = My.Resources.chwytAoff
            Me.PictureBoxB.Image = My.Resources.chwytB
        End If

        Me.Refresh()
        ' On the "PL" tab the preview is redrawn here without any check, and a second time when
        ' ValidatePageCount returns True, so one change can cause two redraws.
        If SettingsExporter.ActiveSourceTab = "PL" Then Call Form_Glowna.Rysuj_ctp(False)
        If SettingsExporter.ActiveSourceTab = "PL" And LayoutCalculator.ValidatePageCount() = True Then Call Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub AddPaper(ByVal d As Object, ByVal e As EventArgs) Handles ButtonX_DodajPapier.Click
        ' Sets up the shared dialog for adding: empty name, 100 by 100, both printing switches
        ' off, and mode "dodaj".
        Form_DodajPapier.TB_Nazwa.Text = ""
        Form_DodajPapier.II_WymiarDluzszy.Value = 100
        Form_DodajPapier.II_WymiarKrotszy.Value = 100
        Form_DodajPapier.SB_DrukOffsetowy.Value = False
        Form_DodajPapier.SB_DrukCyfrowy.Value = False
        Form_DodajPapier.tryb_papiery = "dodaj"
        Form_DodajPapier.Text = My.Resources.ResourceStrings.txtDodaj_nowa_definicje_papieru
        Form_DodajPapier.ShowDialog()

        ' The button state is re-evaluated after the dialog closes, from the grid's row count at
        ' that moment.
        If Me.DGWX_RozmiaryPapierow.Rows.Count >= 1 Then
            Me.ButtonX_EdytujPapiery.Enabled = True
            Me.ButtonX_UsunPapiery.Enabled = True

        Else

            Me.ButtonX_EdytujPapiery.Enabled = False
            Me.ButtonX_UsunPapiery.Enabled = False

        End If

    End Sub

    Private Sub EditPaper(ByVal d As Object, ByVal e As EventArgs) Handles ButtonX_EdytujPapiery.Click
        ' Columns 0 to 4 of the current row give the name, the longer side, the shorter side, the
        ' offset flag and the digital flag; this needs a current cell, which the disabled button
        ' prevents when the grid is empty.
        Form_DodajPapier.TB_Nazwa.Text = Me.DGWX_RozmiaryPapierow.Item(0, Me.DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value
        Form_DodajPapier.II_WymiarDluzszy.Value = Me.DGWX_RozmiaryPapierow.Item(1, Me.DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value
        Form_DodajPapier.II_WymiarKrotszy.Value = Me.DGWX_RozmiaryPapierow.Item(2, Me.DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value
        Form_DodajPapier.SB_DrukOffsetowy.Value = Me.DGWX_RozmiaryPapierow.Item(3, Me.DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value
        Form_DodajPapier.SB_DrukCyfrowy.Value = Me.DGWX_RozmiaryPapierow.Item(4, Me.DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value
        Form_DodajPapier.tryb_papiery = "edytuj"
        Form_DodajPapier.Text = My.Resources.ResourceStrings.txtEdycja_definicji_papieru
        Form_DodajPapier.ShowDialog()

    End Sub

    Private Sub RemovePaper(ByVal d As Object, ByVal e As EventArgs) Handles ButtonX_UsunPapiery.Click

        ' Removes the row holding the current cell; removing the only row leaves zero rows, which
        ' disables both buttons below.
        Me.DGWX_RozmiaryPapierow.Rows.RemoveAt(Me.DGWX_RozmiaryPapierow.CurrentCell.RowIndex)

        If Me.DGWX_RozmiaryPapierow.Rows.Count >= 1 Then
            Me.ButtonX_EdytujPapiery.Enabled = True
            Me.ButtonX_UsunPapiery.Enabled = True
        Else
            Me.ButtonX_EdytujPapiery.Enabled = False
            Me.ButtonX_UsunPapiery.Enabled = False
        End If

    End Sub

End Class
End Namespace
