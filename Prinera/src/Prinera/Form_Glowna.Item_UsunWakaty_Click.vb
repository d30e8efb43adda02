Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO

Imports DevComponents.DotNetBar
Imports SettingsExport
Imports App.Geometry
Imports Imposition
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Removes every row of tabela whose column 1 reads as zero, then rebuilds the layout. The grid
    ''' is hidden and a progress bar shown for the duration, and the ribbon is disabled.
    ''' </summary>
    Private Sub Item_UsunWakaty_Click(ByVal d As Object, ByVal e As System.EventArgs) Handles Item_UsunWakaty.Click


        Cursor = Cursors.WaitCursor
        RibbonControl1.Enabled = False

        If SettingsExporter.ActiveSourceTab = "i" Then
            ' The loop below advances this bar once per original row, whether or not that row is
            ' removed, so the bar ends at Rows.Count.
            CP_PagePDF_i.Maximum = DGW_ListaPlikowI.Rows.Count
            CP_PagePDF_i.Value = 0
            CP_PagePDF_i.Visible = True
            DGW_ListaPlikowI.Visible = False
            ' Collapsing row 0 and giving row 1 all the height swaps the grid area for the
            ' progress bar. The same rows are swapped back after the rebuild.
            TLP_OpenPDF_i.RowStyles(0).Height = 0
            TLP_OpenPDF_i.RowStyles(1).Height = 100
        End If
        If SettingsExporter.ActiveSourceTab = "m" Then
            CP_PagePDF_m.Maximum = DGW_ListaPlikowM.Rows.Count
            CP_PagePDF_m.Value = 0
            CP_PagePDF_m.Visible = True
            DGW_ListaPlikowM.Visible = False
            TLP_OpenPDF_m.RowStyles(0).Height = 0
            TLP_OpenPDF_m.RowStyles(1).Height = 100
        End If

        If SettingsExporter.ActiveSourceTab = "i" Then
            ' The scroll position is taken before any row is removed so DockGridAndRestoreScroll
            ' can return the view to it afterwards.
            SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
        Else
            SettingsExporter.SavedScrollIndex = DGW_ListaPlikowM.FirstDisplayedScrollingRowIndex
        End If

        Dim i As Integer = 0
        ' Rows.Count is read on every pass, so the bound shrinks as rows are removed.
        Do While i <= tabela.Rows.Count - 1
            If SettingsExporter.ActiveSourceTab = "i" Then
                CP_PagePDF_i.Value = CP_PagePDF_i.Value + 1
            End If
            If SettingsExporter.ActiveSourceTab = "m" Then
                CP_PagePDF_m.Value = CP_PagePDF_m.Value + 1
            End If
            ' Val returns 0 for empty or non-numeric text, so such rows are removed along with
            ' real zeros.
            If Val(tabela.Item(1, i).Value) = 0.0 Then
                tabela.Rows.RemoveAt(i)
                ' After RemoveAt the next row moves into index i. Stepping back makes the i += 1
                ' below land on it again, so no row is skipped. For example, removing row 2 of 5
                ' checks the new row 2 next.
                i -= 1
            End If
            i += 1
        Loop

        If SettingsExporter.ActiveSourceTab = "i" Then
            SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, 0)
        Else
            SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowM, 0)
        End If

        ' True tells the refresh that rows may have been removed, so any stale page references get
        ' cleared.
        Aktualizuj_po_zmianie_TSDI(True)


        If SettingsExporter.ActiveSourceTab = "i" Then
            CP_FilePDF_i.Value = 0
            CP_PagePDF_i.Value = 0
            CP_FilePDF_i.Visible = False
            CP_PagePDF_i.Visible = False
            DGW_ListaPlikowI.Visible = True
            TLP_OpenPDF_i.RowStyles(0).Height = 100
            TLP_OpenPDF_i.RowStyles(1).Height = 0
        End If
        If SettingsExporter.ActiveSourceTab = "m" Then
            CP_FilePDF_m.Value = 0
            CP_PagePDF_m.Value = 0
            CP_FilePDF_m.Visible = False
            CP_PagePDF_m.Visible = False
            DGW_ListaPlikowM.Visible = True
            TLP_OpenPDF_m.RowStyles(0).Height = 100
            TLP_OpenPDF_m.RowStyles(1).Height = 0
        End If

        RibbonControl1.Enabled = True
        Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Refreshes the sheet and page numbering for the active source tab. Pass True when rows may
    ''' have been removed.
    ''' </summary>
    Public Sub Aktualizuj_po_zmianie_TSDI(ByVal mozliwe_zmniejszenie_liczbny_wierszy As Boolean)

        If SettingsExporter.ActiveSourceTab = "i" Then

            If Not ImpositionState.IsGripperSingleMode Then

                If mozliwe_zmniejszenie_liczbny_wierszy Then

                    ' ActiveSheetIndex is used as the loop variable below, so its value is saved
                    ' here and restored after the loop.
                    Dim poprzedniArkusz As Integer = ImpositionState.ActiveSheetIndex
                    For ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                        For ImpositionState.CutCountHorizontal = 1 To ImpositionState.PlateRowCount
                            For ImpositionState.CutCountVertical = 1 To ImpositionState.PlateColumnsCount

                                ' A reference to a row number above the current row count now
                                ' points past the list, so it is reset to 0.
                                If ImpositionState.FoldMarkFlagGrid(ImpositionState.CutCountVertical, ImpositionState.CutCountHorizontal, ImpositionState.ActiveSheetIndex, 0) > DGW_ListaPlikowI.Rows.Count Then ImpositionState.FoldMarkFlagGrid(ImpositionState.CutCountVertical, ImpositionState.CutCountHorizontal, ImpositionState.ActiveSheetIndex, 0) = 0
                                If ImpositionState.FoldMarkFlagGrid(ImpositionState.CutCountVertical, ImpositionState.CutCountHorizontal, ImpositionState.ActiveSheetIndex, 1) > DGW_ListaPlikowI.Rows.Count Then ImpositionState.FoldMarkFlagGrid(ImpositionState.CutCountVertical, ImpositionState.CutCountHorizontal, ImpositionState.ActiveSheetIndex, 1) = 0

                            Next
                        Next
                    Next
                    ImpositionState.ActiveSheetIndex = poprzedniArkusz

                End If

            End If

            If ImpositionState.IsGripperSingleMode Then

                SettingsExporter.MarkUsedFiles()
                SheetData.BuildMaterialLabel()
                SheetData.SummarizeAllGroups()
                Przenumeruj()

                ' No redraw happens while settings are loading.
                If Not SettingsExporter.IsLoading Then
                    Rysuj_ctp(False)
                End If

            End If

            If Not ImpositionState.IsGripperSingleMode Then

                SettingsExporter.MarkUsedFiles()
                Podsumuj_skladke_I_KreatorFalse()
                Przenumeruj()

                If Not SettingsExporter.IsLoading Then
                    Rysuj_ctp(False)
                End If

            End If

            ' Column 6 of the first row, and its margins in columns 7 and 8, are copied into
            ' shared state only when at least one row exists.
            If tabela.RowCount > 0 Then
                ImpositionState.WatermarkFontName = CStr(tabela.Item(6, 0).Value)
                ImpositionState.SheetMarginLeft = CSng(tabela.Item(7, 0).Value)
                ImpositionState.SheetMarginRight = CSng(tabela.Item(8, 0).Value)
                ImpositionState.IsGangMode = True
            End If

        End If

        If SettingsExporter.ActiveSourceTab = "m" Then

            ' The panel stays undocked unless ValidatePageCount passes. A failed check leaves it
            ' at DockStyle.None.
            TableLayoutPanelFortyEight.Dock = DockStyle.None
            If LayoutCalculator.ValidatePageCount() Then
                Zmien_skladke_M()
                SettingsExporter.MarkUsedFiles()
                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)
                TableLayoutPanelFortyEight.Dock = DockStyle.Fill
            End If

            If tabela.RowCount > 0 Then
                ImpositionState.WatermarkText = CStr(tabela.Item(6, 0).Value)
                ImpositionState.SheetMarginTop = CSng(tabela.Item(7, 0).Value)
                ImpositionState.SheetMarginBottom = CSng(tabela.Item(8, 0).Value)
                ImpositionState.IsBookletMode = True
            End If

        End If

        Me.ZmienMenu_DGW_ListaPlikow()

        tabela.Focus()

        Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Stores the selected folding scheme for the current binding type and group size, then
    ''' rewrites the whole settings file.
    ''' </summary>
    Private Sub SaveDefaultFalcowingSchemes(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ButtonX_ZapiszDomyslnySchematFalcowania.Click

        ' The checks run in this order, so if several options are checked the last one wins. If
        ' none is checked, TotalPageCount keeps its previous value.
        If BI_KlejonaAOA.Checked = True Then SettingsExporter.TotalPageCount = 1

        If BI_ZeszytowaAWA.Checked = True Then SettingsExporter.TotalPageCount = 2

        If BI_SzytoKlejona.Checked = True Then SettingsExporter.TotalPageCount = 3

        If BI_KlejonaANA.Checked = True Then SettingsExporter.TotalPageCount = 4

        If BI_StronyPowielone.Checked = True Then SettingsExporter.TotalPageCount = 5

        If BI_ZeszytowaANA.Checked = True Then SettingsExporter.TotalPageCount = 6

        If BI_4Powielone.Checked = True Then SettingsExporter.TotalPageCount = 7

        If BI_KartkiPowieloneK.Checked = True Then SettingsExporter.TotalPageCount = 8

        If BI_SzytoKlejona4.Checked = True Then SettingsExporter.TotalPageCount = 9
        ' The key joins BlankCellText, GroupSize and the binding code with the same separator.
        ' Removing the key first means the following Add replaces the entry instead of duplicating
        ' it.
        SettingsExporter.ImportedBookmarks.Remove(ImpositionState.BlankCellText & StringTable.StringTable.LookupString(39972) & LayoutCalculator.GroupSize & StringTable.StringTable.LookupString(39972) & SettingsExporter.TotalPageCount)
        SettingsExporter.ImportedBookmarks.Add(ImpositionState.BlankCellText & StringTable.StringTable.LookupString(39972) & LayoutCalculator.GroupSize & StringTable.StringTable.LookupString(39972) & SettingsExporter.TotalPageCount, CStr(CBox_SchematFalcowania.SelectedIndex))
        Try
            ' This StreamWriter constructor overwrites the file. A header line is written first,
            ' then one key/value line per entry.
            Dim objWriter = New System.IO.StreamWriter(SettingsExporter.BasePath & StringTable.StringTable.LookupString(144408))
            objWriter.WriteLine(StringTable.StringTable.LookupString(144464))
            Dim K_V As KeyValuePair(Of String, String)
            For Each K_V In SettingsExporter.ImportedBookmarks
                objWriter.WriteLine(K_V.Key & StringTable.StringTable.LookupString(40474) & K_V.Value)
            Next
            objWriter.Close()
            Cursor.Current = Cursors.Default
        Catch Exc As Exception
            ' Any write failure ends in this dialog. The entries already in memory stay updated
            ' either way.
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtDomyslneSchematyFalcowania, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try

    End Sub

    ''' <summary>
    ''' Equal bleeds copy the left value into the other three spacing inputs and lock them.
    ''' Unchecking may discard per-column and per-row overrides.
    ''' </summary>
    Private Sub OnEqualBleedsIChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles ChB_SpadyRowne_i.CheckedChanged


        If Not ImpositionState.IsGripperSingleMode Then

            If ChB_SpadyRowne_i.Checked = True Then
                NUD_Sd_i.Enabled = False
                NUD_Sg_i.Enabled = False
                NUD_Sp_i.Enabled = False
                ' Locked inputs take the left input's colour. Unlocked ones take the net-height
                ' input's colour.
                NUD_Sd_i.BackColor = NUD_Sl_i.BackColor
                NUD_Sg_i.BackColor = NUD_Sl_i.BackColor
                NUD_Sp_i.BackColor = NUD_Sl_i.BackColor
                Label_Gorny_i.Enabled = False
                Label_Dolny_i.Enabled = False
                LabelItemPS.Enabled = False
                NUD_Sd_i.Value = NUD_Sl_i.Value
                NUD_Sg_i.Value = NUD_Sl_i.Value
                NUD_Sp_i.Value = NUD_Sl_i.Value
                SettingsExporter.RecalculatePrintArea()
            Else
                Dim CZYIJESTcoTILEtrue As Boolean = False
                ' OutputPageCount and ImposedPageCount serve as loop counters here, so their
                ' shared values are overwritten. The row search runs only if no column flag was
                ' found.
                For ImpositionState.OutputPageCount = 1 To ImpositionState.PlateColumnsCount
                    If ImpositionState.ColumnLockedGrid(ImpositionState.OutputPageCount, 0) = True Then
                        CZYIJESTcoTILEtrue = True
                        Exit For
                    End If
                Next
                If CZYIJESTcoTILEtrue = False Then
                    For ImpositionState.ImposedPageCount = 1 To ImpositionState.PlateRowCount
                        If ImpositionState.CellLockedGrid(ImpositionState.ImposedPageCount, 0) = True Then
                            CZYIJESTcoTILEtrue = True
                            Exit For
                        End If
                    Next
                End If
                ' If flags are set but the watermark is disabled, execution falls to the plain
                ' unlock below and the grids are left as they are.
                If CZYIJESTcoTILEtrue = True And ImpositionState.IsWatermarkEnabled Then
                    If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtZmianaSpadowNarowne1, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                        For ImpositionState.OutputPageCount = 1 To ImpositionState.PlateColumnsCount
                            ' Both sides (index 0 and 1) are reset to the guide offsets, and the
                            ' flags and sizes are cleared.
                            ImpositionState.ScaleGrid(ImpositionState.OutputPageCount, 1) = ImpositionState.GuideOffsetC
                            ImpositionState.ScaleGrid(ImpositionState.OutputPageCount, 0) = ImpositionState.GuideOffsetC
                            ImpositionState.ColumnLockedGrid(ImpositionState.OutputPageCount, 1) = False
                            ImpositionState.ColumnLockedGrid(ImpositionState.OutputPageCount, 0) = False
                            ImpositionState.CellWidthGrid(ImpositionState.OutputPageCount, 1) = 0
                            ImpositionState.CellWidthGrid(ImpositionState.OutputPageCount, 0) = 0
                        Next
                        For ImpositionState.ImposedPageCount = 1 To ImpositionState.PlateRowCount
                            ImpositionState.OffsetGrid(ImpositionState.ImposedPageCount, 1) = ImpositionState.GuideOffsetD
                            ImpositionState.OffsetGrid(ImpositionState.ImposedPageCount, 0) = ImpositionState.GuideOffsetD
                            ImpositionState.CellLockedGrid(ImpositionState.ImposedPageCount, 1) = False
                            ImpositionState.CellLockedGrid(ImpositionState.ImposedPageCount, 0) = False
                            ImpositionState.CellHeightGrid(ImpositionState.ImposedPageCount, 1) = 0
                            ImpositionState.CellHeightGrid(ImpositionState.ImposedPageCount, 0) = 0
                        Next
                        NUD_Sd_i.Enabled = True
                        NUD_Sg_i.Enabled = True
                        NUD_Sp_i.Enabled = True
                        NUD_Sd_i.BackColor = NUD_HNetto_i.BackColor
                        NUD_Sg_i.BackColor = NUD_HNetto_i.BackColor
                        NUD_Sp_i.BackColor = NUD_HNetto_i.BackColor
                        Label_Gorny_i.Enabled = True
                        Label_Dolny_i.Enabled = True
                        LabelItemPS.Enabled = True
                        SettingsExporter.RecalculatePrintArea()
                        Podsumuj_skladke_I_KreatorFalse()
                    Else
                        ' Declining puts the box back to checked, which keeps equal bleeds.
                        ChB_SpadyRowne_i.Checked = True
                    End If
                Else
                    NUD_Sd_i.Enabled = True
                    NUD_Sg_i.Enabled = True
                    NUD_Sp_i.Enabled = True
                    NUD_Sd_i.BackColor = NUD_HNetto_i.BackColor
                    NUD_Sg_i.BackColor = NUD_HNetto_i.BackColor
                    NUD_Sp_i.BackColor = NUD_HNetto_i.BackColor
                    Label_Gorny_i.Enabled = True
                    Label_Dolny_i.Enabled = True
                    LabelItemPS.Enabled = True
                    SettingsExporter.RecalculatePrintArea()
                End If
            End If
        End If

        ' Redraws only when the watermark is enabled and settings are not loading.
        If ImpositionState.IsWatermarkEnabled And Not SettingsExporter.IsLoading Then

            Rysuj_ctp(False)

        End If

    End Sub

End Class
End Namespace
