' Keeps the imposition layout in step with the form. A change of NUD_UzytkiWiersze rebuilds and
' renumbers the grid, resizes the shared spacing arrays and redraws, or, for a duplex action with
' an odd row count, hides the viewers and disables ButtonX3_WykonajImpozycje_I.
' Oblicz_wyrownania_na_wzorze builds the cell labels into entry 1 of
' ImpositionState.SideLabelGrid, and Oblicz_wyrownania then copies them into
' ImpositionState.MarkLabelGrid for each sheet column, so the first must run before the second. A
' focus handler highlights NUD_Sw_m and redraws once, and ObliczIloscGenerowanychPlikow derives
' SettingsExporter.RecentCount from the selected sheets and the chosen side mode.
Imports App.Geometry
Imports SettingsExport
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Does its work only while ImpositionState.IsWatermarkEnabled is True; otherwise only the
    ''' title at the end is updated. An exception in the rebuild is caught, the cursor is reset, and
    ''' the title is still refreshed because it sits after the Try block.
    ''' </summary>
    Private Sub UpdateSheetLayout(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_UzytkiWiersze.ValueChanged
        Try
            If ImpositionState.IsWatermarkEnabled = True Then
                ' A pending "Duplex" action needs an even row count. With 5 rows, 5 Mod 2 = 1, so
                ' the viewers are hidden, the panel shows the LiczbaWierszyDNMC text and the run
                ' button is disabled. Exit Sub also skips the title update, so the title keeps its
                ' previous count.
                If SettingsExporter.PendingAction = "Duplex" And NUD_UzytkiWiersze.Value Mod 2 <> 0 Then
                    sc_VieweryI.Visible = False
                    sc_VieweryI.Dock = DockStyle.None
                    PanelExI_podklad.Text = My.Resources.ResourceStrings.LiczbaWierszyDNMC
                    ButtonX3_WykonajImpozycje_I.Enabled = False
                    Exit Sub
                Else
                    sc_VieweryI.Visible = True
                    sc_VieweryI.Dock = DockStyle.Fill

                    ' zmiana_kolorow stays True for the whole rebuild and is cleared near the end.
                    ' If an exception is thrown in between, the Catch leaves it True.
                    zmiana_kolorow = True
                    Me.Cursor = Cursors.WaitCursor
                    ' The grid is rebuilt before Przenumeruj numbers it and before
                    ' RecalculatePrintArea runs.
                    AktualizujSiatkeUzytkow_IWiersze()

                    ' AktualizujWierszeKolumnyWykrojnik runs only for a single-sided job
                    ' (ButtonX_Jednostronny checked) while ImpositionState.IsProcessingCanceled is
                    ' True.
                    If ButtonX_Jednostronny.Checked = True And ImpositionState.IsProcessingCanceled = True Then AktualizujWierszeKolumnyWykrojnik()
                    Przenumeruj()

                    SettingsExporter.RecalculatePrintArea()

                    ' ReDim without Preserve discards the previous spacing and size values. Each
                    ' upper bound is twice the count, so 3 plate columns give indices 0 to 6. The
                    ' sizes come from PlateColumnsCount and PlateRowCount as they stand after the
                    ' steps above.
                    ReDim ImpositionState.NineCellSpacingA(ImpositionState.PlateColumnsCount * 2)
                    ReDim ImpositionState.FiveCellSpacing(ImpositionState.PlateRowCount * 2)
                    ReDim ImpositionState.NineCellSpacingB(ImpositionState.PlateColumnsCount * 2)
                    ReDim ImpositionState.NineCellSpacingC(ImpositionState.PlateRowCount * 2)
                    ReDim ImpositionState.NineGridWidths(ImpositionState.PlateColumnsCount * 2, ImpositionState.PlateRowCount)
                    ReDim ImpositionState.NineGridHeights(ImpositionState.PlateRowCount * 2, ImpositionState.PlateColumnsCount)

                    ' Both the summary and the Rysuj_ctp redraw are skipped while
                    ' SettingsExporter.IsLoading is True, so loading settings resizes the arrays
                    ' without drawing.
                    If SettingsExporter.IsLoading = False Then Podsumuj_skladke_I_KreatorFalse()
                    ImpositionState.IsWatermarkEnabled = True
                    zmiana_kolorow = False

                    If SettingsExporter.IsLoading = False Then Rysuj_ctp(True)
                    Me.Cursor = Cursors.Default
                End If
            End If


        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try

        ' The title shows the product of both counts. For example, 3 columns and 4 rows give the
        ' txtSiatka_uzytkow text, " - 12 " and then the szt text.
        GroupPanel_PRINERA.Text = My.Resources.ResourceStrings.txtSiatka_uzytkow & " - " & (NUD_UzytkiKolumny.Value * NUD_UzytkiWiersze.Value) & " " & My.Resources.ResourceStrings.szt


    End Sub

    ''' <summary>
    ''' Labels every cell of the NUD_UzytkiKolumny by NUD_UzytkiWiersze grid, writing only entry 1
    ''' of the third dimension and entries 0 and 1 of the fourth. Each label is a column part
    ''' followed by a row part: LocalizedTextL for odd columns or LocalizedTextP for even ones, then
    ''' LocalizedTextG for odd rows or LocalizedTextD for even ones. Column 2 of row 3 therefore
    ''' gets P then G.
    ''' </summary>
    Public Sub Oblicz_wyrownania_na_wzorze()
        Dim RR As Integer
        Dim w As Integer
        For RR = 1 To NUD_UzytkiWiersze.Value
            For w = 1 To NUD_UzytkiKolumny.Value
                'standard - wyrównanie zewnętrzne
                If w Mod 2 = 1 Then
                    ImpositionState.SideLabelGrid(w, RR, 1, 0) = My.Resources.ResourceStrings.LocalizedTextL
                Else
                    ImpositionState.SideLabelGrid(w, RR, 1, 0) = My.Resources.ResourceStrings.LocalizedTextP
                End If
                If w Mod 2 = 1 Then
                    ImpositionState.SideLabelGrid(w, RR, 1, 1) = My.Resources.ResourceStrings.LocalizedTextL
                Else
                    ImpositionState.SideLabelGrid(w, RR, 1, 1) = My.Resources.ResourceStrings.LocalizedTextP
                End If
                If RR Mod 2 = 1 Then
                    ImpositionState.SideLabelGrid(w, RR, 1, 0) = ImpositionState.SideLabelGrid(w, RR, 1, 0) & My.Resources.ResourceStrings.LocalizedTextG
                Else
                    ImpositionState.SideLabelGrid(w, RR, 1, 0) = ImpositionState.SideLabelGrid(w, RR, 1, 0) & My.Resources.ResourceStrings.LocalizedTextD
                End If
                If RR Mod 2 = 1 Then
                    ImpositionState.SideLabelGrid(w, RR, 1, 1) = ImpositionState.SideLabelGrid(w, RR, 1, 1) & My.Resources.ResourceStrings.LocalizedTextG
                Else
                    ImpositionState.SideLabelGrid(w, RR, 1, 1) = ImpositionState.SideLabelGrid(w, RR, 1, 1) & My.Resources.ResourceStrings.LocalizedTextD
                End If


                ' The B and C blocks each rebuild both entries from scratch, so when both buttons
                ' are checked the C block decides the final labels. The parity tested is that of
                ' ImpositionState.PlateColumnsCount or PlateRowCount, not of the loop bounds.
                If Me.ButtonX_DwustronnyPelnyB.Checked = True Then
                    If ImpositionState.PlateColumnsCount Mod 2 = 0 Then
                        ' standard, ale odbicie lustrzane - układ kolumn przesunięty o 1 kol.
                        If w Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = My.Resources.ResourceStrings.LocalizedTextP
                        End If
                        If w Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = My.Resources.ResourceStrings.LocalizedTextP
                        End If
                        If RR Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = ImpositionState.SideLabelGrid(w, RR, 1, 0) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = ImpositionState.SideLabelGrid(w, RR, 1, 0) & My.Resources.ResourceStrings.LocalizedTextD
                        End If
                        If RR Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = ImpositionState.SideLabelGrid(w, RR, 1, 1) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = ImpositionState.SideLabelGrid(w, RR, 1, 1) & My.Resources.ResourceStrings.LocalizedTextD
                        End If
                    Else
                        ' With an odd PlateColumnsCount only entry 1 swaps columns: odd columns
                        ' get LocalizedTextP and even ones LocalizedTextL. Column 1 of row 1 thus
                        ' holds L then G in entry 0 and P then G in entry 1. Rows stay standard.
                        If w Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = My.Resources.ResourceStrings.LocalizedTextP
                        End If
                        If w Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = My.Resources.ResourceStrings.LocalizedTextP
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = My.Resources.ResourceStrings.LocalizedTextL
                        End If
                        If RR Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = ImpositionState.SideLabelGrid(w, RR, 1, 0) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = ImpositionState.SideLabelGrid(w, RR, 1, 0) & My.Resources.ResourceStrings.LocalizedTextD
                        End If
                        If RR Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = ImpositionState.SideLabelGrid(w, RR, 1, 1) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = ImpositionState.SideLabelGrid(w, RR, 1, 1) & My.Resources.ResourceStrings.LocalizedTextD
                        End If
                    End If
                End If

                If Me.ButtonX_DwustronnyPelnyC.Checked = True Then
                    ' An even PlateRowCount gives the standard labels again.
                    If ImpositionState.PlateRowCount Mod 2 = 0 Then
                        ' standard, ale odbicie lustrzane - układ kolumn przesunięty o 1 kol.
                        If w Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = My.Resources.ResourceStrings.LocalizedTextP
                        End If
                        If w Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = My.Resources.ResourceStrings.LocalizedTextP
                        End If
                        If RR Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = ImpositionState.SideLabelGrid(w, RR, 1, 0) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = ImpositionState.SideLabelGrid(w, RR, 1, 0) & My.Resources.ResourceStrings.LocalizedTextD
                        End If
                        If RR Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = ImpositionState.SideLabelGrid(w, RR, 1, 1) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = ImpositionState.SideLabelGrid(w, RR, 1, 1) & My.Resources.ResourceStrings.LocalizedTextD
                        End If
                    Else
                        ' With an odd PlateRowCount only entry 1 swaps rows: odd rows get
                        ' LocalizedTextD and even rows LocalizedTextG. Columns stay standard.
                        If w Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = My.Resources.ResourceStrings.LocalizedTextP
                        End If
                        If w Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = My.Resources.ResourceStrings.LocalizedTextL
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = My.Resources.ResourceStrings.LocalizedTextP
                        End If
                        If RR Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = ImpositionState.SideLabelGrid(w, RR, 1, 0) & My.Resources.ResourceStrings.LocalizedTextG
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 0) = ImpositionState.SideLabelGrid(w, RR, 1, 0) & My.Resources.ResourceStrings.LocalizedTextD
                        End If
                        If RR Mod 2 = 1 Then
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = ImpositionState.SideLabelGrid(w, RR, 1, 1) & My.Resources.ResourceStrings.LocalizedTextD
                        Else
                            ImpositionState.SideLabelGrid(w, RR, 1, 1) = ImpositionState.SideLabelGrid(w, RR, 1, 1) & My.Resources.ResourceStrings.LocalizedTextG
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Copies entry 1 of SideLabelGrid into slot t3 of MarkLabelGrid for every cell, using the same
    ''' loop bounds as Oblicz_wyrownania_na_wzorze. Entries 0 and 1 of the fourth dimension are
    ''' copied separately.
    ''' </summary>
    Public Sub Oblicz_wyrownania_na_komplecie(ByVal t3 As Integer)


        Dim RR As Integer
        Dim w As Integer

        For RR = 1 To NUD_UzytkiWiersze.Value
            For w = 1 To NUD_UzytkiKolumny.Value
                ImpositionState.MarkLabelGrid(w, RR, t3, 0) = ImpositionState.SideLabelGrid(w, RR, 1, 0)
                ImpositionState.MarkLabelGrid(w, RR, t3, 1) = ImpositionState.SideLabelGrid(w, RR, 1, 1)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Gives each sheet column, 1 to DGW_Arkusze.ColumnCount, an identical copy of the current
    ''' labels. With zero columns nothing is copied.
    ''' </summary>
    Public Sub Oblicz_wyrownania()

        Dim j1 As Integer
        For j1 = 1 To DGW_Arkusze.ColumnCount
            Oblicz_wyrownania_na_komplecie(j1)
        Next
    End Sub


    ''' <summary>
    ''' When NUD_Sw_m gets focus while btn_PokazSpadyM is checked, it turns red and the other three
    ''' fields get NUD_HNetto_m's colour back. The four fokusa flags mark which field last triggered
    ''' a redraw: this handler clears the other three, then redraws only if fokusaIWm was False and
    ''' no load is running. Focusing the same field again therefore draws nothing until fokusaIWm is
    ''' cleared.
    ''' </summary>
    Private Sub ResetSpadyFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_Sw_m.GotFocus
        If NUD_Sw_m.Focused And btn_PokazSpadyM.Checked = True Then
            NUD_Sw_m.BackColor = Color.Red
            NUD_Sz_m.BackColor = NUD_HNetto_m.BackColor
            NUD_Sz_m.Refresh()
            fokusaIZm = False
            NUD_Sd_m.BackColor = NUD_HNetto_m.BackColor
            NUD_Sd_m.Refresh()
            fokusaIDm = False
            NUD_Sg_m.BackColor = NUD_HNetto_m.BackColor
            NUD_Sg_m.Refresh()
            fokusaIGm = False
            If SettingsExporter.IsLoading = False And fokusaIWm = False Then
                fokusaIWm = True
                Rysuj_ctp(False)
            End If
        End If
    End Sub



    ''' <summary>
    ''' Sets SettingsExporter.RecentCount according to SettingsExporter.ActiveSourceTab. If the tab
    ''' matches neither resource text, RecentCount keeps its previous value. When z_zakresu is True,
    ''' a sheet or row counts only if its SettingsExporter.PageSelectionFlags entry is also set.
    ''' </summary>
    Public Sub ObliczIloscGenerowanychPlikow(ByVal z_zakresu As Boolean)

        If SettingsExporter.ActiveSourceTab = My.Resources.ResourceStrings.txtPrzezNondObojetnie Then

            If ImpositionState.IsGripperSingleMode = False Then
                SettingsExporter.MergeCount = 0

                ' SettingsExporter.SplitCount serves as the loop counter, so this shared field is
                ' left at ColumnCount + 1 afterwards.
                For SettingsExporter.SplitCount = 1 To DGW_Arkusze.ColumnCount
                    If z_zakresu Then
                        If ImpositionState.ArrangementFlags(SettingsExporter.SplitCount) And SettingsExporter.PageSelectionFlags(SettingsExporter.SplitCount) Then SettingsExporter.MergeCount += 1
                    Else
                        If ImpositionState.ArrangementFlags(SettingsExporter.SplitCount) Then SettingsExporter.MergeCount += 1
                    End If
                Next
                ' A duplex sheet always counts as exactly one, whatever the flags gave.
                If ImpositionState.IsDuplexSheet Then SettingsExporter.MergeCount = 1
                ' With a count of zero, RecentCount is not assigned and keeps its previous value.
                ' The button checks run in order, so if more than one button is checked the last
                ' match wins. Example: 3 flagged sheets with ButtonX_DwustronnyPelnyB give 6. With
                ' a partial duplex button they give 6 only when ChB_Cyfra_DodajParzysta is enabled
                ' and checked, else 3.
                If SettingsExporter.MergeCount > 0 Then
                    If Me.ButtonX_DwustronnyPelnyB.Checked Then SettingsExporter.RecentCount = SettingsExporter.MergeCount * 2
                    If Me.ButtonX_DwustronnyPelnyC.Checked Then SettingsExporter.RecentCount = SettingsExporter.MergeCount * 2
                    If Me.ButtonX_Jednostronny.Checked Then SettingsExporter.RecentCount = SettingsExporter.MergeCount
                    If ButtonX_DwustronnyNiepelnyB.Checked Or ButtonX_DwustronnyNiepelnyC.Checked Then
                        If ChB_Cyfra_DodajParzysta.Enabled And ChB_Cyfra_DodajParzysta.Value Then
                            SettingsExporter.RecentCount = SettingsExporter.MergeCount * 2
                        Else
                            SettingsExporter.RecentCount = SettingsExporter.MergeCount
                        End If
                    End If
                End If
            Else
                ' This branch scans a fixed 10 entries of SheetData.PageDone instead of the grid
                ' columns, and counts into SheetData.SheetCount.
                SheetData.SheetCount = 0

                For SettingsExporter.SplitCount = 1 To 10
                    If z_zakresu Then
                        If SheetData.PageDone(SettingsExporter.SplitCount) And SettingsExporter.PageSelectionFlags(SettingsExporter.SplitCount) Then SheetData.SheetCount += 1
                    Else
                        If SheetData.PageDone(SettingsExporter.SplitCount) Then SheetData.SheetCount += 1
                    End If
                Next
                If ImpositionState.IsDuplexSheet Then SheetData.SheetCount = 1
                If SheetData.SheetCount > 0 Then
                    ' Same rule as above, read from SheetData flags: doubled for DoubleSided or
                    ' Mirrored, single for SingleSided, and for the partial double-sided flags
                    ' ChB_Cyfra_DodajParzysta decides. Later checks override earlier ones.
                    If SheetData.DoubleSided Or SheetData.Mirrored Then SettingsExporter.RecentCount = 2 * SheetData.SheetCount
                    If SheetData.SingleSided Then SettingsExporter.RecentCount = 1 * SheetData.SheetCount
                    If SheetData.PartialDoubleSidedB Or SheetData.PartialDoubleSidedC Then
                        If ChB_Cyfra_DodajParzysta.Enabled And ChB_Cyfra_DodajParzysta.Value Then
                            SettingsExporter.RecentCount = 2 * SheetData.SheetCount
                        Else
                            SettingsExporter.RecentCount = 1 * SheetData.SheetCount
                        End If
                    End If
                End If
            End If

        End If

        If SettingsExporter.ActiveSourceTab = My.Resources.ResourceStrings.txtPrzezN Then
            SettingsExporter.RecentCount = 0
            If DGW_ListaPlikowM.RowCount > 0 Then
                ' Counts the rows of DataGridView_Skladka_M whose "N" cell equals txtTak. Row
                ' indexes start at 0 but selection flags start at 1, hence PlatePageCount + 1.
                ' ImpositionState.PlatePageCount is the loop counter, so that shared field ends
                ' equal to the row count.
                For ImpositionState.PlatePageCount = 0 To DataGridView_Skladka_M.Rows.Count - 1
                    If z_zakresu Then
                        If DataGridView_Skladka_M.Item("N", ImpositionState.PlatePageCount).Value = My.Resources.ResourceStrings.txtTak And SettingsExporter.PageSelectionFlags(ImpositionState.PlatePageCount + 1) Then
                            SettingsExporter.RecentCount += 1
                        End If
                    Else
                        If DataGridView_Skladka_M.Item("N", ImpositionState.PlatePageCount).Value = My.Resources.ResourceStrings.txtTak Then
                            SettingsExporter.RecentCount += 1
                        End If
                    End If
                Next
            Else
                ' With an empty DGW_ListaPlikowM the count is set to 2 regardless of the grid
                ' rows.
                SettingsExporter.RecentCount = 2
            End If

            ' If DataGridView_Skladka_M has exactly one row, its cell in the column named by
            ' StringTable matches the StringTable value, and ChB_Cyfra_DodajParzysta is checked,
            ' the count becomes 2, overriding the result above.
            If DataGridView_Skladka_M.RowCount = 1 Then
                If CStr(DataGridView_Skladka_M.Item(StringTable.LookupString(77348), 0).Value) = StringTable.LookupString(77364) And ChB_Cyfra_DodajParzysta.Value = True Then SettingsExporter.RecentCount = 2
            End If
        End If

    End Sub


End Class
End Namespace
