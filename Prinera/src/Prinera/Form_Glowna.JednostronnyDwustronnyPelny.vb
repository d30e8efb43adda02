' Handles ribbon commands that reset the imposition grid and switch the sheet mode of the main
' form, all through fields shared on ImpositionState and SettingsExporter. The rotation handler
' copies the net item size from the two numeric inputs into the guide offsets and writes them into
' every unlocked row and column slot. It then reruns the rotation, print-area, renumbering and
' per-sheet summary steps before redrawing. The three mode handlers follow one pattern: they act
' only when PendingAction changes, hide the panel and disable the ribbons, clear every row and
' column slot including its lock, set the check states and dependent buttons, then re-enable
' everything.
Imports System.Security
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.Layout
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Rendering
Imports System
Imports System.IO.Compression
Imports System.Management
Imports DevComponents.DotNetBar.TabStrip
Imports DevComponents.Editors.ComboItem
Imports App.Geometry
Imports SettingsExport
Imports Imposition

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Resets item rotation to the unrotated state: the guide offsets come from the net sizes, and
    ''' the recalculation calls then run in a fixed sequence on the shared state.
    ''' </summary>
    Private Sub Btn_Obrot_Uzytka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_MonoObrotUzytka0.Executed

        SettingsExporter.IsPreviewMode = False
        Btn_Obrot_Uzytka90.Checked = False
        ImpositionState.GuideOffsetC = NUD_HNetto_i.Value
        ImpositionState.GuideOffsetD = NUD_VNetto_i.Value
        ' The offset spinners get a range that is symmetric around zero, e.g. a net height of 210
        ' allows -210 to 210, so an item can be shifted at most its own size in either direction.
        Me.PageHeightNumeric.Maximum = Me.NUD_VNetto_i.Value
        Me.PageHeightNumeric.Minimum = Me.NUD_VNetto_i.Value * -1
        Me.PageWidthNumeric.Maximum = Me.NUD_HNetto_i.Value
        Me.PageWidthNumeric.Minimum = Me.NUD_HNetto_i.Value * -1

        ' The watermark flag is cleared while the grids are rewritten and is set again before the
        ' recalculation starts.
        ImpositionState.IsWatermarkEnabled = False
        ' The loop variable is a shared field, so afterwards ImposedPageCount holds PlateRowCount +
        ' 1, e.g. 5 for 4 copies. Only unlocked cells on both sides (0 and 1) return to the guide
        ' offset.
        For ImpositionState.ImposedPageCount = 1 To ImpositionState.PlateRowCount
            If ImpositionState.CellLockedGrid(ImpositionState.ImposedPageCount, 1) = False Then ImpositionState.OffsetGrid(ImpositionState.ImposedPageCount, 1) = ImpositionState.GuideOffsetD
            If ImpositionState.CellLockedGrid(ImpositionState.ImposedPageCount, 0) = False Then ImpositionState.OffsetGrid(ImpositionState.ImposedPageCount, 0) = ImpositionState.GuideOffsetD
        Next
        ' Columns use the same shared-loop-variable pattern, so OutputPageCount is left at
        ' PlateColumnsCount + 1. Unlocked column slots on both sides take GuideOffsetC.
        For ImpositionState.OutputPageCount = 1 To ImpositionState.PlateColumnsCount
            If ImpositionState.ColumnLockedGrid(ImpositionState.OutputPageCount, 1) = False Then ImpositionState.ScaleGrid(ImpositionState.OutputPageCount, 1) = ImpositionState.GuideOffsetC
            If ImpositionState.ColumnLockedGrid(ImpositionState.OutputPageCount, 0) = False Then ImpositionState.ScaleGrid(ImpositionState.OutputPageCount, 0) = ImpositionState.GuideOffsetC
        Next
        ' Picks the default cell glyph from the item's proportions. Equal width and height fall
        ' into the first branch, e.g. 100 by 100 gets the same glyph as 90 by 100.
        If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
            ImpositionState.DefaultCellText = ChrW(9681)
        End If
        If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
            ImpositionState.DefaultCellText = ChrW(9620)
        End If
        ImpositionState.IsWatermarkEnabled = True
        ' Pattern rotations run first, then sheet rotations, then the print area, in this order.
        Oblicz_Obroty_i_Wyrownania_Na_Wzorze()
        Oblicz_Obroty_i_wyrownania()
        SettingsExporter.RecalculatePrintArea()
        ' Renumbering runs only for source tab "3" outside gripper single mode. VB's And evaluates
        ' both operands.
        If SettingsExporter.ActiveSourceTab = "3" And ImpositionState.IsGripperSingleMode = False Then
            Przenumeruj()
        End If
        ' Podsumuj_skladke_I is driven by the shared ActiveSheetIndex, so the index is stepped
        ' over every column of DGW_Arkusze and the current sheet is restored afterwards. With zero
        ' columns nothing is summarised, but the index is still restored.
        Dim tmp As Integer
        tmp = ImpositionState.ActiveSheetIndex
        For ImpositionState.ActiveSheetIndex = 1 To Me.DGW_Arkusze.ColumnCount
            Podsumuj_skladke_I()
        Next
        ImpositionState.ActiveSheetIndex = tmp
        Podsumuj_skladke_I_KreatorFalse()
        Rysuj_ctp(True)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Switches to single-sided mode. Because of the guard, a repeat click on the active mode
    ''' leaves the grids and any manual locks untouched.
    ''' </summary>
    Private Sub ButtonX_Jednostronny_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_MonoZA_J.Executed
        If SettingsExporter.PendingAction <> "Jednostronny" Then
            ' The panel stays hidden and the ribbons stay disabled while the state is rebuilt; all
            ' of them are restored at the end of this block.
            PanelExI_podklad.Visible = False
            LayoutCalculator.IsMiddlePageActive = False
            SettingsExporter.PendingAction = "Jednostronny"
            RibbonBar5.Enabled = False


            ' Unlike the rotation handler, this reset ignores locks. Every row slot on both sides
            ' gets GuideOffsetD, is unlocked and has its height zeroed; every column slot gets
            ' GuideOffsetC, is unlocked and has its width zeroed.
            For i = 1 To ImpositionState.PlateRowCount
                ImpositionState.OffsetGrid(i, 1) = ImpositionState.GuideOffsetD
                ImpositionState.OffsetGrid(i, 0) = ImpositionState.GuideOffsetD
                ImpositionState.CellLockedGrid(i, 1) = False
                ImpositionState.CellLockedGrid(i, 0) = False
                ImpositionState.CellHeightGrid(i, 1) = 0
                ImpositionState.CellHeightGrid(i, 0) = 0
            Next
            For j = 1 To ImpositionState.PlateColumnsCount
                ImpositionState.ScaleGrid(j, 1) = ImpositionState.GuideOffsetC
                ImpositionState.ScaleGrid(j, 0) = ImpositionState.GuideOffsetC
                ImpositionState.ColumnLockedGrid(j, 1) = False
                ImpositionState.ColumnLockedGrid(j, 0) = False
                ImpositionState.CellWidthGrid(j, 1) = 0
                ImpositionState.CellWidthGrid(j, 0) = 0
            Next

            RibbonBar5.Enabled = False
            ' While IsLoading is set, RibbonPanel_Prinera is neither disabled nor re-enabled here,
            ' and the sheet-kind update below is skipped.
            If SettingsExporter.IsLoading = False Then
                RibbonPanel_Prinera.Enabled = False
            End If

            ' The five mode buttons act as a radio group, and each handler checks exactly one of
            ' them.
            ButtonX_DwustronnyPelnyB.Checked = False
            ButtonX_DwustronnyPelnyC.Checked = False
            ButtonX_DwustronnyNiepelnyB.Checked = False
            ButtonX_DwustronnyNiepelnyC.Checked = False
            ButtonX_Jednostronny.Checked = True
            ' The dies panel is usable only in single-sided mode; both full double-sided handlers
            ' collapse and disable it.
            DiesExpandablePanel.Enabled = True
            ' IsProcessingCanceled ends up True only when the first label slot holds something
            ' other than "Wykrojnik" and tlp_Wiersz is enabled.
            If ImpositionState.CellLabelGrid(0, 0, 0) = "Wykrojnik" Or ImpositionState.CellLabelGrid(0, 0, 0) = Nothing Then ImpositionState.IsProcessingCanceled = False Else ImpositionState.IsProcessingCanceled = True
            If tlp_Wiersz.Enabled = False Then ImpositionState.IsProcessingCanceled = False
            If SettingsExporter.IsLoading = False Then
                AktualizujRodzajArkusza_I(True)
            End If
            SettingsExporter.TargetFilePath = "Jednostronny"
            ' The impose button stays disabled until MergeCount is nonzero.
            If SettingsExporter.MergeCount = 0 Then
                ButtonX3_WykonajImpozycje_I.Enabled = False
            Else
                ButtonX3_WykonajImpozycje_I.Enabled = True
            End If

            ' Partial double-sided B needs an even column count and C an even row count, e.g. 3
            ' columns by 4 rows enables only C.
            If ImpositionState.PlateColumnsCount Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyB.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyB.Enabled = False
            End If

            If ImpositionState.PlateRowCount Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyC.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyC.Enabled = False
            End If
            RibbonBar5.Enabled = True
            If SettingsExporter.IsLoading = False Then
                RibbonPanel_Prinera.Enabled = True
            End If
            PanelExI_podklad.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Full double-sided B uses the same reset as single-sided mode, but sets the middle page
    ''' active, always clears IsProcessingCanceled and closes the dies panel.
    ''' </summary>
    Private Sub ButtonX_DwustronnyPelnyB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_MonoZA_DPMB.Executed
        If SettingsExporter.PendingAction <> "Dwustronny pełny B" Then
            SettingsExporter.PendingAction = "Dwustronny pełny B"

            PanelExI_podklad.Visible = False
            LayoutCalculator.IsMiddlePageActive = True

            For i = 1 To ImpositionState.PlateRowCount
                ImpositionState.OffsetGrid(i, 1) = ImpositionState.GuideOffsetD
                ImpositionState.OffsetGrid(i, 0) = ImpositionState.GuideOffsetD
                ImpositionState.CellLockedGrid(i, 1) = False
                ImpositionState.CellLockedGrid(i, 0) = False
                ImpositionState.CellHeightGrid(i, 1) = 0
                ImpositionState.CellHeightGrid(i, 0) = 0
            Next
            For j = 1 To ImpositionState.PlateColumnsCount
                ImpositionState.ScaleGrid(j, 1) = ImpositionState.GuideOffsetC
                ImpositionState.ScaleGrid(j, 0) = ImpositionState.GuideOffsetC
                ImpositionState.ColumnLockedGrid(j, 1) = False
                ImpositionState.ColumnLockedGrid(j, 0) = False
                ImpositionState.CellWidthGrid(j, 1) = 0
                ImpositionState.CellWidthGrid(j, 0) = 0
            Next
            ' There is no label check here, unlike single-sided mode, so processing is never
            ' marked canceled when this mode is chosen.
            ImpositionState.IsProcessingCanceled = False
            DiesExpandablePanel.Expanded = False
            DiesExpandablePanel.Enabled = False
            If SettingsExporter.IsLoading = False Then
                RibbonPanel_Prinera.Enabled = False
            End If
            RibbonBar5.Enabled = False
            ButtonX_DwustronnyPelnyB.Checked = True
            ButtonX_DwustronnyPelnyC.Checked = False
            ButtonX_DwustronnyNiepelnyB.Checked = False
            ButtonX_DwustronnyNiepelnyC.Checked = False
            ButtonX_Jednostronny.Checked = False
            If SettingsExporter.IsLoading = False Then
                AktualizujRodzajArkusza_I(True)
            End If
            ' TargetFilePath receives the same mode string as PendingAction.
            SettingsExporter.TargetFilePath = "Dwustronny pełny B"
            If SettingsExporter.MergeCount = 0 Then
                ButtonX3_WykonajImpozycje_I.Enabled = False
            Else
                ButtonX3_WykonajImpozycje_I.Enabled = True
            End If

            If ImpositionState.PlateColumnsCount Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyB.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyB.Enabled = False
            End If

            If ImpositionState.PlateRowCount Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyC.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyC.Enabled = False
            End If
            RibbonBar5.Enabled = True
            If SettingsExporter.IsLoading = False Then
                RibbonPanel_Prinera.Enabled = True
            End If
            PanelExI_podklad.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' This handler differs from the B handler only in its mode string and in which button it
    ''' checks. The reset steps are repeated in all three mode handlers, so a change to them must be
    ''' made in each one.
    ''' </summary>
    Private Sub ButtonX_DwustronnyPelnyC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_MonoZA_DPMC.Executed
        If SettingsExporter.PendingAction <> "Dwustronny pełny C" Then
            SettingsExporter.PendingAction = "Dwustronny pełny C"

            PanelExI_podklad.Visible = False
            LayoutCalculator.IsMiddlePageActive = True

            For i = 1 To ImpositionState.PlateRowCount
                ImpositionState.OffsetGrid(i, 1) = ImpositionState.GuideOffsetD
                ImpositionState.OffsetGrid(i, 0) = ImpositionState.GuideOffsetD
                ImpositionState.CellLockedGrid(i, 1) = False
                ImpositionState.CellLockedGrid(i, 0) = False
                ImpositionState.CellHeightGrid(i, 1) = 0
                ImpositionState.CellHeightGrid(i, 0) = 0
            Next
            For j = 1 To ImpositionState.PlateColumnsCount
                ImpositionState.ScaleGrid(j, 1) = ImpositionState.GuideOffsetC
                ImpositionState.ScaleGrid(j, 0) = ImpositionState.GuideOffsetC
                ImpositionState.ColumnLockedGrid(j, 1) = False
                ImpositionState.ColumnLockedGrid(j, 0) = False
                ImpositionState.CellWidthGrid(j, 1) = 0
                ImpositionState.CellWidthGrid(j, 0) = 0
            Next
            ImpositionState.IsProcessingCanceled = False
            DiesExpandablePanel.Expanded = False
            DiesExpandablePanel.Enabled = False
            If SettingsExporter.IsLoading = False Then
                RibbonPanel_Prinera.Enabled = False
            End If
            RibbonBar5.Enabled = False
            ButtonX_DwustronnyPelnyB.Checked = False
            ButtonX_DwustronnyPelnyC.Checked = True
            ButtonX_DwustronnyNiepelnyB.Checked = False
            ButtonX_DwustronnyNiepelnyC.Checked = False
            ButtonX_Jednostronny.Checked = False
            If SettingsExporter.IsLoading = False Then
                AktualizujRodzajArkusza_I(True)
            End If
            SettingsExporter.TargetFilePath = "Dwustronny pełny C"
            If SettingsExporter.MergeCount = 0 Then
                ButtonX3_WykonajImpozycje_I.Enabled = False
            Else
                ButtonX3_WykonajImpozycje_I.Enabled = True
            End If

            ' The even-count rules for the partial modes are checked again on this switch, as in
            ' the other two handlers.
            If ImpositionState.PlateColumnsCount Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyB.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyB.Enabled = False
            End If

            If ImpositionState.PlateRowCount Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyC.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyC.Enabled = False
            End If
            RibbonBar5.Enabled = True
            If SettingsExporter.IsLoading = False Then
                RibbonPanel_Prinera.Enabled = True
            End If
            PanelExI_podklad.Visible = True
        End If

    End Sub


End Class
End Namespace
