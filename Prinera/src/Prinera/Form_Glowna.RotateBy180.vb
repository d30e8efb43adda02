' Handles ribbon clicks that reset, rotate and recolour the plate layout, and fill a folding-grid
' row from calculated tables. The reset and rotate handlers read and write the shared
' ImpositionState grids, which are indexed by column, row, sheet and side. The selection fields
' wybrana_kolumna, wybrany_wiersz, wybrana_strona and the _DOWN pair come from elsewhere on the
' form. Each state change is followed by a summary recompute and then Rysuj_ctp(False) to redraw,
' so the drawing reflects the updated grids. The colour handler persists its choice in My.Settings
' and then refreshes whichever source tab is active.
Imports App.Geometry
Imports DevComponents.DotNetBar.Metro.ColorTables
Imports Imposition
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    '_____________________KOLORY_INTERFEJSU_______________________

    Private Sub ResetSheetValues(sender As Object, e As EventArgs) Handles Item_Wyczysc_wszystkie_uzytki_all.Click

        ' In gripper single mode the whole handler does nothing, including the summary and redraw.
        If Not ImpositionState.IsGripperSingleMode Then

            ' Rows, columns and sheets all start at 1, so index 0 of each of these dimensions is
            ' never touched here. The sheet count comes from the column count of DGW_Arkusze.
            For row As Integer = 1 To ImpositionState.PlateRowCount
                For column As Integer = 1 To ImpositionState.PlateColumnsCount
                    For sheet As Integer = 1 To DGW_Arkusze.ColumnCount
                        ImpositionState.FoldMarkFlagGrid(column, row, sheet, 0) = 0
                        ' Every sheet takes its cut-mark value from sheet 1 of SideFlagGrid, so
                        ' after a reset all sheets hold the same values per cell and side. The
                        ' fold marks on both sides are cleared to 0.
                        ImpositionState.CutMarkFlagGrid(column, row, sheet, 0) = ImpositionState.SideFlagGrid(column, row, 1, 0)
                        ImpositionState.FoldMarkFlagGrid(column, row, sheet, 1) = 0
                        ImpositionState.CutMarkFlagGrid(column, row, sheet, 1) = ImpositionState.SideFlagGrid(column, row, 1, 1)
                    Next
                Next
            Next

            ' The print area is recalculated only when the canceled flag is set, before the
            ' summary and renumbering use it.
            If ImpositionState.IsProcessingCanceled Then
                SettingsExporter.RecalculatePrintArea()
            End If

            Podsumuj_skladke_I()
            Przenumeruj()

            ' Redrawing is skipped while settings are loading, but the summary and renumbering
            ' above still run.
            If Not SettingsExporter.IsLoading Then
                Rysuj_ctp(False)
            End If

        End If

    End Sub

    Private Sub RotateColumnBy180(sender As Object, e As EventArgs) Handles Item_Plus180Kolumna.Click

        ' In this handler, rows run up to PlateRowCount. Only the selected column on the selected
        ' side is changed.
        For row As Integer = 1 To ImpositionState.PlateRowCount
            ' Adds 180 to the stored angle, then wraps it once, so values in 0..359 stay in that
            ' range. For example, 270 becomes 450 and then 90, and 90 becomes 270 with no wrap.
            ImpositionState.CutMarkFlagGrid(wybrana_kolumna, row, ImpositionState.ActiveSheetIndex, wybrana_strona) = ImpositionState.CutMarkFlagGrid(wybrana_kolumna, row, ImpositionState.ActiveSheetIndex, wybrana_strona) + 180
            If ImpositionState.CutMarkFlagGrid(wybrana_kolumna, row, ImpositionState.ActiveSheetIndex, wybrana_strona) >= 360 Then
                ImpositionState.CutMarkFlagGrid(wybrana_kolumna, row, ImpositionState.ActiveSheetIndex, wybrana_strona) = ImpositionState.CutMarkFlagGrid(wybrana_kolumna, row, ImpositionState.ActiveSheetIndex, wybrana_strona) - 360
            End If
            ' With the multi-sheet option checked, the active sheet's new value overwrites the
            ' same cell on every sheet. Other sheets therefore end up matching the active sheet
            ' rather than being rotated from their own previous angles.
            If ButtonX_UzytekWieloarkuszowy.Checked Then
                For sheet As Integer = 1 To DGW_Arkusze.ColumnCount
                    ImpositionState.CutMarkFlagGrid(wybrana_kolumna, row, sheet, wybrana_strona) = ImpositionState.CutMarkFlagGrid(wybrana_kolumna, row, ImpositionState.ActiveSheetIndex, wybrana_strona)
                Next
            End If
        Next

        ' This uses the _KreatorFalse summary variant, unlike the reset handler, before redrawing.
        Podsumuj_skladke_I_KreatorFalse()
        Rysuj_ctp(False)

    End Sub

    ''' <summary>
    ''' Rotates the rectangle spanned by the two selection corners, (wybrana_kolumna,
    ''' wybrany_wiersz) and the _DOWN pair, on the active sheet and selected side.
    ''' </summary>
    Private Sub RotateSelectedBlockBy180(sender As Object, e As EventArgs) Handles Item_Plus180.Click

        ' All four corner coordinates must be at least 1. Otherwise nothing is rotated, but the
        ' summary and redraw below still run.
        If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then

            Dim columnFrom, columnTo As Integer
            ' Orders the corners so the loops always count upward whatever the drag direction. For
            ' example, corner columns 3 and 1 give a range of 1..3, and equal corners give a
            ' single column.
            If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                columnTo = wybrana_kolumna
                columnFrom = wybrana_kolumna_DOWN
            Else
                columnFrom = wybrana_kolumna
                columnTo = wybrana_kolumna_DOWN
            End If

            Dim rowFrom, rowTo As Integer
            If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                rowTo = wybrany_wiersz
                rowFrom = wybrany_wiersz_DOWN
            Else
                rowFrom = wybrany_wiersz
                rowTo = wybrany_wiersz_DOWN
            End If

            For column As Integer = columnFrom To columnTo
                For row As Integer = rowFrom To rowTo
                    ' The wrap and multi-sheet copy work the same as in the column handler,
                    ' applied to each cell of the rectangle.
                    ImpositionState.CutMarkFlagGrid(column, row, ImpositionState.ActiveSheetIndex, wybrana_strona) = ImpositionState.CutMarkFlagGrid(column, row, ImpositionState.ActiveSheetIndex, wybrana_strona) + 180
                    If ImpositionState.CutMarkFlagGrid(column, row, ImpositionState.ActiveSheetIndex, wybrana_strona) >= 360 Then
                        ImpositionState.CutMarkFlagGrid(column, row, ImpositionState.ActiveSheetIndex, wybrana_strona) = ImpositionState.CutMarkFlagGrid(column, row, ImpositionState.ActiveSheetIndex, wybrana_strona) - 360
                    End If
                    If ButtonX_UzytekWieloarkuszowy.Checked Then
                        For sheet As Integer = 1 To DGW_Arkusze.ColumnCount
                            ImpositionState.CutMarkFlagGrid(column, row, sheet, wybrana_strona) = ImpositionState.CutMarkFlagGrid(column, row, ImpositionState.ActiveSheetIndex, wybrana_strona)
                        Next
                    End If
                Next
            Next

        End If

        ' Runs whether or not the selection guard passed.
        Podsumuj_skladke_I_KreatorFalse()
        Rysuj_ctp(False)

    End Sub

    ''' <summary>
    ''' Rotates every column of the selected row. Unlike the block handler, it does not check that
    ''' wybrany_wiersz is at least 1.
    ''' </summary>
    Private Sub RotateSelectedRowBy180(sender As Object, e As EventArgs) Handles Item_Plus180Rzad.Click

        For column As Integer = 1 To ImpositionState.PlateColumnsCount
            ImpositionState.CutMarkFlagGrid(column, wybrany_wiersz, ImpositionState.ActiveSheetIndex, wybrana_strona) = ImpositionState.CutMarkFlagGrid(column, wybrany_wiersz, ImpositionState.ActiveSheetIndex, wybrana_strona) + 180
            If ImpositionState.CutMarkFlagGrid(column, wybrany_wiersz, ImpositionState.ActiveSheetIndex, wybrana_strona) >= 360 Then
                ImpositionState.CutMarkFlagGrid(column, wybrany_wiersz, ImpositionState.ActiveSheetIndex, wybrana_strona) = ImpositionState.CutMarkFlagGrid(column, wybrany_wiersz, ImpositionState.ActiveSheetIndex, wybrana_strona) - 360
            End If
            If ButtonX_UzytekWieloarkuszowy.Checked Then
                For sheet As Integer = 1 To DGW_Arkusze.ColumnCount
                    ImpositionState.CutMarkFlagGrid(column, wybrany_wiersz, sheet, wybrana_strona) = ImpositionState.CutMarkFlagGrid(column, wybrany_wiersz, ImpositionState.ActiveSheetIndex, wybrana_strona)
                Next
            End If
        Next

        Podsumuj_skladke_I_KreatorFalse()
        Rysuj_ctp(False)

    End Sub

    ''' <summary>
    ''' Picks an interface colour scheme from the clicked button. It identifies the button by
    ''' reading a property, by name, through late-bound CallByName and comparing the result against
    ''' four looked-up strings.
    ''' </summary>
    Private Sub ApplyColorScheme(sender As Object, e As EventArgs) Handles buttonBialy2014.Click, buttonCzarny2014.Click, buttonSzary2014.Click

        ' If the value matches none of the cases, no style or setting changes, but the button
        ' check states and refresh steps below still run.
        Select Case CallByName(sender, StringTable.StringTable.LookupString(44474), CallType.Get)
            Case StringTable.StringTable.LookupString(136270)
                My.Settings.KolorInterfejsu = 1
                ' Each case stores its scheme number (1 to 4) in KolorInterfejsu and switches the
                ' DotNetBar style. It then picks the base colour and an accent from Zestaw.
                DevComponents.DotNetBar.StyleManager.ChangeStyle(DevComponents.DotNetBar.eStyle.Metro, Color.Empty)
                ' The colour parameters change only when Zestaw is 1 (blue accent) or 2 (orange
                ' accent). Any other value leaves the previous parameters in place.
                If My.Settings.Zestaw = 1 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorBlack, ColorBlue)
                End If
                If My.Settings.Zestaw = 2 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorBlack, ColorOrange)
                End If
            Case StringTable.StringTable.LookupString(136320)
                My.Settings.KolorInterfejsu = 2
                DevComponents.DotNetBar.StyleManager.ChangeStyle(DevComponents.DotNetBar.eStyle.Metro, Color.Empty)
                If My.Settings.Zestaw = 1 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorWhite, ColorBlue)
                End If
                If My.Settings.Zestaw = 2 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorWhite, ColorOrange)
                End If
            Case StringTable.StringTable.LookupString(136354)
                My.Settings.KolorInterfejsu = 3
                DevComponents.DotNetBar.StyleManager.ChangeStyle(DevComponents.DotNetBar.eStyle.Metro, Color.Empty)
                If My.Settings.Zestaw = 1 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorSilver, ColorBlue)
                End If
                If My.Settings.Zestaw = 2 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorSilver, ColorOrange)
                End If
            Case StringTable.StringTable.LookupString(144498)
                My.Settings.KolorInterfejsu = 4
                ' Only this fourth case switches to the OfficeMobile2014 style instead of Metro.
                DevComponents.DotNetBar.StyleManager.ChangeStyle(DevComponents.DotNetBar.eStyle.OfficeMobile2014, Color.Empty)
                If My.Settings.Zestaw = 1 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorSilver, ColorBlue)
                End If
                If My.Settings.Zestaw = 2 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorSilver, ColorOrange)
                End If
        End Select

        ' Clears all three buttons before marking the sender through a late-bound property set, so
        ' at most one of them stays checked.
        buttonCzarny2014.Checked = False
        buttonBialy2014.Checked = False
        buttonSzary2014.Checked = False
        CallByName(sender, StringTable.StringTable.LookupString(68288), CallType.Set, True)

        ZamienKoloryInterfejsu()

        ' Only the summary for the matching source tab is rebuilt. If the tab matches neither
        ' string, only the renumbering below runs.
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            Podsumuj_skladke_I()
        End If
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            Zmien_skladke_M()
        End If

        Przenumeruj()
        ' Saves the scheme number so it persists between sessions, then repaints the form.
        My.Settings.Save()
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Handles the BrandC and BrandB clicks despite its name, and does nothing unless the watermark
    ''' is enabled.
    ''' </summary>
    Public Sub CBox_SchematFalcowania_SelectedIndexChanged(sender As Object, e As EventArgs) Handles BrandC.Click, BrandB.Click

        If ImpositionState.IsWatermarkEnabled = True Then

            ' The sender is compared twice through late binding. When it matches either string,
            ' another of its properties is converted with CStr and assigned to rm_Marki.Symbol.
            If CallByName(sender, StringTable.StringTable.LookupString(44474), CallType.Get) = StringTable.StringTable.LookupString(128038) Or CallByName(sender, StringTable.StringTable.LookupString(44474), CallType.Get) = StringTable.StringTable.LookupString(128026) Then
                rm_Marki.Symbol = CStr(CallByName(sender, StringTable.StringTable.LookupString(49982), CallType.Get))
            End If

            ' Runs whenever the watermark is enabled, even if the sender matched neither string
            ' and Symbol kept its old value.
            CMD_ZmienSchematFalcowania.Execute()

        End If

    End Sub

    Private Sub FillRowFromTables(sender As Object, e As EventArgs)

        ' The row index comes from DataGridView_Skladka_M's current cell but is also used to index
        ' DataGridView_Obroty_M, so both grids must have rows at the same positions. With no
        ' current cell, Y is -1 and the indexers below fail.
        Dim rowIndex As Integer = DataGridView_Skladka_M.CurrentCellAddress.Y

        ' The eight cells of the row take GridA's row 1 entries at indices 1..8, and the same
        ' eight column keys are reused for the second grid.
        DataGridView_Obroty_M(StringTable.StringTable.LookupString(49008), rowIndex).Value = LayoutCalculator.GridA(1, 1)
        DataGridView_Obroty_M(StringTable.StringTable.LookupString(49028), rowIndex).Value = LayoutCalculator.GridA(1, 2)
        DataGridView_Obroty_M(StringTable.StringTable.LookupString(49048), rowIndex).Value = LayoutCalculator.GridA(1, 3)
        DataGridView_Obroty_M(StringTable.StringTable.LookupString(49068), rowIndex).Value = LayoutCalculator.GridA(1, 4)
        DataGridView_Obroty_M(StringTable.StringTable.LookupString(49088), rowIndex).Value = LayoutCalculator.GridA(1, 5)
        DataGridView_Obroty_M(StringTable.StringTable.LookupString(49108), rowIndex).Value = LayoutCalculator.GridA(1, 6)
        DataGridView_Obroty_M(StringTable.StringTable.LookupString(49128), rowIndex).Value = LayoutCalculator.GridA(1, 7)
        DataGridView_Obroty_M(StringTable.StringTable.LookupString(49148), rowIndex).Value = LayoutCalculator.GridA(1, 8)

        ' DataGridView_Skladka_M gets both GridB's values and, below, ColorGrid's background
        ' colours at the same indices, so the values and colours stay aligned cell by cell.
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49008), rowIndex).Value = LayoutCalculator.GridB(1, 1)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49028), rowIndex).Value = LayoutCalculator.GridB(1, 2)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49048), rowIndex).Value = LayoutCalculator.GridB(1, 3)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49068), rowIndex).Value = LayoutCalculator.GridB(1, 4)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49088), rowIndex).Value = LayoutCalculator.GridB(1, 5)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49108), rowIndex).Value = LayoutCalculator.GridB(1, 6)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49128), rowIndex).Value = LayoutCalculator.GridB(1, 7)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49148), rowIndex).Value = LayoutCalculator.GridB(1, 8)

        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49008), rowIndex).Style.BackColor = LayoutCalculator.ColorGrid(1, 1)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49028), rowIndex).Style.BackColor = LayoutCalculator.ColorGrid(1, 2)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49048), rowIndex).Style.BackColor = LayoutCalculator.ColorGrid(1, 3)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49068), rowIndex).Style.BackColor = LayoutCalculator.ColorGrid(1, 4)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49088), rowIndex).Style.BackColor = LayoutCalculator.ColorGrid(1, 5)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49108), rowIndex).Style.BackColor = LayoutCalculator.ColorGrid(1, 6)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49128), rowIndex).Style.BackColor = LayoutCalculator.ColorGrid(1, 7)
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(49148), rowIndex).Style.BackColor = LayoutCalculator.ColorGrid(1, 8)

        ' After the row is filled, the code marks GridB(0, 0), writes a looked-up string plus a
        ' resource suffix into another column, and then refreshes the layout buttons.
        LayoutCalculator.GridB(0, 0) = 1
        DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), rowIndex).Value = StringTable.StringTable.LookupString(77252) & My.Resources.ResourceStrings.skrotMB
        LayoutCalculator.RefreshLayoutButtons(True)

    End Sub

End Class
End Namespace
