' Computes four minimum margin limits (MinLeftLimit, MinRightLimit, MinTopLimit, MinBottomLimit)
' from the angles stored for the items on the outer edges of a layout grid, and from the margin
' values entered on the forms. Each method first resets all four limits to 1000 and then lowers
' each one to the smallest margin found on its edge. The limits are therefore shared state, and
' whichever method ran last decides their values. Wczytaj_Marginesy_Draw reads HalfLayoutA and
' ContributionTable, with grid sizes picked from the checked ButtonX toggle.
' ComputeLimitsFromSheet reads one sheet of CutMarkFlagGrid, with sizes taken from the row and
' column counters. In both methods an angle of 0, 90, 180 or 270 selects which margin input
' applies to an edge, and any other value leaves the limit untouched.
Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' The array is re-created with Preserve, so the page rotations already stored in it are
    ''' kept. It spans rows 0 to CurrentMode and columns 0 to ColumnCount, so both counts chosen
    ''' below must stay within those bounds.
    ''' </summary>
    Sub Wczytaj_Marginesy_Draw()
        ReDim Preserve Imposition.LayoutCalculator.HalfLayoutA(0 To Imposition.LayoutCalculator.CurrentMode, 0 To Imposition.LayoutCalculator.ColumnCount)
        ' 1000 is a starting ceiling. Every check below can only lower a limit, so an edge with no
        ' matching angle keeps 1000, and a margin input above 1000 is never taken.
        MinLeftLimit = 1000 : MinRightLimit = MinLeftLimit
        MinTopLimit = MinLeftLimit : MinBottomLimit = MinLeftLimit
        ' Both counts stay 0 when none of the five toggles is checked. In that case neither loop
        ' runs and all four limits remain 1000.
        Dim iIloscSetekLewa As Integer = 0, iIloscSetekGora As Integer = 0


        ' The toggles map to (rows, columns) as ButtonX_2 → 1×1, ButtonX_4 → 2×1, ButtonX_8 → 2×2,
        ' ButtonX_12 → 3×2 and ButtonX_16 → 4×2. The checks run in order without Else, so if
        ' several toggles are checked the later one wins. For example, ButtonX_4 and ButtonX_12
        ' together give 3 rows.
        If My.Forms.Form_Glowna.ButtonX_2.Checked Then iIloscSetekLewa = 1
        If My.Forms.Form_Glowna.ButtonX_4.Checked Then iIloscSetekLewa = 2
        If My.Forms.Form_Glowna.ButtonX_8.Checked Then iIloscSetekLewa = 2
        If My.Forms.Form_Glowna.ButtonX_12.Checked Then iIloscSetekLewa = 3
        If My.Forms.Form_Glowna.ButtonX_16.Checked Then iIloscSetekLewa = 4
        ' The column count is set in its own pass with the same later-wins order. It is the last
        ' column index read by the bottom check in the row loop.
        If My.Forms.Form_Glowna.ButtonX_2.Checked Then iIloscSetekGora = 1
        If My.Forms.Form_Glowna.ButtonX_4.Checked Then iIloscSetekGora = 1
        If My.Forms.Form_Glowna.ButtonX_8.Checked Then iIloscSetekGora = 2
        If My.Forms.Form_Glowna.ButtonX_12.Checked Then iIloscSetekGora = 2
        If My.Forms.Form_Glowna.ButtonX_16.Checked Then iIloscSetekGora = 2

        ' Rows are the first index of HalfLayoutA. For each row, the top check and the bottom
        ' check each keep the smaller of the current limit and the margin chosen by that cell's
        ' angle.
        For iRowID As Integer = 1 To iIloscSetekLewa
            ' MinTopLimit reads column 1 of each row, and MinBottomLimit reads the last column of the same
            ' row.
            If Imposition.LayoutCalculator.HalfLayoutA(iRowID, 1) = 0 Then If MinTopLimit > CSng(My.Forms.Form_Glowna.NUD_Sg_m.Value) Then MinTopLimit = CSng(My.Forms.Form_Glowna.NUD_Sg_m.Value)
            ' A top cell at 0 takes NUD_Sg_m and at 180 takes NUD_Sd_m, so a half-turned item
            ' swaps the top and bottom margin inputs.
            If Imposition.LayoutCalculator.HalfLayoutA(iRowID, 1) = 180 Then If MinTopLimit > CSng(My.Forms.Form_Glowna.NUD_Sd_m.Value) Then MinTopLimit = CSng(My.Forms.Form_Glowna.NUD_Sd_m.Value)
            If Imposition.LayoutCalculator.HalfLayoutA(iRowID, 1) = 90 Then
                ' For 90 and 270 the margin also depends on the parity of the ContributionTable
                ' entry for the same cell. At 90 an even value takes NUD_Sz_m and an odd one takes
                ' NUD_Sw_m, and 270 reverses this. A negative odd entry gives Mod 2 = -1 and
                ' matches neither branch.
                If Imposition.LayoutCalculator.ContributionTable(iRowID, 1) Mod 2 = 0 And MinTopLimit > CSng(My.Forms.Form_Glowna.NUD_Sz_m.Value) Then MinTopLimit = CSng(My.Forms.Form_Glowna.NUD_Sz_m.Value)
                If Imposition.LayoutCalculator.ContributionTable(iRowID, 1) Mod 2 = 1 And MinTopLimit > CSng(My.Forms.Form_Glowna.NUD_Sw_m.Value) Then MinTopLimit = CSng(My.Forms.Form_Glowna.NUD_Sw_m.Value)
            End If
            If Imposition.LayoutCalculator.HalfLayoutA(iRowID, 1) = 270 Then
                If Imposition.LayoutCalculator.ContributionTable(iRowID, 1) Mod 2 = 0 And MinTopLimit > CSng(My.Forms.Form_Glowna.NUD_Sw_m.Value) Then MinTopLimit = CSng(My.Forms.Form_Glowna.NUD_Sw_m.Value)
                If Imposition.LayoutCalculator.ContributionTable(iRowID, 1) Mod 2 = 1 And MinTopLimit > CSng(My.Forms.Form_Glowna.NUD_Sz_m.Value) Then MinTopLimit = CSng(My.Forms.Form_Glowna.NUD_Sz_m.Value)
            End If

            ' The bottom edge reads the cell in column iIloscSetekGora. Relative to the top, 0 and
            ' 180 are swapped (0 takes NUD_Sd_m, 180 takes NUD_Sg_m), while the 90 and 270 parity
            ' rules stay the same. With ButtonX_8 checked, the bottom cell of row 2 is
            ' HalfLayoutA(2, 2).
            If Imposition.LayoutCalculator.HalfLayoutA(iRowID, iIloscSetekGora) = 0 Then If MinBottomLimit > CSng(My.Forms.Form_Glowna.NUD_Sd_m.Value) Then MinBottomLimit = CSng(My.Forms.Form_Glowna.NUD_Sd_m.Value)
            If Imposition.LayoutCalculator.HalfLayoutA(iRowID, iIloscSetekGora) = 180 Then If MinBottomLimit > CSng(My.Forms.Form_Glowna.NUD_Sg_m.Value) Then MinBottomLimit = CSng(My.Forms.Form_Glowna.NUD_Sg_m.Value)
            If Imposition.LayoutCalculator.HalfLayoutA(iRowID, iIloscSetekGora) = 90 Then
                If Imposition.LayoutCalculator.ContributionTable(iRowID, iIloscSetekGora) Mod 2 = 0 And MinBottomLimit > CSng(My.Forms.Form_Glowna.NUD_Sz_m.Value) Then MinBottomLimit = CSng(My.Forms.Form_Glowna.NUD_Sz_m.Value)
                If Imposition.LayoutCalculator.ContributionTable(iRowID, iIloscSetekGora) Mod 2 = 1 And MinBottomLimit > CSng(My.Forms.Form_Glowna.NUD_Sw_m.Value) Then MinBottomLimit = CSng(My.Forms.Form_Glowna.NUD_Sw_m.Value)
            End If
            If Imposition.LayoutCalculator.HalfLayoutA(iRowID, iIloscSetekGora) = 270 Then
                If Imposition.LayoutCalculator.ContributionTable(iRowID, iIloscSetekGora) Mod 2 = 0 And MinBottomLimit > CSng(My.Forms.Form_Glowna.NUD_Sw_m.Value) Then MinBottomLimit = CSng(My.Forms.Form_Glowna.NUD_Sw_m.Value)
                If Imposition.LayoutCalculator.ContributionTable(iRowID, iIloscSetekGora) Mod 2 = 1 And MinBottomLimit > CSng(My.Forms.Form_Glowna.NUD_Sz_m.Value) Then MinBottomLimit = CSng(My.Forms.Form_Glowna.NUD_Sz_m.Value)
            End If

        Next

        ' MinLeftLimit reads row 1 of each column, and MinRightLimit reads the last row.
        For iColID As Integer = 1 To iIloscSetekGora
            ' The left edge takes NUD_Sw_m at 0, NUD_Sz_m at 180, NUD_Sd_m at 90 and NUD_Sg_m at
            ' 270. Unlike the row loop, no ContributionTable parity is consulted here.
            If Imposition.LayoutCalculator.HalfLayoutA(1, iColID) = 0 Then If MinLeftLimit > CSng(My.Forms.Form_Glowna.NUD_Sw_m.Value) Then MinLeftLimit = CSng(My.Forms.Form_Glowna.NUD_Sw_m.Value)
            If Imposition.LayoutCalculator.HalfLayoutA(1, iColID) = 180 Then If MinLeftLimit > CSng(My.Forms.Form_Glowna.NUD_Sz_m.Value) Then MinLeftLimit = CSng(My.Forms.Form_Glowna.NUD_Sz_m.Value)
            If Imposition.LayoutCalculator.HalfLayoutA(1, iColID) = 90 Then If MinLeftLimit > CSng(My.Forms.Form_Glowna.NUD_Sd_m.Value) Then MinLeftLimit = CSng(My.Forms.Form_Glowna.NUD_Sd_m.Value)
            If Imposition.LayoutCalculator.HalfLayoutA(1, iColID) = 270 Then If MinLeftLimit > CSng(My.Forms.Form_Glowna.NUD_Sg_m.Value) Then MinLeftLimit = CSng(My.Forms.Form_Glowna.NUD_Sg_m.Value)

            ' The right edge reads row iIloscSetekLewa, with each left-edge input swapped for its
            ' partner (Sw with Sz, Sd with Sg). Example: if HalfLayoutA(2, 1) is 90 and NUD_Sg_m
            ' holds 4, MinRightLimit drops from 1000 to 4 unless a smaller value was already
            ' found.
            If Imposition.LayoutCalculator.HalfLayoutA(iIloscSetekLewa, iColID) = 0 Then If MinRightLimit > CSng(My.Forms.Form_Glowna.NUD_Sz_m.Value) Then MinRightLimit = CSng(My.Forms.Form_Glowna.NUD_Sz_m.Value)
            If Imposition.LayoutCalculator.HalfLayoutA(iIloscSetekLewa, iColID) = 180 Then If MinRightLimit > CSng(My.Forms.Form_Glowna.NUD_Sw_m.Value) Then MinRightLimit = CSng(My.Forms.Form_Glowna.NUD_Sw_m.Value)
            If Imposition.LayoutCalculator.HalfLayoutA(iIloscSetekLewa, iColID) = 90 Then If MinRightLimit > CSng(My.Forms.Form_Glowna.NUD_Sg_m.Value) Then MinRightLimit = CSng(My.Forms.Form_Glowna.NUD_Sg_m.Value)
            If Imposition.LayoutCalculator.HalfLayoutA(iIloscSetekLewa, iColID) = 270 Then If MinRightLimit > CSng(My.Forms.Form_Glowna.NUD_Sd_m.Value) Then MinRightLimit = CSng(My.Forms.Form_Glowna.NUD_Sd_m.Value)
        Next

    End Sub
    ''' <summary>
    ''' Fills the same four limits from one sheet of CutMarkFlagGrid. The grid size comes from
    ''' NUD_UzytkiKolumny and NUD_UzytkiWiersze, and the margins come from Form_PasekWykonaj values
    ''' used without conversion.
    ''' </summary>
    Sub ComputeLimitsFromSheet(ByVal iSheetNo As Integer)
        ' iSheetNo is one-based and becomes the last grid index after subtracting 1. Only 0 is
        ' remapped, so it reads index 0; negative numbers pass through unchanged.
        If iSheetNo = 0 Then iSheetNo = 1
        ' Resetting to 1000 discards any limits left by an earlier call of either method.
        MinLeftLimit = 1000 : MinRightLimit = MinLeftLimit
        MinTopLimit = MinLeftLimit : MinBottomLimit = MinLeftLimit

        ' CInt rounds the counter value. A count of 0 skips this loop and leaves the top and
        ' bottom limits at 1000.
        For iColID As Integer = 1 To CInt(My.Forms.Form_Glowna.NUD_UzytkiKolumny.Value)
            ' CutMarkFlagGrid is indexed as column, row, active sheet, then zero-based sheet.
            ' Compared with the method above, the scans run along the other axis: MinTopLimit and
            ' MinBottomLimit walk the columns of the first and last row.
            If App.Geometry.ImpositionState.CutMarkFlagGrid(iColID, 1, App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 0 Then If MinTopLimit > My.Forms.Form_PasekWykonaj.NUD_Sg_i_Value Then MinTopLimit = My.Forms.Form_PasekWykonaj.NUD_Sg_i_Value
            If App.Geometry.ImpositionState.CutMarkFlagGrid(iColID, 1, App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 180 Then If MinTopLimit > My.Forms.Form_PasekWykonaj.NUD_Sd_i_Value Then MinTopLimit = My.Forms.Form_PasekWykonaj.NUD_Sd_i_Value
            ' At 90 and 270 a single input is taken per angle, NUD_Sl_i_Value or NUD_Sp_i_Value,
            ' with no parity test, unlike the first method.
            If App.Geometry.ImpositionState.CutMarkFlagGrid(iColID, 1, App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 90 Then If MinTopLimit > My.Forms.Form_PasekWykonaj.NUD_Sl_i_Value Then MinTopLimit = My.Forms.Form_PasekWykonaj.NUD_Sl_i_Value
            If App.Geometry.ImpositionState.CutMarkFlagGrid(iColID, 1, App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 270 Then If MinTopLimit > My.Forms.Form_PasekWykonaj.NUD_Sp_i_Value Then MinTopLimit = My.Forms.Form_PasekWykonaj.NUD_Sp_i_Value

            ' The bottom check reads the row at index NUD_UzytkiWiersze. Relative to the top, only
            ' the 0 and 180 inputs are swapped; 90 and 270 keep the same inputs. With 3 rows and a
            ' value of 180 at (2, 3), NUD_Sg_i_Value becomes a candidate for MinBottomLimit.
            If App.Geometry.ImpositionState.CutMarkFlagGrid(iColID, CInt(My.Forms.Form_Glowna.NUD_UzytkiWiersze.Value), App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 0 Then If MinBottomLimit > My.Forms.Form_PasekWykonaj.NUD_Sd_i_Value Then MinBottomLimit = My.Forms.Form_PasekWykonaj.NUD_Sd_i_Value
            If App.Geometry.ImpositionState.CutMarkFlagGrid(iColID, CInt(My.Forms.Form_Glowna.NUD_UzytkiWiersze.Value), App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 180 Then If MinBottomLimit > My.Forms.Form_PasekWykonaj.NUD_Sg_i_Value Then MinBottomLimit = My.Forms.Form_PasekWykonaj.NUD_Sg_i_Value
            If App.Geometry.ImpositionState.CutMarkFlagGrid(iColID, CInt(My.Forms.Form_Glowna.NUD_UzytkiWiersze.Value), App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 90 Then If MinBottomLimit > My.Forms.Form_PasekWykonaj.NUD_Sl_i_Value Then MinBottomLimit = My.Forms.Form_PasekWykonaj.NUD_Sl_i_Value
            If App.Geometry.ImpositionState.CutMarkFlagGrid(iColID, CInt(My.Forms.Form_Glowna.NUD_UzytkiWiersze.Value), App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 270 Then If MinBottomLimit > My.Forms.Form_PasekWykonaj.NUD_Sp_i_Value Then MinBottomLimit = My.Forms.Form_PasekWykonaj.NUD_Sp_i_Value
        Next

        ' MinLeftLimit walks the rows of column 1, and MinRightLimit walks the rows of the last
        ' column.
        For iRowID As Integer = 1 To CInt(My.Forms.Form_Glowna.NUD_UzytkiWiersze.Value)
            ' The left edge takes NUD_Sl_i_Value at 0, NUD_Sp_i_Value at 180, NUD_Sd_i_Value at 90
            ' and NUD_Sg_i_Value at 270.
            If App.Geometry.ImpositionState.CutMarkFlagGrid(1, iRowID, App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 0 Then If MinLeftLimit > My.Forms.Form_PasekWykonaj.NUD_Sl_i_Value Then MinLeftLimit = My.Forms.Form_PasekWykonaj.NUD_Sl_i_Value
            If App.Geometry.ImpositionState.CutMarkFlagGrid(1, iRowID, App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 180 Then If MinLeftLimit > My.Forms.Form_PasekWykonaj.NUD_Sp_i_Value Then MinLeftLimit = My.Forms.Form_PasekWykonaj.NUD_Sp_i_Value
            If App.Geometry.ImpositionState.CutMarkFlagGrid(1, iRowID, App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 90 Then If MinLeftLimit > My.Forms.Form_PasekWykonaj.NUD_Sd_i_Value Then MinLeftLimit = My.Forms.Form_PasekWykonaj.NUD_Sd_i_Value
            If App.Geometry.ImpositionState.CutMarkFlagGrid(1, iRowID, App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 270 Then If MinLeftLimit > My.Forms.Form_PasekWykonaj.NUD_Sg_i_Value Then MinLeftLimit = My.Forms.Form_PasekWykonaj.NUD_Sg_i_Value

            ' The right edge reads the column at index NUD_UzytkiKolumny, with each left-edge
            ' input swapped for its partner (Sl with Sp, Sd with Sg). Corner cells are read by
            ' both loops, so one corner item can lower two limits.
            If App.Geometry.ImpositionState.CutMarkFlagGrid(CInt(My.Forms.Form_Glowna.NUD_UzytkiKolumny.Value), iRowID, App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 0 Then If MinRightLimit > My.Forms.Form_PasekWykonaj.NUD_Sp_i_Value Then MinRightLimit = My.Forms.Form_PasekWykonaj.NUD_Sp_i_Value
            If App.Geometry.ImpositionState.CutMarkFlagGrid(CInt(My.Forms.Form_Glowna.NUD_UzytkiKolumny.Value), iRowID, App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 180 Then If MinRightLimit > My.Forms.Form_PasekWykonaj.NUD_Sl_i_Value Then MinRightLimit = My.Forms.Form_PasekWykonaj.NUD_Sl_i_Value
            If App.Geometry.ImpositionState.CutMarkFlagGrid(CInt(My.Forms.Form_Glowna.NUD_UzytkiKolumny.Value), iRowID, App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 90 Then If MinRightLimit > My.Forms.Form_PasekWykonaj.NUD_Sg_i_Value Then MinRightLimit = My.Forms.Form_PasekWykonaj.NUD_Sg_i_Value
            If App.Geometry.ImpositionState.CutMarkFlagGrid(CInt(My.Forms.Form_Glowna.NUD_UzytkiKolumny.Value), iRowID, App.Geometry.ImpositionState.ActiveSheetIndex, iSheetNo - 1) = 270 Then If MinRightLimit > My.Forms.Form_PasekWykonaj.NUD_Sd_i_Value Then MinRightLimit = My.Forms.Form_PasekWykonaj.NUD_Sd_i_Value
        Next

    End Sub

End Module
End Namespace
