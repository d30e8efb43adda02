' Sets the margins, corner bleeds and, for single-gripper layouts, the strip grid size of one
' sheet side, then hands off to the width and height drawing routines. ApplySheetLayout first
' checks that the marker button for the active source tab is checked. If it is not, the routine
' changes nothing and draws nothing. Otherwise it fills the module fields for margins, bleeds and
' strip counts, plus SignatureRowIndex and _columnIndex on the 71436 tab. These values come from
' exporter offsets, user settings, plate rotation grids and main-form controls. Only after all of
' them are written does it call the draw routines, chosen by offset mode, the paper or sheet
' switch, the tab and the gripper mode.
Imports App.Geometry
Imports KeyHandling
Imports SettingsExport

Namespace PrintLayout
Partial Module StripDrawer

    ''' <summary>
    ''' Sets the four sheet margins, the four corner bleeds and, in single gripper mode, StripRowCount
    ''' and StripColumnCount, then calls the draw routines for side d.
    ''' </summary>
    Public Sub ApplySheetLayout(ByVal d As Integer)
        ' Gate for the whole routine: it becomes True only when the marker button matching the
        ' active tab is checked. If it stays False, margins, bleeds, strip counts and drawing are
        ' all skipped, and the fields keep the values they had before this call.
        Dim sorted As Boolean = False

        ' = binds tighter than And, so this reads (button checked) And (tab is 71346). And does
        ' not short-circuit, so the tab string is looked up even when the button is off.
        If Form_Glowna.btn_OznaczeniaArkuszy_I.Checked = True And SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            sorted = True
        End If
        ' Tested independently of the line above. A checked button that belongs to the tab that is
        ' not active leaves the flag False.
        If Form_Glowna.btn_OznaczeniaArkuszy_M.Checked = True And SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            sorted = True
        End If

        If sorted = True Then

            ' Outside offset mode each margin comes from the exporter's per-side offsets. Only d =
            ' 1 selects the odd set; any other d, not just 2, selects the even set, so d = 2 and d
            ' = 0 both give EvenTopOffset.
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then

                If d = 1 Then PageMarginTop = SettingsExporter.OddTopOffset
                If d <> 1 Then PageMarginTop = SettingsExporter.EvenTopOffset

                If d = 1 Then PageMarginBottom = SettingsExporter.OddBottomOffset
                If d <> 1 Then PageMarginBottom = SettingsExporter.EvenBottomOffset

                If d = 1 Then PageMarginLeft = SettingsExporter.OddLeftOffset
                If d <> 1 Then PageMarginLeft = SettingsExporter.EvenLeftOffset

                If d = 1 Then PageMarginRight = SettingsExporter.OddRightOffset
                If d <> 1 Then PageMarginRight = SettingsExporter.EvenRightOffset

            End If

            ' In offset mode the four margins come from the saved user settings and are the same
            ' for both sides, whatever d is. The settings are read on every call, so a changed
            ' setting applies the next time this runs.
            If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                PageMarginTop = My.Settings.MarginesGorny
                PageMarginBottom = My.Settings.MarginesDolny
                PageMarginLeft = My.Settings.MarginesLewy
                PageMarginRight = My.Settings.MarginesPrawy
            End If

            ' Each corner bleed picks one of four controls from the rotation stored in
            ' CutMarkFlagGrid for that corner. The last index is d - 1, so d = 1 reads slot 0.
            ' Each quarter turn moves one step along the cycle Sl, Sd, Sp, Sg. At 0, BleedLeft
            ' starts at Sl, BleedBottom at Sd, BleedRight at Sp and BleedTop at Sg. For
            ' example, a 180 in the corner cell gives BleedLeft the Sp value. A rotation other
            ' than 0, 90, 180 or 270 leaves that bleed at its previous value.
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = False Then

                ' BleedLeft reads the corner cell (1, PlateRowCount).
                If ImpositionState.CutMarkFlagGrid(1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then
                    ' Slot d - 1 must lie inside the grid's last dimension; d = 2 reads slot 1.
                    ' These bleed values come from Form_PasekWykonaj fields, not from the main
                    ' form's NUD controls.
                    BleedLeft = Form_PasekWykonaj.NUD_Sl_i_Value
                End If

                ' The four tests compare one cell against four distinct values, so at most one
                ' assignment runs and their order does not matter.
                If ImpositionState.CutMarkFlagGrid(1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then
                    BleedLeft = Form_PasekWykonaj.NUD_Sp_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then
                    BleedLeft = Form_PasekWykonaj.NUD_Sd_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(1, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then
                    BleedLeft = Form_PasekWykonaj.NUD_Sg_i_Value
                End If


                ' BleedRight and BleedBottom both read the cell (PlateColumnsCount,
                ' PlateRowCount), so they always turn together and stay one step apart in the cycle.
                If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then
                    ' Worked example: with PlateColumnsCount = 3 and PlateRowCount = 2, BleedLeft
                    ' reads cell (1, 2), BleedRight and BleedBottom read (3, 2) and BleedTop reads
                    ' (3, 1). With PlateColumnsCount = 1, BleedLeft reads the same cell as
                    ' BleedRight and BleedBottom. With both counts at 1, all four bleeds read (1,
                    ' 1).
                    BleedRight = Form_PasekWykonaj.NUD_Sp_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then
                    BleedRight = Form_PasekWykonaj.NUD_Sl_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then
                    BleedRight = Form_PasekWykonaj.NUD_Sg_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then
                    BleedRight = Form_PasekWykonaj.NUD_Sd_i_Value
                End If


                ' BleedTop reads the corner cell (PlateColumnsCount, 1).
                If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, 1, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then
                    ' BleedTop's cell is in row 1, the first row of the plate. For example, a 270
                    ' stored there gives BleedTop the Sp value.
                    BleedTop = Form_PasekWykonaj.NUD_Sg_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, 1, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then
                    BleedTop = Form_PasekWykonaj.NUD_Sd_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, 1, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then
                    BleedTop = Form_PasekWykonaj.NUD_Sl_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, 1, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then
                    BleedTop = Form_PasekWykonaj.NUD_Sp_i_Value
                End If


                ' Same cell as BleedRight, one step further along the cycle: a 90 stored there
                ' gives BleedRight the Sg value and BleedBottom the Sp value.
                If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 0 Then
                    BleedBottom = Form_PasekWykonaj.NUD_Sd_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 180 Then
                    BleedBottom = Form_PasekWykonaj.NUD_Sg_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 90 Then
                    BleedBottom = Form_PasekWykonaj.NUD_Sp_i_Value
                End If

                If ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, ImpositionState.ActiveSheetIndex, d - 1) = 270 Then
                    BleedBottom = Form_PasekWykonaj.NUD_Sl_i_Value
                End If

            End If

            ' In single gripper mode rotation is not consulted, and all four corner bleeds take
            ' the one NUD_Sl_i value from the main form.
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = True Then
                ' Here Form_Glowna.NUD_Sl_i is read directly, while the rotated case above reads
                ' the NUD_*_i_Value fields of Form_PasekWykonaj. The 71436 tab never enters this
                ' block and sets its bleeds further down.
                BleedLeft = Form_Glowna.NUD_Sl_i.Value
                BleedRight = Form_Glowna.NUD_Sl_i.Value
                BleedTop = Form_Glowna.NUD_Sl_i.Value
                BleedBottom = Form_Glowna.NUD_Sl_i.Value

            End If

            ' Repeats the test of the block above as a separate If. Both counts are reset to 0
            ' first, so a FoldType other than 1, 2 or 3, or a non-custom name whose last character
            ' matches no entry, leaves a 0 × 0 grid.
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = True Then
                StripColumnCount = 0
                StripRowCount = 0
                ' Only the last character of FormatName is matched. Within FoldType 1 the pair
                ' (StripColumnCount, StripRowCount) runs 8×8, 8×4, 4×4, 4×2, 2×2, 2×1, 1×1, halving the
                ' product at each entry. The custom-format checks come after the name checks, so a
                ' custom format always gets 4 and 6 whatever its last character.
                If SheetData.FoldType = 1 Then

                    ' Each entry is a pair of Ifs with the same test, one for StripColumnCount and
                    ' one for StripRowCount. Worked example: a name ending in the 49108 character
                    ' gives 8 × 4 = 32 strips here, 4 × 4 = 16 under FoldType 2 and 4 × 2 = 8
                    ' under FoldType 3.
                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49128) Then
                        StripColumnCount = 8
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49128) Then
                        StripRowCount = 8
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49108) Then
                        StripColumnCount = 8
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49108) Then
                        StripRowCount = 4
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49088) Then
                        StripColumnCount = 4
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49088) Then
                        StripRowCount = 4
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49068) Then
                        StripColumnCount = 4
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49068) Then
                        StripRowCount = 2
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49048) Then
                        StripColumnCount = 2
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49048) Then
                        StripRowCount = 2
                    End If

                    ' The 49028 entry gives 2 × 1 = 2 and the 49008 entry below gives 1 × 1 = 1,
                    ' the last halving in this table.
                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49028) Then
                        StripColumnCount = 2
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49028) Then
                        StripRowCount = 1
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49008) Then
                        StripColumnCount = 1
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49008) Then
                        StripRowCount = 1
                    End If

                    If SheetData.IsCustomFormat = True Then
                        StripColumnCount = 4
                    End If

                    If SheetData.IsCustomFormat = True Then
                        StripRowCount = 6
                    End If

                End If

                ' FoldType 2 is FoldType 1 moved one step, so the same last character gives half
                ' the product: 8×4, 4×4, 4×2, 2×2, 2×1, 1×1. There is no 49008 entry, so only the
                ' listed characters and the custom flag can set the counts here.
                If SheetData.FoldType = 2 Then
                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49128) Then
                        StripColumnCount = 8
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49128) Then
                        StripRowCount = 4
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49108) Then
                        StripColumnCount = 4
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49108) Then
                        StripRowCount = 4
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49088) Then
                        StripColumnCount = 4
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49088) Then
                        StripRowCount = 2
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49068) Then
                        StripColumnCount = 2
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49068) Then
                        StripRowCount = 2
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49048) Then
                        StripColumnCount = 2
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49048) Then
                        StripRowCount = 1
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49028) Then
                        StripColumnCount = 1
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49028) Then
                        StripRowCount = 1
                    End If

                    ' Checked after all the name tests, so a custom format always ends with 6 × 2
                    ' under FoldType 2, replacing any name match.
                    If SheetData.IsCustomFormat = True Then
                        StripColumnCount = 6
                    End If

                    If SheetData.IsCustomFormat = True Then
                        StripRowCount = 2
                    End If
                End If

                ' FoldType 3 runs 4×4 down to 1×1 over five entries and has no 49028 or 49008
                ' entry. A custom format sets only StripRowCount, to 3, so StripColumnCount keeps what the
                ' name match gave, or 0.
                If SheetData.FoldType = 3 Then
                    ' Again one step further along: the 49128 character gives 4 × 4 here, against
                    ' 8 × 4 under FoldType 2 and 8 × 8 under FoldType 1.
                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49128) Then
                        StripColumnCount = 4
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49128) Then
                        StripRowCount = 4
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49108) Then
                        StripColumnCount = 4
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49108) Then
                        StripRowCount = 2
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49088) Then
                        StripColumnCount = 2
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49088) Then
                        StripRowCount = 2
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49068) Then
                        StripColumnCount = 2
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49068) Then
                        StripRowCount = 1
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49048) Then
                        StripColumnCount = 1
                    End If

                    If Microsoft.VisualBasic.Right(SheetData.FormatName, 1) = StringTable.StringTable.LookupString(49048) Then
                        StripRowCount = 1
                    End If

                    ' Worked example: a custom name ending in the 49088 character gives 2 × 3. A
                    ' custom name ending in no listed character gives 0 × 3.
                    If SheetData.IsCustomFormat = True Then
                        StripRowCount = 3
                    End If

                End If

            End If

            ' On the 71436 tab the bleeds come from the Obroty_M and Skladka_M grids at
            ' SignatureRowIndex. m is the current cell's row, so a current cell must exist; with
            ' none, CurrentCellAddress.Y is -1 and the Item lookup on that row raises an
            ' exception.
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                Dim m As Integer
                m = Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y
                ' If the cell in the 77348 column holds the 77364 string, the current row is used
                ' as is and d is ignored. Otherwise the cell must convert with CInt. A value of 1
                ' keeps the current row, any other value starts one row up, and d = 2 then moves
                ' one row down.
                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), m).Value) <> StringTable.StringTable.LookupString(77364) Then
                    If CInt(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), m).Value) = 1 Then
                        SignatureRowIndex = Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y
                    Else
                        SignatureRowIndex = Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y - 1
                    End If
                    ' Worked example: current row 5 and a cell value of 2 give base row 4, so d =
                    ' 1 reads row 4 and d = 2 reads row 5. With a value of 1, d = 1 reads row 5
                    ' and d = 2 reads row 6. Any other d keeps the base row.
                    If d = 1 Then
                        SignatureRowIndex = SignatureRowIndex + 0
                    End If

                    If d = 2 Then
                        SignatureRowIndex = SignatureRowIndex + 1
                    End If
                Else
                    SignatureRowIndex = Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y
                End If

                ' Each corner reselects _columnIndex from ButtonX_2 through ButtonX_16 with its
                ' own table; for BleedLeft the table is 1, 1, 3, 4, 5. If several buttons are
                ' checked, the last matching If wins. If none is checked, _columnIndex keeps its
                ' earlier value.
                If Form_Glowna.ButtonX_2.Checked = True Then
                    ' ButtonX_2 and ButtonX_4 both give 1, so for BleedLeft those two settings
                    ' read the same grid cells.
                    _columnIndex = 1
                End If
                If Form_Glowna.ButtonX_4.Checked = True Then
                    _columnIndex = 1
                End If

                If Form_Glowna.ButtonX_8.Checked = True Then
                    _columnIndex = 3
                End If

                If Form_Glowna.ButtonX_12.Checked = True Then
                    _columnIndex = 4
                End If

                If Form_Glowna.ButtonX_16.Checked = True Then
                    _columnIndex = 5
                End If

                ' The parity cell is addressed by integer column _columnIndex + 4 in Skladka_M,
                ' while Obroty_M is addressed by the column named _columnIndex.ToString. With
                ' ButtonX_8 checked here, parity comes from column 7 and rotation from the column
                ' named "3". For BleedLeft and BleedRight, an odd value swaps the controls
                ' for codes 0 and 18 and leaves 91 and 27 as they are. Codes other than 0, 18, 91
                ' and 27 leave the bleed unchanged.
                If Form_Glowna.DataGridView_Skladka_M.Item((_columnIndex + 4), SignatureRowIndex).Value Mod 2 = 0 Then

                    ' Mod 2 = 0 sends even values to this branch. Any nonzero remainder, including
                    ' -1 for a negative odd value, takes the Else branch.
                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 0 Then
                        BleedLeft = Form_Glowna.NUD_Sz_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 18 Then
                        BleedLeft = Form_Glowna.NUD_Sw_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 91 Then
                        BleedLeft = Form_Glowna.NUD_Sd_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 27 Then
                        BleedLeft = Form_Glowna.NUD_Sg_m.Value
                    End If

                Else

                    ' Worked example: with ButtonX_16 checked, _columnIndex is 5, so parity comes
                    ' from Skladka_M column 9 and rotation from the Obroty_M column named "5". If
                    ' column 9 holds 3 and the rotation cell holds 0, this branch sets BleedLeft
                    ' to NUD_Sw_m.
                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 0 Then
                        BleedLeft = Form_Glowna.NUD_Sw_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 18 Then
                        BleedLeft = Form_Glowna.NUD_Sz_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 91 Then
                        BleedLeft = Form_Glowna.NUD_Sd_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 27 Then
                        BleedLeft = Form_Glowna.NUD_Sg_m.Value
                    End If

                End If

                ' BleedRight uses the table 1, 2, 4, 6, 8. BleedBottom uses the same table, so
                ' both read the same Obroty_M and Skladka_M cells.
                If Form_Glowna.ButtonX_2.Checked = True Then
                    ' _columnIndex is a module field shared by all four corners, so it is
                    ' reselected for each one. If no button is checked, it still holds the value
                    ' it had before this call, and all four corners then read the same column.
                    _columnIndex = 1
                End If

                If Form_Glowna.ButtonX_4.Checked = True Then
                    _columnIndex = 2
                End If

                If Form_Glowna.ButtonX_8.Checked = True Then
                    _columnIndex = 4
                End If

                If Form_Glowna.ButtonX_12.Checked = True Then
                    _columnIndex = 6
                End If

                If Form_Glowna.ButtonX_16.Checked = True Then
                    _columnIndex = 8
                End If

                ' For the same code and parity, BleedRight always takes the partner of BleedLeft's
                ' control, Sz with Sw and Sd with Sg. For example, with an even parity cell and
                ' code 91, BleedLeft would take Sd and BleedRight takes Sg.
                If Form_Glowna.DataGridView_Skladka_M.Item((_columnIndex + 4), SignatureRowIndex).Value Mod 2 = 0 Then

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 0 Then
                        BleedRight = Form_Glowna.NUD_Sw_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 18 Then
                        BleedRight = Form_Glowna.NUD_Sz_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 91 Then
                        BleedRight = Form_Glowna.NUD_Sg_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 27 Then
                        BleedRight = Form_Glowna.NUD_Sd_m.Value
                    End If

                Else

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 0 Then
                        BleedRight = Form_Glowna.NUD_Sz_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 18 Then
                        BleedRight = Form_Glowna.NUD_Sw_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 91 Then
                        BleedRight = Form_Glowna.NUD_Sg_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 27 Then
                        BleedRight = Form_Glowna.NUD_Sd_m.Value
                    End If

                End If

                ' BleedTop uses the table 1, 2, 2, 3, 4.
                If Form_Glowna.ButtonX_2.Checked = True Then
                    ' ButtonX_4 and ButtonX_8 both give 2 here, so BleedTop reads one column for
                    ' those two settings, while BleedRight reads column 2 or column 4.
                    _columnIndex = 1
                End If

                If Form_Glowna.ButtonX_4.Checked = True Then
                    _columnIndex = 2
                End If

                If Form_Glowna.ButtonX_8.Checked = True Then
                    _columnIndex = 2
                End If

                If Form_Glowna.ButtonX_12.Checked = True Then
                    _columnIndex = 3
                End If

                If Form_Glowna.ButtonX_16.Checked = True Then
                    _columnIndex = 4
                End If


                ' For BleedTop and BleedBottom, parity swaps the controls for codes 91 and 27
                ' instead, and codes 0 and 18 map the same way on both parities.
                If Form_Glowna.DataGridView_Skladka_M.Item((_columnIndex + 4), SignatureRowIndex).Value Mod 2 = 0 Then
                    ' With ButtonX_12 checked, BleedTop reads Obroty_M column "3" and Skladka_M
                    ' column 7, while BleedRight and BleedBottom read column "6" and column 10.
                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 0 Then
                        BleedTop = Form_Glowna.NUD_Sg_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 18 Then
                        BleedTop = Form_Glowna.NUD_Sd_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 91 Then
                        BleedTop = Form_Glowna.NUD_Sz_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 27 Then
                        BleedTop = Form_Glowna.NUD_Sw_m.Value
                    End If
                Else

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 0 Then
                        BleedTop = Form_Glowna.NUD_Sg_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 18 Then
                        BleedTop = Form_Glowna.NUD_Sd_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 91 Then
                        BleedTop = Form_Glowna.NUD_Sw_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 27 Then
                        BleedTop = Form_Glowna.NUD_Sz_m.Value
                    End If
                End If

                ' BleedBottom repeats BleedRight's table. The reselect is needed because
                ' BleedTop's table has just changed _columnIndex; without it, BleedBottom would
                ' read BleedTop's column.
                If Form_Glowna.ButtonX_2.Checked = True Then
                    _columnIndex = 1
                End If

                If Form_Glowna.ButtonX_4.Checked = True Then
                    _columnIndex = 2
                End If

                If Form_Glowna.ButtonX_8.Checked = True Then
                    _columnIndex = 4
                End If

                If Form_Glowna.ButtonX_12.Checked = True Then
                    _columnIndex = 6
                End If

                If Form_Glowna.ButtonX_16.Checked = True Then
                    _columnIndex = 8
                End If

                ' For every code and parity, BleedBottom takes the partner of BleedTop's control,
                ' Sd with Sg and Sw with Sz. Because it reads the same cells as BleedRight,
                ' ButtonX_8 with an even parity cell and code 91 gives BleedRight Sg and
                ' BleedBottom Sw.
                If Form_Glowna.DataGridView_Skladka_M.Item((_columnIndex + 4), SignatureRowIndex).Value Mod 2 = 0 Then
                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 0 Then
                        BleedBottom = Form_Glowna.NUD_Sd_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 18 Then
                        BleedBottom = Form_Glowna.NUD_Sg_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 91 Then
                        BleedBottom = Form_Glowna.NUD_Sw_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 27 Then
                        BleedBottom = Form_Glowna.NUD_Sz_m.Value
                    End If
                Else

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 0 Then
                        BleedBottom = Form_Glowna.NUD_Sd_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 18 Then
                        BleedBottom = Form_Glowna.NUD_Sg_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 91 Then
                        BleedBottom = Form_Glowna.NUD_Sz_m.Value
                    End If

                    If Form_Glowna.DataGridView_Obroty_M.Item(_columnIndex.ToString, SignatureRowIndex).Value = 27 Then
                        BleedBottom = Form_Glowna.NUD_Sw_m.Value
                    End If

                End If
            End If

            ' Drawing starts only after every margin, bleed and count above has been set. Outside
            ' offset mode, SB_PZ_CyfraPapier picks the print-area routines when on and the plain
            ' width and height routines when off. In each case one widths call runs before one
            ' heights call.
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then

                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                    ' The routines differ in whether they take d: both 71346 print-area width
                    ' routines take it, but DrawPrintAreaHeightsISingleGrip and
                    ' DrawPrintAreaHeightsM take none.
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = False Then
                        DrawPrintAreaWidthsI(d)
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = True Then
                        DrawPrintAreaWidthsISingleGrip(d)
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = False Then
                        DrawPrintAreaHeightsI(d)
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = True Then
                        DrawPrintAreaHeightsISingleGrip()
                    End If

                    ' On the 71436 tab the gripper mode is not tested, so the M routines run in
                    ' either mode.
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        DrawPrintAreaWidthsM(d)
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        DrawPrintAreaHeightsM()
                    End If
                End If


                ' These six calls match, call for call, the offset-mode branch with the sheet view
                ' off, so the two paths draw the same way.
                If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = False Then
                        DrawWidthsI(d)
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = False Then
                        DrawHeightsI(d)
                    End If

                    ' Neither single-gripper routine on this path takes d.
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = True Then
                        DrawWidthsISingleGrip()
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = True Then
                        DrawHeightsISingleGrip()
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        DrawWidthsM(d)
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        DrawHeightsM()
                    End If
                End If
            End If

            ' Offset mode chooses its routines with sb_PokazujArkusz instead of SB_PZ_CyfraPapier.
            If Form_Glowna.RB_TrybOffsetowy.Value = True Then

                If Form_Glowna.sb_PokazujArkusz.Value = True Then

                    ' With the sheet view on in offset mode, the 71346 tab calls a different pair
                    ' for each gripper mode. The 71436 tab calls DrawSheetWidthsM and then
                    ' DrawSheetHeightsM, both with d.
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = False Then
                        DrawSheetWidthsI(d)
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = False Then
                        DrawSheetHeightsI(d)
                    End If
                    ' Unlike the non-offset paths, both single-gripper sheet routines receive d
                    ' here.
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = True Then
                        DrawSheetWidthsISingleGrip(d)
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = True Then
                        DrawSheetHeightsISingleGrip(d)
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        DrawSheetWidthsM(d)
                    End If
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        DrawSheetHeightsM(d)
                    End If

                End If

                ' Identical to the branch taken outside offset mode when SB_PZ_CyfraPapier is off.
                If Form_Glowna.sb_PokazujArkusz.Value = False Then
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = False Then
                        DrawWidthsI(d)
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = False Then
                        DrawHeightsI(d)
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = True Then
                        DrawWidthsISingleGrip()
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = True Then
                        DrawHeightsISingleGrip()
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        DrawWidthsM(d)
                    End If

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        DrawHeightsM()
                    End If
                End If
            End If

        End If

    End Sub

End Module
End Namespace
