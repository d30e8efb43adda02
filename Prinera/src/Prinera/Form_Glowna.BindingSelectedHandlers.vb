' Handles three binding-type commands and the fold-schema change command on the main form. Each
' binding handler follows the same steps. It stores a reduction-mark string and derives group size
' and fold count from the checked 4/8/12/16 button. It then leaves only its own binding item
' checked, rebuilds the binding button's caption and symbol, and sets the row total. Unless
' settings are loading, it refreshes the print area, refills the schema list and validates the
' page count. Only when validation passes does it mark used files, renumber the grid and refresh
' layout buttons. LayoutCalculator, SettingsExporter and ImpositionState carry the shared state
' between these handlers.
Imports DevComponents.DotNetBar
Imports Imposition
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Selects the binding handled here and recomputes the layout for it. The steps match the other
    ''' two binding handlers, apart from the string id, the checked item and the symbol.
    ''' </summary>
    Private Sub OnZeszytowaAnaSelected(sender As Object, e As EventArgs) Handles CMD_BI_ZeszytowaANA.Executed
        ' Each binding handler stores a different string-table entry here, so the reduction mark
        ' always reflects the last binding chosen.
        LayoutCalculator.ReductionMark = StringTable.LookupString(129276)
        ' The panel stays undocked while recalculating and is set back to Fill only when
        ' validation passes below, so a failed validation leaves it undocked.
        TableLayoutPanelFortyEight.Dock = DockStyle.None
        ' If none of the four buttons is checked, GroupSize and FoldCount2 keep their previous
        ' values.
        If ButtonX_4.Checked Then LayoutCalculator.GroupSize = 4
        If ButtonX_8.Checked Then LayoutCalculator.GroupSize = 8
        If ButtonX_12.Checked Then LayoutCalculator.GroupSize = 12
        If ButtonX_16.Checked Then LayoutCalculator.GroupSize = 16
        ' FoldCount2 is always half the group size, e.g. 12 gives 6.
        If ButtonX_4.Checked Then LayoutCalculator.FoldCount2 = 2
        If ButtonX_8.Checked Then LayoutCalculator.FoldCount2 = 4
        If ButtonX_12.Checked Then LayoutCalculator.FoldCount2 = 6
        If ButtonX_16.Checked Then LayoutCalculator.FoldCount2 = 8
        ' Clearing all nine binding items first ensures exactly one ends up checked once this
        ' handler checks its own.
        BI_KlejonaAOA.Checked = False : BI_ZeszytowaAWA.Checked = False : BI_SzytoKlejona.Checked = False : BI_KlejonaANA.Checked = False : BI_ZeszytowaANA.Checked = False : BI_StronyPowielone.Checked = False : BI_4Powielone.Checked = False : BI_KartkiPowieloneK.Checked = False
        BI_SzytoKlejona4.Checked = False

        ' Every binding item is re-enabled, so no earlier handler state can leave a choice greyed
        ' out.
        BI_KlejonaAOA.Enabled = True : BI_ZeszytowaAWA.Enabled = True : BI_SzytoKlejona.Enabled = True : BI_KlejonaANA.Enabled = True : BI_ZeszytowaANA.Enabled = True : BI_StronyPowielone.Enabled = True : BI_4Powielone.Enabled = True : BI_KartkiPowieloneK.Enabled = True
        BI_SzytoKlejona4.Enabled = True

        BI_ZeszytowaANA.Checked = True
        ' The item text must contain a bullet, otherwise podzial(1) does not exist and indexing it
        ' throws.
        Dim podzial As String() = BI_ZeszytowaANA.Text.Split("•")

        ' Remove(0, 1) drops the first character after the bullet. For example, "A • B" splits
        ' into "A " and " B", giving the caption "A  •B".
        ButtonX_RodzajOprawy.Text = podzial(0) + " •" + podzial(1).Remove(0, 1)
        ButtonX_RodzajOprawy.Symbol = My.Resources.ResourceStrings.txtSymbol_Zeszytowa

        ' With watermarking on, this binding enables the reduction mark and disables the signature
        ' mark; the sewn-glued handler does the opposite.
        If ImpositionState.IsWatermarkEnabled Then
            ButtonX_ZnacznikiSygnaturaG.Enabled = False : ButtonX_ZnacznikiRedukcja.Enabled = True
        End If

        ' An empty file grid falls back to the group size, e.g. no rows with 8 checked gives a
        ' total of 8.
        If Me.DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else
            SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If

        ' While settings are loading, only the state above is set and all recalculation is
        ' skipped.
        If Not SettingsExporter.IsLoading Then
            If ImpositionState.IsWatermarkEnabled Then
                SettingsExporter.RecalculatePrintArea()
            End If
            ' The schema combo is refilled for the current group size before validation, which
            ' depends on the selected schema.
            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()
            ' Everything inside runs only when the page count validates; otherwise the grid is
            ' neither renumbered nor marked.
            If LayoutCalculator.ValidatePageCount() Then
                SettingsExporter.MarkUsedFiles()
                Me.DGW_ListaPlikowM.Focus()
                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)
                TableLayoutPanelFortyEight.Dock = DockStyle.Fill
            End If
        End If
        ' This runs even during loading, so execution stays disabled whenever the grid has no
        ' files.
        If Me.DGW_ListaPlikowM.RowCount = 0 Then ButtonX3_WykonajImpozycje_M.Enabled = False
    End Sub

    ''' <summary>
    ''' Same flow as the saddle-stitch handler with its own string id and checked item; it reuses
    ''' the saddle-stitch symbol.
    ''' </summary>
    Private Sub OnPowielone4Selected(sender As Object, e As EventArgs) Handles CMD_BI_4Powielone.Executed
        LayoutCalculator.ReductionMark = StringTable.LookupString(129352)

        TableLayoutPanelFortyEight.Dock = DockStyle.None
        If ButtonX_4.Checked Then LayoutCalculator.GroupSize = 4
        If ButtonX_8.Checked Then LayoutCalculator.GroupSize = 8
        If ButtonX_12.Checked Then LayoutCalculator.GroupSize = 12
        If ButtonX_16.Checked Then LayoutCalculator.GroupSize = 16
        If ButtonX_4.Checked Then LayoutCalculator.FoldCount2 = 2
        If ButtonX_8.Checked Then LayoutCalculator.FoldCount2 = 4
        If ButtonX_12.Checked Then LayoutCalculator.FoldCount2 = 6
        If ButtonX_16.Checked Then LayoutCalculator.FoldCount2 = 8

        BI_KlejonaAOA.Checked = False : BI_ZeszytowaAWA.Checked = False : BI_SzytoKlejona.Checked = False : BI_KlejonaANA.Checked = False : BI_ZeszytowaANA.Checked = False : BI_StronyPowielone.Checked = False : BI_4Powielone.Checked = False : BI_KartkiPowieloneK.Checked = False
        BI_SzytoKlejona4.Checked = False

        BI_KlejonaAOA.Enabled = True : BI_ZeszytowaAWA.Enabled = True : BI_SzytoKlejona.Enabled = True : BI_KlejonaANA.Enabled = True : BI_ZeszytowaANA.Enabled = True : BI_StronyPowielone.Enabled = True : BI_4Powielone.Enabled = True : BI_KartkiPowieloneK.Enabled = True
        BI_SzytoKlejona4.Enabled = True

        ' Only this item remains checked after the clearing above.
        BI_4Powielone.Checked = True
        Dim podzial As String() = BI_4Powielone.Text.Split("•")

        ' The same caption rule applies: the text must contain a bullet, and the first character
        ' after it is dropped.
        ButtonX_RodzajOprawy.Text = podzial(0) + " •" + podzial(1).Remove(0, 1)

        ButtonX_RodzajOprawy.Symbol = My.Resources.ResourceStrings.txtSymbol_Zeszytowa
        If ImpositionState.IsWatermarkEnabled Then
            ButtonX_ZnacznikiSygnaturaG.Enabled = False : ButtonX_ZnacznikiRedukcja.Enabled = True
        End If

        If Me.DGW_ListaPlikowM.RowCount = 0 Then
            ' Fallback to group size when the grid is empty, as in the other handlers.
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else
            SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If

        If Not SettingsExporter.IsLoading Then
            If ImpositionState.IsWatermarkEnabled Then
                SettingsExporter.RecalculatePrintArea()
            End If

            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()
            If LayoutCalculator.ValidatePageCount() Then
                SettingsExporter.MarkUsedFiles()
                Me.DGW_ListaPlikowM.Focus()
                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)
                TableLayoutPanelFortyEight.Dock = DockStyle.Fill
            End If
        End If
        ' Disables execution whenever no files are listed, regardless of validation.
        If Me.DGW_ListaPlikowM.RowCount = 0 Then ButtonX3_WykonajImpozycje_M.Enabled = False
    End Sub

    ''' <summary>
    ''' Sheets per signature come from the command parameter, falling back to the current RowCount
    ''' when the parameter is zero.
    ''' </summary>
    Private Sub OnSzytoKlejona4Selected(sender As Object, e As EventArgs) Handles CMD_BI_SzytoKlejona4.Executed
        Dim kartka As Integer
        ' Or evaluates both operands, so a sender without ICommandSource throws on
        ' CommandParameter and lands in the Catch. A non-numeric parameter failing CInt ends up
        ' there too, and both fall back to RowCount.
        Try

            Dim bi As DevComponents.DotNetBar.ICommandSource
            bi = TryCast(sender, DevComponents.DotNetBar.ICommandSource)
            If bi Is Nothing Or CInt(bi.CommandParameter) = 0 Then
                kartka = SettingsExporter.RowCount
            Else
                kartka = CInt(bi.CommandParameter)
            End If
        Catch ex As Exception
            kartka = SettingsExporter.RowCount
        End Try

        ' This binding uses its own string-table entry as the reduction mark.
        LayoutCalculator.ReductionMark = StringTable.LookupString(129420)

        TableLayoutPanelFortyEight.Dock = DockStyle.None
        If ButtonX_4.Checked Then LayoutCalculator.GroupSize = 4
        If ButtonX_8.Checked Then LayoutCalculator.GroupSize = 8
        If ButtonX_12.Checked Then LayoutCalculator.GroupSize = 12
        If ButtonX_16.Checked Then LayoutCalculator.GroupSize = 16
        If ButtonX_4.Checked Then LayoutCalculator.FoldCount2 = 2
        If ButtonX_8.Checked Then LayoutCalculator.FoldCount2 = 4
        If ButtonX_12.Checked Then LayoutCalculator.FoldCount2 = 6
        If ButtonX_16.Checked Then LayoutCalculator.FoldCount2 = 8

        BI_KlejonaAOA.Checked = False : BI_ZeszytowaAWA.Checked = False : BI_SzytoKlejona.Checked = False : BI_KlejonaANA.Checked = False : BI_ZeszytowaANA.Checked = False : BI_StronyPowielone.Checked = False : BI_4Powielone.Checked = False : BI_KartkiPowieloneK.Checked = False
        BI_SzytoKlejona4.Checked = False

        BI_KlejonaAOA.Enabled = True : BI_ZeszytowaAWA.Enabled = True : BI_SzytoKlejona.Enabled = True : BI_KlejonaANA.Enabled = True : BI_ZeszytowaANA.Enabled = True : BI_StronyPowielone.Enabled = True : BI_4Powielone.Enabled = True : BI_KartkiPowieloneK.Enabled = True
        BI_SzytoKlejona4.Enabled = True

        BI_SzytoKlejona4.Checked = True
        ButtonX_RodzajOprawy.Symbol = My.Resources.ResourceStrings.txtSymbol_SzytoKlejona

        ' The twelve sheet-count items are reset only when a positive count is known, so zero or
        ' negative leaves them untouched.
        If kartka > 0 Then
            AWSC1.Checked = False : AWSC2.Checked = False : AWSC3.Checked = False : AWSC4.Checked = False : AWSC5.Checked = False : AWSC6.Checked = False : AWSC7.Checked = False : AWSC8.Checked = False : AWSC9.Checked = False : AWSC10.Checked = False : AWSC11.Checked = False : AWSC12.Checked = False
            AWSC1.Enabled = True : AWSC2.Enabled = True : AWSC3.Enabled = True : AWSC4.Enabled = True : AWSC5.Enabled = True : AWSC6.Enabled = True : AWSC7.Enabled = True : AWSC8.Enabled = True : AWSC9.Enabled = True : AWSC10.Enabled = True : AWSC11.Enabled = True : AWSC12.Enabled = True
        End If

        If kartka > 0 Then
            ' The matching item for counts 1 to 12 is checked. A count above 12 is still stored
            ' but checks no item.
            SettingsExporter.RowCount = kartka
            If SettingsExporter.RowCount = 1 Then AWSC1.Checked = True
            If SettingsExporter.RowCount = 2 Then AWSC2.Checked = True
            If SettingsExporter.RowCount = 3 Then AWSC3.Checked = True
            If SettingsExporter.RowCount = 4 Then AWSC4.Checked = True
            If SettingsExporter.RowCount = 5 Then AWSC5.Checked = True
            If SettingsExporter.RowCount = 6 Then AWSC6.Checked = True
            If SettingsExporter.RowCount = 7 Then AWSC7.Checked = True
            If SettingsExporter.RowCount = 8 Then AWSC8.Checked = True
            If SettingsExporter.RowCount = 9 Then AWSC9.Checked = True
            If SettingsExporter.RowCount = 10 Then AWSC10.Checked = True
            If SettingsExporter.RowCount = 11 Then AWSC11.Checked = True
            If SettingsExporter.RowCount = 12 Then AWSC12.Checked = True
            ' The item text shows the count, e.g. 3 gives the sewn-glued label followed by " •
            ' 3k".
            BI_SzytoKlejona4.Text = My.Resources.ResourceStrings.txtSzyto_klejona & " • " & SettingsExporter.RowCount & "k"
        End If

        ' The caption is always rebuilt from RowCount, so it shows the previous count when kartka
        ' was not positive.
        ButtonX_RodzajOprawy.Text = My.Resources.ResourceStrings.txtSzyto_klejona & " •" & My.Resources.ResourceStrings.txtKart_w_skladce & SettingsExporter.RowCount

        If ImpositionState.IsWatermarkEnabled Then
            ' With watermarking on, this binding enables the signature mark and disables the
            ' reduction mark, the reverse of the other two handlers.
            ButtonX_ZnacznikiSygnaturaG.Enabled = True : ButtonX_ZnacznikiRedukcja.Enabled = False : ButtonX_ZnacznikiRedukcja.Enabled = False
        End If

        If Me.DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else
            SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If

        ' The recalculation sequence matches the other binding handlers.
        If Not SettingsExporter.IsLoading Then
            If ImpositionState.IsWatermarkEnabled Then
                SettingsExporter.RecalculatePrintArea()
            End If

            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()
            If LayoutCalculator.ValidatePageCount() Then
                SettingsExporter.MarkUsedFiles()
                Me.DGW_ListaPlikowM.Focus()
                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)
                TableLayoutPanelFortyEight.Dock = DockStyle.Fill
            End If
        End If
        ' Execution stays disabled when the grid is empty.
        If Me.DGW_ListaPlikowM.RowCount = 0 Then ButtonX3_WykonajImpozycje_M.Enabled = False
    End Sub

    ''' <summary>
    ''' Recomputes the sheet layout when a new fold schema is picked. It does nothing unless
    ''' watermarking is on and settings are not loading.
    ''' </summary>
    Private Sub OnSchematChanged(sender As Object, e As EventArgs) Handles CMD_ZmienSchematFalcowania.Executed
        If ImpositionState.IsWatermarkEnabled Then
            If Not SettingsExporter.IsLoading Then
                TableLayoutPanelFortyEight.Dock = DockStyle.None
                ' Mode is the first space-separated word of the selected item's text, e.g. "16 x"
                ' gives "16".
                LayoutCalculator.Mode = LayoutCalculator.CloneText(CStr(Me.CBox_SchematFalcowania.SelectedItem)).Split(" ")(0)
                LayoutCalculator.ComputeSheetLayout(LayoutCalculator.Mode)
                ' Row total uses the same empty-grid fallback to group size as the binding
                ' handlers.
                If Me.DGW_ListaPlikowM.RowCount = 0 Then
                    SettingsExporter.RowTotal = LayoutCalculator.GroupSize
                Else : SettingsExporter.RowTotal = Me.DGW_ListaPlikowM.RowCount
                End If

                ' Below four rows, the saddle-stitch, sewn-glued and duplicated-4 bindings are
                ' renumbered instead of recalculated. Other bindings recalculate only on an even
                ' total, e.g. 2 rows run both steps and 3 rows run neither.
                If SettingsExporter.RowTotal < 4 Then
                    If BI_ZeszytowaAWA.Checked Or BI_ZeszytowaANA.Checked Or BI_SzytoKlejona.Checked Or BI_SzytoKlejona4.Checked Or BI_4Powielone.Checked Then
                        Przenumeruj()
                    Else
                        If SettingsExporter.RowTotal Mod 2 = 0 Then
                            LayoutCalculator.CalculateSheets()
                        End If
                        If SettingsExporter.RowTotal Mod 2 = 0 Then
                            LayoutCalculator.BuildSignatureGrid()
                        End If
                    End If
                Else
                    ' From four rows upward, sheets and the signature grid are rebuilt only for
                    ' even totals, e.g. 8 rebuilds and 9 skips both.
                    If SettingsExporter.RowTotal Mod 2 = 0 Then
                        LayoutCalculator.CalculateSheets()
                    End If
                    If SettingsExporter.RowTotal Mod 2 = 0 Then
                        LayoutCalculator.BuildSignatureGrid()
                    End If
                End If

                ' The print area is refreshed after the sheet layout changes, so it uses the new
                ' values.
                SettingsExporter.RecalculatePrintArea()

                ' IsLoading is already known to be false here, so only validation decides whether
                ' the buttons refresh. The True argument differs from the binding handlers, which
                ' pass False.
                If LayoutCalculator.ValidatePageCount() And Not SettingsExporter.IsLoading Then
                    LayoutCalculator.RefreshLayoutButtons(True)
                    TableLayoutPanelFortyEight.Dock = DockStyle.Fill
                End If
            End If
        End If
    End Sub
End Class
End Namespace
