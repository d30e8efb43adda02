' Four ribbon command handlers switch the imposition layout to a different binding type. Each
' follows the same path: it reads the checked size button into LayoutCalculator.GroupSize and
' FoldCount2, resets the nine binding menu items and checks its own, and updates the caption and
' symbol of ButtonX_RodzajOprawy. It then sets SettingsExporter.RowTotal and, unless
' SettingsExporter.IsLoading is set, rebuilds the fold-schema list and gates the rest on
' LayoutCalculator.ValidatePageCount. All state passes through LayoutCalculator, SettingsExporter,
' ImpositionState and the form's controls, so the order of these steps matters.
Imports App.Geometry
Imports Imposition
Imports SettingsExport
Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Sewn-glued binding is the only handler here that takes a count from the command parameter;
    ''' it writes that count into SettingsExporter.GridStep and mirrors it on the AWS/ActionButton
    ''' group.
    ''' </summary>
    Private Sub OnSewnGluedBindingClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_BI_SzytoKlejona.Executed
        ' Holds the count that is applied to SettingsExporter.GridStep; it stays at the current
        ' GridStep whenever the parameter is missing, zero or unreadable.
        Dim iloscStronWSklejce As Integer
        Try
            Dim item As DevComponents.DotNetBar.ICommandSource = TryCast(sender, DevComponents.DotNetBar.ICommandSource)
            ' Or evaluates both operands, so a Nothing item still reaches item.CommandParameter
            ' and throws; the Catch below then applies the same GridStep fallback.
            If item Is Nothing = True Or CInt(item.CommandParameter) = 0 Then
                iloscStronWSklejce = SettingsExporter.GridStep
            Else : iloscStronWSklejce = CInt(item.CommandParameter)
            End If
        Catch ex As Exception
            ' A parameter that CInt cannot convert also lands here, so the current GridStep is
            ' kept unchanged.
            iloscStronWSklejce = SettingsExporter.GridStep
        End Try
        ' Set before the recalculation calls further down, so it is already in place when they
        ' run.
        LayoutCalculator.ReductionMark = "Szyto_klejona"
        ' The panel is undocked for the rebuild and only refilled after validation succeeds; when
        ' validation fails it stays undocked.
        TableLayoutPanelFortyEight.Dock = DockStyle.None
        ' If no size button is checked, GroupSize keeps its previous value. If several are
        ' checked, the last test wins, so 16 overrides the others.
        If ButtonX_4.Checked = True Then
            LayoutCalculator.GroupSize = 4
        End If
        If ButtonX_8.Checked = True Then
            LayoutCalculator.GroupSize = 8
        End If
        If ButtonX_12.Checked = True Then
            LayoutCalculator.GroupSize = 12
        End If
        If ButtonX_16.Checked = True Then
            LayoutCalculator.GroupSize = 16
        End If

        ' FoldCount2 is always half the group size chosen above: 4→2, 8→4, 12→6, 16→8.
        If ButtonX_4.Checked = True Then
            LayoutCalculator.FoldCount2 = 2
        End If
        If ButtonX_8.Checked = True Then
            LayoutCalculator.FoldCount2 = 4
        End If
        If ButtonX_12.Checked = True Then
            LayoutCalculator.FoldCount2 = 6
        End If
        If ButtonX_16.Checked = True Then
            LayoutCalculator.FoldCount2 = 8
        End If
        ' Every binding item is unchecked and enabled first, so that after this handler only
        ' BI_SzytoKlejona ends up checked.
        BI_KlejonaAOA.Checked = False
        BI_ZeszytowaAWA.Checked = False
        BI_SzytoKlejona.Checked = False
        BI_KlejonaANA.Checked = False
        BI_ZeszytowaANA.Checked = False
        BI_StronyPowielone.Checked = False
        BI_4Powielone.Checked = False
        BI_KartkiPowieloneK.Checked = False
        BI_SzytoKlejona4.Checked = False
        BI_KlejonaAOA.Enabled = True
        BI_ZeszytowaAWA.Enabled = True
        BI_SzytoKlejona.Enabled = True
        BI_KlejonaANA.Enabled = True
        BI_ZeszytowaANA.Enabled = True
        BI_StronyPowielone.Enabled = True
        BI_4Powielone.Enabled = True
        BI_KartkiPowieloneK.Enabled = True
        BI_SzytoKlejona4.Enabled = True
        ' The twelve count buttons are reset only for a positive count. A negative parameter, or a
        ' non-positive GridStep fallback, leaves them and GridStep as they were.
        If iloscStronWSklejce > 0 Then
            AWS1.Checked = False
            AWS2.Checked = False
            AWS3.Checked = False
            AWS4.Checked = False
            AWS5.Checked = False
            AWS6.Checked = False
            AWS7.Checked = False
            AWS8.Checked = False
            ActionButtonNine.Checked = False
            ActionButtonTen.Checked = False
            ActionButtonEleven.Checked = False
            ActionButtonTwelve.Checked = False
            AWS1.Enabled = True
            AWS2.Enabled = True
            AWS3.Enabled = True
            AWS4.Enabled = True
            AWS5.Enabled = True
            AWS6.Enabled = True
            AWS7.Enabled = True
            AWS8.Enabled = True
            ActionButtonNine.Enabled = True
            ActionButtonTen.Enabled = True
            ActionButtonEleven.Enabled = True
            ActionButtonTwelve.Enabled = True
        End If

        BI_SzytoKlejona.Checked = True
        ButtonX_RodzajOprawy.Symbol = My.Resources.ResourceStrings.txtSymbol_SzytoKlejona

        If iloscStronWSklejce > 0 Then
            ' Storing the count here makes it the fallback for the next click that arrives without
            ' a usable parameter.
            SettingsExporter.GridStep = iloscStronWSklejce

            ' Exactly one button is checked for a value from 1 to 12; for example, parameter 5
            ' gives GridStep 5 and checks AWS5. A value above 12 checks none.
            If SettingsExporter.GridStep = 1 Then
                AWS1.Checked = True
            End If
            If SettingsExporter.GridStep = 2 Then
                AWS2.Checked = True
            End If
            If SettingsExporter.GridStep = 3 Then
                AWS3.Checked = True
            End If
            If SettingsExporter.GridStep = 4 Then
                AWS4.Checked = True
            End If
            If SettingsExporter.GridStep = 5 Then
                AWS5.Checked = True
            End If
            If SettingsExporter.GridStep = 6 Then
                AWS6.Checked = True
            End If
            If SettingsExporter.GridStep = 7 Then
                AWS7.Checked = True
            End If
            If SettingsExporter.GridStep = 8 Then
                AWS8.Checked = True
            End If
            If SettingsExporter.GridStep = 9 Then
                ActionButtonNine.Checked = True
            End If
            If SettingsExporter.GridStep = 10 Then
                ActionButtonTen.Checked = True
            End If
            If SettingsExporter.GridStep = 11 Then
                ActionButtonEleven.Checked = True
            End If
            If SettingsExporter.GridStep = 12 Then
                ActionButtonTwelve.Checked = True
            End If
            ' The menu item's caption carries a trailing ▼, and the other handlers split captions
            ' on the • that is inserted here.
            BI_SzytoKlejona.Text = My.Resources.ResourceStrings.txtSzyto_klejona & " • " & SettingsExporter.GridStep & (My.Resources.ResourceStrings.txtArkuszy_w_skladce & " ▼")
        End If


        ' The ribbon caption always uses GridStep, including the unchanged fallback value when the
        ' count was not positive.
        ButtonX_RodzajOprawy.Text = My.Resources.ResourceStrings.txtSzyto_klejona & " • " & SettingsExporter.GridStep & My.Resources.ResourceStrings.txtArkuszy_w_skladce

        ' With the watermark on, this binding enables ButtonX_ZnacznikiSygnaturaG, whereas the
        ' other three handlers disable both marker buttons. With it off, neither button is
        ' touched.
        If ImpositionState.IsWatermarkEnabled = True Then
            ButtonX_ZnacznikiSygnaturaG.Enabled = True
            ButtonX_ZnacznikiRedukcja.Enabled = False
        End If
        ' An empty file grid falls back to the group size; for example, with ButtonX_8 checked and
        ' no rows, RowTotal becomes 8.
        If DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else : SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If

        ' While settings are loading, only the UI state above is applied, and the schema rebuild
        ' and validation are skipped.
        If SettingsExporter.IsLoading = False Then
            If ImpositionState.IsWatermarkEnabled = True Then
                ' The print area is recalculated only when the watermark is enabled.
                SettingsExporter.RecalculatePrintArea()

            End If
            ' This must come after GroupSize is set, because the list is filled for that size.
            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()

            ' On failure, files are not marked, pages are not renumbered and the panel stays
            ' undocked.
            If LayoutCalculator.ValidatePageCount() = True Then
                SettingsExporter.MarkUsedFiles()
                DGW_ListaPlikowM.Focus()
                ' Renumbering runs after MarkUsedFiles and before the layout buttons are
                ' refreshed.
                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)
                TableLayoutPanelFortyEight.Dock = DockStyle.Fill
            End If

        End If

        ' This check runs whether or not loading is in progress, so an empty list always leaves
        ' the impose button disabled.
        If DGW_ListaPlikowM.RowCount = 0 Then
            ButtonX3_WykonajImpozycje_M.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Glued binding takes no command parameter and leaves GridStep and the count buttons
    ''' untouched.
    ''' </summary>
    Private Sub OnGluedAnaBindingClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_BI_KlejonaANA.Executed

        LayoutCalculator.ReductionMark = "Klejona_ANA"
        TableLayoutPanelFortyEight.Dock = DockStyle.None
        If ButtonX_4.Checked = True Then
            LayoutCalculator.GroupSize = 4
        End If
        If ButtonX_8.Checked = True Then
            LayoutCalculator.GroupSize = 8
        End If
        If ButtonX_12.Checked = True Then
            LayoutCalculator.GroupSize = 12
        End If
        If ButtonX_16.Checked = True Then
            LayoutCalculator.GroupSize = 16
        End If

        If ButtonX_4.Checked = True Then
            LayoutCalculator.FoldCount2 = 2
        End If
        If ButtonX_8.Checked = True Then
            LayoutCalculator.FoldCount2 = 4
        End If
        If ButtonX_12.Checked = True Then
            LayoutCalculator.FoldCount2 = 6
        End If
        If ButtonX_16.Checked = True Then
            LayoutCalculator.FoldCount2 = 8
        End If

        BI_KlejonaAOA.Checked = False
        BI_ZeszytowaAWA.Checked = False
        BI_SzytoKlejona.Checked = False
        BI_KlejonaANA.Checked = False
        BI_ZeszytowaANA.Checked = False
        BI_StronyPowielone.Checked = False
        BI_4Powielone.Checked = False
        BI_KartkiPowieloneK.Checked = False
        BI_SzytoKlejona4.Checked = False
        BI_KlejonaAOA.Enabled = True
        BI_ZeszytowaAWA.Enabled = True
        BI_SzytoKlejona.Enabled = True
        BI_KlejonaANA.Enabled = True
        BI_ZeszytowaANA.Enabled = True
        BI_StronyPowielone.Enabled = True
        BI_4Powielone.Enabled = True
        BI_KartkiPowieloneK.Enabled = True
        BI_SzytoKlejona4.Enabled = True

        ' GroupSize is only ever set to 4, 8, 12 or 16 above, so this branch applies only when it
        ' was already 2 and no size button is checked. In that case BI_KlejonaAOA and
        ' BI_KlejonaANA stay enabled.
        If LayoutCalculator.GroupSize = 2 Then
            BI_ZeszytowaAWA.Enabled = False
            BI_SzytoKlejona.Enabled = False
            BI_ZeszytowaANA.Enabled = False
            BI_StronyPowielone.Enabled = False
            BI_4Powielone.Enabled = False
            BI_KartkiPowieloneK.Enabled = False
            BI_SzytoKlejona4.Enabled = False
        End If

        BI_KlejonaANA.Checked = True

        ' The caption is rebuilt from the menu item's text. The part before the first • is kept, "
        ' • " is appended, and the first character of the next part is removed. The text must
        ' contain a •, or tekstik(1) throws IndexOutOfRangeException, and anything after a second
        ' • is dropped.
        Dim tekstik() As String = BI_KlejonaANA.Text.Split(New Char() {"•"c})
        ButtonX_RodzajOprawy.Text = tekstik(0) & " • " & tekstik(1).Remove(0, 1)
        ' The same glued symbol is used by this handler and by both duplicated handlers.
        ButtonX_RodzajOprawy.Symbol = My.Resources.ResourceStrings.txtSymbol_Klejona
        ' Both marker buttons are disabled for this binding when the watermark is on.
        If ImpositionState.IsWatermarkEnabled = True Then
            ButtonX_ZnacznikiSygnaturaG.Enabled = False
            ButtonX_ZnacznikiRedukcja.Enabled = False
        End If
        ' Same RowTotal rule as the sewn-glued handler: the row count, or the group size when the
        ' grid is empty.
        If DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else : SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If

        ' The gating is identical to the sewn-glued handler: nothing is rebuilt during loading,
        ' and the later steps run only after a successful validation.
        If SettingsExporter.IsLoading = False Then
            If ImpositionState.IsWatermarkEnabled = True Then
                SettingsExporter.RecalculatePrintArea()

            End If
            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()
            If LayoutCalculator.ValidatePageCount() = True Then
                SettingsExporter.MarkUsedFiles()
                DGW_ListaPlikowM.Focus()
                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)
                TableLayoutPanelFortyEight.Dock = DockStyle.Fill
            End If
        End If
        ' An empty list disables the impose button whatever the validation result was.
        If DGW_ListaPlikowM.RowCount = 0 Then
            ButtonX3_WykonajImpozycje_M.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Duplicated pages: same sequence as glued binding but without the GroupSize = 2 restriction,
    ''' so all nine binding items stay enabled.
    ''' </summary>
    Private Sub OnDuplicatedPagesBindingClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_BI_StronyPowielone.Executed

        ' This mark string is shared with the duplicated-sheets handler, so ReductionMark alone
        ' does not tell the two apart.
        LayoutCalculator.ReductionMark = "Strony_powielone"
        TableLayoutPanelFortyEight.Dock = DockStyle.None
        If ButtonX_4.Checked = True Then
            LayoutCalculator.GroupSize = 4
        End If
        If ButtonX_8.Checked = True Then
            LayoutCalculator.GroupSize = 8
        End If
        If ButtonX_12.Checked = True Then
            LayoutCalculator.GroupSize = 12
        End If
        If ButtonX_16.Checked = True Then
            LayoutCalculator.GroupSize = 16
        End If

        If ButtonX_4.Checked = True Then
            LayoutCalculator.FoldCount2 = 2
        End If
        If ButtonX_8.Checked = True Then
            LayoutCalculator.FoldCount2 = 4
        End If
        If ButtonX_12.Checked = True Then
            LayoutCalculator.FoldCount2 = 6
        End If
        If ButtonX_16.Checked = True Then
            LayoutCalculator.FoldCount2 = 8
        End If
        BI_KlejonaAOA.Checked = False
        BI_ZeszytowaAWA.Checked = False
        BI_SzytoKlejona.Checked = False
        BI_KlejonaANA.Checked = False
        BI_ZeszytowaANA.Checked = False
        BI_StronyPowielone.Checked = False
        BI_4Powielone.Checked = False
        BI_KartkiPowieloneK.Checked = False
        BI_SzytoKlejona4.Checked = False
        BI_KlejonaAOA.Enabled = True
        BI_ZeszytowaAWA.Enabled = True
        BI_SzytoKlejona.Enabled = True
        BI_KlejonaANA.Enabled = True
        BI_ZeszytowaANA.Enabled = True
        BI_StronyPowielone.Enabled = True
        BI_4Powielone.Enabled = True
        BI_KartkiPowieloneK.Enabled = True
        BI_SzytoKlejona4.Enabled = True
        ' Checked after the blanket reset above, so it is the only binding item left checked.
        BI_StronyPowielone.Checked = True

        ' Same split rule as the glued handler: the menu text must contain a •.
        Dim tekstik() As String = BI_StronyPowielone.Text.Split(New Char() {"•"c})
        ButtonX_RodzajOprawy.Text = tekstik(0) & " • " & tekstik(1).Remove(0, 1)
        ButtonX_RodzajOprawy.Symbol = My.Resources.ResourceStrings.txtSymbol_Klejona

        ' With the watermark on, both marker buttons are disabled, as in the glued handler.
        If ImpositionState.IsWatermarkEnabled = True Then
            ButtonX_ZnacznikiSygnaturaG.Enabled = False
            ButtonX_ZnacznikiRedukcja.Enabled = False
        End If

        ' RowTotal is the grid row count, or the group size when the grid is empty.
        If DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else : SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If

        ' Loading suppresses the rebuild. Otherwise the schema list is refilled for GroupSize and
        ' the later steps depend on ValidatePageCount.
        If SettingsExporter.IsLoading = False Then
            If ImpositionState.IsWatermarkEnabled = True Then
                SettingsExporter.RecalculatePrintArea()
            End If
            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()
            If LayoutCalculator.ValidatePageCount() = True Then
                SettingsExporter.MarkUsedFiles()
                DGW_ListaPlikowM.Focus()
                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)
                TableLayoutPanelFortyEight.Dock = DockStyle.Fill
            End If
        End If
        ' The impose button is disabled for an empty list regardless of the outcome above.
        If DGW_ListaPlikowM.RowCount = 0 Then
            ButtonX3_WykonajImpozycje_M.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Duplicated sheets: identical to the duplicated-pages handler except for which menu item is
    ''' checked and used for the caption.
    ''' </summary>
    Private Sub OnDuplicatedSheetsBindingClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_BI_KartkiPowieloneK.Executed

        ' The same mark as duplicated pages, so any code reading ReductionMark treats the two
        ' bindings alike.
        LayoutCalculator.ReductionMark = "Strony_powielone"
        TableLayoutPanelFortyEight.Dock = DockStyle.None
        If ButtonX_4.Checked = True Then
            LayoutCalculator.GroupSize = 4
        End If
        If ButtonX_8.Checked = True Then
            LayoutCalculator.GroupSize = 8
        End If
        If ButtonX_12.Checked = True Then
            LayoutCalculator.GroupSize = 12
        End If
        If ButtonX_16.Checked = True Then
            LayoutCalculator.GroupSize = 16
        End If

        If ButtonX_4.Checked = True Then
            LayoutCalculator.FoldCount2 = 2
        End If
        If ButtonX_8.Checked = True Then
            LayoutCalculator.FoldCount2 = 4
        End If
        If ButtonX_12.Checked = True Then
            LayoutCalculator.FoldCount2 = 6
        End If
        If ButtonX_16.Checked = True Then
            LayoutCalculator.FoldCount2 = 8
        End If
        BI_KlejonaAOA.Checked = False
        BI_ZeszytowaAWA.Checked = False
        BI_SzytoKlejona.Checked = False
        BI_KlejonaANA.Checked = False
        BI_ZeszytowaANA.Checked = False
        BI_StronyPowielone.Checked = False
        BI_4Powielone.Checked = False
        BI_KartkiPowieloneK.Checked = False
        BI_SzytoKlejona4.Checked = False
        BI_KlejonaAOA.Enabled = True
        BI_ZeszytowaAWA.Enabled = True
        BI_SzytoKlejona.Enabled = True
        BI_KlejonaANA.Enabled = True
        BI_ZeszytowaANA.Enabled = True
        BI_StronyPowielone.Enabled = True
        BI_4Powielone.Enabled = True
        BI_KartkiPowieloneK.Enabled = True
        BI_SzytoKlejona4.Enabled = True
        ' The only difference from the duplicated-pages handler is that this item is checked and
        ' its text feeds the caption.
        BI_KartkiPowieloneK.Checked = True
        ' A • is required in BI_KartkiPowieloneK.Text; its second part loses its first character
        ' before being joined.
        Dim tekstik() As String = BI_KartkiPowieloneK.Text.Split(New Char() {"•"c})
        ButtonX_RodzajOprawy.Text = tekstik(0) & " • " & tekstik(1).Remove(0, 1)
        ButtonX_RodzajOprawy.Symbol = My.Resources.ResourceStrings.txtSymbol_Klejona

        ' The watermark-on state disables both marker buttons for this binding.
        If ImpositionState.IsWatermarkEnabled = True Then
            ButtonX_ZnacznikiSygnaturaG.Enabled = False
            ButtonX_ZnacznikiRedukcja.Enabled = False
        End If

        ' RowTotal must be set before ValidatePageCount runs below.
        If DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else : SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If
        ' While IsLoading is set, the print-area recalculation, schema refill and validation are
        ' all skipped.
        If SettingsExporter.IsLoading = False Then
            If ImpositionState.IsWatermarkEnabled = True Then
                SettingsExporter.RecalculatePrintArea()

            End If
            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()

            ' Only a successful page-count check marks the used files, renumbers, refreshes the
            ' layout buttons and redocks the panel.
            If LayoutCalculator.ValidatePageCount() = True Then
                SettingsExporter.MarkUsedFiles()
                DGW_ListaPlikowM.Focus()
                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)
                TableLayoutPanelFortyEight.Dock = DockStyle.Fill
            End If
        End If
        ' This final check runs on every path, including during loading.
        If DGW_ListaPlikowM.RowCount = 0 Then
            ButtonX3_WykonajImpozycje_M.Enabled = False
        End If
    End Sub


End Class
End Namespace
