' Two button handlers on the main form edit the imposition layout that is shared through
' ImpositionState and LayoutCalculator. The first removes the block chosen in
' DataGridView_Skladka_M and hands its extra size and a "D" label to a neighbouring block. It then
' compacts the block arrays, renumbers their page ranges, recomputes the layout and re-emits one
' item per block. The second inserts a new sheet column into DGW_Arkusze after the current one and
' shifts the per-sheet mark grids to make room. Both finish by renumbering and refreshing the
' grids.
Imports System.Drawing.Text.PrivateFontCollection
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Win32
Imports O2S.Components.PDFRender4NET
Imports System.IO.Compression
Imports System.Runtime

Imports Prinera.Module_Main
Imports Prinera.Module_Deklaracje
Imports Prinera.Form_Glowna_Tools
Imports Prinera.Module_Wymiary
Imports Prinera.Drawing2D_rozne2
Imports Prinera.Janus_MGMT_Tools
Imports Prinera.Command_tools
Imports Prinera.Drawing2D_Form
Imports Prinera.TiffReader
Imports O2S.Components.PDF4NET
Imports O2S.Components.PDF4NET.Graphics
Imports O2S.Components.PDF4NET.Graphics.Fonts
Imports O2S.Components.PDF4NET.IO
Imports O2S.Components.PDF4NET.PDFFile
Imports System.Drawing.Drawing2D
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.SuperGrid
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Presentation
Imports O2S.Components.PDFView4NET.Graphics
Imports DSKPreview_Functions
Imports System.Drawing.Printing

Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace Prinera


Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' One handler serves four buttons, and the sender's Name decides both the FallbackText letter
    ''' and which neighbour receives the removed block.
    ''' </summary>
    Private Sub OnMoveToAdjacentSignatureClick(ByVal d As Object, ByVal e As EventArgs) Handles btn_PrzerzucDoPoprzedniej_Wew.Click, btn_PrzerzucDoPoprzedniej_Zew.Click, btn_PrzerzucDoNastepnej_Wew.Click, btn_PrzerzucDoNastepnej_Zew.Click

        ' The flag is kept False while the block tables are rebuilt and items are emitted, and is
        ' set True again afterwards.
        ImpositionState.IsDoubleSidedOutput = False

        ' Both "Zew" buttons set "z" and both "Wew" buttons set "w"; direction is decided
        ' separately below.
        If d.Name = "btn_PrzerzucDoPoprzedniej_Zew" Then
            LayoutCalculator.FallbackText = "z"
        End If
        If d.Name = "btn_PrzerzucDoPoprzedniej_Wew" Then
            LayoutCalculator.FallbackText = "w"
        End If

        If d.Name = "btn_PrzerzucDoNastepnej_Zew" Then
            LayoutCalculator.FallbackText = "z"
        End If
        If d.Name = "btn_PrzerzucDoNastepnej_Wew" Then
            LayoutCalculator.FallbackText = "w"
        End If

        ' OutputPageCount is borrowed here to hold the selected grid row, and is later reused as a
        ' loop counter.
        ImpositionState.OutputPageCount = DataGridView_Skladka_M.CurrentCellAddress.Y

        Dim PIERWOTNAILOSC_ZLECEN_PRZEPISYWANYCH As Integer = 1

        ' The "Sz" cell of the selected row is the index, in BlockSizes and BlockLabels, of the
        ' block being removed; Val yields 0 for non-numeric text.
        Dim SZEROKOSC_DYLATACJI As Integer = Val(DataGridView_Skladka_M.Item("Sz", ImpositionState.OutputPageCount).Value)

        Dim DYLATACJA As Integer = LayoutCalculator.BlockSizes(SZEROKOSC_DYLATACJI)

        ' Extra size for the receiving neighbour: 4 for names starting "AKG" when GroupSize is 8
        ' or 16, 8 for "AKP" only when GroupSize is 16, otherwise 0.
        Dim Skalibrowana_Dylatacja As Integer = 0
        If LayoutCalculator.GroupSize = 8 Then
            If Strings.Left(DataGridView_Skladka_M.Item("Nazwa", ImpositionState.OutputPageCount).Value, 3) = "AKG" Then
                Skalibrowana_Dylatacja = 4
            End If
        End If
        If LayoutCalculator.GroupSize = 16 Then
            If Strings.Left(DataGridView_Skladka_M.Item("Nazwa", ImpositionState.OutputPageCount).Value, 3) = "AKG" Then
                Skalibrowana_Dylatacja = 4
            End If
            If Strings.Left(DataGridView_Skladka_M.Item("Nazwa", ImpositionState.OutputPageCount).Value, 3) = "AKP" Then
                Skalibrowana_Dylatacja = 8
            End If
        End If

        ' Scratch copies hold BlockCount slots (0 to BlockCount-1), which is exactly the index
        ' range left once one block is dropped.
        Dim Gilza2((LayoutCalculator.BlockCount - 1)) As Integer
        Dim Descrip2((LayoutCalculator.BlockCount - 1)) As String
        Dim w As Integer

        ' The "Poprzedniej" buttons give the size and the "D" label to the block at index+1, so
        ' that index must exist in BlockSizes.
        If d.Name = "btn_PrzerzucDoPoprzedniej_Zew" Or d.Name = "btn_PrzerzucDoPoprzedniej_Wew" Then

            LayoutCalculator.BlockSizes(SZEROKOSC_DYLATACJI + 1) = LayoutCalculator.BlockSizes(SZEROKOSC_DYLATACJI + 1) + Skalibrowana_Dylatacja
            LayoutCalculator.BlockSizes(SZEROKOSC_DYLATACJI) = 0
            LayoutCalculator.BlockLabels(SZEROKOSC_DYLATACJI + 1) = "D"

            ' These arrays get upper bound BlockCount-1, which equals the new BlockCount after the
            ' decrement below, so slots 0..new count are valid.
            LayoutCalculator.BlockFirstIndexes = New Integer(LayoutCalculator.BlockCount - 1) {}
            LayoutCalculator.BlockLastIndexes = New Integer(LayoutCalculator.BlockCount - 1) {}
            LayoutCalculator.BlockIndexes = New Integer(LayoutCalculator.BlockCount - 1) {}

            Dim y7 As Integer
            ' This compacts the arrays around the removed index: entries below it keep their slot,
            ' and entries at or above it move down one slot, so the zeroed block disappears.
            For y7 = 0 To (LayoutCalculator.BlockCount - 1)
                If y7 < SZEROKOSC_DYLATACJI Then
                    Gilza2(y7) = LayoutCalculator.BlockSizes(y7)
                End If
                If y7 >= SZEROKOSC_DYLATACJI Then
                    Gilza2(y7) = LayoutCalculator.BlockSizes(y7 + 1)
                End If
                If y7 < SZEROKOSC_DYLATACJI Then
                    Descrip2(y7) = LayoutCalculator.BlockLabels(y7)
                End If
                If y7 >= SZEROKOSC_DYLATACJI Then
                    Descrip2(y7) = LayoutCalculator.BlockLabels(y7 + 1)
                End If
            Next
        End If

        ' The "Nastepnej" buttons mirror this with the block at index-1, which must be at least 0;
        ' the compaction that follows is identical.
        If d.Name = "btn_PrzerzucDoNastepnej_Zew" Or d.Name = "btn_PrzerzucDoNastepnej_Wew" Then

            LayoutCalculator.BlockSizes(SZEROKOSC_DYLATACJI - 1) = LayoutCalculator.BlockSizes(SZEROKOSC_DYLATACJI - 1) + Skalibrowana_Dylatacja
            LayoutCalculator.BlockSizes(SZEROKOSC_DYLATACJI) = 0
            LayoutCalculator.BlockLabels(SZEROKOSC_DYLATACJI - 1) = "D"

            LayoutCalculator.BlockFirstIndexes = New Integer(LayoutCalculator.BlockCount - 1) {}
            LayoutCalculator.BlockLastIndexes = New Integer(LayoutCalculator.BlockCount - 1) {}
            LayoutCalculator.BlockIndexes = New Integer(LayoutCalculator.BlockCount - 1) {}

            Dim y7 As Integer
            For y7 = 0 To (LayoutCalculator.BlockCount - 1)
                If y7 < SZEROKOSC_DYLATACJI Then
                    Gilza2(y7) = LayoutCalculator.BlockSizes(y7)
                End If
                If y7 >= SZEROKOSC_DYLATACJI Then
                    Gilza2(y7) = LayoutCalculator.BlockSizes(y7 + 1)
                End If
                If y7 < SZEROKOSC_DYLATACJI Then
                    Descrip2(y7) = LayoutCalculator.BlockLabels(y7)
                End If
                If y7 >= SZEROKOSC_DYLATACJI Then
                    Descrip2(y7) = LayoutCalculator.BlockLabels(y7 + 1)
                End If
            Next
        End If

        ' BaseOffset drops by one together with the block count.
        LayoutCalculator.BlockCount = LayoutCalculator.BlockCount - 1
        LayoutCalculator.BaseOffset = LayoutCalculator.BaseOffset - 1

        LayoutCalculator.FoldCount = LayoutCalculator.FoldCount
        ' ReDim without Preserve clears both arrays, which is why Gilza2 and Descrip2 were filled
        ' first; upper bound BlockCount gives slot 0 plus blocks 1..BlockCount.
        ReDim LayoutCalculator.BlockSizes(LayoutCalculator.BlockCount)
        ReDim LayoutCalculator.BlockLabels(LayoutCalculator.BlockCount)

        Dim y1 As Integer
        For y1 = 0 To (LayoutCalculator.BlockCount)
            LayoutCalculator.BlockSizes(y1) = Gilza2(y1)
            LayoutCalculator.BlockLabels(y1) = Descrip2(y1)
        Next

        ' Slot 0 of the three index arrays is not a block: it stores the block count, BaseOffset
        ' and FoldCount.
        LayoutCalculator.BlockIndexes(0) = LayoutCalculator.BlockCount
        LayoutCalculator.BlockFirstIndexes(0) = LayoutCalculator.BaseOffset
        LayoutCalculator.BlockLastIndexes(0) = LayoutCalculator.FoldCount
        LayoutCalculator.BlockIndexes(1) = 1
        LayoutCalculator.BlockFirstIndexes(1) = 1
        ' Block ranges are 1-based and contiguous. Example: with sizes 16 and 8 in slots 1 and 2,
        ' block 1 covers 1..16 and block 2 covers 17..24.
        LayoutCalculator.BlockLastIndexes(1) = LayoutCalculator.BlockFirstIndexes(1) + LayoutCalculator.BlockSizes(1) - 1

        ' Each later block starts one past the previous block's last index. Example: removing slot
        ' 2 of sizes [_,16,8,16] through "Poprzedniej" with AKG at GroupSize 8 leaves [_,16,20],
        ' giving ranges 1..16 and 17..36.
        For y1 = 2 To LayoutCalculator.BlockCount
            LayoutCalculator.BlockIndexes(y1) = y1
            LayoutCalculator.BlockFirstIndexes(y1) = LayoutCalculator.BlockLastIndexes(y1 - 1) + 1
            LayoutCalculator.BlockLastIndexes(y1) = LayoutCalculator.BlockFirstIndexes(y1) + LayoutCalculator.BlockSizes(y1) - 1
        Next

        ' The layout is recomputed from the rebuilt tables before any items are emitted from them.
        LayoutCalculator.ComputeSheetLayout(LayoutCalculator.Mode)
        LayoutCalculator.RebuildOutputColumns()

        w = 0
        ' Blocks labelled as incomplete or "D" get their label added to the numeric caption; every
        ' other block is emitted with its number only.
        For w = 1 To LayoutCalculator.BlockCount
            If LayoutCalculator.BlockLabels(w) = My.Resources.ResourceStrings.skrotSkladkaNiekompletna Then
                LayoutCalculator.EmitItems(LayoutCalculator.BlockFirstIndexes(w), LayoutCalculator.BlockLastIndexes(w), CStr(LayoutCalculator.BlockIndexes(w)) & StringTable.StringTable.LookupString(44386) & LayoutCalculator.BlockLabels(w) & StringTable.StringTable.LookupString(39978), StringTable.StringTable.LookupString(90390))
            ElseIf LayoutCalculator.BlockLabels(w) = "D" Then
                LayoutCalculator.EmitItems(LayoutCalculator.BlockFirstIndexes(w), LayoutCalculator.BlockLastIndexes(w), CStr(LayoutCalculator.BlockIndexes(w)) & StringTable.StringTable.LookupString(44386) & LayoutCalculator.BlockLabels(w) & StringTable.StringTable.LookupString(39978), StringTable.StringTable.LookupString(90390))
            Else
                LayoutCalculator.EmitItems(LayoutCalculator.BlockFirstIndexes(w), LayoutCalculator.BlockLastIndexes(w), CStr(LayoutCalculator.BlockIndexes(w)), StringTable.StringTable.LookupString(90390))
            End If
        Next

        ImpositionState.IsDoubleSidedOutput = True

        ' OutputPageCount now serves as the row counter, writing the same looked-up text into
        ' column 9 of every file row; it ends holding Rows.Count.
        For ImpositionState.OutputPageCount = 0 To DGW_ListaPlikowM.Rows.Count - 1
            DGW_ListaPlikowM.Item(9, ImpositionState.OutputPageCount).Value = StringTable.StringTable.LookupString(3186)
        Next

        ' Renumbering and the UI refresh run only after all shared tables and file rows have been
        ' updated.
        SettingsExporter.MarkUsedFiles()
        Przenumeruj()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        DataGridView_Skladka_M.Refresh()
        LayoutCalculator.RefreshLayoutButtons(True)

        DataGridView_Skladka_M.Focus()

    End Sub

    ''' <summary>
    ''' Inserts a sheet after the one named by the current DGW_Arkusze cell and widens the three
    ''' mark grids by one sheet.
    ''' </summary>
    Private Sub OnAddArkuszColumn(ByVal d As Object, ByVal e As EventArgs) Handles ButtonX_DodajArkusz.Click

        ' The handler does nothing unless gripper single mode is off and the watermark flag is on.
        If ImpositionState.IsGripperSingleMode = False AndAlso ImpositionState.IsWatermarkEnabled = True Then
            ' The sheet count is capped at 10000 columns; at the cap a message is shown and
            ' nothing changes.
            If DGW_Arkusze.ColumnCount = 10000 Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtMaksymalna_liczba_arkuszy, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "?"c, False)
                Exit Sub
            End If

            Dim PLIKA As Integer

            ' These locals keep the old grids, because the ReDim statements below allocate new,
            ' empty arrays without Preserve.
            Dim MATP(,,,) As Integer = ImpositionState.FoldMarkFlagGrid
            Dim MATGW_plikowPD(,,,) As Integer = ImpositionState.CutMarkFlagGrid
            Dim MATG(,,,) As String = ImpositionState.MarkLabelGrid

            ' The new sheet takes the position one past the current cell's value; a non-numeric
            ' cell gives 0 through Val, which puts the new sheet first.
            PLIKA = Val(DGW_Arkusze.CurrentCell.Value) + 1

            ' The new column's name and header are both the next column number, and it is always
            ' added at the end; only the grid data is shifted.
            DGW_Arkusze.Columns.Add((DGW_Arkusze.ColumnCount + 1), DGW_Arkusze.ColumnCount + 1)
            DGW_Arkusze.Columns(DGW_Arkusze.ColumnCount - 1).FillWeight = 10

            ' The sheet dimension is sized to the new column count. The copy loops fill only
            ' indices from 1 in the first three dimensions and both entries 0 and 1 of the last.
            ReDim ImpositionState.FoldMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)
            ReDim ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)
            ReDim ImpositionState.MarkLabelGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)

            ' ActiveSheetIndex is the shared loop counter, so the calculation routine called
            ' inside the loop sees it equal to PLIKA.
            For ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                If ImpositionState.ActiveSheetIndex < PLIKA Then
                    For s = 1 To ImpositionState.PlateRowCount
                        For t = 1 To ImpositionState.PlateColumnsCount
                            ImpositionState.FoldMarkFlagGrid(t, s, ImpositionState.ActiveSheetIndex, 0) = MATP(t, s, ImpositionState.ActiveSheetIndex, 0)
                            ImpositionState.CutMarkFlagGrid(t, s, ImpositionState.ActiveSheetIndex, 0) = MATGW_plikowPD(t, s, ImpositionState.ActiveSheetIndex, 0)
                            ImpositionState.MarkLabelGrid(t, s, ImpositionState.ActiveSheetIndex, 0) = MATG(t, s, ImpositionState.ActiveSheetIndex, 0)

                            ImpositionState.FoldMarkFlagGrid(t, s, ImpositionState.ActiveSheetIndex, 1) = MATP(t, s, ImpositionState.ActiveSheetIndex, 1)
                            ImpositionState.CutMarkFlagGrid(t, s, ImpositionState.ActiveSheetIndex, 1) = MATGW_plikowPD(t, s, ImpositionState.ActiveSheetIndex, 1)
                            ImpositionState.MarkLabelGrid(t, s, ImpositionState.ActiveSheetIndex, 1) = MATG(t, s, ImpositionState.ActiveSheetIndex, 1)
                        Next
                    Next
                End If

                ' Sheets after the insertion point read from one position back. Example: with 5
                ' sheets and PLIKA 4, new sheets 1–3 keep their data, 5–6 take old 4–5, and 4 is
                ' computed.
                If ImpositionState.ActiveSheetIndex > PLIKA Then
                    For s = 1 To ImpositionState.PlateRowCount
                        For t = 1 To ImpositionState.PlateColumnsCount

                            ImpositionState.FoldMarkFlagGrid(t, s, ImpositionState.ActiveSheetIndex, 0) = MATP(t, s, ImpositionState.ActiveSheetIndex - 1, 0)
                            ImpositionState.CutMarkFlagGrid(t, s, ImpositionState.ActiveSheetIndex, 0) = MATGW_plikowPD(t, s, ImpositionState.ActiveSheetIndex - 1, 0)
                            ImpositionState.MarkLabelGrid(t, s, ImpositionState.ActiveSheetIndex, 0) = MATG(t, s, ImpositionState.ActiveSheetIndex - 1, 0)

                            ImpositionState.FoldMarkFlagGrid(t, s, ImpositionState.ActiveSheetIndex, 1) = MATP(t, s, ImpositionState.ActiveSheetIndex - 1, 1)
                            ImpositionState.CutMarkFlagGrid(t, s, ImpositionState.ActiveSheetIndex, 1) = MATGW_plikowPD(t, s, ImpositionState.ActiveSheetIndex - 1, 1)
                            ImpositionState.MarkLabelGrid(t, s, ImpositionState.ActiveSheetIndex, 1) = MATG(t, s, ImpositionState.ActiveSheetIndex - 1, 1)
                        Next
                    Next
                End If

                ' The inserted sheet is filled by calculation rather than by copying.
                If ImpositionState.ActiveSheetIndex = PLIKA Then
                    Oblicz_Obroty_I_Wyrownania_Na_Komplecie(ImpositionState.ActiveSheetIndex)
                End If
            Next

            ' The loop leaves the counter past the end, so it is reset to the new sheet before the
            ' summary and renumbering run.
            ImpositionState.ActiveSheetIndex = PLIKA
            Podsumuj_skladke_I_KreatorFalse()
            Przenumeruj()

            ' Grid columns are zero-based, hence PLIKA-1; the grid scrolls only when the new sheet
            ' is the last column.
            DGW_Arkusze.Item(PLIKA - 1, 0).Selected = True
            If PLIKA = DGW_Arkusze.ColumnCount Then
                DGW_Arkusze.FirstDisplayedScrollingColumnIndex = PLIKA - 1
            End If

        End If
    End Sub

End Class

End Namespace
