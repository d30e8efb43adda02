' Sets the module's status appearance from d. Four palette slots become gold shades, then
' StackIndex, WatermarkImagePath and WatermarkColorName are taken from lookup-table strings,
' chosen by which table entry ImpositionState.BlankCellText equals and which case d matches. A
' second set of choices runs only while the main form's BI_StronyPowielone check box is ticked,
' and because it runs later it overrides the first when both match. CurrentMode and ColumnCount
' are reset at the end of every call.
Imports App.Geometry

Namespace Imposition
Partial Module LayoutCalculator

    ''' <summary>
    ''' Each Select Case applies only its first matching case; if d matches no case in any block,
    ''' the three ImpositionState fields keep the values they had before the call.
    ''' </summary>
    Public Sub ApplyStatus(ByVal d As String)
        ' Slots 1 to 4 are overwritten on every call, before any branch, so the colours change
        ' even when d matches nothing; the other slots are left untouched.
        ColorPalette(1) = Color.Gold
        ColorPalette(2) = Color.Gold
        ColorPalette(3) = Color.Goldenrod
        ColorPalette(4) = Color.Goldenrod

        ' This block and the next test BlankCellText against two different table entries, so at
        ' most one of them runs unless both entries hold the same text.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
            Select Case d
                Case StringTable.StringTable.LookupString(76194)
                    ImpositionState.StackIndex = 0
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(107964)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(107990)
                Case StringTable.StringTable.LookupString(76204)
                    ImpositionState.StackIndex = 0
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108016)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108042)
            End Select
        End If

        ' Compared with the block above, this one accepts two more d cases, and only those two set
        ' StackIndex to 90 instead of 0.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
            Select Case d
                Case StringTable.StringTable.LookupString(76194)
                    ImpositionState.StackIndex = 0
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(107964)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(107990)
                Case StringTable.StringTable.LookupString(76204)
                    ImpositionState.StackIndex = 0
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108016)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108042)
                Case StringTable.StringTable.LookupString(76114)
                    ImpositionState.StackIndex = 90
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(107964)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108068)
                Case StringTable.StringTable.LookupString(76154)
                    ImpositionState.StackIndex = 90
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108016)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108094)
            End Select
        End If


        ' This runs after the unconditional blocks, so a match here replaces the StackIndex, path
        ' and colour chosen above; when the box is clear, those earlier values stand.
        If Form_Glowna.BI_StronyPowielone.Checked Then
            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                Select Case d
                    Case StringTable.StringTable.LookupString(77282)
                        ImpositionState.StackIndex = 0
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108120)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108146)
                    Case StringTable.StringTable.LookupString(77304)
                        ImpositionState.StackIndex = 0
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108120)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(107990)
                    Case StringTable.StringTable.LookupString(77326)
                        ImpositionState.StackIndex = 0
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108120)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108172)
                End Select
            End If
            ' Under this BlankCellText value the first two cases give StackIndex 90 and the last
            ' two give 0, unlike the block above where every case gives 0.
            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                Select Case d
                    Case StringTable.StringTable.LookupString(77282)
                        ImpositionState.StackIndex = 90
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108120)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108094)
                    Case StringTable.StringTable.LookupString(77304)
                        ImpositionState.StackIndex = 90
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108120)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108198)
                    Case StringTable.StringTable.LookupString(77326)
                        ImpositionState.StackIndex = 0
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108120)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108146)
                    Case StringTable.StringTable.LookupString(101782)
                        ImpositionState.StackIndex = 0
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108120)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108172)

                End Select
            End If
        End If

        ' Both assignments follow all the branches, so each call leaves CurrentMode at 2 and
        ' ColumnCount at 1 regardless of d or the check box.
        CurrentMode = 2
        ColumnCount = 1


    End Sub

End Module
End Namespace
