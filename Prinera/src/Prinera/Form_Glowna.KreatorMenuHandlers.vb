' Handlers for the main form's wizard mode. Three expandable panels recolour their body when
' opened or closed. The wizard-end click restores values saved in the old* fields, re-enables the
' locked controls, closes both viewers, reselects a sheet, then recalculates and redraws. The
' clear and rotate handlers act on the selected cell (wybrana_kolumna, wybrany_wiersz), either on
' the active sheet or, in multi-sheet mode, on sheets 1 to 10 by stepping
' ImpositionState.ActiveSheetIndex and then restoring it. The sheet helpers rebuild the mark
' grids, which are indexed (column, row, sheet, side 0 or 1) starting at 1.
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport
Imports Imposition
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

#Region "UstawieniaKreator"
#End Region

    ''' <summary>
    ''' When expanded, the panel body takes the PDF colour picker's ChunkColor for both gradient
    ''' stops, so it shows one flat colour; when collapsed, it copies the title's two gradient
    ''' colours so it blends with the header. The next two panel handlers apply the same rule to
    ''' their own panels.
    ''' </summary>
    Private Sub OnPlytyPapieryOffsetExpandedChanged(sender As Object, e As ExpandedChangeEventArgs) Handles exp_PlytyPapieryOffset_I.ExpandedChanged
        If exp_PlytyPapieryOffset_I.Expanded = True Then
            exp_PlytyPapieryOffset_I.Style.BackColor1.Color = CP_FilePDF_i.ChunkColor
            exp_PlytyPapieryOffset_I.Style.BackColor2.Color = CP_FilePDF_i.ChunkColor
        Else
            exp_PlytyPapieryOffset_I.Style.BackColor1.Color = exp_PlytyPapieryOffset_I.TitleStyle.BackColor1.Color
            exp_PlytyPapieryOffset_I.Style.BackColor2.Color = exp_PlytyPapieryOffset_I.TitleStyle.BackColor2.Color
        End If

    End Sub

    Private Sub OnOpcjeDodatkoweExpandedChanged(sender As Object, e As ExpandedChangeEventArgs) Handles exp_OpcjeDodatkowe_I.ExpandedChanged
        If exp_OpcjeDodatkowe_I.Expanded = True Then
            exp_OpcjeDodatkowe_I.Style.BackColor1.Color = CP_FilePDF_i.ChunkColor
            exp_OpcjeDodatkowe_I.Style.BackColor2.Color = CP_FilePDF_i.ChunkColor
        Else
            exp_OpcjeDodatkowe_I.Style.BackColor1.Color = exp_OpcjeDodatkowe_I.TitleStyle.BackColor1.Color
            exp_OpcjeDodatkowe_I.Style.BackColor2.Color = exp_OpcjeDodatkowe_I.TitleStyle.BackColor2.Color
        End If


    End Sub

    Private Sub OnWykrojnikiExpandedChanged(sender As Object, e As ExpandedChangeEventArgs) Handles DiesExpandablePanel.ExpandedChanged
        If DiesExpandablePanel.Expanded = True Then
            DiesExpandablePanel.Style.BackColor1.Color = CP_FilePDF_i.ChunkColor
            DiesExpandablePanel.Style.BackColor2.Color = CP_FilePDF_i.ChunkColor
        Else
            DiesExpandablePanel.Style.BackColor1.Color = DiesExpandablePanel.TitleStyle.BackColor1.Color
            DiesExpandablePanel.Style.BackColor2.Color = DiesExpandablePanel.TitleStyle.BackColor2.Color
        End If

    End Sub

    ''' <summary>
    ''' The old* fields must already hold the values from before the wizard, because they are
    ''' written back into the controls here before those controls are enabled again.
    ''' </summary>
    Private Sub RestoreInterfaceState(sender As Object, e As EventArgs) Handles Kreator_End.Click

        ' zmiana_kolorow stays True for the whole restore and is cleared only just before the
        ' final Rysuj_ctp(True) call.
        zmiana_kolorow = True

        'zamknij ustawianie opcji Dodatkowych
        My.Forms.Znaczniki_BrutPas.sb_PASERY2.Value = oldPrzelacznikPasery2
        ButtonX_ZnacznikiPasery2.Enabled = True

        My.Forms.Znaczniki_UCHIDA.sb_UCHIDA.Value = oldPrzelacznikUchida
        ButtonX_ZnacznikiWycinarek.Enabled = True

        'Włącz ustawianie opcji Impozycji
        NUD_Sl_i.Value = oldNUD_Sl_i
        NUD_Sp_i.Value = oldNUD_Sp_i
        NUD_Sg_i.Value = oldNUD_Sg_i
        NUD_Sd_i.Value = oldNUD_Sd_i

        ' The four side-bleed inputs are enabled only when the equal-bleeds box is unchecked;
        ' otherwise they keep their current Enabled state.
        ChB_SpadyRowne_i.Checked = oldChB_SpadyRowne_i
        ChB_SpadyRowne_i.Enabled = True
        If ChB_SpadyRowne_i.Checked = False Then

            NUD_Sl_i.Enabled = True
            NUD_Sp_i.Enabled = True
            NUD_Sg_i.Enabled = True
            NUD_Sd_i.Enabled = True

        End If

        ''włącz ustawianie UżytkaKreator
        RibbonBar3.Enabled = True
        RibbonBar4.Enabled = True
        RibbonBar5.Enabled = True
        RibbonBar_Uzytek_i.Enabled = True

        'Włącz uzytki wieloarkuszowe
        ButtonX_UzytekWieloarkuszowy.Visible = True
        Tlp_NPArkusze.Visible = True
        DiesExpandablePanel.Enabled = True

        RibbonTabItem_MULTI.Enabled = True

        ButtonItem_WczytajUstawienia2.Enabled = True
        ' Saving settings is offered only when an export file suffix is set; an empty suffix
        ' leaves the save button disabled.
        If ImpositionState.ExportFileSuffix = "" Then
            ButtonItem_ZapiszUstawienia2.Enabled = False
        Else
            ButtonItem_ZapiszUstawienia2.Enabled = True
        End If
        ButtonItem_NowaImpozycja2.Enabled = True
        Button_UsunNieaktywne.Visible = True

        ButtonX_WykonajIMakieteI.Enabled = True

        ' The plate grid size is read from the spinners; the row and column parity checks below
        ' depend on these values.
        ImpositionState.PlateRowCount = NUD_UzytkiWiersze.Value
        ImpositionState.PlateColumnsCount = NUD_UzytkiKolumny.Value

        ' Because this flag is forced False, the If below always takes its first branch and
        ' enables sb_PrzetworzPloterownica.
        ImpositionState.IsGripperSingleMode = False

        SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111610)
        If ImpositionState.IsGripperSingleMode = False Then
            sb_PrzetworzPloterownica.Enabled = True
        Else
            sb_PrzetworzPloterownica.Enabled = False
        End If


        ' Both viewer documents are closed before the sheet grid is resized and reselected.
        GetViewer1IDocument().Close()
        GetViewer2IDocument().Close()
        ' zmiana_arkusza is False only while the column count changes and a cell is selected, and
        ' becomes True again straight after.
        zmiana_arkusza = False
        ' The sheet index is 1-based but the grid column is 0-based. For example, a
        ' ContinuousSheetCount of 3 selects column 2; a count of 0 would ask for column -1.
        ImpositionState.ActiveSheetIndex = SheetData.ContinuousSheetCount
        DGW_Arkusze.ColumnCount = SheetData.SheetCount

        DGW_Arkusze.Item(ImpositionState.ActiveSheetIndex - 1, 0).Selected = True
        zmiana_arkusza = True

        'BUTTONY DO SORTOWANIA Z ZNACZNIKI NETTO
        My.Forms.Znaczniki_Netto.TLP_NaroznikiNetto.Enabled = True
        My.Forms.Znaczniki_Netto.SwitchNettoCenter.Enabled = True
        My.Forms.Znaczniki_Brutto.sb_ZaznaczNaroznikiB.Enabled = True

        Aktualizuj_po_zmianie_TSDI(True)


        ButtonX_Jednostronny.Enabled = True
        ButtonX_DwustronnyPelnyB.Enabled = True
        ButtonX_DwustronnyPelnyC.Enabled = True

        ' The incomplete double-sided B option requires an even column count (4 columns enables
        ' it, 5 disables it); the C option tests the row count in the same way.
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

        ' Checking either full double-sided button turns on both the cover and middle page.
        ' Otherwise only the middle page is turned off, and IsCoverPageActive keeps its previous
        ' value.
        If ButtonX_DwustronnyPelnyB.Checked = True Or ButtonX_DwustronnyPelnyC.Checked = True Then
            LayoutCalculator.IsCoverPageActive = True
            LayoutCalculator.IsMiddlePageActive = True
        Else
            LayoutCalculator.IsMiddlePageActive = False
        End If

        SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111610)
        CMD_RibbonTabItem_MONO_Click.Execute()

        ' This summary runs both before and after Rysuj_ctp, so the final summary reflects the
        ' redrawn state.
        Podsumuj_skladke_I_KreatorFalse()
        Przenumeruj()
        SettingsExporter.RecalculatePrintArea()
        zmiana_kolorow = False

        Rysuj_ctp(True)

        My.Forms.Form_Opcje.ButtonX_RozmiaryPodstawoweKreator.Enabled = True

        Podsumuj_skladke_I_KreatorFalse()

        sc_VieweryI.Visible = True
    End Sub

    ''' <summary>
    ''' In single mode only the active sheet is cleared. In multi-sheet mode the callee gets no
    ''' sheet argument, so the loop changes ImpositionState.ActiveSheetIndex to move the work from
    ''' sheet to sheet.
    ''' </summary>
    Private Sub ClearUsageClick(sender As Object, e As EventArgs) Handles Item_Wyczysc_uzytekKreator.Click
        If ButtonX_UzytekWieloarkuszowy.Checked = False Then
            Czyszczenie_uzytka_kreator(ImpositionState.FoldCountHorizontal, wybrana_kolumna, wybrany_wiersz, SheetData.RowCount)
        End If
        If ButtonX_UzytekWieloarkuszowy.Checked = True Then
            Dim tmp_ktory_as As Integer
            tmp_ktory_as = ImpositionState.ActiveSheetIndex
            ImpositionState.ActiveSheetIndex = 1
            ' The bound is fixed at 10 sheets and does not depend on DGW_Arkusze.ColumnCount.
            While ImpositionState.ActiveSheetIndex <= 10
                Czyszczenie_uzytka_kreator(ImpositionState.FoldCountHorizontal, wybrana_kolumna, wybrany_wiersz, SheetData.RowCount)


                ImpositionState.ActiveSheetIndex = ImpositionState.ActiveSheetIndex + 1
            End While
            ' The user's active sheet is put back so that the loop leaves no visible change of
            ' sheet.
            ImpositionState.ActiveSheetIndex = tmp_ktory_as
        End If

        ' After clearing, the print area is recalculated, the groups are summarised and the used
        ' groups detected, all before renumbering and redrawing.
        SettingsExporter.RecalculatePrintArea()
        SheetData.SummarizeAllGroups()
        SheetData.DetectUsedGroups()
        Przenumeruj()

        Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' This handler takes the same single or multi-sheet route as clearing one cell, but passes the
    ''' sheet index explicitly to Wyczysc_wszystkie_uzytkiKreator.
    ''' </summary>
    Private Sub ClearAllUsagesClick(sender As Object, e As EventArgs) Handles Item_Wyczysc_wszystkie_uzytkiKreator.Click

        If ButtonX_UzytekWieloarkuszowy.Checked = False Then

            Wyczysc_wszystkie_uzytkiKreator(ImpositionState.ActiveSheetIndex)

        End If
        If ButtonX_UzytekWieloarkuszowy.Checked = True Then
            Dim tmp_ktory_as As Integer
            tmp_ktory_as = ImpositionState.ActiveSheetIndex
            ImpositionState.ActiveSheetIndex = 1
            While ImpositionState.ActiveSheetIndex <= 10

                Wyczysc_wszystkie_uzytkiKreator(ImpositionState.ActiveSheetIndex)

                ImpositionState.ActiveSheetIndex = ImpositionState.ActiveSheetIndex + 1
            End While
            ImpositionState.ActiveSheetIndex = tmp_ktory_as
        End If

        ' Unlike the single-cell clear, this path does not call RecalculatePrintArea before
        ' summarising.
        SheetData.SummarizeAllGroups()
        SheetData.DetectUsedGroups()
        Przenumeruj()

        Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Rotation uses the same sheet loop as clearing. Afterwards it only redetects the used groups
    ''' and redraws, with no summary or renumbering.
    ''' </summary>
    Private Sub RotateUsageClick(sender As Object, e As EventArgs) Handles Item_Plus180Kreator.Click
        If ButtonX_UzytekWieloarkuszowy.Checked = False Then
            Obrot_uzytka_kreator(ImpositionState.FoldCountHorizontal, wybrana_kolumna, wybrany_wiersz, SheetData.RowCount)
        End If

        If ButtonX_UzytekWieloarkuszowy.Checked = True Then
            Dim tmp_ktory_as As Integer
            tmp_ktory_as = ImpositionState.ActiveSheetIndex
            ImpositionState.ActiveSheetIndex = 1
            While ImpositionState.ActiveSheetIndex <= 10
                Obrot_uzytka_kreator(ImpositionState.FoldCountHorizontal, wybrana_kolumna, wybrany_wiersz, SheetData.RowCount)
                ImpositionState.ActiveSheetIndex = ImpositionState.ActiveSheetIndex + 1
            End While
            ImpositionState.ActiveSheetIndex = tmp_ktory_as
        End If

        SheetData.DetectUsedGroups()
        Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' Every sheet is reset: fold flags become 0 on both sides, and cut flags are copied per cell
    ''' from sheet 1 of SideFlagGrid.
    ''' </summary>
    Public Sub CzyszczenieArkuszy()
        Dim z As Integer = 0
        For i1 As Integer = 1 To ImpositionState.PlateRowCount
            For k1 As Integer = 1 To ImpositionState.PlateColumnsCount
                'pętla dla ilości arkuszy
                For z = 1 To DGW_Arkusze.ColumnCount
                    ImpositionState.FoldMarkFlagGrid(k1, i1, z, 0) = 0
                    ImpositionState.CutMarkFlagGrid(k1, i1, z, 0) = ImpositionState.SideFlagGrid(k1, i1, 1, 0)
                    ImpositionState.FoldMarkFlagGrid(k1, i1, z, 1) = 0
                    ImpositionState.CutMarkFlagGrid(k1, i1, z, 1) = ImpositionState.SideFlagGrid(k1, i1, 1, 1)

                Next z
            Next k1
        Next i1
        ' After the loop z is ColumnCount + 1, so the last sheet becomes active, e.g. 4 columns
        ' give 4. If PlateRowCount or PlateColumnsCount is below 1 the loop never runs and this sets
        ' -1.
        ImpositionState.ActiveSheetIndex = z - 1

        Podsumuj_skladke_I()
        Przenumeruj()
    End Sub
    ''' <summary>
    ''' Adds one sheet column. ReDim without Preserve allocates new, empty grids, so the old grids
    ''' are held in locals and copied back. For example, with 3 sheets: add column 4, allocate sheet
    ''' dimension 4, copy sheets 1 to 3, and leave sheet 4 empty.
    ''' </summary>
    Sub DodajArkusz()
        Dim tablica_pomoc_ilosc As Integer(,,,)
        Dim tablica_pomoc_kolory As Integer(,,,)
        Dim tablica_pomoc_teksty As String(,,,)

        ' These assignments copy array references, not contents, so the old data survives the
        ' ReDim below.
        tablica_pomoc_ilosc = ImpositionState.FoldMarkFlagGrid
        tablica_pomoc_kolory = ImpositionState.CutMarkFlagGrid
        tablica_pomoc_teksty = ImpositionState.MarkLabelGrid

        ' Both the name and the header are the new 1-based sheet number; for example, 3 existing
        ' columns give "4".
        DGW_Arkusze.Columns.Add(DGW_Arkusze.ColumnCount + 1, DGW_Arkusze.ColumnCount + 1)
        DGW_Arkusze.Columns(DGW_Arkusze.ColumnCount - 1).FillWeight = 10

        ReDim ImpositionState.FoldMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)
        ReDim ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)
        ReDim ImpositionState.MarkLabelGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)

        ' ActiveSheetIndex serves as the destination counter and always equals kolumny inside the
        ' loop; it ends equal to ColumnCount, which makes the new sheet active.
        ImpositionState.ActiveSheetIndex = 1
        For kolumny As Integer = 1 To DGW_Arkusze.ColumnCount - 1
            For i1 As Integer = 1 To ImpositionState.PlateRowCount
                'pętla dla ilości arkuszy

                For k1 As Integer = 1 To ImpositionState.PlateColumnsCount
                    ImpositionState.FoldMarkFlagGrid(k1, i1, ImpositionState.ActiveSheetIndex, 0) = tablica_pomoc_ilosc(k1, i1, kolumny, 0)
                    ImpositionState.CutMarkFlagGrid(k1, i1, ImpositionState.ActiveSheetIndex, 0) = tablica_pomoc_kolory(k1, i1, kolumny, 0)
                    ImpositionState.MarkLabelGrid(k1, i1, ImpositionState.ActiveSheetIndex, 0) = tablica_pomoc_teksty(k1, i1, kolumny, 0)
                    ImpositionState.FoldMarkFlagGrid(k1, i1, ImpositionState.ActiveSheetIndex, 1) = tablica_pomoc_ilosc(k1, i1, kolumny, 1)
                    ImpositionState.CutMarkFlagGrid(k1, i1, ImpositionState.ActiveSheetIndex, 1) = tablica_pomoc_kolory(k1, i1, kolumny, 1)
                    ImpositionState.MarkLabelGrid(k1, i1, ImpositionState.ActiveSheetIndex, 1) = tablica_pomoc_teksty(k1, i1, kolumny, 1)

                Next k1
            Next i1
            ImpositionState.ActiveSheetIndex = ImpositionState.ActiveSheetIndex + 1
        Next kolumny

        ' Rotations and alignments are computed only for the new, last sheet.
        Oblicz_Obroty_I_Wyrownania_Na_Komplecie(DGW_Arkusze.ColumnCount)

        ' In multi-sheet mode the new sheet inherits labels and cut flags from sheet 1, while its
        ' fold flags stay 0.
        If ButtonX_UzytekWieloarkuszowy.Checked = True Then
            For i1 As Integer = 1 To ImpositionState.PlateRowCount
                For k1 As Integer = 1 To ImpositionState.PlateColumnsCount
                    ImpositionState.MarkLabelGrid(k1, i1, DGW_Arkusze.ColumnCount, 0) = ImpositionState.MarkLabelGrid(k1, i1, 1, 0)
                    ImpositionState.MarkLabelGrid(k1, i1, DGW_Arkusze.ColumnCount, 1) = ImpositionState.MarkLabelGrid(k1, i1, 1, 1)
                    ImpositionState.CutMarkFlagGrid(k1, i1, DGW_Arkusze.ColumnCount, 0) = ImpositionState.CutMarkFlagGrid(k1, i1, 1, 0)
                    ImpositionState.CutMarkFlagGrid(k1, i1, DGW_Arkusze.ColumnCount, 1) = ImpositionState.CutMarkFlagGrid(k1, i1, 1, 1)
                Next k1
            Next i1
        End If

    End Sub

    ''' <summary>
    ''' Appends ilosc columns, each keyed by its loop number, and then reallocates all three grids
    ''' for the full column count, which discards any earlier contents.
    ''' </summary>
    Sub DodajArkusze(ilosc As Integer)


        Me.Cursor = Cursors.WaitCursor
        For kolumny As Integer = 1 To ilosc

            DGW_Arkusze.Columns.Add(kolumny.ToString, StringTable.StringTable.LookupString(145164))
            DGW_Arkusze.Columns(kolumny.ToString).FillWeight = 1
            DGW_Arkusze.Columns(kolumny.ToString).MinimumWidth = 80
        Next kolumny

        ' After this ReDim, cut flags start at 0 and labels at Nothing for every sheet; nothing
        ' below fills them in.
        ReDim ImpositionState.FoldMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)
        ReDim ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)
        ReDim ImpositionState.MarkLabelGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)

        ' For each sheet, rotations and alignments are computed first, and then the fold flags on
        ' both sides are set explicitly to 0.
        For kolumny As Integer = 1 To DGW_Arkusze.ColumnCount
            Oblicz_Obroty_I_Wyrownania_Na_Komplecie(kolumny)
            For i1 As Integer = 1 To ImpositionState.PlateRowCount

                For k1 As Integer = 1 To ImpositionState.PlateColumnsCount
                    ImpositionState.FoldMarkFlagGrid(k1, i1, kolumny, 0) = 0
                    ImpositionState.FoldMarkFlagGrid(k1, i1, kolumny, 1) = 0
                Next k1
            Next i1
        Next kolumny

        Me.Cursor = Cursors.Default
    End Sub

End Class
End Namespace
