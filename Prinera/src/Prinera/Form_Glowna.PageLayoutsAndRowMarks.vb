' Handles ribbon commands for picking an 8-, 12- or 16-page group size, for resetting the two M
' viewers, and for marking which rows of DataGridView_Skladka_M take part in imposition. The
' layout handlers write GroupSize and FoldCount2 into LayoutCalculator and RowTotal into
' SettingsExporter, then, outside loading, rebuild the schema list, print area, grid and numbering
' in a fixed order. The row-mark handlers switch the txtSkladka column between txtTak and txtNie
' and copy that status to column 9 of DGW_ListaPlikowM through the 1-based row numbers held in
' columns 5 onward. Both then renumber and re-derive whether the impose button is enabled.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports O2S.Components.PDFView4NET
Imports Imposition
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm


#Region "dgv"

    ''' <summary>
    ''' Puts both viewers back into a plain, whole-page state with matching zoom, with the split
    ''' container hidden while it changes.
    ''' </summary>
    Private Sub ResetViewers2(d As Object, e As EventArgs) Handles CMD_VieweryM_Fit.Executed

        sc_VieweryM.Visible = False

        btn_Lupka_M.Checked = False
        btn_WorkMode_M.Checked = False


        ' Leaving NoTool here matches the unchecked magnifier and work-mode buttons just above, so
        ' the buttons and the viewers agree.
        Viewer1M.WorkMode = UserInteractiveWorkMode.NoTool
        Viewer2M.WorkMode = UserInteractiveWorkMode.NoTool

        Viewer1M.Cursor = Windows.Forms.Cursors.Default
        Viewer2M.Cursor = Windows.Forms.Cursors.Default


        Viewer2M.Zoom = Viewer1M.Zoom

        ' Switching Dock to None and back to Fill makes each viewer lay out again at the
        ' container's current size before WholePage is applied.
        Viewer1M.Dock = DockStyle.None
        Viewer2M.Dock = DockStyle.None
        Viewer1M.Dock = DockStyle.Fill
        Viewer2M.Dock = DockStyle.Fill
        Viewer1M.ZoomMode = PDFZoomMode.WholePage
        Viewer2M.ZoomMode = PDFZoomMode.WholePage
        ' Zoom is copied a second time because WholePage has just recalculated Viewer1M's zoom for
        ' the new size.
        Viewer2M.Zoom = Viewer1M.Zoom

        sc_VieweryM.Visible = True


    End Sub


    ''' <summary>
    ''' The three layout handlers differ only in the button they check and the GroupSize/FoldCount2
    ''' pair they set, here 12 and 6.
    ''' </summary>
    Private Sub Select12PageLayout(d As Object, e As EventArgs) Handles CMD_ButtonX_12.Executed

        ' The panel is undocked while the layout is rebuilt and docked again only on the
        ' successful path, so it stays undocked if loading is under way or ValidatePageCount
        ' fails.
        TableLayoutPanelFortyEight.Dock = DockStyle.None

        ButtonX_2.Checked = False
        ButtonX_4.Checked = False
        ButtonX_8.Checked = False
        ButtonX_12.Checked = True
        ButtonX_16.Checked = False

        BI_ZeszytowaAWA.Enabled = True
        BI_ZeszytowaANA.Enabled = True
        BI_SzytoKlejona.Enabled = True
        BI_SzytoKlejona4.Enabled = True
        BI_4Powielone.Enabled = True
        BI_KartkiPowieloneK.Enabled = True
        BI_StronyPowielone.Enabled = True
        LayoutCalculator.GroupSize = 12
        ' FoldCount2 is always half of GroupSize in these handlers: 12 gives 6, 16 gives 8, 8
        ' gives 4.
        LayoutCalculator.FoldCount2 = 6

        ' With an empty file list, RowTotal falls back to the group size, for example 12, so later
        ' calculations still have a non-zero count.
        If DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else
            SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If

        ' While settings are loading, only the flags and counts above are set, and the rebuild
        ' below is left out.
        If Not SettingsExporter.IsLoading Then
            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()
            SettingsExporter.RecalculatePrintArea()

            ' IsLoading is read again after RecalculatePrintArea, so the rebuild is skipped if
            ' loading is under way by then.
            If Not SettingsExporter.IsLoading Then
                ' The rebuild order matters: the grid is recalculated first, then used files are
                ' marked and pages renumbered, and only after that are the layout buttons
                ' refreshed.
                If LayoutCalculator.ValidatePageCount() = True Then
                    Zmien_skladke_M()
                    SettingsExporter.MarkUsedFiles()
                    PrzenumerujM()
                    LayoutCalculator.RefreshLayoutButtons(False)
                    TableLayoutPanelFortyEight.Dock = DockStyle.Fill
                End If
            End If
        End If

        ' This check runs whatever the loading or validation result, so an empty list always
        ' leaves the impose button disabled.
        If DGW_ListaPlikowM.RowCount = 0 Then
            ButtonX3_WykonajImpozycje_M.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Same sequence as the 12-page handler with GroupSize 16 and FoldCount2 8.
    ''' </summary>
    Private Sub Select16PageLayout(d As Object, e As EventArgs) Handles CMD_ButtonX_16.Executed

        TableLayoutPanelFortyEight.Dock = DockStyle.None


        ButtonX_2.Checked = False
        ButtonX_4.Checked = False
        ButtonX_8.Checked = False
        ButtonX_12.Checked = False
        ButtonX_16.Checked = True

        BI_ZeszytowaAWA.Enabled = True
        BI_ZeszytowaANA.Enabled = True
        BI_SzytoKlejona.Enabled = True
        BI_SzytoKlejona4.Enabled = True
        BI_4Powielone.Enabled = True
        BI_KartkiPowieloneK.Enabled = True
        BI_StronyPowielone.Enabled = True
        LayoutCalculator.GroupSize = 16
        LayoutCalculator.FoldCount2 = 8
        If DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else
            SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If

        If Not SettingsExporter.IsLoading Then
            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()
            SettingsExporter.RecalculatePrintArea()

            If Not SettingsExporter.IsLoading Then
                If LayoutCalculator.ValidatePageCount() = True Then
                    Zmien_skladke_M()
                    SettingsExporter.MarkUsedFiles()
                    PrzenumerujM()
                    LayoutCalculator.RefreshLayoutButtons(False)

                    TableLayoutPanelFortyEight.Dock = DockStyle.Fill

                End If
            End If
        End If

        If DGW_ListaPlikowM.RowCount = 0 Then
            ButtonX3_WykonajImpozycje_M.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Same sequence as the 12-page handler with GroupSize 8 and FoldCount2 4.
    ''' </summary>
    Private Sub Select8PageLayout(d As Object, e As EventArgs) Handles CMD_ButtonX_8.Executed

        TableLayoutPanelFortyEight.Dock = DockStyle.None

        ButtonX_2.Checked = False
        ButtonX_4.Checked = False
        ButtonX_8.Checked = True
        ButtonX_12.Checked = False
        ButtonX_16.Checked = False

        BI_ZeszytowaAWA.Enabled = True
        BI_ZeszytowaANA.Enabled = True
        BI_SzytoKlejona.Enabled = True
        BI_SzytoKlejona4.Enabled = True
        BI_4Powielone.Enabled = True
        BI_KartkiPowieloneK.Enabled = True
        BI_StronyPowielone.Enabled = True
        LayoutCalculator.GroupSize = 8
        LayoutCalculator.FoldCount2 = 4
        If DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else
            SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If

        If Not SettingsExporter.IsLoading Then
            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()
            SettingsExporter.RecalculatePrintArea()

            If Not SettingsExporter.IsLoading Then

                If LayoutCalculator.ValidatePageCount() = True Then
                    Zmien_skladke_M()
                    SettingsExporter.MarkUsedFiles()
                    PrzenumerujM()
                    LayoutCalculator.RefreshLayoutButtons(False)
                    TableLayoutPanelFortyEight.Dock = DockStyle.Fill
                End If
            End If
        End If

        If DGW_ListaPlikowM.RowCount = 0 Then
            ButtonX3_WykonajImpozycje_M.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Selects every row of tabela whose columns 6 and 1 both equal those of the current row, and
    ''' clears the selection on all other rows.
    ''' </summary>
    Private Sub SelectMatchingRows(d As Object, e As EventArgs) Handles Item_ZaznaczZeStrona.Click

        ' The two key values are kept in ImpositionState, so other code can read them after this
        ' handler has run.
        ImpositionState.ExportPath = tabela.Item(6, tabela.CurrentRow.Index).Value
        ImpositionState.MarginCheckCode = tabela.Item(1, tabela.CurrentRow.Index).Value

        For Each wiersz As DataGridViewRow In tabela.Rows
            ' Values are compared as Object with "=", and both comparisons are evaluated because
            ' And does not short-circuit.
            If tabela.Item(6, wiersz.Index).Value = ImpositionState.ExportPath And tabela.Item(1, wiersz.Index).Value = ImpositionState.MarginCheckCode Then
                tabela.Rows(wiersz.Index).Selected = True
            Else
                tabela.Rows(wiersz.Index).Selected = False

            End If

        Next

        ' The menu is refreshed after the selection changes, so it reflects the new set of
        ' selected rows.
        ZmienMenu_DGW_ListaPlikow()

    End Sub

    ''' <summary>
    ''' Sets every row except the one holding the first selected cell to txtNie, and sets that row
    ''' to txtTak if it was txtNie.
    ''' </summary>
    Private Sub KeepOnlySelectedRowMarked(d As Object, e As EventArgs) Handles btn_OffAll.Click

        Dim i As Integer = DataGridView_Skladka_M.SelectedCells(0).RowIndex

        For i1 As Integer = 0 To DataGridView_Skladka_M.Rows.Count - 1

            If i1 <> i Then
                DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i1).Value = My.Resources.ResourceStrings.txtNie
                DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i1).Style.BackColor = Drawing.Color.Red
                DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i1).Style.SelectionBackColor = Drawing.Color.Red
                ' Columns 5 to 4 + GroupSize/2 hold 1-based row numbers in DGW_ListaPlikowM. With
                ' GroupSize 16 that is columns 5 to 12, and a value of 3 updates row index 2. A
                ' value of 0 or less means there is no file reference.
                For i2 As Integer = 1 To LayoutCalculator.GroupSize / 2
                    If DataGridView_Skladka_M.Item(i2 + 4, i1).Value > 0 Then
                        DGW_ListaPlikowM.Item(9, DataGridView_Skladka_M.Item(i2 + 4, i1).Value - 1).Value = My.Resources.ResourceStrings.txtNie

                    End If
                Next

                ' ConfirmText is overwritten on every pass, so it ends up holding the txtNie value
                ' from the last row that was cleared.
                LayoutCalculator.ConfirmText = DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i1).Value


            End If

        Next

        ' A selected row that already holds a value other than txtNie is left unchanged.
        If DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i).Value = My.Resources.ResourceStrings.txtNie Then

            ' InStr with CompareMethod.Text is case-insensitive, and 0 means not found. Rows whose
            ' LocalizedTextAN cell lacks that text get a white background, and the others get
            ' light gray.
            If InStr(DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.LocalizedTextAN, i).Value, My.Resources.ResourceStrings.LocalizedTextAN, CompareMethod.Text) = 0 Then

                DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i).Style.BackColor = Drawing.Color.White
                DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i).Style.SelectionBackColor = Drawing.Color.Black

            Else
                DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i).Style.BackColor = Drawing.Color.LightGray
                DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i).Style.SelectionBackColor = Drawing.Color.Black
            End If


            ' The files on the selected row are set back to bpozostalo, which reverses the txtNie
            ' marking done for the other rows.
            For i2 As Integer = 1 To LayoutCalculator.GroupSize / 2

                If DataGridView_Skladka_M.Item(i2 + 4, i).Value > 0 Then
                    DGW_ListaPlikowM.Item(9, DataGridView_Skladka_M.Item(i2 + 4, i).Value - 1).Value = My.Resources.ResourceStrings.bpozostalo
                End If

            Next
            DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i).Value = My.Resources.ResourceStrings.txtTak
        End If

        ' Page numbering is rebuilt after the marks change, because it depends on which rows are
        ' txtTak.
        PrzenumerujM()

        ' The layout buttons are refreshed only for double-sided output.
        If ImpositionState.IsDoubleSidedOutput = True Then
            LayoutCalculator.RefreshLayoutButtons(False)
        End If

        ' The button is enabled and the loop exits at the first txtTak row. If no row has txtTak,
        ' the last pass disables it, and with zero rows the button is not touched.
        For i4 As Integer = 0 To DataGridView_Skladka_M.RowCount - 1

            If DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i4).Value = My.Resources.ResourceStrings.txtTak Then
                ButtonX3_WykonajImpozycje_M.Enabled = True
                Exit Sub
            Else
                ButtonX3_WykonajImpozycje_M.Enabled = False
            End If

        Next

    End Sub

    ''' <summary>
    ''' Restores every row to txtTak with its white or light gray background, and sets all
    ''' referenced files back to bpozostalo.
    ''' </summary>
    Private Sub ApplyAllRowMarks(d As Object, e As EventArgs) Handles btn_OnAll.Click


        Dim i As Integer = If(DataGridView_Skladka_M.SelectedCells.Count > 0, DataGridView_Skladka_M.SelectedCells(0).RowIndex, -1)


        For i1 As Integer = 0 To DataGridView_Skladka_M.Rows.Count - 1
            If InStr(DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.LocalizedTextAN, i1).Value, My.Resources.ResourceStrings.LocalizedTextAN, CompareMethod.Text) = 0 Then

                DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i1).Style.BackColor = Drawing.Color.White
                DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i1).Style.SelectionBackColor = Drawing.Color.Black

            Else
                DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i1).Style.BackColor = Drawing.Color.LightGray
                DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i1).Style.SelectionBackColor = Drawing.Color.Black
            End If
            ' Uses the same page-reference columns as in KeepOnlySelectedRowMarked, from 5 to 4 +
            ' GroupSize/2.
            For i2 As Integer = 1 To LayoutCalculator.GroupSize / 2
                If DataGridView_Skladka_M.Item(i2 + 4, i1).Value > 0 Then

                    DGW_ListaPlikowM.Item(9, DataGridView_Skladka_M.Item(i2 + 4, i1).Value - 1).Value = My.Resources.ResourceStrings.bpozostalo

                End If
            Next
            DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i1).Value = My.Resources.ResourceStrings.txtTak


        Next

        ' The same renumber, refresh and enable-button tail as KeepOnlySelectedRowMarked follows,
        ' so both handlers leave the form in a consistent state.
        PrzenumerujM()

        If ImpositionState.IsDoubleSidedOutput = True Then
            LayoutCalculator.RefreshLayoutButtons(False)
        End If

        For i4 As Integer = 0 To DataGridView_Skladka_M.RowCount - 1

            If DataGridView_Skladka_M.Item(My.Resources.ResourceStrings.txtSkladka, i4).Value = My.Resources.ResourceStrings.txtTak Then
                ButtonX3_WykonajImpozycje_M.Enabled = True
                Exit Sub
            Else
                ButtonX3_WykonajImpozycje_M.Enabled = False
            End If

        Next


    End Sub


#End Region


    ''' <summary>
    ''' Keeps the second save-settings button's Enabled state in step with
    ''' ButtonItem_ZapiszUstawienia2 whenever that state changes.
    ''' </summary>
    Private Sub CopySaveSettingsEnabled(d As Object, e As EventArgs) Handles ButtonItem_ZapiszUstawienia2.EnabledChanged
        ButtonItem_ZapiszUstawienia3.Enabled = ButtonItem_ZapiszUstawienia2.Enabled
    End Sub

    ''' <summary>
    ''' Keeps Button_WczytajPR's Enabled state in step with ButtonItem_WczytajUstawienia2 whenever
    ''' that state changes.
    ''' </summary>
    Private Sub CopyLoadSettingsEnabled(d As Object, e As EventArgs) Handles ButtonItem_WczytajUstawienia2.EnabledChanged
        Button_WczytajPR.Enabled = ButtonItem_WczytajUstawienia2.Enabled

    End Sub

End Class
End Namespace
