' Holds shared sheet-layout state for eight cell groups, A through H. Each group is a set of
' parallel arrays indexed by row, column, side (0 or 1) and, for per-sheet values, a sheet index
' from 1 to 10. InitializeRotations writes each group's starting rotations and orientation text
' from OrientationMode and the flip flags, and keeps a copy as per-cell defaults.
' ResetInvalidPlacements later clears unusable placements and puts those cells back to the
' defaults. DetectUsedGroups and BuildMaterialLabel read only side 0 of the Enabled arrays, while
' SummarizeAllGroups points the Current arrays at each group in turn and calls the main form once
' per side.
Imports App.Geometry

Namespace KeyHandling
Partial Module SheetData

    Public Measure1 As Single
    Public Measure2 As Single
    Public Measure3 As Single
    Public Measure4 As Single
    Public Measure5 As Single
    Public Measure6 As Single
    Public Measure7 As Single
    Public Measure8 As Single
    Public Measure9 As Single
    Public Measure10 As Single
    Public Measure11 As Single
    Public Measure12 As Single
    Public Measure13 As Single
    Public Measure14 As Single
    Public Measure15 As Single
    Public Measure16 As Single
    Public Counter1 As Integer
    Public Counter2 As Integer
    ''' <summary>
    ''' Declared with upper bound 10, so it has 11 entries, 0 to 10. That matches the range of the
    ''' last index in the per-sheet arrays below.
    ''' </summary>
    Public PageDone(10) As Boolean
    Public OptionIndex As Integer = 0
    ''' <summary>
    ''' Selects how InitializeRotations lays out each group. The values 1, 2 and 3 pick the layouts
    ''' described at that method. With the default 0, or any value other than 1, 2 or 3, that method
    ''' writes no rotations at all.
    ''' </summary>
    Public OrientationMode As Integer = 0

    ''' <summary>
    ''' Prepended to whichever table string BuildMaterialLabel picks, so every label it produces
    ''' starts with this text.
    ''' </summary>
    Public LabelPrefix As String = ""
    ''' <summary>
    ''' Written here only by BuildMaterialLabel. When no group has an enabled side-0 cell, that
    ''' method leaves this value exactly as it was, so it can still hold an earlier label.
    ''' </summary>
    Public MaterialLabel As String = ""

    ''' <summary>
    ''' BuildMaterialLabel can set UsedC to True but clears none of these flags. Only
    ''' DetectUsedGroups resets all eight to False before scanning, so call it when the flags must
    ''' reflect the current Enabled arrays.
    ''' </summary>
    Public UsedC As Boolean = False
    Public UsedA As Boolean = False

    Public UsedB As Boolean = False
    Public UsedD As Boolean = False

    Public UsedE As Boolean = False
    Public UsedF As Boolean = False

    Public UsedG As Boolean = False
    Public UsedH As Boolean = False

    Public ExtraValue1 As Integer
    Public ExtraValue2 As Integer
    ''' <summary>
    ''' Read by InitializeRotations. With row flipping on (the default), cells whose row index lies
    ''' past the group's midpoint get the alternative rotation value. The column flag applies the
    ''' same test to the column index and is off by default.
    ''' </summary>
    Public FlipSecondHalfRows As Boolean = True
    Public FlipSecondHalfColumns As Boolean = False

    ''' <summary>
    ''' Chooses one label from the groups that have an enabled cell on side 0. The first group found
    ''' in the order A, B, D, E, F, G, H decides the label, and the method returns at once. Group C
    ''' is scanned before all of them but does not return, so its label survives only when none of
    ''' the other groups has an enabled cell. Example: with C and E both enabled, the label is first
    ''' set from C, then overwritten from E.
    ''' </summary>
    Public Sub BuildMaterialLabel()


        Dim a As Integer = 0
        Dim b As Integer = 0


        ' Bounds are read with GetLength, so the scan follows whatever size the arrays have when
        ' the method is called. The third index is fixed at 0, so a cell enabled only on side 1 is
        ' never seen here.
        For a = 0 To EnabledC.GetLength(0) - 1
            For b = 0 To EnabledC.GetLength(1) - 1
                If EnabledC(a, b, 0) = True Then
                    UsedC = True
                    ' Reassigned for every enabled C cell, but with the same result each time.
                    ' Only whether any C cell is enabled matters, not how many are.
                    MaterialLabel = LabelPrefix & StringTable.StringTable.LookupString(94492)
                End If
            Next
        Next

        ' From here on, the first group with an enabled cell wins, and Exit Sub skips every later
        ' group.
        For a = 0 To EnabledA.GetLength(0) - 1
            For b = 0 To EnabledA.GetLength(1) - 1
                If EnabledA(a, b, 0) = True Then
                    MaterialLabel = LabelPrefix & StringTable.StringTable.LookupString(49128)
                    Exit Sub
                End If
            Next
        Next
        ' Reached only when no A cell is enabled on side 0. Example: if B and G both have enabled
        ' cells, the label comes from B, and G is never scanned.
        For a = 0 To EnabledB.GetLength(0) - 1
            For b = 0 To EnabledB.GetLength(1) - 1
                If EnabledB(a, b, 0) = True Then
                    MaterialLabel = LabelPrefix & StringTable.StringTable.LookupString(49108)
                    Exit Sub
                End If
            Next
        Next
        For a = 0 To EnabledD.GetLength(0) - 1
            For b = 0 To EnabledD.GetLength(1) - 1
                If EnabledD(a, b, 0) = True Then
                    MaterialLabel = LabelPrefix & StringTable.StringTable.LookupString(49088)
                    Exit Sub
                End If
            Next
        Next
        For a = 0 To EnabledE.GetLength(0) - 1
            For b = 0 To EnabledE.GetLength(1) - 1
                If EnabledE(a, b, 0) = True Then
                    MaterialLabel = LabelPrefix & StringTable.StringTable.LookupString(49068)
                    Exit Sub
                End If
            Next
        Next
        For a = 0 To EnabledF.GetLength(0) - 1
            For b = 0 To EnabledF.GetLength(1) - 1
                If EnabledF(a, b, 0) = True Then
                    MaterialLabel = LabelPrefix & StringTable.StringTable.LookupString(49048)
                    Exit Sub
                End If
            Next
        Next
        For a = 0 To EnabledG.GetLength(0) - 1
            For b = 0 To EnabledG.GetLength(1) - 1
                If EnabledG(a, b, 0) = True Then
                    MaterialLabel = LabelPrefix & StringTable.StringTable.LookupString(49028)
                    Exit Sub
                End If
            Next
        Next
        ' H has the lowest priority of all. It decides the label only when none of A, B, D, E, F
        ' or G has an enabled side-0 cell.
        For a = 0 To EnabledH.GetLength(0) - 1
            For b = 0 To EnabledH.GetLength(1) - 1
                If EnabledH(a, b, 0) = True Then
                    MaterialLabel = LabelPrefix & StringTable.StringTable.LookupString(49008)
                    Exit Sub
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Recomputes all eight Used flags from the Enabled arrays. Unlike BuildMaterialLabel, it scans
    ''' every group fully with no early exit, so several flags can be True at once. As there, only
    ''' side 0 is examined, so a cell enabled only on side 1 sets nothing.
    ''' </summary>
    Public Sub DetectUsedGroups()


        Dim a As Integer = 0
        Dim b As Integer = 0

        ' The loops below only ever set flags to True. Without this reset, a group whose cells
        ' were all disabled since the last call would still be reported as used.
        UsedC = False
        UsedA = False
        UsedB = False
        UsedD = False

        UsedE = False
        UsedF = False
        UsedG = False
        UsedH = False

        For a = 0 To EnabledC.GetLength(0) - 1
            For b = 0 To EnabledC.GetLength(1) - 1
                If EnabledC(a, b, 0) = True Then
                    UsedC = True
                End If
            Next
        Next

        For a = 0 To EnabledA.GetLength(0) - 1
            For b = 0 To EnabledA.GetLength(1) - 1
                If EnabledA(a, b, 0) = True Then
                    UsedA = True
                End If
            Next
        Next
        For a = 0 To EnabledB.GetLength(0) - 1
            For b = 0 To EnabledB.GetLength(1) - 1
                If EnabledB(a, b, 0) = True Then
                    UsedB = True
                End If
            Next
        Next
        For a = 0 To EnabledD.GetLength(0) - 1
            For b = 0 To EnabledD.GetLength(1) - 1
                ' Tests the Boolean directly instead of comparing it with True; the result is
                ' identical to the other groups' checks.
                If EnabledD(a, b, 0) Then
                    UsedD = True
                End If
            Next
        Next
        For a = 0 To EnabledE.GetLength(0) - 1
            For b = 0 To EnabledE.GetLength(1) - 1
                If EnabledE(a, b, 0) = True Then
                    UsedE = True
                End If
            Next
        Next
        For a = 0 To EnabledF.GetLength(0) - 1
            For b = 0 To EnabledF.GetLength(1) - 1
                If EnabledF(a, b, 0) = True Then
                    UsedF = True
                End If
            Next
        Next
        For a = 0 To EnabledG.GetLength(0) - 1
            For b = 0 To EnabledG.GetLength(1) - 1
                If EnabledG(a, b, 0) = True Then
                    UsedG = True
                End If
            Next
        Next
        For a = 0 To EnabledH.GetLength(0) - 1
            For b = 0 To EnabledH.GetLength(1) - 1
                If EnabledH(a, b, 0) = True Then
                    UsedH = True
                End If
            Next
        Next

    End Sub


    Public OptionFlag1 As Boolean = False
    ''' <summary>
    ''' In InitializeRotations these two act only on side 1 (a = 1). DoubleSided sets the same value
    ''' that a second-half row flip gives, and Mirrored the same value that a second-half column
    ''' flip gives, each within the layout chosen for that group.
    ''' </summary>
    Public DoubleSided As Boolean = False
    Public Mirrored As Boolean = False
    Public OptionFlag2 As Boolean
    Public OptionFlag3 As Boolean
    Public OptionFlag4 As Boolean
    Public OptionFlag5 As Boolean
    Public OptionFlag6 As Boolean
    ''' <summary>
    ''' Side index, 0 or 1, that SummarizeAllGroups sets before each call into the main form. It is
    ''' saved before that pass and restored afterwards.
    ''' </summary>
    Public CurrentSide As Integer = 0

    ''' <summary>
    ''' Working views that SummarizeAllGroups points at one group's arrays at a time. Assigning an
    ''' array variable in VB copies the reference, not the elements. During that pass these names
    ''' and the group's own arrays are the same objects, so writes through either are visible in
    ''' both. The bounds (0, 0, 1, 10) give one row, one column, two sides and sheet slots 0 to 10.
    ''' </summary>
    Public CurrentColors(0, 0, 1, 10) As Color
    Public CurrentEnabled(0, 0, 1) As Boolean
    Public CurrentPlacements(0, 0, 1, 10) As Integer
    Public CurrentPrimaryRotation(0, 0, 1, 10) As Integer
    Public CurrentSecondaryRotation(0, 0, 1, 10) As Integer
    Public CurrentDefaultPrimaryRotation(0, 0, 1) As Integer
    Public CurrentDefaultSecondaryRotation(0, 0, 1) As Integer
    Public CurrentAuxValues(0, 0, 1, 10) As Integer
    Public CurrentOrientation(0, 0, 1) As String

    ''' <summary>
    ''' Group H's parallel arrays; groups G to A below repeat this layout. The first two indices are
    ''' row and column, and loops size them with GetLength. The third index is side 0 or 1, and the
    ''' fourth, where present, is the sheet slot. Only the Enabled, Placements, rotation and
    ''' Orientation arrays are read or written by the methods here.
    ''' </summary>
    Public ColorsH(0, 0, 1, 10) As Color
    Public EnabledH(0, 0, 1) As Boolean
    Public Setting1H(0, 0, 1) As Integer
    Public Setting2H(0, 0, 1) As Integer
    Public Setting3H(0, 0, 1) As Integer
    Public Setting4H(0, 0, 1) As Integer
    ''' <summary>
    ''' One value per cell, side and sheet. ResetInvalidPlacements treats 0 as no placement and
    ''' clears any value above the row count of the main form's file grid.
    ''' </summary>
    Public PlacementsH(0, 0, 1, 10) As Integer
    Public PrimaryRotationH(0, 0, 1, 10) As Integer
    Public SecondaryRotationH(0, 0, 1, 10) As Integer
    ''' <summary>
    ''' Not indexed by sheet. InitializeRotations writes them on every sheet pass with the same
    ''' values, and ResetInvalidPlacements copies them back into the per-sheet rotations of cells
    ''' whose placement is 0.
    ''' </summary>
    Public DefaultPrimaryRotationH(0, 0, 1) As Integer
    Public DefaultSecondaryRotationH(0, 0, 1) As Integer
    Public AuxValuesH(0, 0, 1, 10) As Integer
    Public OrientationH(0, 0, 1) As String

    ''' <summary>
    ''' Group G. In InitializeRotations, mode 2 gives it the primary-90 layout and mode 1 the
    ''' secondary-90 layout, while mode 3 leaves it untouched. SummarizeAllGroups passes it with
    ''' FoldCountHorizontal 2.
    ''' </summary>
    Public ColorsG(0, 0, 1, 10) As Color
    Public EnabledG(0, 0, 1) As Boolean
    Public Setting1G(0, 0, 1) As Integer
    Public Setting2G(0, 0, 1) As Integer
    Public Setting3G(0, 0, 1) As Integer
    Public Setting4G(0, 0, 1) As Integer
    Public PlacementsG(0, 0, 1, 10) As Integer
    Public PrimaryRotationG(0, 0, 1, 10) As Integer
    Public SecondaryRotationG(0, 0, 1, 10) As Integer
    Public DefaultPrimaryRotationG(0, 0, 1) As Integer
    Public DefaultSecondaryRotationG(0, 0, 1) As Integer
    Public AuxValuesG(0, 0, 1, 10) As Integer
    Public OrientationG(0, 0, 1) As String

    ''' <summary>
    ''' Group F. Mode 2 gives it the secondary-90 layout, and modes 1 and 3 give it the primary-90
    ''' layout. SummarizeAllGroups passes it with FoldCountHorizontal 3.
    ''' </summary>
    Public ColorsF(0, 0, 1, 10) As Color
    Public EnabledF(0, 0, 1) As Boolean
    Public Setting1F(0, 0, 1) As Integer
    Public Setting2F(0, 0, 1) As Integer
    Public Setting3F(0, 0, 1) As Integer
    Public Setting4F(0, 0, 1) As Integer
    Public PlacementsF(0, 0, 1, 10) As Integer
    Public PrimaryRotationF(0, 0, 1, 10) As Integer
    Public SecondaryRotationF(0, 0, 1, 10) As Integer
    Public DefaultPrimaryRotationF(0, 0, 1) As Integer
    Public DefaultSecondaryRotationF(0, 0, 1) As Integer
    Public AuxValuesF(0, 0, 1, 10) As Integer
    Public OrientationF(0, 0, 1) As String

    ''' <summary>
    ''' Group E. Mode 2 gives it the primary-90 layout, and modes 1 and 3 give it the secondary-90
    ''' layout, the reverse of F. SummarizeAllGroups passes it with FoldCountHorizontal 4.
    ''' </summary>
    Public ColorsE(0, 0, 1, 10) As Color
    Public EnabledE(0, 0, 1) As Boolean
    Public Setting1E(0, 0, 1) As Integer
    Public Setting2E(0, 0, 1) As Integer
    Public Setting3E(0, 0, 1) As Integer
    Public Setting4E(0, 0, 1) As Integer
    Public PlacementsE(0, 0, 1, 10) As Integer
    Public PrimaryRotationE(0, 0, 1, 10) As Integer
    Public SecondaryRotationE(0, 0, 1, 10) As Integer
    Public DefaultPrimaryRotationE(0, 0, 1) As Integer
    Public DefaultSecondaryRotationE(0, 0, 1) As Integer
    Public AuxValuesE(0, 0, 1, 10) As Integer
    Public OrientationE(0, 0, 1) As String

    ''' <summary>
    ''' Group D. Same mode mapping as F. SummarizeAllGroups passes it with FoldCountHorizontal 5.
    ''' </summary>
    Public ColorsD(0, 0, 1, 10) As Color
    Public EnabledD(0, 0, 1) As Boolean
    Public Setting1D(0, 0, 1) As Integer
    Public Setting2D(0, 0, 1) As Integer
    Public Setting3D(0, 0, 1) As Integer
    Public Setting4D(0, 0, 1) As Integer
    Public PlacementsD(0, 0, 1, 10) As Integer
    Public PrimaryRotationD(0, 0, 1, 10) As Integer
    Public SecondaryRotationD(0, 0, 1, 10) As Integer
    Public DefaultPrimaryRotationD(0, 0, 1) As Integer
    Public DefaultSecondaryRotationD(0, 0, 1) As Integer
    Public AuxValuesD(0, 0, 1, 10) As Integer
    Public OrientationD(0, 0, 1) As String

    ''' <summary>
    ''' Group C. Same mode mapping as F. SummarizeAllGroups passes it last, with FoldCountHorizontal
    ''' 8, and the Current arrays are left pointing at these arrays after that pass.
    ''' </summary>
    Public ColorsC(0, 0, 1, 10) As Color
    Public EnabledC(0, 0, 1) As Boolean
    Public Setting1C(0, 0, 1) As Integer
    Public Setting2C(0, 0, 1) As Integer
    Public Setting3C(0, 0, 1) As Integer
    Public Setting4C(0, 0, 1) As Integer
    Public PlacementsC(0, 0, 1, 10) As Integer
    Public SecondaryRotationC(0, 0, 1, 10) As Integer
    Public PrimaryRotationC(0, 0, 1, 10) As Integer
    Public DefaultPrimaryRotationC(0, 0, 1) As Integer
    Public DefaultSecondaryRotationC(0, 0, 1) As Integer
    Public AuxValuesC(0, 0, 1, 10) As Integer
    Public OrientationC(0, 0, 1) As String

    ''' <summary>
    ''' Group B. Same mode mapping as E. SummarizeAllGroups passes it with FoldCountHorizontal 6.
    ''' </summary>
    Public ColorsB(0, 0, 1, 10) As Color
    Public EnabledB(0, 0, 1) As Boolean
    Public Setting1B(0, 0, 1) As Integer
    Public Setting2B(0, 0, 1) As Integer
    Public Setting3B(0, 0, 1) As Integer
    Public Setting4B(0, 0, 1) As Integer
    Public PlacementsB(0, 0, 1, 10) As Integer
    Public PrimaryRotationB(0, 0, 1, 10) As Integer
    Public SecondaryRotationB(0, 0, 1, 10) As Integer
    Public DefaultPrimaryRotationB(0, 0, 1) As Integer
    Public DefaultSecondaryRotationB(0, 0, 1) As Integer
    Public AuxValuesB(0, 0, 1, 10) As Integer
    Public OrientationB(0, 0, 1) As String

    ''' <summary>
    ''' Group A. Same mode mapping as F. SummarizeAllGroups passes it with FoldCountHorizontal 7.
    ''' </summary>
    Public ColorsA(0, 0, 1, 10) As Color
    Public EnabledA(0, 0, 1) As Boolean
    Public Setting1A(0, 0, 1) As Integer
    Public Setting2A(0, 0, 1) As Integer
    Public Setting3A(0, 0, 1) As Integer
    Public Setting4A(0, 0, 1) As Integer
    Public PlacementsA(0, 0, 1, 10) As Integer
    Public PrimaryRotationA(0, 0, 1, 10) As Integer
    Public SecondaryRotationA(0, 0, 1, 10) As Integer
    Public DefaultPrimaryRotationA(0, 0, 1) As Integer
    Public DefaultSecondaryRotationA(0, 0, 1) As Integer
    Public AuxValuesA(0, 0, 1, 10) As Integer
    Public OrientationA(0, 0, 1) As String

    ''' <summary>
    ''' Sets rotations for every cell of each group, on both sides and all ten sheets, and copies
    ''' them into the Default arrays for later restores. OrientationMode picks one of two layouts
    ''' per group: primary 90 with secondary 0, or primary 0 with secondary 90. In the primary-90
    ''' layout, row flips and DoubleSided set primary to 270, and column flips and Mirrored set
    ''' secondary to 180. In the other layout the targets swap: secondary becomes 270 and primary
    ''' 180.
    ''' </summary>
    Public Sub InitializeRotations()

        Dim e As Integer = 0
        Dim i As Integer = 0
        Dim a As Integer = 0
        ' ActiveSheetIndex serves below as the loop variable, so its caller-visible value is saved
        ' here and written back at the end.
        Dim savedSheetIndex As Integer = ImpositionState.ActiveSheetIndex

        ' Sheets run from 1 to 10. Slot 0 of the last array dimension is never written by this
        ' method.
        For ImpositionState.ActiveSheetIndex = 1 To 10
            ' a is the side index. Both sides get the same base layout; only side 1 is affected by
            ' DoubleSided and Mirrored.
            For a = 0 To 1
                For e = 0 To EnabledH.GetLength(0) - 1
                    For i = 0 To EnabledH.GetLength(1) - 1
                        ' Group H is set only when OrientationMode is 1. Modes 2 and 3 leave
                        ' whatever values H already held, including its Default arrays.
                        If OrientationMode = 1 Then
                            PrimaryRotationH(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultPrimaryRotationH(e, i, a) = 90
                            SecondaryRotationH(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultSecondaryRotationH(e, i, a) = 0
                            OrientationH(e, i, a) = StringTable.StringTable.LookupString(6296)
                            ' The overrides replace the base value and never add to it. A cell
                            ' matching several conditions just gets the same 270 or 180 more than
                            ' once. Example: a side-1 cell in the lower half with DoubleSided on
                            ' still ends at primary 270, not 540.
                            If FlipSecondHalfRows = True Then
                                ' The midpoint uses floating-point division. For 4 rows, (4 - 1) /
                                ' 2 = 1.5, so rows 2 and 3 flip. For 5 rows it is 2, so rows 3 and
                                ' 4 flip and the middle row 2 keeps the base value. A single row
                                ' never flips.
                                If e > ((EnabledH.GetLength(0) - 1) / 2) Then
                                    PrimaryRotationH(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationH(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                ' Same test on the column dimension. With 3 columns the midpoint
                                ' is 1, so only column 2 gets 180.
                                If i > ((EnabledH.GetLength(1) - 1) / 2) Then
                                    SecondaryRotationH(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationH(e, i, a) = 180
                                End If
                            End If
                            ' Applies to every side-1 cell regardless of position. It has no
                            ' effect on side 0.
                            If DoubleSided = True Then
                                If a = 1 Then
                                    PrimaryRotationH(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationH(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    SecondaryRotationH(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationH(e, i, a) = 180
                                End If
                            End If

                        End If


                    Next
                Next

                ' G reacts to modes 2 and 1 but not to 3, and the two modes give it opposite
                ' layouts. At most one of its two blocks runs for a given OrientationMode.
                For e = 0 To EnabledG.GetLength(0) - 1
                    For i = 0 To EnabledG.GetLength(1) - 1
                        If OrientationMode = 2 Then
                            PrimaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultPrimaryRotationG(e, i, a) = 90
                            SecondaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultSecondaryRotationG(e, i, a) = 0
                            OrientationG(e, i, a) = StringTable.StringTable.LookupString(6296)
                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledG.GetLength(0) - 1) / 2) Then
                                    PrimaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationG(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledG.GetLength(1) - 1) / 2) Then
                                    SecondaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationG(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    PrimaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationG(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    SecondaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationG(e, i, a) = 180
                                End If
                            End If
                        End If


                        ' Mode 1 layout for G puts the 90 in the secondary rotation. Row flips and
                        ' DoubleSided therefore target the secondary rotation with 270, and column
                        ' flips and Mirrored target the primary rotation with 180.
                        If OrientationMode = 1 Then
                            PrimaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultPrimaryRotationG(e, i, a) = 0
                            SecondaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultSecondaryRotationG(e, i, a) = 90
                            OrientationG(e, i, a) = StringTable.StringTable.LookupString(6392)
                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledG.GetLength(0) - 1) / 2) Then
                                    SecondaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationG(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledG.GetLength(1) - 1) / 2) Then
                                    PrimaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationG(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    SecondaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationG(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    PrimaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationG(e, i, a) = 180
                                End If
                            End If
                        End If
                    Next
                Next

                ' F, D, A and C share one mapping: mode 2 gives the secondary-90 layout, and modes
                ' 1 and 3 the primary-90 layout. E and B use the reverse mapping.
                For e = 0 To EnabledF.GetLength(0) - 1
                    For i = 0 To EnabledF.GetLength(1) - 1
                        If OrientationMode = 2 Then
                            PrimaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultPrimaryRotationF(e, i, a) = 0
                            SecondaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultSecondaryRotationF(e, i, a) = 90
                            OrientationF(e, i, a) = StringTable.StringTable.LookupString(6392)
                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledF.GetLength(0) - 1) / 2) Then
                                    SecondaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationF(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledF.GetLength(1) - 1) / 2) Then
                                    PrimaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationF(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    SecondaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationF(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    PrimaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationF(e, i, a) = 180
                                End If
                            End If
                        End If


                        ' Mode 3 matters only for F, E, D, A, C and B, giving each of them the
                        ' same layout as mode 1.
                        If OrientationMode = 1 Or OrientationMode = 3 Then
                            PrimaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultPrimaryRotationF(e, i, a) = 90
                            SecondaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultSecondaryRotationF(e, i, a) = 0
                            OrientationF(e, i, a) = StringTable.StringTable.LookupString(6296)
                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledF.GetLength(0) - 1) / 2) Then
                                    PrimaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationF(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledF.GetLength(1) - 1) / 2) Then
                                    SecondaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationF(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    PrimaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationF(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    SecondaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationF(e, i, a) = 180
                                End If
                            End If

                        End If
                    Next
                Next

                ' E reverses F's mapping: mode 2 gives primary 90 here, and modes 1 and 3 give
                ' secondary 90.
                For e = 0 To EnabledE.GetLength(0) - 1
                    For i = 0 To EnabledE.GetLength(1) - 1
                        If OrientationMode = 2 Then
                            PrimaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultPrimaryRotationE(e, i, a) = 90
                            SecondaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultSecondaryRotationE(e, i, a) = 0
                            OrientationE(e, i, a) = StringTable.StringTable.LookupString(6296)
                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledE.GetLength(0) - 1) / 2) Then
                                    PrimaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationE(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledE.GetLength(1) - 1) / 2) Then
                                    SecondaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationE(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    PrimaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationE(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    SecondaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationE(e, i, a) = 180
                                End If
                            End If

                        End If


                        ' Secondary-90 layout for E. The row flip and DoubleSided on side 1 both
                        ' give secondary 270, and the column flip and Mirrored both give primary
                        ' 180.
                        If OrientationMode = 1 Or OrientationMode = 3 Then
                            PrimaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultPrimaryRotationE(e, i, a) = 0
                            SecondaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultSecondaryRotationE(e, i, a) = 90
                            OrientationE(e, i, a) = StringTable.StringTable.LookupString(6392)
                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledE.GetLength(0) - 1) / 2) Then
                                    SecondaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationE(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledE.GetLength(1) - 1) / 2) Then
                                    PrimaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationE(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    SecondaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationE(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    PrimaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationE(e, i, a) = 180
                                End If
                            End If
                        End If
                    Next
                Next

                ' D uses the same mapping as F: secondary 90 for mode 2.
                For e = 0 To EnabledD.GetLength(0) - 1
                    For i = 0 To EnabledD.GetLength(1) - 1
                        If OrientationMode = 2 Then
                            PrimaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultPrimaryRotationD(e, i, a) = 0
                            SecondaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultSecondaryRotationD(e, i, a) = 90
                            OrientationD(e, i, a) = StringTable.StringTable.LookupString(6392)
                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledD.GetLength(0) - 1) / 2) Then
                                    SecondaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationD(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledD.GetLength(1) - 1) / 2) Then
                                    PrimaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationD(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    SecondaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationD(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    PrimaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationD(e, i, a) = 180
                                End If
                            End If

                        End If

                        ' Primary-90 layout for D under modes 1 and 3, with the same overrides as
                        ' H's mode-1 layout.
                        If OrientationMode = 1 Or OrientationMode = 3 Then
                            PrimaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultPrimaryRotationD(e, i, a) = 90
                            SecondaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultSecondaryRotationD(e, i, a) = 0
                            OrientationD(e, i, a) = StringTable.StringTable.LookupString(6296)
                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledD.GetLength(0) - 1) / 2) Then
                                    PrimaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationD(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledD.GetLength(1) - 1) / 2) Then
                                    SecondaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationD(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    PrimaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationD(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    SecondaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationD(e, i, a) = 180
                                End If
                            End If
                        End If
                    Next
                Next

                ' A also follows F's mapping.
                For e = 0 To EnabledA.GetLength(0) - 1
                    For i = 0 To EnabledA.GetLength(1) - 1
                        If OrientationMode = 2 Then
                            PrimaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultPrimaryRotationA(e, i, a) = 0
                            SecondaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultSecondaryRotationA(e, i, a) = 90
                            OrientationA(e, i, a) = StringTable.StringTable.LookupString(6392)
                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledA.GetLength(0) - 1) / 2) Then
                                    SecondaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationA(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledA.GetLength(1) - 1) / 2) Then
                                    PrimaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationA(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    SecondaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationA(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    PrimaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationA(e, i, a) = 180
                                End If
                            End If

                        End If


                        If OrientationMode = 1 Or OrientationMode = 3 Then
                            PrimaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultPrimaryRotationA(e, i, a) = 90
                            SecondaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultSecondaryRotationA(e, i, a) = 0
                            OrientationA(e, i, a) = StringTable.StringTable.LookupString(6296)
                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledA.GetLength(0) - 1) / 2) Then
                                    PrimaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationA(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledA.GetLength(1) - 1) / 2) Then
                                    SecondaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationA(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    PrimaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationA(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    SecondaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationA(e, i, a) = 180
                                End If
                            End If

                        End If
                    Next
                Next

                ' C follows F's mapping too.
                For e = 0 To EnabledC.GetLength(0) - 1
                    For i = 0 To EnabledC.GetLength(1) - 1
                        If OrientationMode = 2 Then

                            PrimaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultPrimaryRotationC(e, i, a) = 0
                            SecondaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultSecondaryRotationC(e, i, a) = 90
                            OrientationC(e, i, a) = StringTable.StringTable.LookupString(6392)
                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledC.GetLength(0) - 1) / 2) Then
                                    SecondaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationC(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledC.GetLength(1) - 1) / 2) Then
                                    PrimaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationC(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    SecondaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationC(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    PrimaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationC(e, i, a) = 180
                                End If
                            End If
                        End If


                        If OrientationMode = 1 Or OrientationMode = 3 Then
                            PrimaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultPrimaryRotationC(e, i, a) = 90
                            SecondaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultSecondaryRotationC(e, i, a) = 0
                            OrientationC(e, i, a) = StringTable.StringTable.LookupString(6296)
                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledC.GetLength(0) - 1) / 2) Then
                                    PrimaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationC(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledC.GetLength(1) - 1) / 2) Then
                                    SecondaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationC(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    PrimaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationC(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    SecondaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationC(e, i, a) = 180
                                End If
                            End If
                        End If
                    Next
                Next

                ' B follows E's mapping: primary 90 for mode 2, secondary 90 for modes 1 and 3.
                For e = 0 To EnabledB.GetLength(0) - 1
                    For i = 0 To EnabledB.GetLength(1) - 1
                        If OrientationMode = 2 Then
                            PrimaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultPrimaryRotationB(e, i, a) = 90
                            SecondaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultSecondaryRotationB(e, i, a) = 0
                            OrientationB(e, i, a) = StringTable.StringTable.LookupString(6296)

                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledB.GetLength(0) - 1) / 2) Then
                                    PrimaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationB(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledB.GetLength(1) - 1) / 2) Then
                                    SecondaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationB(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    PrimaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultPrimaryRotationB(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    SecondaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultSecondaryRotationB(e, i, a) = 180
                                End If
                            End If
                        End If

                        If OrientationMode = 1 Or OrientationMode = 3 Then
                            PrimaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                            DefaultPrimaryRotationB(e, i, a) = 0
                            SecondaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = 90
                            DefaultSecondaryRotationB(e, i, a) = 90
                            OrientationB(e, i, a) = StringTable.StringTable.LookupString(6392)
                            If FlipSecondHalfRows = True Then
                                If e > ((EnabledB.GetLength(0) - 1) / 2) Then
                                    SecondaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationB(e, i, a) = 270
                                End If
                            End If
                            If FlipSecondHalfColumns = True Then
                                If i > ((EnabledB.GetLength(1) - 1) / 2) Then
                                    PrimaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationB(e, i, a) = 180
                                End If
                            End If
                            If DoubleSided = True Then
                                If a = 1 Then
                                    SecondaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = 270
                                    DefaultSecondaryRotationB(e, i, a) = 270
                                End If
                            End If
                            If Mirrored = True Then
                                If a = 1 Then
                                    PrimaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = 180
                                    DefaultPrimaryRotationB(e, i, a) = 180
                                End If
                            End If
                        End If
                    Next
                Next
            Next
        Next
        ' After the For loop ends, the loop variable holds 11. Restoring it here returns the
        ' caller's sheet selection unchanged once the method finishes.
        ImpositionState.ActiveSheetIndex = savedSheetIndex
    End Sub
    ''' <summary>
    ''' For each of the ten sheets, exposes each group in turn through the Current arrays and calls
    ''' the main form's summary routine twice, once per side. The group order is H, G, F, E, D, B,
    ''' A, C, each paired with FoldCountHorizontal 1 through 8 in that order. The routine takes no
    ''' arguments, so everything it receives comes through ActiveSheetIndex, FoldCountHorizontal,
    ''' CurrentSide and the Current arrays. That gives 10 × 8 × 2 = 160 calls per run.
    ''' </summary>
    Public Sub SummarizeAllGroups()

        ' These three shared values are overwritten during the pass and saved here. The Current
        ' arrays are not saved, so after return they still refer to group C's arrays.
        Dim savedSheetIndex As Integer = ImpositionState.ActiveSheetIndex
        Dim savedFoldCount As Integer = ImpositionState.FoldCountHorizontal
        Dim savedSide As Integer = CurrentSide

        ' The sheet index is the loop variable itself, so the form routine sees the sheet being
        ' processed through ActiveSheetIndex.
        For ImpositionState.ActiveSheetIndex = 1 To 10

            ' Rebinds every Current array to H's own array objects. Anything the form routine
            ' writes through them lands directly in H's data.
            CurrentColors = ColorsH
            CurrentEnabled = EnabledH
            CurrentPlacements = PlacementsH
            CurrentPrimaryRotation = PrimaryRotationH
            CurrentSecondaryRotation = SecondaryRotationH
            CurrentAuxValues = AuxValuesH
            CurrentDefaultPrimaryRotation = DefaultPrimaryRotationH
            CurrentDefaultSecondaryRotation = DefaultSecondaryRotationH
            CurrentOrientation = OrientationH
            ' 1 pairs with group H; the following blocks use 2 for G and so on up to 8 for C.
            ImpositionState.FoldCountHorizontal = 1
            ' CurrentSide must be set before each call because the routine has no parameter for
            ' the side. Side 0 always runs before side 1.
            CurrentSide = 0
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            CurrentSide = 1
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

            CurrentColors = ColorsG
            CurrentEnabled = EnabledG
            CurrentPlacements = PlacementsG
            CurrentPrimaryRotation = PrimaryRotationG
            CurrentSecondaryRotation = SecondaryRotationG
            CurrentAuxValues = AuxValuesG
            CurrentDefaultPrimaryRotation = DefaultPrimaryRotationG
            CurrentDefaultSecondaryRotation = DefaultSecondaryRotationG
            CurrentOrientation = OrientationG
            ImpositionState.FoldCountHorizontal = 2
            CurrentSide = 0
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            CurrentSide = 1
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

            CurrentColors = ColorsF
            CurrentEnabled = EnabledF
            CurrentPlacements = PlacementsF
            CurrentPrimaryRotation = PrimaryRotationF
            CurrentSecondaryRotation = SecondaryRotationF
            CurrentAuxValues = AuxValuesF
            CurrentDefaultPrimaryRotation = DefaultPrimaryRotationF
            CurrentDefaultSecondaryRotation = DefaultSecondaryRotationF
            CurrentOrientation = OrientationF
            ImpositionState.FoldCountHorizontal = 3
            CurrentSide = 0
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            CurrentSide = 1
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()


            CurrentColors = ColorsE
            CurrentEnabled = EnabledE
            CurrentPlacements = PlacementsE
            CurrentPrimaryRotation = PrimaryRotationE
            CurrentSecondaryRotation = SecondaryRotationE
            CurrentAuxValues = AuxValuesE
            CurrentDefaultPrimaryRotation = DefaultPrimaryRotationE
            CurrentDefaultSecondaryRotation = DefaultSecondaryRotationE
            CurrentOrientation = OrientationE
            ImpositionState.FoldCountHorizontal = 4
            CurrentSide = 0
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            CurrentSide = 1
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

            CurrentColors = ColorsD
            CurrentEnabled = EnabledD
            CurrentPlacements = PlacementsD
            CurrentPrimaryRotation = PrimaryRotationD
            CurrentSecondaryRotation = SecondaryRotationD
            CurrentAuxValues = AuxValuesD
            CurrentDefaultPrimaryRotation = DefaultPrimaryRotationD
            CurrentDefaultSecondaryRotation = DefaultSecondaryRotationD
            CurrentOrientation = OrientationD
            ImpositionState.FoldCountHorizontal = 5
            CurrentSide = 0
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            CurrentSide = 1
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

            ' B comes before A and C here, unlike the A-to-H ordering used by the other methods,
            ' and pairs with FoldCountHorizontal 6.
            CurrentColors = ColorsB
            CurrentEnabled = EnabledB
            CurrentPlacements = PlacementsB
            CurrentPrimaryRotation = PrimaryRotationB
            CurrentSecondaryRotation = SecondaryRotationB
            CurrentAuxValues = AuxValuesB
            CurrentDefaultPrimaryRotation = DefaultPrimaryRotationB
            CurrentDefaultSecondaryRotation = DefaultSecondaryRotationB
            CurrentOrientation = OrientationB
            ImpositionState.FoldCountHorizontal = 6
            CurrentSide = 0
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            CurrentSide = 1
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

            CurrentColors = ColorsA
            CurrentEnabled = EnabledA
            CurrentPlacements = PlacementsA
            CurrentPrimaryRotation = PrimaryRotationA
            CurrentSecondaryRotation = SecondaryRotationA
            CurrentAuxValues = AuxValuesA
            CurrentDefaultPrimaryRotation = DefaultPrimaryRotationA
            CurrentDefaultSecondaryRotation = DefaultSecondaryRotationA
            CurrentOrientation = OrientationA
            ImpositionState.FoldCountHorizontal = 7
            CurrentSide = 0
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            CurrentSide = 1
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

            ' C is processed last in each sheet. It is the group the Current arrays keep pointing
            ' at when the method returns.
            CurrentColors = ColorsC
            CurrentEnabled = EnabledC
            CurrentPlacements = PlacementsC
            CurrentPrimaryRotation = PrimaryRotationC
            CurrentSecondaryRotation = SecondaryRotationC
            CurrentAuxValues = AuxValuesC
            CurrentDefaultPrimaryRotation = DefaultPrimaryRotationC
            CurrentDefaultSecondaryRotation = DefaultSecondaryRotationC
            CurrentOrientation = OrientationC
            ImpositionState.FoldCountHorizontal = 8
            CurrentSide = 0
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            CurrentSide = 1
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

        Next

        ' All three saved values are written back, so callers see their sheet, fold count and side
        ' unchanged after the pass.
        ImpositionState.ActiveSheetIndex = savedSheetIndex
        ImpositionState.FoldCountHorizontal = savedFoldCount
        CurrentSide = savedSide
    End Sub
    ''' <summary>
    ''' Clears unusable placements for every sheet, side and cell of each group, and returns those
    ''' cells to their default rotations. A placement is cleared when its cell is disabled or its
    ''' value exceeds the row count of the DGW_ListaPlikowI grid on the main form. A value equal to
    ''' the row count is kept, so placements count rows from 1 and 0 means none. Every cell left at
    ''' 0 has both rotations copied from the Default arrays.
    ''' </summary>
    Public Sub ResetInvalidPlacements()


        Dim e As Integer = 0
        Dim i As Integer = 0
        Dim a As Integer = 0
        ' ActiveSheetIndex is again the loop variable, so it is saved and restored at the end.
        Dim savedSheetIndex As Integer = ImpositionState.ActiveSheetIndex

        For ImpositionState.ActiveSheetIndex = 1 To 10
            For a = 0 To 1
                ' The bounds come from PlacementsC, but EnabledC is indexed with the same e and i.
                ' The Enabled array must be at least as large in its first two dimensions.
                For e = 0 To PlacementsC.GetLength(0) - 1
                    For i = 0 To PlacementsC.GetLength(1) - 1
                        ' The enabled check runs first, so a disabled cell always reaches the zero
                        ' test below and gets its default rotations back.
                        If EnabledC(e, i, a) = False Then
                            PlacementsC(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If
                        ' Worked example with 3 grid rows: placement 4 becomes 0 and its rotations
                        ' reset, while placement 3 is kept along with its rotations. A negative
                        ' value is neither above the count nor 0, so it and its rotations stay
                        ' unchanged.
                        If PlacementsC(e, i, a, ImpositionState.ActiveSheetIndex) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then
                            PlacementsC(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If

                        ' Runs for every zero placement, not just ones cleared on this call, so
                        ' any rotation set on an empty cell is replaced by the default each time.
                        ' If InitializeRotations has not run, the defaults are Integer zeros.
                        If PlacementsC(e, i, a, ImpositionState.ActiveSheetIndex) = 0 Then
                            SecondaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultSecondaryRotationC(e, i, a)
                            PrimaryRotationC(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultPrimaryRotationC(e, i, a)
                        End If
                    Next
                Next


                ' Same three steps for A. The group order does not affect the result, because each
                ' group reads and writes only its own arrays.
                For e = 0 To PlacementsA.GetLength(0) - 1
                    For i = 0 To PlacementsA.GetLength(1) - 1
                        If EnabledA(e, i, a) = False Then
                            PlacementsA(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If
                        If PlacementsA(e, i, a, ImpositionState.ActiveSheetIndex) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then
                            PlacementsA(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If

                        If PlacementsA(e, i, a, ImpositionState.ActiveSheetIndex) = 0 Then
                            PrimaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultPrimaryRotationA(e, i, a)
                            SecondaryRotationA(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultSecondaryRotationA(e, i, a)
                        End If
                    Next
                Next
                For e = 0 To PlacementsB.GetLength(0) - 1
                    For i = 0 To PlacementsB.GetLength(1) - 1
                        If EnabledB(e, i, a) = False Then
                            PlacementsB(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If
                        If PlacementsB(e, i, a, ImpositionState.ActiveSheetIndex) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then
                            PlacementsB(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If

                        If PlacementsB(e, i, a, ImpositionState.ActiveSheetIndex) = 0 Then
                            SecondaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultSecondaryRotationB(e, i, a)
                            PrimaryRotationB(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultPrimaryRotationB(e, i, a)
                        End If
                    Next
                Next
                For e = 0 To PlacementsD.GetLength(0) - 1
                    For i = 0 To PlacementsD.GetLength(1) - 1
                        If EnabledD(e, i, a) = False Then
                            PlacementsD(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If
                        If PlacementsD(e, i, a, ImpositionState.ActiveSheetIndex) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then
                            PlacementsD(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If

                        If PlacementsD(e, i, a, ImpositionState.ActiveSheetIndex) = 0 Then
                            SecondaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultSecondaryRotationD(e, i, a)
                            PrimaryRotationD(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultPrimaryRotationD(e, i, a)
                        End If
                    Next
                Next
                For e = 0 To PlacementsE.GetLength(0) - 1
                    For i = 0 To PlacementsE.GetLength(1) - 1
                        If EnabledE(e, i, a) = False Then
                            PlacementsE(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If
                        If PlacementsE(e, i, a, ImpositionState.ActiveSheetIndex) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then
                            PlacementsE(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If

                        If PlacementsE(e, i, a, ImpositionState.ActiveSheetIndex) = 0 Then
                            SecondaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultSecondaryRotationE(e, i, a)
                            PrimaryRotationE(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultPrimaryRotationE(e, i, a)
                        End If
                    Next
                Next
                For e = 0 To PlacementsF.GetLength(0) - 1
                    For i = 0 To PlacementsF.GetLength(1) - 1
                        If EnabledF(e, i, a) = False Then
                            PlacementsF(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If
                        If PlacementsF(e, i, a, ImpositionState.ActiveSheetIndex) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then
                            PlacementsF(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If

                        If PlacementsF(e, i, a, ImpositionState.ActiveSheetIndex) = 0 Then
                            SecondaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultSecondaryRotationF(e, i, a)
                            PrimaryRotationF(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultPrimaryRotationF(e, i, a)
                        End If
                    Next
                Next
                For e = 0 To PlacementsG.GetLength(0) - 1
                    For i = 0 To PlacementsG.GetLength(1) - 1
                        If EnabledG(e, i, a) = False Then
                            PlacementsG(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If
                        If PlacementsG(e, i, a, ImpositionState.ActiveSheetIndex) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then
                            PlacementsG(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If

                        If PlacementsG(e, i, a, ImpositionState.ActiveSheetIndex) = 0 Then
                            SecondaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultSecondaryRotationG(e, i, a)
                            PrimaryRotationG(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultPrimaryRotationG(e, i, a)
                        End If
                    Next
                Next
                ' H is last, with the same clearing and restoring steps as every other group.
                For e = 0 To PlacementsH.GetLength(0) - 1
                    For i = 0 To PlacementsH.GetLength(1) - 1
                        If EnabledH(e, i, a) = False Then
                            PlacementsH(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If
                        If PlacementsH(e, i, a, ImpositionState.ActiveSheetIndex) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then
                            PlacementsH(e, i, a, ImpositionState.ActiveSheetIndex) = 0
                        End If

                        If PlacementsH(e, i, a, ImpositionState.ActiveSheetIndex) = 0 Then
                            SecondaryRotationH(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultSecondaryRotationH(e, i, a)
                            PrimaryRotationH(e, i, a, ImpositionState.ActiveSheetIndex) = DefaultPrimaryRotationH(e, i, a)
                        End If
                    Next
                Next
            Next
        Next
        ' Restores the caller's sheet selection, which the loop left at 11.
        ImpositionState.ActiveSheetIndex = savedSheetIndex

    End Sub
End Module
End Namespace
