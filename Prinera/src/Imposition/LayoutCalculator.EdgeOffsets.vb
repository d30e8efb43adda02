' Reads one row of page rotations from the main form's grid into the working layout arrays, then
' turns those rotations into bleed offsets for the cells on the four borders of the layout.
' LoadGridColumn fills HalfLayoutA from DataGridView_Obroty_M and, when decorations or
' ForceSecondaryGrid are on, fills HalfLayoutB from ScratchGrid; it also rewrites shortened
' rotation codes. UpdateEdgeOffsets should run after it, because it only recognises 0, 90, 180 and
' 270 in HalfLayoutA. The offset arrays live on ImpositionState and are rebuilt on every call,
' with cell k stored at indices 2k-1 and 2k and index 0 unused. Two string helpers return their
' argument unchanged.
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport
Namespace Imposition
Partial Module LayoutCalculator
    ''' <summary>
    ''' Copies the rotations of grid row rowIndex into HalfLayoutA in a shape set by GroupSize: 16
    ''' gives 4 rows by 2 columns, 12 gives 3 by 2, 8 gives 2 by 2, 4 gives 2 rows in column 1, and
    ''' 2 gives one cell. Any other GroupSize writes no cells but still runs the rewrite loop. Each
    ''' cell takes every second grid column. The first index runs fastest, so column 1 of the layout
    ''' fills before column 2.
    ''' </summary>
    Public Sub LoadGridColumn(ByVal rowIndex As Integer)
        If SettingsExporter.DecorationsEnabled = True Or ForceSecondaryGrid = True Then
            ' ReDim without Preserve clears everything HalfLayoutB held before. Its upper bounds
            ' equal A's lengths, so any index that is valid in A is also valid in B. When the
            ' condition is false, B keeps its old contents.
            ReDim HalfLayoutB(HalfLayoutA.GetLength(0), HalfLayoutA.GetLength(1))
        End If
        ' Example: grid columns 0, 2, 4 and 6 fill rows 1 to 4 of layout column 1, and columns 8
        ' to 14 fill layout column 2.
        If GroupSize = 16 Then
            HalfLayoutA(1, 1) = Form_Glowna.DataGridView_Obroty_M.Item(0, rowIndex).Value
            HalfLayoutA(2, 1) = Form_Glowna.DataGridView_Obroty_M.Item(2, rowIndex).Value
            HalfLayoutA(3, 1) = Form_Glowna.DataGridView_Obroty_M.Item(4, rowIndex).Value
            HalfLayoutA(4, 1) = Form_Glowna.DataGridView_Obroty_M.Item(6, rowIndex).Value
            HalfLayoutA(1, 2) = Form_Glowna.DataGridView_Obroty_M.Item(8, rowIndex).Value
            HalfLayoutA(2, 2) = Form_Glowna.DataGridView_Obroty_M.Item(10, rowIndex).Value
            HalfLayoutA(3, 2) = Form_Glowna.DataGridView_Obroty_M.Item(12, rowIndex).Value
            HalfLayoutA(4, 2) = Form_Glowna.DataGridView_Obroty_M.Item(14, rowIndex).Value
            If SettingsExporter.DecorationsEnabled = True Or ForceSecondaryGrid = True Then
                ' B takes consecutive ScratchGrid entries starting at 5, in the same cell order as
                ' A. Here that means entries 5 through 12.
                HalfLayoutB(1, 1) = ScratchGrid(5, rowIndex)
                HalfLayoutB(2, 1) = ScratchGrid(6, rowIndex)
                HalfLayoutB(3, 1) = ScratchGrid(7, rowIndex)
                HalfLayoutB(4, 1) = ScratchGrid(8, rowIndex)
                HalfLayoutB(1, 2) = ScratchGrid(9, rowIndex)
                HalfLayoutB(2, 2) = ScratchGrid(10, rowIndex)
                HalfLayoutB(3, 2) = ScratchGrid(11, rowIndex)
                HalfLayoutB(4, 2) = ScratchGrid(12, rowIndex)
            End If
        End If
        If GroupSize = 12 Then
            HalfLayoutA(1, 1) = Form_Glowna.DataGridView_Obroty_M.Item(0, rowIndex).Value
            HalfLayoutA(2, 1) = Form_Glowna.DataGridView_Obroty_M.Item(2, rowIndex).Value
            HalfLayoutA(3, 1) = Form_Glowna.DataGridView_Obroty_M.Item(4, rowIndex).Value
            HalfLayoutA(1, 2) = Form_Glowna.DataGridView_Obroty_M.Item(6, rowIndex).Value
            HalfLayoutA(2, 2) = Form_Glowna.DataGridView_Obroty_M.Item(8, rowIndex).Value
            HalfLayoutA(3, 2) = Form_Glowna.DataGridView_Obroty_M.Item(10, rowIndex).Value
            If SettingsExporter.DecorationsEnabled = True Or ForceSecondaryGrid = True Then
                HalfLayoutB(1, 1) = ScratchGrid(5, rowIndex)
                HalfLayoutB(2, 1) = ScratchGrid(6, rowIndex)
                HalfLayoutB(3, 1) = ScratchGrid(7, rowIndex)
                HalfLayoutB(1, 2) = ScratchGrid(8, rowIndex)
                HalfLayoutB(2, 2) = ScratchGrid(9, rowIndex)
                HalfLayoutB(3, 2) = ScratchGrid(10, rowIndex)
            End If
        End If
        If GroupSize = 8 Then
            HalfLayoutA(1, 1) = Form_Glowna.DataGridView_Obroty_M.Item(0, rowIndex).Value
            HalfLayoutA(2, 1) = Form_Glowna.DataGridView_Obroty_M.Item(2, rowIndex).Value
            HalfLayoutA(1, 2) = Form_Glowna.DataGridView_Obroty_M.Item(4, rowIndex).Value
            HalfLayoutA(2, 2) = Form_Glowna.DataGridView_Obroty_M.Item(6, rowIndex).Value
            If SettingsExporter.DecorationsEnabled = True Or ForceSecondaryGrid = True Then
                HalfLayoutB(1, 1) = ScratchGrid(5, rowIndex)
                HalfLayoutB(2, 1) = ScratchGrid(6, rowIndex)
                HalfLayoutB(1, 2) = ScratchGrid(7, rowIndex)
                HalfLayoutB(2, 2) = ScratchGrid(8, rowIndex)
            End If
        End If
        ' Both cells sit in layout column 1, so this shape has a single column.
        If GroupSize = 4 Then
            HalfLayoutA(1, 1) = Form_Glowna.DataGridView_Obroty_M.Item(0, rowIndex).Value
            HalfLayoutA(2, 1) = Form_Glowna.DataGridView_Obroty_M.Item(2, rowIndex).Value
            If SettingsExporter.DecorationsEnabled = True Or ForceSecondaryGrid = True Then
                HalfLayoutB(1, 1) = ScratchGrid(5, rowIndex)
                HalfLayoutB(2, 1) = ScratchGrid(6, rowIndex)
            End If
        End If
        If GroupSize = 2 Then
            HalfLayoutA(1, 1) = Form_Glowna.DataGridView_Obroty_M.Item(0, rowIndex).Value
            If SettingsExporter.DecorationsEnabled = True Or ForceSecondaryGrid = True Then
                HalfLayoutB(1, 1) = ScratchGrid(5, rowIndex)
            End If
        End If
        ' Walks CurrentMode rows by ColumnCount columns, so both must fit A's bounds. Cells
        ' outside the block filled above are visited too and keep their old values. The codes 91,
        ' 27 and 18 become 90, 270 and 180. Without this rewrite, those cells would match no case
        ' in UpdateEdgeOffsets and get zero offsets.
        For i As Integer = 1 To ColumnCount
            For j As Integer = 1 To CurrentMode
                If HalfLayoutA(j, i) = 91 Then HalfLayoutA(j, i) = 90
                If HalfLayoutA(j, i) = 27 Then HalfLayoutA(j, i) = 270
                If HalfLayoutA(j, i) = 18 Then HalfLayoutA(j, i) = 180
                If HalfLayoutA(j, i) = 0 Then HalfLayoutA(j, i) = 0
                ' B is rewritten only under the same condition that rebuilt and filled it above.
                If SettingsExporter.DecorationsEnabled = True Or ForceSecondaryGrid = True Then
                    If HalfLayoutB(j, i) = 91 Then HalfLayoutB(j, i) = 90
                    If HalfLayoutB(j, i) = 27 Then HalfLayoutB(j, i) = 270
                    If HalfLayoutB(j, i) = 18 Then HalfLayoutB(j, i) = 180
                    If HalfLayoutB(j, i) = 0 Then HalfLayoutB(j, i) = 0
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' For each border cell, picks which two of the four bleed values go on its two sides along
    ''' that border. The choice uses the cell's rotation and, for some rotations, whether
    ''' ContributionTable at the same cell is even. Column 1 goes to NineCellOffsetsA, column
    ''' ColumnCount to NineCellOffsetsB, row 1 to StripOffsets, and row CurrentMode to
    ''' NineCellOffsetsC.
    ''' </summary>
    Public Sub UpdateEdgeOffsets()
        ' The arrays are new on every call, with length 2n+1. A cell whose rotation matches no
        ' case keeps 0 in both of its entries.
        ImpositionState.NineCellOffsetsA = New Single(CurrentMode * 2) {}
        ImpositionState.StripOffsets = New Single(ColumnCount * 2) {}
        ImpositionState.NineCellOffsetsB = New Single(CurrentMode * 2) {}
        ImpositionState.NineCellOffsetsC = New Single(ColumnCount * 2) {}

        ' The control values are Decimal and are narrowed to Single here.
        Dim bleedBottom As Single = Form_Glowna.NUD_Sd_m.Value
        Dim bleedTop As Single = Form_Glowna.NUD_Sg_m.Value
        Dim bleedInner As Single = Form_Glowna.NUD_Sw_m.Value
        Dim bleedOuter As Single = Form_Glowna.NUD_Sz_m.Value
        ' Down column 1, rotations 90 and 270 use bleedBottom and bleedTop, while 0 and 180 choose
        ' between inner and outer by parity. Example: j=2, rotation 0, ContributionTable(2,1)=3
        ' (odd) gives index 3 bleedInner and index 4 bleedOuter; a value of 4 swaps them. A
        ' negative odd value gives Mod -1, so it also takes the Else branch.
        For j As Integer = 1 To CurrentMode
            Select Case HalfLayoutA(j, 1)
                Case 90
                    ImpositionState.NineCellOffsetsA(j * 2 - 1) = bleedBottom
                    ImpositionState.NineCellOffsetsA(j * 2) = bleedTop
                Case 270
                    ImpositionState.NineCellOffsetsA(j * 2 - 1) = bleedTop
                    ImpositionState.NineCellOffsetsA(j * 2) = bleedBottom
                Case 0
                    If ContributionTable(j, 1) Mod 2 = 0 Then
                        ImpositionState.NineCellOffsetsA(j * 2 - 1) = bleedOuter
                        ImpositionState.NineCellOffsetsA(j * 2) = bleedInner
                    Else
                        ImpositionState.NineCellOffsetsA(j * 2 - 1) = bleedInner
                        ImpositionState.NineCellOffsetsA(j * 2) = bleedOuter
                    End If
                Case 180
                    If ContributionTable(j, 1) Mod 2 = 0 Then
                        ImpositionState.NineCellOffsetsA(j * 2 - 1) = bleedInner
                        ImpositionState.NineCellOffsetsA(j * 2) = bleedOuter
                    Else
                        ImpositionState.NineCellOffsetsA(j * 2 - 1) = bleedOuter
                        ImpositionState.NineCellOffsetsA(j * 2) = bleedInner
                    End If
            End Select
        Next

        ' Same mapping as column 1, applied to the last column. When ColumnCount is 1, both arrays
        ' describe the same cells and hold equal values.
        For j As Integer = 1 To CurrentMode
            Select Case HalfLayoutA(j, ColumnCount)
                Case 90
                    ImpositionState.NineCellOffsetsB(j * 2 - 1) = bleedBottom
                    ImpositionState.NineCellOffsetsB(j * 2) = bleedTop
                Case 270
                    ImpositionState.NineCellOffsetsB(j * 2 - 1) = bleedTop
                    ImpositionState.NineCellOffsetsB(j * 2) = bleedBottom
                Case 0
                    If ContributionTable(j, ColumnCount) Mod 2 = 0 Then
                        ImpositionState.NineCellOffsetsB(j * 2 - 1) = bleedOuter
                        ImpositionState.NineCellOffsetsB(j * 2) = bleedInner
                    Else
                        ImpositionState.NineCellOffsetsB(j * 2 - 1) = bleedInner
                        ImpositionState.NineCellOffsetsB(j * 2) = bleedOuter
                    End If
                Case 180
                    If ContributionTable(j, ColumnCount) Mod 2 = 0 Then
                        ImpositionState.NineCellOffsetsB(j * 2 - 1) = bleedInner
                        ImpositionState.NineCellOffsetsB(j * 2) = bleedOuter
                    Else
                        ImpositionState.NineCellOffsetsB(j * 2 - 1) = bleedOuter
                        ImpositionState.NineCellOffsetsB(j * 2) = bleedInner
                    End If
            End Select
        Next

        ' Along row 1 the roles flip: 90 and 270 choose inner or outer by parity, while 0 and 180
        ' use top and bottom. Rotation 0 puts bleedTop at 2i-1 and bleedBottom at 2i; 180 reverses
        ' that pair.
        For i As Integer = 1 To ColumnCount
            Select Case HalfLayoutA(1, i)
                Case 90
                    If ContributionTable(1, i) Mod 2 = 0 Then
                        ImpositionState.StripOffsets(i * 2 - 1) = bleedOuter
                        ImpositionState.StripOffsets(i * 2) = bleedInner
                    Else
                        ImpositionState.StripOffsets(i * 2 - 1) = bleedInner
                        ImpositionState.StripOffsets(i * 2) = bleedOuter
                    End If
                Case 270
                    If ContributionTable(1, i) Mod 2 = 0 Then
                        ImpositionState.StripOffsets(i * 2 - 1) = bleedInner
                        ImpositionState.StripOffsets(i * 2) = bleedOuter
                    Else
                        ImpositionState.StripOffsets(i * 2 - 1) = bleedOuter
                        ImpositionState.StripOffsets(i * 2) = bleedInner
                    End If
                Case 0
                    ImpositionState.StripOffsets(i * 2) = bleedBottom
                    ImpositionState.StripOffsets(i * 2 - 1) = bleedTop
                Case 180
                    ImpositionState.StripOffsets(i * 2) = bleedTop
                    ImpositionState.StripOffsets(i * 2 - 1) = bleedBottom
            End Select
        Next
        ' Same mapping as row 1, applied to row CurrentMode. When CurrentMode is 1 the result
        ' equals StripOffsets.
        For i As Integer = 1 To ColumnCount
            Select Case HalfLayoutA(CurrentMode, i)
                Case 90
                    If ContributionTable(CurrentMode, i) Mod 2 = 0 Then
                        ImpositionState.NineCellOffsetsC(i * 2 - 1) = bleedOuter
                        ImpositionState.NineCellOffsetsC(i * 2) = bleedInner
                    Else
                        ImpositionState.NineCellOffsetsC(i * 2 - 1) = bleedInner
                        ImpositionState.NineCellOffsetsC(i * 2) = bleedOuter
                    End If
                Case 270
                    If ContributionTable(CurrentMode, i) Mod 2 = 0 Then
                        ImpositionState.NineCellOffsetsC(i * 2 - 1) = bleedInner
                        ImpositionState.NineCellOffsetsC(i * 2) = bleedOuter
                    Else
                        ImpositionState.NineCellOffsetsC(i * 2 - 1) = bleedOuter
                        ImpositionState.NineCellOffsetsC(i * 2) = bleedInner
                    End If
                Case 0
                    ImpositionState.NineCellOffsetsC(i * 2) = bleedBottom
                    ImpositionState.NineCellOffsetsC(i * 2 - 1) = bleedTop
                Case 180
                    ImpositionState.NineCellOffsetsC(i * 2) = bleedTop
                    ImpositionState.NineCellOffsetsC(i * 2 - 1) = bleedBottom
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Returns the very string reference it receives, and Nothing when given Nothing.
    ''' </summary>
    Public Function CloneText(ByVal text As String) As String
        Dim result As String = text
        result = text
        Return result
    End Function
    ''' <summary>
    ''' Behaves exactly like CloneText and returns the argument itself.
    ''' </summary>
    Public Function DuplicateString(ByVal text As String) As String
        Dim result As String = text
        result = text
        Return result
    End Function
End Module
End Namespace
