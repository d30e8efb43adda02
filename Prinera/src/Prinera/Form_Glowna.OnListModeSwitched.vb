' UpdateSheetCell stores a new 1-based file-row ID in one cell of the four-index imposition grids
' and, depending on whether that cell already held an ID and whether the column-16 text of
' DGW_ListaPlikowI changes, copies either SideOrderGrid or SideFlagGrid into CutMarkFlagGrid.
' OnListModeSwitched moves the selected rows between DGW_ListaPlikowI and DGW_ListaPlikowM,
' choosing the direction from SettingsExporter.ActiveSourceTab and replacing the target grid's
' contents. It then may take net dimensions from the copied rows and reads state from the first
' row. After that it recalculates, renumbers and redraws, and finally executes the ribbon tab
' command for the target view. Both methods share ImpositionState, and the switch relies on
' IsLoading and ActiveSourceTab being set during the transfer and cleared at the end.
Imports System.Math
Imports DevComponents.DotNetBar
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Management
Imports App.Geometry
Imports SettingsExport
Imports Imposition
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Metody i Funkcje"

#Region "Subs bez modyfikacji"

    ''' <summary>
    ''' akolumna, awiersz, akomplet and astrona index the grids, and atresc is the new ID; an ID of
    ''' N refers to row N-1 of DGW_ListaPlikowI, so 0 means no file.
    ''' </summary>
    Public Sub UpdateSheetCell(ByVal akolumna As Integer, ByVal awiersz As Integer, ByVal akomplet As Integer,
                             ByVal astrona As Integer, ByVal atresc As Integer)

        ' Both texts start as DefaultCellText, so an empty cell, an ID of 0 or a failed read all
        ' compare as that text.
        Dim stara_azawartosc As String = ImpositionState.DefaultCellText
        Dim anowa_azawartosc As String = stara_azawartosc

        Dim por As Boolean
        ' A positive stored value means the cell is already occupied, so por separates editing an
        ' existing cell from filling it for the first time.
        If ImpositionState.FoldMarkFlagGrid(akolumna, awiersz, akomplet, astrona) > 0 Then
            por = True
        Else
            por = False
        End If

        Dim orientacja_uzytku As String

        If por = True Then
            'sprawdzanie czy byl wczesniej opis w ListaPlikow
            Try
                ' The stored ID is read before it is overwritten below, because the old text is
                ' needed for the renumbering check; if the row lookup throws, the empty Catch
                ' leaves DefaultCellText as the old text.
                stara_azawartosc = DGW_ListaPlikowI.Item(16, ImpositionState.FoldMarkFlagGrid(akolumna, awiersz, akomplet, astrona) - 1).Value
            Catch ex As Exception

            End Try
        End If

        'ustawianie nowego ID
        ImpositionState.FoldMarkFlagGrid(akolumna, awiersz, akomplet, astrona) = atresc

        'sprawdzanie czy znaczek sie zmienia - jesli nie to nie bedzie przenumeracji
        If atresc - 1 >= 0 Then
            ' This only runs for IDs of 1 or more. For an ID of 0 or less the new text stays
            ' DefaultCellText.
            anowa_azawartosc = DGW_ListaPlikowI.Item(16, atresc - 1).Value
        End If

        ' A reference text is derived only when the column or the row is locked; for example,
        ' ScaleGrid 50 and OffsetGrid 70 give string 6392, equal values also give 6392, and 80
        ' against 70 gives 6296.
        If (ImpositionState.ColumnLockedGrid(akolumna, astrona) = True) _
            Or (ImpositionState.CellLockedGrid(awiersz, astrona) = True) Then


            If ImpositionState.ScaleGrid(akolumna, astrona) <= ImpositionState.OffsetGrid(awiersz, astrona) Then
                orientacja_uzytku = StringTable.StringTable.LookupString(6392)
            Else
                orientacja_uzytku = StringTable.StringTable.LookupString(6296)
            End If
        Else
            ' For unlocked cells the reference is DefaultCellText, so a file whose text equals the
            ' default counts as matching.
            orientacja_uzytku = ImpositionState.DefaultCellText
        End If

        ' On first fill CutMarkFlagGrid is always written, and the source grids are read at set
        ' index 1 whatever akomplet is.
        If por = False Then

            ' A file text that differs from the reference takes SideOrderGrid, and a matching text
            ' takes SideFlagGrid.
            If orientacja_uzytku <> anowa_azawartosc Then

                'jesli to nie edycja
                ImpositionState.CutMarkFlagGrid(akolumna, awiersz, akomplet, astrona) = ImpositionState.SideOrderGrid(akolumna, awiersz, 1,
                                                                                                   astrona)

            Else

                'jesli to nie edycja
                ImpositionState.CutMarkFlagGrid(akolumna, awiersz, akomplet, astrona) = ImpositionState.SideFlagGrid(akolumna,
                                                                                                       awiersz, 1,
                                                                                                       astrona)

            End If


        End If

        'jesli para tabela jest aktywna czyli podczas edycji skladki
        If por = True Then

            'sprawdzanie czy zachodzi przenumeracja
            If stara_azawartosc <> anowa_azawartosc Then

                'jesli to edycja i jest przenumerowanie do zaladuj na nowo pola
                If orientacja_uzytku <> anowa_azawartosc Then

                    ' When editing, CutMarkFlagGrid changes only if the column-16 text changed,
                    ' and here the source grids are indexed by akomplet; an unchanged text leaves
                    ' the cell's flag as it was.
                    ImpositionState.CutMarkFlagGrid(akolumna, awiersz, akomplet, astrona) = ImpositionState.SideOrderGrid(akolumna,
                                                                                                       awiersz, akomplet,
                                                                                                       astrona)

                Else

                    ImpositionState.CutMarkFlagGrid(akolumna, awiersz, akomplet, astrona) = ImpositionState.SideFlagGrid(akolumna,
                                                                                                           awiersz, akomplet,
                                                                                                           astrona)

                End If

            End If

        End If

    End Sub

    Private Sub OnListModeSwitched(ByVal sender As Object, ByVal e As EventArgs) Handles Item_SkopiujZaznaczoneDoTabeli.Click, ButtonX_SkopiujDoAkcydensów.Click

        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then

            ' The panel stays undocked and IsLoading stays True while rows are moved; IsLoading is
            ' cleared again after the size step and once more after ActiveSourceTab changes.
            TableLayoutPanelFortyEight.Dock = System.Windows.Forms.DockStyle.None
            SettingsExporter.IsLoading = True
            ' Emptying the target first makes the copy replace its rows instead of appending to
            ' them.
            DGW_ListaPlikowM.RowCount = 0

            ' Walking backwards and inserting each row at index 0 keeps the source order; selected
            ' rows 1 and 4 are inserted as 4, then 1, ending as 1, 4.
            For i As Integer = DGW_ListaPlikowI.RowCount - 1 To 0 Step -1
                If DGW_ListaPlikowI.Rows(i).Selected = True Then
                    Dim remove As DataGridViewRow = DGW_ListaPlikowI.Rows(i)
                    ' Clone copies the row's structure but not its cell values, so each value is
                    ' copied cell by cell.
                    Dim clone As DataGridViewRow = CType(remove.Clone(), DataGridViewRow)
                    For tmp As Integer = 0 To remove.Cells.Count - 1
                        clone.Cells(tmp).Value = remove.Cells(tmp).Value
                    Next
                    DGW_ListaPlikowM.Rows.Insert(0, clone)
                End If
            Next
            ImpositionState.IsWatermarkEnabled = True

            If Form_Opcje.SB_zmiana_rozmiaru.Value = True Then

                ' The first row whose width (column 3) and height (column 4) are both positive
                ' supplies the net size, and Exit For ignores later rows; with no such row the
                ' controls and offsets keep their values.
                For w As Integer = 0 To DGW_ListaPlikowM.RowCount - 1
                    If DGW_ListaPlikowM.Item(3, w).Value > 0 And DGW_ListaPlikowM.Item(4, w).Value > 0 And DGW_ListaPlikowM.Item(3, w).Value <> Nothing And _
                        DGW_ListaPlikowM.Item(4, w).Value <> Nothing Then

                        NUD_HNetto_m.Value = DGW_ListaPlikowM.Item(3, w).Value
                        NUD_VNetto_m.Value = DGW_ListaPlikowM.Item(4, w).Value

                        ImpositionState.GuideOffsetE = NUD_HNetto_m.Value
                        ImpositionState.GuideOffsetF = NUD_VNetto_m.Value
                        Exit For
                    End If
                Next

                SettingsExporter.IsLoading = False

                ' The previous BlankCellText is kept so the schema list is rebuilt only when the
                ' text changes; for example E=210 and F=297 select string 6392, and if 6392 was
                ' already set, FillSchemaList is skipped.
                Dim kopia_orientacji As String = ImpositionState.BlankCellText

                If ImpositionState.GuideOffsetE > ImpositionState.GuideOffsetF Then

                    RibbonBar_Uzytek_m.Text = My.Resources.ResourceStrings.txt_Uzytek_poziomy
                    ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296)

                Else

                    RibbonBar_Uzytek_m.Text = My.Resources.ResourceStrings.txt_Uzytek_pionowy
                    ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392)

                End If

                If kopia_orientacji = ImpositionState.BlankCellText Then

                Else

                    LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)

                End If

            End If

            SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436)
            SettingsExporter.IsLoading = False
            SettingsExporter.RecalculatePrintArea()

            ' Refolding, marking, renumbering, refreshing the buttons and redocking the panel run
            ' only when ValidatePageCount returns True.
            If LayoutCalculator.ValidatePageCount() Then
                Zmien_skladke_M()
                SettingsExporter.MarkUsedFiles()
                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)
                TableLayoutPanelFortyEight.Dock = System.Windows.Forms.DockStyle.Fill
            End If

            ' The first row of the new list supplies columns 6, 7 and 8 to WatermarkText and the
            ' top and bottom margins; an empty list leaves them unchanged.
            If DGW_ListaPlikowM.RowCount > 0 Then
                ImpositionState.WatermarkText = DGW_ListaPlikowM.Item(6, 0).Value
                ImpositionState.SheetMarginTop = DGW_ListaPlikowM.Item(7, 0).Value
                ImpositionState.SheetMarginBottom = DGW_ListaPlikowM.Item(8, 0).Value
                ImpositionState.IsBookletMode = True
            End If

            ZmienMenu_DGW_ListaPlikow()

            SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowM, 0)
            DGW_ListaPlikowM.Focus()

            SettingsExporter.ActiveSourceTab = ""

            ' The tab command runs last, after the grid, state and focus are already set.
            CMD_RibbonTabItem_MULTI_Click.Execute()

        Else

            DGW_ListaPlikowI.RowCount = 0
            zmiana_kolorow = True

            For i As Integer = DGW_ListaPlikowM.RowCount - 1 To 0 Step -1
                If DGW_ListaPlikowM.Rows(i).Selected = True Then
                    Dim remove As DataGridViewRow = DGW_ListaPlikowM.Rows(i)
                    Dim clone As DataGridViewRow = CType(remove.Clone(), DataGridViewRow)
                    For tmp As Integer = 0 To remove.Cells.Count - 1
                        clone.Cells(tmp).Value = remove.Cells(tmp).Value
                    Next
                    DGW_ListaPlikowI.Rows.Insert(0, clone)
                End If
            Next

            ' The error level and source tab are set before Aktualizuj_po_zmianie_TSDI runs on the
            ' newly copied rows.
            SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111610)
            SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346)
            ImpositionState.IsWatermarkEnabled = True
            Aktualizuj_po_zmianie_TSDI(True)

            If Form_Opcje.SB_zmiana_rozmiaru.Value = True Then

                For w As Integer = 0 To DGW_ListaPlikowI.RowCount - 1
                    If DGW_ListaPlikowI.Item(3, w).Value > 0 And DGW_ListaPlikowI.Item(4, w).Value > 0 And DGW_ListaPlikowI.Item(3, w).Value <> Nothing And _
                        DGW_ListaPlikowI.Item(4, w).Value <> Nothing Then

                        NUD_HNetto_i.Value = DGW_ListaPlikowI.Item(3, w).Value
                        NUD_VNetto_i.Value = DGW_ListaPlikowI.Item(4, w).Value

                        ImpositionState.GuideOffsetC = NUD_HNetto_i.Value
                        ImpositionState.GuideOffsetD = NUD_VNetto_i.Value

                        ' This sets the DefaultCellText that UpdateSheetCell compares against,
                        ' using the same rule: 148 by 210 gives string 6392, and 297 by 210 gives
                        ' 6296.
                        If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                            ImpositionState.DefaultCellText = StringTable.StringTable.LookupString(6392)
                        Else
                            ImpositionState.DefaultCellText = StringTable.StringTable.LookupString(6296)
                        End If
                        Exit For
                    End If
                Next

            End If

            ImpositionState.IsWatermarkEnabled = True

            ' Focusing cell (2, 0) is gated on ListaPlikow having items.
            If ListaPlikow.Items.Count > 0 Then
                DGW_ListaPlikowI.CurrentCell = DGW_ListaPlikowI.Item(2, 0)
                DGW_ListaPlikowI.Focus()
            End If

            ' The name label is filled from column 6 of the current row only when exactly one row
            ' is selected.
            If DGW_ListaPlikowI.SelectedRows.Count = 1 Then
                Label_nazwa.Text = DGW_ListaPlikowI.Item(6, DGW_ListaPlikowI.CurrentRow.Index).Value
            End If

            SettingsExporter.IsLoading = False
            ImpositionState.IsGangMode = True

            If DGW_ListaPlikowI.RowCount > 0 Then
                ImpositionState.WatermarkFontName = tabela.Item(6, 0).Value
                ImpositionState.SheetMarginLeft = tabela.Item(7, 0).Value
                ImpositionState.SheetMarginRight = tabela.Item(8, 0).Value
                ImpositionState.IsGangMode = True
            End If

            ZmienMenu_DGW_ListaPlikow()

            SettingsExporter.IsLoading = False
            zmiana_kolorow = False

            ' Both branches mark used files, renumber and redraw; only the summarizing step
            ' differs, with gripper single mode resetting invalid placements and summarizing all
            ' groups instead of calling Podsumuj_skladke_I.
            If ImpositionState.IsGripperSingleMode Then
                SettingsExporter.MarkUsedFiles()
                SheetData.ResetInvalidPlacements()
                SheetData.SummarizeAllGroups()
                Przenumeruj()
                Rysuj_ctp(False)
            Else
                SettingsExporter.MarkUsedFiles()
                Podsumuj_skladke_I()
                Przenumeruj()
                Rysuj_ctp(False)
            End If

            ' The scroll position is restored and ActiveSourceTab cleared before the MONO tab
            ' command executes.
            SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, 0)
            SettingsExporter.ActiveSourceTab = ""

            CMD_RibbonTabItem_MONO_Click.Execute()

            System.Windows.Forms.Cursor.Current = Cursors.Default
            DGW_ListaPlikowI.Focus()

        End If

End Sub

#End Region
#End Region

End Class
End Namespace
