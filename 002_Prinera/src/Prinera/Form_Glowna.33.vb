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
    ''' Turns every placed page by 180 degrees. Outside single-gripper mode the ImpositionState
    ''' grids change for the active sheet or a range of sheets. In single-gripper mode the SheetData
    ''' arrays change instead. The layout is redrawn in every case.
    ''' </summary>
    Private Sub RunAngleUpdate(ByVal d As Object, ByVal e As EventArgs) Handles ButtonX_DodatkowyObrot.Click
        If (ImpositionState.IsGripperSingleMode = False) Then
            Dim i As Integer
            Dim j As Integer
            ' With the multi-sheet toggle off, i and j are both the active sheet, so only that
            ' sheet turns. With it on, sheets 1 through DGW_Arkusze.ColumnCount turn. Sheet
            ' indexes here start at 1.
            If (ButtonX_UzytekWieloarkuszowy.Checked = False) Then
                i = ImpositionState.ActiveSheetIndex
                j = ImpositionState.ActiveSheetIndex
            Else
                i = 1
                j = DGW_Arkusze.ColumnCount
            End If
            Add180 = 0
            ' u takes both values of the last index, so both layers of every entry get the same
            ' turn.
            For u = 0 To 1
                ' v and w start at 1, so index 0 of the first two dimensions is never changed
                ' here.
                For v = 1 To ImpositionState.PlateColumnsCount
                    For w = 1 To ImpositionState.PlateCopies
                        ' ImpositionState.ColumnGap itself is the loop counter, so when the loop
                        ' ends it holds j + 1 and not its earlier value. For i = j = 3 it ends at
                        ' 4.
                        For ImpositionState.ColumnGap = i To j
                            ' Adding 180 and then subtracting 360 once keeps an angle in 0 to 359
                            ' if it started there. For example, 270 becomes 450 and then 90, and a
                            ' second click brings 90 back to 270. Only one subtraction is made, so
                            ' a stored angle of 540 or more stays at 360 or above.
                            ImpositionState.CutMarkFlagGrid(v, w, ImpositionState.ColumnGap, u) = ImpositionState.CutMarkFlagGrid(v, w, ImpositionState.ColumnGap, u) + 180
                            If ImpositionState.CutMarkFlagGrid(v, w, ImpositionState.ColumnGap, u) >= 360 Then ImpositionState.CutMarkFlagGrid(v, w, ImpositionState.ColumnGap, u) = ImpositionState.CutMarkFlagGrid(v, w, ImpositionState.ColumnGap, u) - 360
                            ' SideFlagGrid and SideOrderGrid use 1 as the third index instead of
                            ' the sheet counter, so they get one turn for each sheet in the range
                            ' i to j.
                            ImpositionState.SideFlagGrid(v, w, 1, u) = ImpositionState.SideFlagGrid(v, w, 1, u) + 180
                            If ImpositionState.SideFlagGrid(v, w, 1, u) >= 360 Then ImpositionState.SideFlagGrid(v, w, 1, u) = ImpositionState.SideFlagGrid(v, w, 1, u) - 360
                            ImpositionState.SideOrderGrid(v, w, 1, u) = ImpositionState.SideOrderGrid(v, w, 1, u) + 180
                            If ImpositionState.SideOrderGrid(v, w, 1, u) >= 360 Then ImpositionState.SideOrderGrid(v, w, 1, u) = ImpositionState.SideOrderGrid(v, w, 1, u) - 360
                        Next
                    Next
                Next
            Next
            ' Runs only outside single-gripper mode, after the grids above have been turned.
            Podsumuj_skladke_I_KreatorFalse()
        End If

        ' The SheetData arrays are changed only in this mode. The ImpositionState grids above are
        ' not touched in this branch.
        If ImpositionState.IsGripperSingleMode = True Then


            ' When RotationLocked is True no angle changes, but UpdateLayout and the redraw below
            ' still run.
            If (SheetData.RotationLocked = False) Then

                ' Each RotationN pair is walked with bounds taken from the matching GridN array,
                ' so both arrays of the pair must be at least as large as GridN in their first two
                ' dimensions. These indexes start at 0.
                For u = 0 To 1
                    'PIERWSZY WYMIAR TO ELEMENTY W ARKUSZU -> ORAZ OBROCENE ELEMENTY
                    For y = 0 To SheetData.Grid1.GetLength(0) - 1
                        'DRUGI WYMIAR TO NR ARKUSZA NA WYMIAR-PRZECHOWUJE ARK.- SKLADKI DLA ELENETOW
                        For z = 0 To SheetData.Grid1.GetLength(1) - 1
                            'TRZECI WYMIAR JEST OBROCONY
                            SheetData.Rotation1A(y, z, u) = SheetData.Rotation1A(y, z, u) + 180
                            ' A and B of each pair always get the same turn, so the two stay 0 or
                            ' 180 degrees apart if they started that way.
                            SheetData.Rotation1B(y, z, u) = SheetData.Rotation1B(y, z, u) + 180

                            ' Same wrap as in the other branch: 200 + 180 = 380 becomes 20.
                            If (SheetData.Rotation1A(y, z, u) >= 360) Then
                                SheetData.Rotation1A(y, z, u) = SheetData.Rotation1A(y, z, u) - 360
                            End If

                            If (SheetData.Rotation1B(y, z, u) >= 360) Then
                                SheetData.Rotation1B(y, z, u) = SheetData.Rotation1B(y, z, u) - 360
                            End If
                        Next

                    Next
                    ' Sets 2 to 8 repeat the same turn. Each set is bounded only by its own GridN
                    ' array.
                    For y = 0 To SheetData.Grid2.GetLength(0) - 1
                        For z = 0 To SheetData.Grid2.GetLength(1) - 1
                            SheetData.Rotation2A(y, z, u) = SheetData.Rotation2A(y, z, u) + 180
                            SheetData.Rotation2B(y, z, u) = SheetData.Rotation2B(y, z, u) + 180

                            If (SheetData.Rotation2A(y, z, u) >= 360) Then
                                SheetData.Rotation2A(y, z, u) = SheetData.Rotation2A(y, z, u) - 360
                            End If

                            If (SheetData.Rotation2B(y, z, u) >= 360) Then
                                SheetData.Rotation2B(y, z, u) = SheetData.Rotation2B(y, z, u) - 360
                            End If
                        Next

                    Next
                    For y = 0 To SheetData.Grid3.GetLength(0) - 1
                        For z = 0 To SheetData.Grid3.GetLength(1) - 1
                            SheetData.Rotation3A(y, z, u) = SheetData.Rotation3A(y, z, u) + 180
                            SheetData.Rotation3B(y, z, u) = SheetData.Rotation3B(y, z, u) + 180

                            If (SheetData.Rotation3A(y, z, u) >= 360) Then
                                SheetData.Rotation3A(y, z, u) = SheetData.Rotation3A(y, z, u) - 360
                            End If

                            If (SheetData.Rotation3B(y, z, u) >= 360) Then
                                SheetData.Rotation3B(y, z, u) = SheetData.Rotation3B(y, z, u) - 360
                            End If
                        Next

                    Next
                    For y = 0 To SheetData.Grid4.GetLength(0) - 1
                        For z = 0 To SheetData.Grid4.GetLength(1) - 1
                            SheetData.Rotation4A(y, z, u) = SheetData.Rotation4A(y, z, u) + 180
                            SheetData.Rotation4B(y, z, u) = SheetData.Rotation4B(y, z, u) + 180

                            If (SheetData.Rotation4A(y, z, u) >= 360) Then
                                SheetData.Rotation4A(y, z, u) = SheetData.Rotation4A(y, z, u) - 360
                            End If

                            If (SheetData.Rotation4B(y, z, u) >= 360) Then
                                SheetData.Rotation4B(y, z, u) = SheetData.Rotation4B(y, z, u) - 360
                            End If
                        Next

                    Next
                    For y = 0 To SheetData.Grid5.GetLength(0) - 1
                        For z = 0 To SheetData.Grid5.GetLength(1) - 1
                            SheetData.Rotation5A(y, z, u) = SheetData.Rotation5A(y, z, u) + 180
                            SheetData.Rotation5B(y, z, u) = SheetData.Rotation5B(y, z, u) + 180

                            If (SheetData.Rotation5A(y, z, u) >= 360) Then
                                SheetData.Rotation5A(y, z, u) = SheetData.Rotation5A(y, z, u) - 360
                            End If

                            If (SheetData.Rotation5B(y, z, u) >= 360) Then
                                SheetData.Rotation5B(y, z, u) = SheetData.Rotation5B(y, z, u) - 360
                            End If
                        Next

                    Next
                    For y = 0 To SheetData.Grid6.GetLength(0) - 1
                        For z = 0 To SheetData.Grid6.GetLength(1) - 1
                            SheetData.Rotation6A(y, z, u) = SheetData.Rotation6A(y, z, u) + 180
                            SheetData.Rotation6B(y, z, u) = SheetData.Rotation6B(y, z, u) + 180

                            If (SheetData.Rotation6A(y, z, u) >= 360) Then
                                SheetData.Rotation6A(y, z, u) = SheetData.Rotation6A(y, z, u) - 360
                            End If

                            If (SheetData.Rotation6B(y, z, u) >= 360) Then
                                SheetData.Rotation6B(y, z, u) = SheetData.Rotation6B(y, z, u) - 360
                            End If
                        Next

                    Next
                    For y = 0 To SheetData.Grid7.GetLength(0) - 1
                        For z = 0 To SheetData.Grid7.GetLength(1) - 1
                            SheetData.Rotation7A(y, z, u) = SheetData.Rotation7A(y, z, u) + 180
                            SheetData.Rotation7B(y, z, u) = SheetData.Rotation7B(y, z, u) + 180

                            If (SheetData.Rotation7A(y, z, u) >= 360) Then
                                SheetData.Rotation7A(y, z, u) = SheetData.Rotation7A(y, z, u) - 360
                            End If

                            If (SheetData.Rotation7B(y, z, u) >= 360) Then
                                SheetData.Rotation7B(y, z, u) = SheetData.Rotation7B(y, z, u) - 360
                            End If
                        Next

                    Next
                    For y = 0 To SheetData.Grid8.GetLength(0) - 1
                        For z = 0 To SheetData.Grid8.GetLength(1) - 1
                            SheetData.Rotation8A(y, z, u) = SheetData.Rotation8A(y, z, u) + 180
                            SheetData.Rotation8B(y, z, u) = SheetData.Rotation8B(y, z, u) + 180

                            If (SheetData.Rotation8A(y, z, u) >= 360) Then
                                SheetData.Rotation8A(y, z, u) = SheetData.Rotation8A(y, z, u) - 360
                            End If

                            If (SheetData.Rotation8B(y, z, u) >= 360) Then
                                SheetData.Rotation8B(y, z, u) = SheetData.Rotation8B(y, z, u) - 360
                            End If
                        Next

                    Next

                Next

                ' ActiveSheetIndex is the counter of the loop below, which leaves it at 11. ks
                ' keeps the active sheet so it can be put back afterwards. Without that, later
                ' code would see sheet 11.
                Dim ks As Integer = ImpositionState.ActiveSheetIndex

                'ZAPIS DANYCH OBROTU
                For ImpositionState.ActiveSheetIndex = 1 To 10
                    ' The stored per-sheet copies are turned for sheet slots 1 to 10, whether or
                    ' not the multi-sheet toggle is on. So every stored sheet turns in the same
                    ' click as the arrays above.
                    For u = 0 To 1
                        ' The fourth index of each SheetRotationN array is the sheet slot. The
                        ' first two are bounded by GridN as in the loops above, and A, B and C all
                        ' get the same turn.
                        For y = 0 To SheetData.Grid1.GetLength(0) - 1
                            For z = 0 To SheetData.Grid1.GetLength(1) - 1
                                SheetData.SheetRotation1A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation1A(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation1B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation1B(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation1C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation1C(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                ' Same single-subtraction wrap as above, applied separately to A,
                                ' B and C.
                                If (SheetData.SheetRotation1A(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation1A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation1A(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation1B(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation1B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation1B(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation1C(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation1C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation1C(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        For y = 0 To SheetData.Grid2.GetLength(0) - 1
                            For z = 0 To SheetData.Grid2.GetLength(1) - 1
                                SheetData.SheetRotation2A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation2A(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation2B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation2B(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation2C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation2C(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.SheetRotation2A(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation2A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation2A(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation2B(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation2B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation2B(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation2C(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation2C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation2C(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        For y = 0 To SheetData.Grid3.GetLength(0) - 1
                            For z = 0 To SheetData.Grid3.GetLength(1) - 1
                                SheetData.SheetRotation3A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation3A(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation3B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation3B(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation3C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation3C(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.SheetRotation3A(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation3A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation3A(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation3B(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation3B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation3B(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation3C(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation3C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation3C(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        For y = 0 To SheetData.Grid4.GetLength(0) - 1
                            For z = 0 To SheetData.Grid4.GetLength(1) - 1
                                SheetData.SheetRotation4A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation4A(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation4B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation4B(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation4C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation4C(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.SheetRotation4A(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation4A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation4A(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation4B(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation4B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation4B(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation4C(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation4C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation4C(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        For y = 0 To SheetData.Grid5.GetLength(0) - 1
                            For z = 0 To SheetData.Grid5.GetLength(1) - 1
                                SheetData.SheetRotation5A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation5A(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation5B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation5B(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation5C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation5C(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.SheetRotation5A(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation5A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation5A(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation5B(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation5B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation5B(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation5C(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation5C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation5C(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        ' Set 7 is handled before set 6. Each set is independent of the others, so
                        ' the order has no effect on the result.
                        For y = 0 To SheetData.Grid7.GetLength(0) - 1
                            For z = 0 To SheetData.Grid7.GetLength(1) - 1
                                SheetData.SheetRotation7A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation7A(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation7B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation7B(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation7C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation7C(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.SheetRotation7A(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation7A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation7A(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation7B(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation7B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation7B(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation7C(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation7C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation7C(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        For y = 0 To SheetData.Grid6.GetLength(0) - 1
                            For z = 0 To SheetData.Grid6.GetLength(1) - 1
                                SheetData.SheetRotation6A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation6A(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation6B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation6B(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation6C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation6C(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.SheetRotation6A(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation6A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation6A(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation6B(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation6B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation6B(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation6C(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation6C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation6C(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                        For y = 0 To SheetData.Grid8.GetLength(0) - 1
                            For z = 0 To SheetData.Grid8.GetLength(1) - 1
                                SheetData.SheetRotation8A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation8A(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation8B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation8B(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                SheetData.SheetRotation8C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation8C(y, z, u, ImpositionState.ActiveSheetIndex) + 180
                                If (SheetData.SheetRotation8A(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation8A(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation8A(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation8B(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation8B(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation8B(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                                If (SheetData.SheetRotation8C(y, z, u, ImpositionState.ActiveSheetIndex) >= 360) Then
                                    SheetData.SheetRotation8C(y, z, u, ImpositionState.ActiveSheetIndex) = SheetData.SheetRotation8C(y, z, u, ImpositionState.ActiveSheetIndex) - 360
                                End If
                            Next
                        Next
                    Next
                Next

                ' Puts back the active sheet saved in ks before the loop.
                ImpositionState.ActiveSheetIndex = ks
            End If
            ' Runs in single-gripper mode whether or not RotationLocked skipped the turn.
            SheetData.SummarizeAllGroups()
        End If


        ' Runs in both modes, even when nothing was turned.
        Rysuj_ctp(False)

    End Sub

#End Region

End Class
End Namespace
