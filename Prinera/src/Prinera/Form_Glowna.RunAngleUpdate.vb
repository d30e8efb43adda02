' Turns stored angles by 180 degrees when ButtonX_DodatkowyObrot is clicked. Each angle gets 180
' added and is then wrapped at 360. ImpositionState.IsGripperSingleMode picks one of two data
' sets. When it is False, CutMarkFlagGrid is turned over a range of sheets, SideFlagGrid and
' SideOrderGrid are turned once, and Podsumuj_skladke_I_KreatorFalse runs. When it is True and
' SheetData.RotationLocked is False, the default and per-sheet rotation arrays in SheetData are
' turned; SheetData.SummarizeAllGroups then runs whether or not they were turned, and
' ImpositionState.ActiveSheetIndex is borrowed as a loop counter and restored. Rysuj_ctp(False) is
' called last on either path.
Imports System.Math
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports System.Drawing.Drawing2D
Imports App.Geometry
Imports VB = Microsoft.VisualBasic
Imports KeyHandling


Namespace Prinera
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

#Region "Przyciski Do Przerobienia / Przy Okazji Nowego Silnika / Impozycji Aplikacji"

    ''' <summary>
    ''' Click handler for ButtonX_DodatkowyObrot; the sender and event arguments are not read. Every
    ''' angle gets the same step: add 180, then subtract 360 once if the sum reached 360. For any
    ''' stored value from 0 to 359 the result stays from 0 to 359, and two clicks restore it: 90
    ''' becomes 270, then 450 - 360 = 90. A value outside that range is moved by 180 but pulled back
    ''' only once, so 400 ends as 580 - 360 = 220.
    ''' </summary>
    Private Sub RunAngleUpdate(ByVal d As Object, ByVal e As EventArgs) Handles ButtonX_DodatkowyObrot.Click
        ' This block works on ImpositionState grids indexed by plate column, plate row, sheet and
        ' a slot of 0 or 1. i and j are the first and last sheet of an inclusive range to turn.
        If (ImpositionState.IsGripperSingleMode = False) Then
            Dim i As Integer
            Dim j As Integer
            ' With ButtonX_UzytekWieloarkuszowy unchecked, only the active sheet is turned. When
            ' it is checked, every sheet from 1 up to the column count of DGW_Arkusze is turned,
            ' so the sheet dimension of the grids must reach that count.
            If (ButtonX_UzytekWieloarkuszowy.Checked = False) Then
                ' i equals j here, so the inner sheet loop runs once, and that single pass is also
                ' the one that turns the side grids.
                i = ImpositionState.ActiveSheetIndex
                j = ImpositionState.ActiveSheetIndex
            Else
                ' Sheets are counted from 1: with 4 grid columns the range is 1 to 4. With 0
                ' columns the sheet loop runs zero times, so neither CutMarkFlagGrid nor the side
                ' grids change, though the summary and the final Rysuj_ctp call still run.
                i = 1
                j = DGW_Arkusze.ColumnCount
            End If
            ' Add180 is set to 0 before any grid is turned; this handler writes no other value to
            ' it, and the other mode leaves it as it was.
            Add180 = 0
            ' u walks both slots of the last index, 0 and 1, so each cell is turned in both slots
            ' on one click.
            For u = 0 To 1
                ' Columns and rows start at 1, so index 0 of these two dimensions is never read or
                ' written. A column or row count of 0 skips all turning in this mode.
                For v = 1 To ImpositionState.PlateColumnsCount
                    For w = 1 To ImpositionState.PlateRowCount
                        ' ImpositionState.BlackPercent itself is the loop counter, so when the loop
                        ' ends it holds j + 1 and not its earlier value. For i = j = 3 it ends at
                        ' 4.
                        For ImpositionState.BlackPercent = i To j
                            ' Adds 180 to the cut-mark angle for this column, row, sheet and slot;
                            ' for example 270 becomes 450 before the wrap on the next line.
                            ImpositionState.CutMarkFlagGrid(v, w, ImpositionState.BlackPercent, u) = ImpositionState.CutMarkFlagGrid(v, w, ImpositionState.BlackPercent, u) + 180
                            ' One subtraction is enough for inputs from 0 to 359, since the sum is
                            ' then at most 539. The test is >= 360, so a sum of exactly 360, from
                            ' an input of 180, is stored as 0 and never as 360.
                            If ImpositionState.CutMarkFlagGrid(v, w, ImpositionState.BlackPercent, u) >= 360 Then ImpositionState.CutMarkFlagGrid(v, w, ImpositionState.BlackPercent, u) = ImpositionState.CutMarkFlagGrid(v, w, ImpositionState.BlackPercent, u) - 360
                            ' SideFlagGrid and SideOrderGrid use 1 as the third index instead of
                            ' the sheet counter, so they are turned only once, on the first sheet
                            ' of the range i to j.
                            If ImpositionState.BlackPercent = i Then
                                ' SideFlagGrid gets the same +180 and wrap, but always at sheet
                                ' index 1, whatever the range is. With i = j = 3, sheet 3 is
                                ' turned in CutMarkFlagGrid while sheet 1 is turned here.
                                ImpositionState.SideFlagGrid(v, w, 1, u) = ImpositionState.SideFlagGrid(v, w, 1, u) + 180
                                If ImpositionState.SideFlagGrid(v, w, 1, u) >= 360 Then ImpositionState.SideFlagGrid(v, w, 1, u) = ImpositionState.SideFlagGrid(v, w, 1, u) - 360
                                ' SideOrderGrid is turned right after SideFlagGrid with the same
                                ' indexes and the same wrap, so the two grids always move together
                                ' on one click.
                                ImpositionState.SideOrderGrid(v, w, 1, u) = ImpositionState.SideOrderGrid(v, w, 1, u) + 180
                                If ImpositionState.SideOrderGrid(v, w, 1, u) >= 360 Then ImpositionState.SideOrderGrid(v, w, 1, u) = ImpositionState.SideOrderGrid(v, w, 1, u) - 360
                            End If
                        Next
                    Next
                Next
            Next
            ' Runs once, after every grid in the chosen range holds its new angle, so it sees the
            ' turned values and never a half-updated set.
            Podsumuj_skladke_I_KreatorFalse()
        End If

        ' The mode is tested again with a separate If instead of Else, so the flag is read after
        ' Podsumuj_skladke_I_KreatorFalse. This block turns SheetData arrays instead of
        ' ImpositionState grids.
        If ImpositionState.IsGripperSingleMode = True Then


            ' When RotationLocked is True, no SheetData angle changes, yet
            ' SheetData.SummarizeAllGroups and Rysuj_ctp still run.
            If (SheetData.RotationLocked = False) Then

                ' First pass covers the three-index default arrays. For each slot u of 0 and 1,
                ' eight groups are turned in the order H, G, F, E, D, B, A, C, each with its
                ' primary and secondary default rotation. Bounds come from the matching Enabled
                ' array's first two dimensions, counted from 0. Each rotation array must therefore
                ' be at least that large in those dimensions, or indexing throws.
                For u = 0 To 1
                    'PIERWSZY WYMIAR TO ELEMENTY W ARKUSZU -> ORAZ OBROCENE ELEMENTY
                    For y = 0 To SheetData.EnabledH.GetLength(0) - 1
                        'DRUGI WYMIAR TO NR ARKUSZA NA WYMIAR-PRZECHOWUJE ARK.- SKLADKI DLA ELENETOW
                        For z = 0 To SheetData.EnabledH.GetLength(1) - 1
                            'TRZECI WYMIAR JEST OBROCONY
                            SheetData.DefaultPrimaryRotationH(y, z, u) = SheetData.DefaultPrimaryRotationH(y, z, u) + 180
                            ' Both angles are raised before either is wrapped, and each is then
                            ' tested on its own. A primary of 200 and a secondary of 90 end as 20
                            ' and 270.
                            SheetData.DefaultSecondaryRotationH(y, z, u) = SheetData.DefaultSecondaryRotationH(y, z, u) + 180

                            ' Same >= 360 test as the plate grids, so a default of 180 is stored
                            ' as 0.
                            If (SheetData.DefaultPrimaryRotationH(y, z, u) >= 360) Then
                                SheetData.DefaultPrimaryRotationH(y, z, u) = SheetData.DefaultPrimaryRotationH(y, z, u) - 360
                            End If

                            If (SheetData.DefaultSecondaryRotationH(y, z, u) >= 360) Then
                                SheetData.DefaultSecondaryRotationH(y, z, u) = SheetData.DefaultSecondaryRotationH(y, z, u) - 360
                            End If
                        Next

                    Next
                    ' Group G repeats the H step with its own arrays. Its bounds come from
                    ' EnabledG, so groups may differ in size.
                    For y = 0 To SheetData.EnabledG.GetLength(0) - 1
                        For z = 0 To SheetData.EnabledG.GetLength(1) - 1
                            SheetData.DefaultPrimaryRotationG(y, z, u) = SheetData.DefaultPrimaryRotationG(y, z, u) + 180
                            SheetData.DefaultSecondaryRotationG(y, z, u) = SheetData.DefaultSecondaryRotationG(y, z, u) + 180

                            If (SheetData.DefaultPrimaryRotationG(y, z, u) >= 360) Then
                                SheetData.DefaultPrimaryRotationG(y, z, u) = SheetData.DefaultPrimaryRotationG(y, z, u) - 360
                            End If

                            If (SheetData.DefaultSecondaryRotationG(y, z, u) >= 360) Then
                                SheetData.DefaultSecondaryRotationG(y, z, u) = SheetData.DefaultSecondaryRotationG(y, z, u) - 360
                            End If
                        Next

                    Next
                    ' Group F uses the same step, bounded by EnabledF.
                    For y = 0 To SheetData.EnabledF.GetLength(0) - 1
                        For z = 0 To SheetData.EnabledF.GetLength(1) - 1
                            SheetData.DefaultPrimaryRotationF(y, z, u) = SheetData.DefaultPrimaryRotationF(y, z, u) + 180
                            SheetData.DefaultSecondaryRotationF(y, z, u) = SheetData.DefaultSecondaryRotationF(y, z, u) + 180

                            If (SheetData.DefaultPrimaryRotationF(y, z, u) >= 360) Then
                                SheetData.DefaultPrimaryRotationF(y, z, u) = SheetData.DefaultPrimaryRotationF(y, z, u) - 360
                            End If

                            If (SheetData.DefaultSecondaryRotationF(y, z, u) >= 360) Then
                                SheetData.DefaultSecondaryRotationF(y, z, u) = SheetData.DefaultSecondaryRotationF(y, z, u) - 360
                            End If
                        Next

                    Next
                    ' Group E uses the same step, bounded by EnabledE. An Enabled array with a
                    ' zero-length dimension makes its group's loops run zero times.
                    For y = 0 To SheetData.EnabledE.GetLength(0) - 1
                        For z = 0 To SheetData.EnabledE.GetLength(1) - 1
                            SheetData.DefaultPrimaryRotationE(y, z, u) = SheetData.DefaultPrimaryRotationE(y, z, u) + 180
                            SheetData.DefaultSecondaryRotationE(y, z, u) = SheetData.DefaultSecondaryRotationE(y, z, u) + 180

                            If (SheetData.DefaultPrimaryRotationE(y, z, u) >= 360) Then
                                SheetData.DefaultPrimaryRotationE(y, z, u) = SheetData.DefaultPrimaryRotationE(y, z, u) - 360
                            End If

                            If (SheetData.DefaultSecondaryRotationE(y, z, u) >= 360) Then
                                SheetData.DefaultSecondaryRotationE(y, z, u) = SheetData.DefaultSecondaryRotationE(y, z, u) - 360
                            End If
                        Next

                    Next
                    ' Group D uses the same step, bounded by EnabledD.
                    For y = 0 To SheetData.EnabledD.GetLength(0) - 1
                        For z = 0 To SheetData.EnabledD.GetLength(1) - 1
                            SheetData.DefaultPrimaryRotationD(y, z, u) = SheetData.DefaultPrimaryRotationD(y, z, u) + 180
                            SheetData.DefaultSecondaryRotationD(y, z, u) = SheetData.DefaultSecondaryRotationD(y, z, u) + 180

                            If (SheetData.DefaultPrimaryRotationD(y, z, u) >= 360) Then
                                SheetData.DefaultPrimaryRotationD(y, z, u) = SheetData.DefaultPrimaryRotationD(y, z, u) - 360
                            End If

                            If (SheetData.DefaultSecondaryRotationD(y, z, u) >= 360) Then
                                SheetData.DefaultSecondaryRotationD(y, z, u) = SheetData.DefaultSecondaryRotationD(y, z, u) - 360
                            End If
                        Next

                    Next
                    ' Group B is turned before A in this pass; its bounds come from EnabledB.
                    For y = 0 To SheetData.EnabledB.GetLength(0) - 1
                        For z = 0 To SheetData.EnabledB.GetLength(1) - 1
                            SheetData.DefaultPrimaryRotationB(y, z, u) = SheetData.DefaultPrimaryRotationB(y, z, u) + 180
                            SheetData.DefaultSecondaryRotationB(y, z, u) = SheetData.DefaultSecondaryRotationB(y, z, u) + 180

                            If (SheetData.DefaultPrimaryRotationB(y, z, u) >= 360) Then
                                SheetData.DefaultPrimaryRotationB(y, z, u) = SheetData.DefaultPrimaryRotationB(y, z, u) - 360
                            End If

                            If (SheetData.DefaultSecondaryRotationB(y, z, u) >= 360) Then
                                SheetData.DefaultSecondaryRotationB(y, z, u) = SheetData.DefaultSecondaryRotationB(y, z, u) - 360
                            End If
                        Next

                    Next
                    ' Group A uses the same step, bounded by EnabledA.
                    For y = 0 To SheetData.EnabledA.GetLength(0) - 1
                        For z = 0 To SheetData.EnabledA.GetLength(1) - 1
                            SheetData.DefaultPrimaryRotationA(y, z, u) = SheetData.DefaultPrimaryRotationA(y, z, u) + 180
                            SheetData.DefaultSecondaryRotationA(y, z, u) = SheetData.DefaultSecondaryRotationA(y, z, u) + 180

                            If (SheetData.DefaultPrimaryRotationA(y, z, u) >= 360) Then
                                SheetData.DefaultPrimaryRotationA(y, z, u) = SheetData.DefaultPrimaryRotationA(y, z, u) - 360
                            End If

                            If (SheetData.DefaultSecondaryRotationA(y, z, u) >= 360) Then
                                SheetData.DefaultSecondaryRotationA(y, z, u) = SheetData.DefaultSecondaryRotationA(y, z, u) - 360
                            End If
                        Next

                    Next
                    ' Group C comes last and closes the u loop body, so slot 0 of all eight groups
                    ' is done before slot 1 starts.
                    For y = 0 To SheetData.EnabledC.GetLength(0) - 1
                        For z = 0 To SheetData.EnabledC.GetLength(1) - 1
                            SheetData.DefaultPrimaryRotationC(y, z, u) = SheetData.DefaultPrimaryRotationC(y, z, u) + 180
                            SheetData.DefaultSecondaryRotationC(y, z, u) = SheetData.DefaultSecondaryRotationC(y, z, u) + 180

                            If (SheetData.DefaultPrimaryRotationC(y, z, u) >= 360) Then
                                SheetData.DefaultPrimaryRotationC(y, z, u) = SheetData.DefaultPrimaryRotationC(y, z, u) - 360
                            End If

                            If (SheetData.DefaultSecondaryRotationC(y, z, u) >= 360) Then
                                SheetData.DefaultSecondaryRotationC(y, z, u) = SheetData.DefaultSecondaryRotationC(y, z, u) - 360
                            End If
                        Next

                    Next

                Next

                ' ks keeps the active sheet index because the loop below uses
                ' ImpositionState.ActiveSheetIndex itself as its counter from 1 to 10. Without the
                ' restore after the loop, it would be left at 11 after this click.
                Dim ks As Integer = ImpositionState.ActiveSheetIndex

                'ZAPIS DANYCH OBROTU
                For ImpositionState.ActiveSheetIndex = 1 To 10
                    ' Second pass covers the four-index per-sheet arrays, for sheets 1 to 10
                    ' whatever the multi-sheet toggle or the DGW_Arkusze column count says. These
                    ' arrays therefore need a fourth dimension reaching 10, and sheet 0 is never
                    ' touched. Primary, secondary and AuxValues angles are all turned, with groups
                    ' in the order H, G, F, E, D, A, B, C.
                    For u = 0 To 1
                        For y = 0 To SheetData.EnabledH.GetLength(0) - 1
                            For z = 0 To SheetData.EnabledH.GetLength(1) - 1
                                SheetData.PrimaryRotationH(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationH(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SecondaryRotationH(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationH(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                ' AuxValues gets the same +180 and wrap as the two rotations; the
                                ' default arrays in the first pass have no third value like this.
                                SheetData.AuxValuesH(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesH(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                ' Each of the three values is wrapped on its own, so a primary of
                                ' 180 becomes 360 and is then set to 0, whatever the other two
                                ' hold.
                                If (SheetData.PrimaryRotationH(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.PrimaryRotationH(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationH(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SecondaryRotationH(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SecondaryRotationH(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationH(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.AuxValuesH(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.AuxValuesH(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesH(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        ' Group G for the current sheet and slot. Bounds still come from EnabledG,
                        ' which has no sheet index, so every sheet is walked over the same element
                        ' range.
                        For y = 0 To SheetData.EnabledG.GetLength(0) - 1
                            For z = 0 To SheetData.EnabledG.GetLength(1) - 1
                                SheetData.PrimaryRotationG(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationG(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SecondaryRotationG(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationG(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.AuxValuesG(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesG(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.PrimaryRotationG(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.PrimaryRotationG(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationG(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SecondaryRotationG(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SecondaryRotationG(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationG(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.AuxValuesG(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.AuxValuesG(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesG(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        ' Group F, bounded by EnabledF.
                        For y = 0 To SheetData.EnabledF.GetLength(0) - 1
                            For z = 0 To SheetData.EnabledF.GetLength(1) - 1
                                SheetData.PrimaryRotationF(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationF(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SecondaryRotationF(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationF(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.AuxValuesF(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesF(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.PrimaryRotationF(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.PrimaryRotationF(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationF(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SecondaryRotationF(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SecondaryRotationF(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationF(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.AuxValuesF(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.AuxValuesF(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesF(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        ' Group E, bounded by EnabledE.
                        For y = 0 To SheetData.EnabledE.GetLength(0) - 1
                            For z = 0 To SheetData.EnabledE.GetLength(1) - 1
                                SheetData.PrimaryRotationE(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationE(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SecondaryRotationE(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationE(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.AuxValuesE(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesE(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.PrimaryRotationE(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.PrimaryRotationE(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationE(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SecondaryRotationE(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SecondaryRotationE(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationE(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.AuxValuesE(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.AuxValuesE(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesE(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        ' Group D, bounded by EnabledD.
                        For y = 0 To SheetData.EnabledD.GetLength(0) - 1
                            For z = 0 To SheetData.EnabledD.GetLength(1) - 1
                                SheetData.PrimaryRotationD(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationD(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SecondaryRotationD(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationD(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.AuxValuesD(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesD(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.PrimaryRotationD(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.PrimaryRotationD(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationD(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SecondaryRotationD(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SecondaryRotationD(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationD(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.AuxValuesD(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.AuxValuesD(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesD(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        ' Group A is turned before B here, the reverse of the first pass; its
                        ' bounds come from EnabledA.
                        For y = 0 To SheetData.EnabledA.GetLength(0) - 1
                            For z = 0 To SheetData.EnabledA.GetLength(1) - 1
                                SheetData.PrimaryRotationA(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationA(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SecondaryRotationA(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationA(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.AuxValuesA(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesA(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.PrimaryRotationA(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.PrimaryRotationA(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationA(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SecondaryRotationA(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SecondaryRotationA(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationA(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.AuxValuesA(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.AuxValuesA(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesA(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        ' Group B, bounded by EnabledB.
                        For y = 0 To SheetData.EnabledB.GetLength(0) - 1
                            For z = 0 To SheetData.EnabledB.GetLength(1) - 1
                                SheetData.PrimaryRotationB(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationB(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SecondaryRotationB(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationB(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.AuxValuesB(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesB(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.PrimaryRotationB(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.PrimaryRotationB(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationB(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SecondaryRotationB(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SecondaryRotationB(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationB(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.AuxValuesB(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.AuxValuesB(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesB(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        ' Group C ends the slot. After both slots the sheet counter moves on, so
                        ' sheet 1 is finished in every group before sheet 2 starts.
                        For y = 0 To SheetData.EnabledC.GetLength(0) - 1
                            For z = 0 To SheetData.EnabledC.GetLength(1) - 1
                                SheetData.PrimaryRotationC(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationC(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SecondaryRotationC(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationC(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.AuxValuesC(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesC(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.PrimaryRotationC(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.PrimaryRotationC(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.PrimaryRotationC(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SecondaryRotationC(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SecondaryRotationC(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SecondaryRotationC(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.AuxValuesC(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.AuxValuesC(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.AuxValuesC(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                    Next
                Next

                ' Puts back the index saved in ks, so code run after this handler sees the same
                ' active sheet as before the click.
                ImpositionState.ActiveSheetIndex = ks
            End If
            ' Runs in this mode whether or not RotationLocked let any angle change, and only after
            ' both passes are done.
            SheetData.SummarizeAllGroups()
        End If


        ' Called last on both paths, after every turn and summary call, including when
        ' RotationLocked stopped all changes; the argument is always False here.
        Rysuj_ctp(False)

    End Sub

#End Region

End Class
End Namespace
