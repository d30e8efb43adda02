' Two ribbon commands switch the imposition layout to one of two partial double-sided variants,
' and a third command rebuilds the paper-size dropdowns on three execute buttons. Both mode
' handlers use SettingsExporter.PendingAction as a guard and take the same steps. They hide the
' panel and disable the ribbon, reset the per-column and per-row grids in ImpositionState, and
' check exactly one layout button. They then refresh the sheet type unless a load is running and
' re-enable the ribbon. The enabled state of the execute button and the partial-layout buttons is
' worked out from MergeCount and from whether the plate column and row counts are even.
#Region "Imports"
Imports VB = Microsoft.VisualBasic

Imports DevComponents.DotNetBar
Imports Microsoft.Win32

#End Region

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' The handler does nothing when PendingAction already holds this variant's lookup string, so
    ''' running the command again does not reset the grids a second time.
    ''' </summary>
    Private Sub OnDoubleSidedPartialCClick(ByVal d As Object, ByVal e As EventArgs) Handles CMD_MonoZA_DNMC.Executed
        If SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73048) Then
            'Brak
        Else
            ' The panel stays hidden and the ribbon disabled while the state is rebuilt; both are
            ' shown again at the end of this branch.
            PanelExI_podklad.Visible = False
            Imposition.LayoutCalculator.IsMiddlePageActive = False

            ' PendingAction is set before the reset, so the guard above sees this variant from now
            ' on; the same string is later also written to TargetFilePath.
            SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73048)

            RibbonBar5.Enabled = False

            ' Columns run from 1 to PlateColumnsCount inclusive, and slots 0 and 1 of the second
            ' dimension get identical values. With 4 columns, entries (1..4, 0) and (1..4, 1) get
            ' GuideOffsetC, are unlocked and get width 0. When the count is 0 the body is skipped.
            For i As Integer = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                App.Geometry.ImpositionState.ScaleGrid(i, 1) = App.Geometry.ImpositionState.GuideOffsetC
                App.Geometry.ImpositionState.ScaleGrid(i, 0) = App.Geometry.ImpositionState.GuideOffsetC
                App.Geometry.ImpositionState.ColumnLockedGrid(i, 1) = False
                App.Geometry.ImpositionState.ColumnLockedGrid(i, 0) = False
                App.Geometry.ImpositionState.CellWidthGrid(i, 1) = 0
                App.Geometry.ImpositionState.CellWidthGrid(i, 0) = 0
            Next
            ' Rows use PlateRowCount as their count and GuideOffsetD as their default, where columns
            ' use PlateColumnsCount and GuideOffsetC.
            For i As Integer = 1 To App.Geometry.ImpositionState.PlateRowCount
                App.Geometry.ImpositionState.OffsetGrid(i, 1) = App.Geometry.ImpositionState.GuideOffsetD
                App.Geometry.ImpositionState.OffsetGrid(i, 0) = App.Geometry.ImpositionState.GuideOffsetD
                App.Geometry.ImpositionState.CellLockedGrid(i, 1) = False
                App.Geometry.ImpositionState.CellLockedGrid(i, 0) = False
                App.Geometry.ImpositionState.CellHeightGrid(i, 1) = 0
                App.Geometry.ImpositionState.CellHeightGrid(i, 0) = 0
            Next

            ' The flag is cleared together with the grids, so the new layout starts with it False.
            App.Geometry.ImpositionState.IsProcessingCanceled = False
            DiesExpandablePanel.Expanded = False
            DiesExpandablePanel.Enabled = False
            RibbonBar5.Enabled = False
            ' While IsLoading is True, the enabled state of RibbonPanel_Prinera is left alone both
            ' here and at the end, and the sheet-type refresh below is skipped.
            If Not SettingsExport.SettingsExporter.IsLoading Then RibbonPanel_Prinera.Enabled = False

            ' The five layout buttons act as one exclusive group; in this variant only the partial
            ' C button ends up checked.
            ButtonX_DwustronnyPelnyB.Checked = False
            ButtonX_DwustronnyPelnyC.Checked = False
            ButtonX_DwustronnyNiepelnyB.Checked = False
            ButtonX_DwustronnyNiepelnyC.Checked = True
            ButtonX_Jednostronny.Checked = False

            If Not SettingsExport.SettingsExporter.IsLoading Then AktualizujRodzajArkusza_I(True)
            SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73048)
            ' The execute button is usable only when MergeCount is nonzero; with 0 it is disabled.
            If SettingsExport.SettingsExporter.MergeCount = 0 Then
                ButtonX3_WykonajImpozycje_I.Enabled = False
            Else
                ButtonX3_WykonajImpozycje_I.Enabled = True
            End If

            ' The partial B layout is offered only for an even column count: 4 Mod 2 = 0 enables
            ' it, 5 disables it. Row parity governs partial C in the same way, so an odd row count
            ' disables the C button that was just checked.
            If App.Geometry.ImpositionState.PlateColumnsCount Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyB.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyB.Enabled = False
            End If

            If App.Geometry.ImpositionState.PlateRowCount Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyC.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyC.Enabled = False
            End If

            RibbonBar5.Enabled = True
            If Not SettingsExport.SettingsExporter.IsLoading Then RibbonPanel_Prinera.Enabled = True
            ' IsMiddlePageActive is forced False again after the refresh, matching the value set
            ' on entry.
            Imposition.LayoutCalculator.IsMiddlePageActive = False
            PanelExI_podklad.Visible = True


        End If
    End Sub

    ''' <summary>
    ''' This handler repeats the C handler step for step; only the lookup key for PendingAction and
    ''' TargetFilePath differs, and here the partial B button is the one checked.
    ''' </summary>
    Private Sub OnDoubleSidedPartialBClick(ByVal d As Object, ByVal e As EventArgs) Handles CMD_MonoZA_DNMB.Executed
        If SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73060) Then
            'Brak
        Else
            PanelExI_podklad.Visible = False
            Imposition.LayoutCalculator.IsMiddlePageActive = False

            SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73060)

            RibbonBar5.Enabled = False

            For i As Integer = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                App.Geometry.ImpositionState.ScaleGrid(i, 1) = App.Geometry.ImpositionState.GuideOffsetC
                App.Geometry.ImpositionState.ScaleGrid(i, 0) = App.Geometry.ImpositionState.GuideOffsetC
                App.Geometry.ImpositionState.ColumnLockedGrid(i, 1) = False
                App.Geometry.ImpositionState.ColumnLockedGrid(i, 0) = False
                App.Geometry.ImpositionState.CellWidthGrid(i, 1) = 0
                App.Geometry.ImpositionState.CellWidthGrid(i, 0) = 0
            Next
            For i As Integer = 1 To App.Geometry.ImpositionState.PlateRowCount
                App.Geometry.ImpositionState.OffsetGrid(i, 1) = App.Geometry.ImpositionState.GuideOffsetD
                App.Geometry.ImpositionState.OffsetGrid(i, 0) = App.Geometry.ImpositionState.GuideOffsetD
                App.Geometry.ImpositionState.CellLockedGrid(i, 1) = False
                App.Geometry.ImpositionState.CellLockedGrid(i, 0) = False
                App.Geometry.ImpositionState.CellHeightGrid(i, 1) = 0
                App.Geometry.ImpositionState.CellHeightGrid(i, 0) = 0
            Next

            App.Geometry.ImpositionState.IsProcessingCanceled = False
            DiesExpandablePanel.Expanded = False
            DiesExpandablePanel.Enabled = False
            RibbonBar5.Enabled = False
            If Not SettingsExport.SettingsExporter.IsLoading Then RibbonPanel_Prinera.Enabled = False

            ButtonX_DwustronnyPelnyB.Checked = False
            ButtonX_DwustronnyPelnyC.Checked = False
            ' In this variant only the partial B button is checked.
            ButtonX_DwustronnyNiepelnyB.Checked = True
            ButtonX_DwustronnyNiepelnyC.Checked = False
            ButtonX_Jednostronny.Checked = False

            If Not SettingsExport.SettingsExporter.IsLoading Then AktualizujRodzajArkusza_I(True)
            SettingsExport.SettingsExporter.TargetFilePath = StringTable.StringTable.LookupString(73060)
            If SettingsExport.SettingsExporter.MergeCount = 0 Then
                ButtonX3_WykonajImpozycje_I.Enabled = False
            Else
                ButtonX3_WykonajImpozycje_I.Enabled = True
            End If

            If App.Geometry.ImpositionState.PlateColumnsCount Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyB.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyB.Enabled = False
            End If

            If App.Geometry.ImpositionState.PlateRowCount Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyC.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyC.Enabled = False
            End If

            RibbonBar5.Enabled = True
            If Not SettingsExport.SettingsExporter.IsLoading Then RibbonPanel_Prinera.Enabled = True
            Imposition.LayoutCalculator.IsMiddlePageActive = False
            PanelExI_podklad.Visible = True


        End If
    End Sub

    ''' <summary>
    ''' The dropdowns of the three execute buttons are rebuilt from the paper combo, with each paper
    ''' size listed once as stored and once with its dimensions swapped.
    ''' </summary>
    Private Sub RebuildImpositionSubItems(ByVal d As Object, ByVal e As EventArgs) Handles CMD_TworzenieItemRozmiaryPapieruCyfra.Executed
        ButtonX3_WykonajImpozycje_I.ShowSubItems = True
        ' Each list is cleared before it is filled, so running the command again does not add
        ' duplicate entries.
        ButtonX3_WykonajImpozycje_I.SubItems.Clear()
        ButtonX3_WykonajImpozycje_M.ShowSubItems = True
        ButtonX3_WykonajImpozycje_M.SubItems.Clear()
        ButtonX3_WykonajImpozycje.ShowSubItems = True
        ButtonX3_WykonajImpozycje.SubItems.Clear()


        Dim i As Integer = 0
        Dim k As Integer = 0
        ' With one combo item or none, no sub-items are created. The last combo item is never
        ' used, because the inner loop stops at Count - 2. With 4 items, indices 0..2 are used and
        ' the arrays get upper bound (4 - 2) * 2 = 4.
        If CB_papier_cyfra.Items.Count > 1 Then
            ReDim itemy((CB_papier_cyfra.Items.Count - 2) * 2)
            ReDim itemm((CB_papier_cyfra.Items.Count - 2) * 2)
            ReDim itemi((CB_papier_cyfra.Items.Count - 2) * 2)


            ' Pass k = 1 lists the dimensions in stored order and k = 2 swaps them. With 4 combo
            ' items each button therefore gets 6 entries. The second pass overwrites the array
            ' slots, but the first-pass items are already in SubItems.
            For k = 1 To 2
                For i = 0 To CB_papier_cyfra.Items.Count - 2
                    ' CallByName reads a late-bound property from the combo item and expects a
                    ' String array. Element 0 holds the dimension text and element 2 is appended
                    ' to the caption.
                    Dim tmp_item() As String = CallByName(CB_papier_cyfra.Items(i), StringTable.StringTable.LookupString(145312), CallType.Get)

                    ' Splitting on "x" turns a text such as "320x450" into ("320", "450"). A text
                    ' without "x" yields a single element, and Wiersz(1) would then fail.
                    Dim Wiersz() As String = tmp_item(0).ToString.Split("x")

                    If k = 1 Then
                        ' The item Name is the combo text plus the pass number, so the two passes
                        ' get distinct names. The first dimension is rounded with CInt(Val(...)),
                        ' while the second keeps any fraction. For "320.6x450.5" the caption shows
                        ' 321 and 450.5.
                        itemy(i) = New ButtonItem(CB_papier_cyfra.Items(i).ToString + k.ToString, My.Resources.ResourceStrings.txtWykonajMontazNaArkuszu + StringTable.StringTable.LookupString(87368) + CStr(CInt(Val(Wiersz(0)))) + StringTable.StringTable.LookupString(43408) + CStr(Val(Wiersz(1))) + StringTable.StringTable.LookupString(81314) + tmp_item(2))

                        ' BeginGroup is True only for i = 0, so each pass opens its own group in
                        ' the dropdown.
                        If i = 0 Then
                            itemy(i).BeginGroup = True
                        Else
                            itemy(i).BeginGroup = False
                        End If

                        itemy(i).Symbol = StringTable.StringTable.LookupString(38136)
                        itemy(i).SymbolSize = 10

                        itemm(i) = New ButtonItem(CB_papier_cyfra.Items(i).ToString + k.ToString, My.Resources.ResourceStrings.txtWykonajMontazNaArkuszu + StringTable.StringTable.LookupString(87368) + CStr(CInt(Val(Wiersz(0)))) + StringTable.StringTable.LookupString(43408) + CStr(Val(Wiersz(1))) + StringTable.StringTable.LookupString(81314) + tmp_item(2))

                        If i = 0 Then
                            itemm(i).BeginGroup = True
                        Else
                            itemm(i).BeginGroup = False
                        End If
                        itemm(i).Symbol = StringTable.StringTable.LookupString(38136)
                        itemm(i).SymbolSize = 10

                        itemi(i) = New ButtonItem(CB_papier_cyfra.Items(i).ToString + k.ToString, My.Resources.ResourceStrings.txtWykonajMontazNaArkuszu + StringTable.StringTable.LookupString(87368) + CStr(CInt(Val(Wiersz(0)))) + StringTable.StringTable.LookupString(43408) + CStr(Val(Wiersz(1))) + StringTable.StringTable.LookupString(81314) + tmp_item(2))

                        If i = 0 Then
                            itemi(i).BeginGroup = True
                        Else
                            itemi(i).BeginGroup = False
                        End If

                        itemi(i).Symbol = StringTable.StringTable.LookupString(38136)
                        itemi(i).SymbolSize = 10

                    Else

                        ' The swapped pass rounds Wiersz(1) instead. CInt rounds halves to even,
                        ' so "320.6x450.5" shows 450 and then 320.6.
                        itemy(i) = New ButtonItem(CB_papier_cyfra.Items(i).ToString + k.ToString, My.Resources.ResourceStrings.txtWykonajMontazNaArkuszu + StringTable.StringTable.LookupString(87368) + CStr(CInt(Val(Wiersz(1)))) + StringTable.StringTable.LookupString(43408) + CStr(Val(Wiersz(0))) + StringTable.StringTable.LookupString(81314) + tmp_item(2))

                        If i = 0 Then
                            itemy(i).BeginGroup = True
                        Else
                            itemy(i).BeginGroup = False
                        End If

                        ' A different symbol key marks the swapped entries apart from the first
                        ' pass.
                        itemy(i).Symbol = StringTable.StringTable.LookupString(42206)
                        itemy(i).SymbolSize = 10

                        itemm(i) = New ButtonItem(CB_papier_cyfra.Items(i).ToString + k.ToString, My.Resources.ResourceStrings.txtWykonajMontazNaArkuszu + StringTable.StringTable.LookupString(87368) + CStr(CInt(Val(Wiersz(1)))) + StringTable.StringTable.LookupString(43408) + CStr(Val(Wiersz(0))) + StringTable.StringTable.LookupString(81314) + tmp_item(2))

                        If i = 0 Then
                            itemm(i).BeginGroup = True
                        Else
                            itemm(i).BeginGroup = False
                        End If

                        itemm(i).Symbol = StringTable.StringTable.LookupString(42206)
                        itemm(i).SymbolSize = 10

                        itemi(i) = New ButtonItem(CB_papier_cyfra.Items(i).ToString + k.ToString, My.Resources.ResourceStrings.txtWykonajMontazNaArkuszu + StringTable.StringTable.LookupString(87368) + CStr(CInt(Val(Wiersz(1)))) + StringTable.StringTable.LookupString(43408) + CStr(Val(Wiersz(0))) + StringTable.StringTable.LookupString(81314) + tmp_item(2))

                        If i = 0 Then
                            itemi(i).BeginGroup = True
                        Else
                            itemi(i).BeginGroup = False
                        End If

                        itemi(i).Symbol = StringTable.StringTable.LookupString(42206)
                        itemi(i).SymbolSize = 10

                    End If
                    ' Only the item for the plain execute button gets size 12, overriding the 10
                    ' set above; the _M and _I copies keep 10.
                    itemy(i).SymbolSize = 12

                    ' All three copies route to the same shared click handler; the copies differ
                    ' as objects, but their Name and caption are identical.
                    AddHandler itemy(i).Click, AddressOf SettingsExport.SettingsExporter.OnPaperSizeItemClick

                    AddHandler itemm(i).Click, AddressOf SettingsExport.SettingsExporter.OnPaperSizeItemClick

                    AddHandler itemi(i).Click, AddressOf SettingsExport.SettingsExporter.OnPaperSizeItemClick


                    ButtonX3_WykonajImpozycje.SubItems.Add(itemy(i))
                    ButtonX3_WykonajImpozycje_M.SubItems.Add(itemm(i))
                    ButtonX3_WykonajImpozycje_I.SubItems.Add(itemi(i))
                Next i


            Next k

        End If

        ' ShowSubItems is set to True while the lists are rebuilt, but ends as the inverse of
        ' RB_TrybOffsetowy.Value, so in offset mode the dropdowns stay filled but hidden.
        ButtonX3_WykonajImpozycje_I.ShowSubItems = Not RB_TrybOffsetowy.Value
        ButtonX3_WykonajImpozycje_M.ShowSubItems = Not RB_TrybOffsetowy.Value
        ButtonX3_WykonajImpozycje.ShowSubItems = Not RB_TrybOffsetowy.Value
    End Sub

End Class
End Namespace
