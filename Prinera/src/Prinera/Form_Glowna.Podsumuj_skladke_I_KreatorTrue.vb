' Recolours the placement grid of the active sheet and then refreshes the sheet summary caption
' and the imposition buttons. Up to five passes run in a fixed order, each gated by its own flag.
' They walk four-dimensional arrays indexed (i, j, side, sheet) and write CurrentColors and
' CurrentAuxValues at ImpositionState.ActiveSheetIndex, so when several flags are set a later pass
' overwrites what an earlier one wrote. Colours come from ImpositionState.PaletteColors by
' placement number. Rotation values come from comparing two numeric columns of the
' DGW_ListaPlikowI row for that placement. After the passes, Przenumeruj runs, then finished pages
' are counted into SettingsExport.SettingsExporter.MergeCount, which drives the caption and the
' button states.
Imports App.Geometry
Imports KeyHandling.SheetData

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Preconditions: every positive placement p on the active sheet must be a valid 1-based row of
    ''' DGW_ListaPlikowI, with cells in columns 3 and 4 that CSng can convert, or the call throws.
    ''' CurrentEnabled, CurrentOrientation, CurrentColors and the rotation arrays must have the same
    ''' i and j bounds as CurrentPlacements. Cells whose CurrentEnabled flag is False are never read
    ''' as sources of their own colour, but a mirror pass can still write into them as partners.
    ''' </summary>
    Public Sub Podsumuj_skladke_I_KreatorTrue()
        ' i and j are the grid indexes in every pass; i is reused at the end as the 1..10 page
        ' counter.
        Dim i, j As Integer

        '=============================================
        If OptionFlag1 Then
            'odwrucenie arkuszy
            For j = 0 To CurrentPlacements.GetLength(1) - 1
                ' j is the outer loop and i the inner one, so within one j every i is visited in
                ' ascending order; the mirror passes below depend on this order.
                For i = 0 To CurrentPlacements.GetLength(0) - 1
                    ' Disabled cells on side 0 are skipped entirely in this pass, keeping their
                    ' previous colour and rotation value.
                    If CurrentEnabled(i, j, 0) = True Then
                        ' Only a positive placement counts as occupied here; zero or negative
                        ' falls to the White branch.
                        If CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) > 0 Then
                            ' The palette index wraps every 25 placements: for placement 1 it is
                            ' (0 Mod 25) + 1 = 1, for 25 it is 25, and for 27 it is (26 Mod 25) +
                            ' 1 = 2. So PaletteColors must accept indexes 1 to 25.
                            CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = ImpositionState.PaletteColors((CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1) Mod 25 + 1)
                            ' Both orientation strings lead to the same rule. A cell whose
                            ' orientation matches neither keeps its previous CurrentAuxValues
                            ' entry.
                            If CurrentOrientation(i, j, 0) = StringTable.LookupString(6392) Then
                                ' Row p - 1 of DGW_ListaPlikowI belongs to placement p. If column
                                ' 3 is not greater than column 4 the primary rotation is used,
                                ' otherwise the secondary one. For example, 210 vs 297 gives
                                ' primary, 297 vs 210 gives secondary, and a tie goes to primary.
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentPrimaryRotation(i, j, 0, ImpositionState.ActiveSheetIndex)
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentSecondaryRotation(i, j, 0, ImpositionState.ActiveSheetIndex)
                            End If
                            If CurrentOrientation(i, j, 0) = StringTable.LookupString(6296) Then
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentPrimaryRotation(i, j, 0, ImpositionState.ActiveSheetIndex)
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentSecondaryRotation(i, j, 0, ImpositionState.ActiveSheetIndex)
                            End If
                        Else
                            ' An empty enabled cell is painted White; its rotation value is left
                            ' untouched.
                            CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = Color.White
                        End If
                    End If
                Next
            Next
        End If

        ' Pairs cell i with cell N - 1 - i along the first index on side 0, where N is
        ' CurrentPlacements.GetLength(0), so the two halves share colours.
        If FlipSecondHalfRows Then
            'odwrucenie arkuszy
            For j = 0 To CurrentPlacements.GetLength(1) - 1
                ' The half test below uses "/", which is floating-point division in Visual Basic,
                ' so an odd N leaves its middle index in the second half.
                For i = 0 To CurrentPlacements.GetLength(0) - 1
                    If CurrentEnabled(i, j, 0) = True Then
                        If CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) > 0 Then
                            ' First-half test. For N = 4, N / 2 - 1 = 1, so i = 0 and 1 pair with
                            ' 3 and 2. For N = 5, the limit is 1.5, so i = 0 and 1 pair with 4 and
                            ' 3, and the middle i = 2 counts as second half and pairs with itself.
                            If i <= CurrentPlacements.GetLength(0) / 2 - 1 Then
                                CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = ImpositionState.PaletteColors((CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1) Mod 25 + 1)
                                ' The partner is written whether or not it is enabled or occupied,
                                ' so an occupied first-half cell imposes its colour on the
                                ' mirrored cell.
                                CurrentColors(CurrentPlacements.GetLength(0) - i - 1, j, 0, ImpositionState.ActiveSheetIndex) = CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex)
                            End If
                            ' A placed second-half cell normally already holds the colour pushed
                            ' by its first-half partner, which came earlier in the same j. Only if
                            ' it is still White does it take its own palette colour and push that
                            ' back to the partner. This is the case when the partner is empty,
                            ' disabled, or is the cell itself.
                            If i > CurrentPlacements.GetLength(0) / 2 - 1 AndAlso (CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = Color.White Or CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = Color.White) Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = ImpositionState.PaletteColors((CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1) Mod 25 + 1) : CurrentColors(CurrentPlacements.GetLength(0) - 1 - i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex)

                            ' The rotation choice is the same as in the first pass and applies to
                            ' every placed cell, whichever half it is in.
                            If CurrentOrientation(i, j, 0) = StringTable.LookupString(6392) Then
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentPrimaryRotation(i, j, 0, ImpositionState.ActiveSheetIndex)
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentSecondaryRotation(i, j, 0, ImpositionState.ActiveSheetIndex)
                            End If
                            If CurrentOrientation(i, j, 0) = StringTable.LookupString(6296) Then
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentPrimaryRotation(i, j, 0, ImpositionState.ActiveSheetIndex)
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentSecondaryRotation(i, j, 0, ImpositionState.ActiveSheetIndex)
                            End If
                        Else
                            ' An empty first-half cell copies its partner's colour if the
                            ' partner's placement is non-zero, else it becomes White. The partner
                            ' has a higher i and has not yet been visited in this pass, so the
                            ' copied colour is whatever it holds at that moment.
                            If i <= CurrentPlacements.GetLength(0) / 2 - 1 Then
                                ' Here any non-zero partner placement, negative included, counts
                                ' as occupied, unlike the "> 0" test used for the cell itself.
                                If CurrentPlacements(CurrentPlacements.GetLength(0) - i - 1, j, 0, ImpositionState.ActiveSheetIndex) = 0 Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = Color.White
                                If CurrentPlacements(CurrentPlacements.GetLength(0) - i - 1, j, 0, ImpositionState.ActiveSheetIndex) <> 0 Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentColors(CurrentPlacements.GetLength(0) - i - 1, j, 0, ImpositionState.ActiveSheetIndex)
                            End If

                            ' An empty second-half cell copies from a first-half partner that has
                            ' already been visited in this j, so it picks up that partner's colour
                            ' from this pass.
                            If i > CurrentPlacements.GetLength(0) / 2 - 1 Then
                                If CurrentPlacements(CurrentPlacements.GetLength(0) - 1 - i, j, 0, ImpositionState.ActiveSheetIndex) = 0 Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = Color.White
                                If CurrentPlacements(CurrentPlacements.GetLength(0) - 1 - i, j, 0, ImpositionState.ActiveSheetIndex) <> 0 Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentColors(CurrentPlacements.GetLength(0) - 1 - i, j, 0, ImpositionState.ActiveSheetIndex)
                            End If


                        End If
                    End If
                Next
            Next
        End If
        '=============================================
        If DoubleSided Then
            'odwrucenie arkuszy
            For j = 0 To CurrentPlacements.GetLength(1) - 1
                ' Only the side in CurrentSide (0 or 1) is walked; the other side is written only
                ' as the mirrored partner. The partner of (i, j) is (N - 1 - i, j) on the opposite
                ' side.
                For i = 0 To CurrentPlacements.GetLength(0) - 1
                    ' CurrentEnabled is checked on the current side, so a disabled cell neither
                    ' sets its own colour nor pushes it across.
                    If CurrentEnabled(i, j, CurrentSide) = True Then
                        If CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) > 0 Then
                            ' Side 0 is the source side: a placed cell always takes its palette
                            ' colour.
                            If CurrentSide = 0 Then CurrentColors(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = ImpositionState.PaletteColors((CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1) Mod 25 + 1)
                            ' Math.Abs(1 - CurrentSide) gives the opposite side: 1 when
                            ' CurrentSide is 0 and 0 when it is 1. Here it is always side 1, which
                            ' receives the colour at the mirrored i.
                            If CurrentSide = 0 Then CurrentColors(CurrentPlacements.GetLength(0) - i - 1, j, Math.Abs(1 - CurrentSide), ImpositionState.ActiveSheetIndex) = CurrentColors(i, j, CurrentSide, ImpositionState.ActiveSheetIndex)
                            ' On side 1 a placed cell keeps any colour already pushed from side 0.
                            ' Only a White cell takes its own palette colour and pushes it to the
                            ' mirrored side-0 cell.
                            If (CurrentSide = 1) AndAlso (CurrentColors(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = Color.White Or CurrentColors(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = Color.White) Then CurrentColors(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = ImpositionState.PaletteColors((CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1) Mod 25 + 1) : CurrentColors(CurrentPlacements.GetLength(0) - 1 - i, j, Math.Abs(1 - CurrentSide), ImpositionState.ActiveSheetIndex) = CurrentColors(i, j, CurrentSide, ImpositionState.ActiveSheetIndex)

                            ' Rotation values are chosen on the current side with the same
                            ' column-3 versus column-4 rule as the earlier passes.
                            If CurrentOrientation(i, j, CurrentSide) = StringTable.LookupString(6392) Then
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = CurrentPrimaryRotation(i, j, CurrentSide, ImpositionState.ActiveSheetIndex)
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = CurrentSecondaryRotation(i, j, CurrentSide, ImpositionState.ActiveSheetIndex)
                            End If
                            If CurrentOrientation(i, j, CurrentSide) = StringTable.LookupString(6296) Then
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = CurrentPrimaryRotation(i, j, CurrentSide, ImpositionState.ActiveSheetIndex)
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = CurrentSecondaryRotation(i, j, CurrentSide, ImpositionState.ActiveSheetIndex)
                            End If
                        Else
                            ' An empty side-0 cell copies the colour of the mirrored side-1 cell
                            ' when that cell's placement is non-zero, and otherwise becomes White.
                            If CurrentSide = 0 Then
                                If CurrentPlacements(CurrentPlacements.GetLength(0) - i - 1, j, 1, ImpositionState.ActiveSheetIndex) = 0 Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = Color.White
                                If CurrentPlacements(CurrentPlacements.GetLength(0) - i - 1, j, 1, ImpositionState.ActiveSheetIndex) <> 0 Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentColors(CurrentPlacements.GetLength(0) - i - 1, j, 1, ImpositionState.ActiveSheetIndex)
                            End If
                            ' An empty side-1 cell follows the same rule, reading the mirrored
                            ' cell on side 0.
                            If CurrentSide = 1 Then
                                If CurrentPlacements(CurrentPlacements.GetLength(0) - 1 - i, j, 0, ImpositionState.ActiveSheetIndex) = 0 Then CurrentColors(i, j, 1, ImpositionState.ActiveSheetIndex) = Color.White
                                If CurrentPlacements(CurrentPlacements.GetLength(0) - 1 - i, j, 0, ImpositionState.ActiveSheetIndex) <> 0 Then CurrentColors(i, j, 1, ImpositionState.ActiveSheetIndex) = CurrentColors(CurrentPlacements.GetLength(0) - 1 - i, j, 0, ImpositionState.ActiveSheetIndex)

                            End If


                        End If

                    End If
                Next
            Next
        End If

        '=============================================
        If Mirrored Then
            'odwrucenie arkuszy
            For j = 0 To CurrentPlacements.GetLength(1) - 1
                ' Same logic as the double-sided pass, but the partner of (i, j) is (i, M - 1 - j)
                ' on the opposite side, where M is CurrentPlacements.GetLength(1). The mirror runs
                ' along the second index instead of the first.
                For i = 0 To CurrentPlacements.GetLength(0) - 1
                    If CurrentEnabled(i, j, CurrentSide) = True Then
                        If CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) > 0 Then
                            If CurrentSide = 0 Then CurrentColors(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = ImpositionState.PaletteColors((CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1) Mod 25 + 1)
                            ' When CurrentSide is 0, the colour is copied to side 1 at the
                            ' mirrored j.
                            If CurrentSide = 0 Then CurrentColors(i, CurrentPlacements.GetLength(1) - j - 1, Math.Abs(1 - CurrentSide), ImpositionState.ActiveSheetIndex) = CurrentColors(i, j, CurrentSide, ImpositionState.ActiveSheetIndex)
                            ' On side 1 the cell recolours only when it is still White, and then
                            ' writes the new colour back to the mirrored j on side 0.
                            If (CurrentSide = 1) AndAlso (CurrentColors(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = Color.White Or CurrentColors(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = Color.White) Then CurrentColors(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = ImpositionState.PaletteColors((CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1) Mod 25 + 1) : CurrentColors(i, CurrentPlacements.GetLength(1) - 1 - j, Math.Abs(1 - CurrentSide), ImpositionState.ActiveSheetIndex) = CurrentColors(i, j, CurrentSide, ImpositionState.ActiveSheetIndex)

                            If CurrentOrientation(i, j, CurrentSide) = StringTable.LookupString(6392) Then
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = CurrentPrimaryRotation(i, j, CurrentSide, ImpositionState.ActiveSheetIndex)
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = CurrentSecondaryRotation(i, j, CurrentSide, ImpositionState.ActiveSheetIndex)
                            End If
                            If CurrentOrientation(i, j, CurrentSide) = StringTable.LookupString(6296) Then
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = CurrentPrimaryRotation(i, j, CurrentSide, ImpositionState.ActiveSheetIndex)
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, CurrentSide, ImpositionState.ActiveSheetIndex) = CurrentSecondaryRotation(i, j, CurrentSide, ImpositionState.ActiveSheetIndex)
                            End If
                        Else
                            ' An empty side-0 cell takes the mirrored side-1 colour if that
                            ' partner's placement is non-zero, else White.
                            If CurrentSide = 0 Then
                                If CurrentPlacements(i, CurrentPlacements.GetLength(1) - j - 1, 1, ImpositionState.ActiveSheetIndex) = 0 Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = Color.White
                                If CurrentPlacements(i, CurrentPlacements.GetLength(1) - j - 1, 1, ImpositionState.ActiveSheetIndex) <> 0 Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentColors(i, CurrentPlacements.GetLength(1) - j - 1, 1, ImpositionState.ActiveSheetIndex)
                            End If
                            ' An empty side-1 cell reads the mirrored j on side 0 in the same way.
                            If CurrentSide = 1 Then
                                If CurrentPlacements(i, CurrentPlacements.GetLength(1) - j - 1, 0, ImpositionState.ActiveSheetIndex) = 0 Then CurrentColors(i, j, 1, ImpositionState.ActiveSheetIndex) = Color.White
                                If CurrentPlacements(i, CurrentPlacements.GetLength(1) - j - 1, 0, ImpositionState.ActiveSheetIndex) <> 0 Then CurrentColors(i, j, 1, ImpositionState.ActiveSheetIndex) = CurrentColors(i, CurrentPlacements.GetLength(1) - j - 1, 0, ImpositionState.ActiveSheetIndex)

                            End If

                        End If
                    End If
                Next
            Next
        End If

        '=============================================
        If FlipSecondHalfColumns Then
            'odwrucenie arkuszy
            For j = 0 To CurrentPlacements.GetLength(1) - 1
                ' Pairs (i, j) with (i, M - 1 - j) on side 0, like the row pass but along the
                ' second index. Because j is the outer loop, every first-half j is finished before
                ' any second-half j is visited.
                For i = 0 To CurrentPlacements.GetLength(0) - 1
                    If CurrentEnabled(i, j, 0) = True Then
                        If CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) > 0 Then
                            ' Same floating-point half test on M. For M = 6 the limit is 2, so j =
                            ' 0..2 pair with 5..3. For M = 3 the limit is 0.5, so j = 0 pairs with
                            ' 2 and the middle j = 1 pairs with itself.
                            If j <= CurrentPlacements.GetLength(1) / 2 - 1 Then
                                CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = ImpositionState.PaletteColors((CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1) Mod 25 + 1)
                                CurrentColors(i, CurrentPlacements.GetLength(1) - j - 1, 0, ImpositionState.ActiveSheetIndex) = CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex)
                            End If
                            ' A placed second-half cell keeps the colour its partner pushed unless
                            ' it is still White, in which case it pushes its own colour back to
                            ' the partner.
                            If j > CurrentPlacements.GetLength(1) / 2 - 1 AndAlso (CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = Color.White Or CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = Color.White) Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = ImpositionState.PaletteColors((CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1) Mod 25 + 1) : CurrentColors(i, CurrentPlacements.GetLength(1) - 1 - j, 0, ImpositionState.ActiveSheetIndex) = CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex)

                            ' Rotation values are chosen with the same rule as in the other
                            ' passes.
                            If CurrentOrientation(i, j, 0) = StringTable.LookupString(6392) Then
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentPrimaryRotation(i, j, 0, ImpositionState.ActiveSheetIndex)
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentSecondaryRotation(i, j, 0, ImpositionState.ActiveSheetIndex)
                            End If
                            If CurrentOrientation(i, j, 0) = StringTable.LookupString(6296) Then
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentPrimaryRotation(i, j, 0, ImpositionState.ActiveSheetIndex)
                                If CSng(DGW_ListaPlikowI.Item(3, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CurrentPlacements(i, j, 0, ImpositionState.ActiveSheetIndex) - 1).Value) Then CurrentAuxValues(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentSecondaryRotation(i, j, 0, ImpositionState.ActiveSheetIndex)
                            End If
                        Else
                            ' An empty first-half cell copies from a partner in a j not yet
                            ' visited, so it gets that partner's colour as it stood before this
                            ' pass reached it.
                            If j <= CurrentPlacements.GetLength(1) / 2 - 1 Then
                                If CurrentPlacements(i, CurrentPlacements.GetLength(1) - j - 1, 0, ImpositionState.ActiveSheetIndex) = 0 Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = Color.White
                                If CurrentPlacements(i, CurrentPlacements.GetLength(1) - j - 1, 0, ImpositionState.ActiveSheetIndex) <> 0 Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentColors(i, CurrentPlacements.GetLength(1) - j - 1, 0, ImpositionState.ActiveSheetIndex)
                            End If

                            ' An empty second-half cell copies from a first-half partner that this
                            ' pass has already handled, or becomes White if that partner's
                            ' placement is zero.
                            If j > CurrentPlacements.GetLength(1) / 2 - 1 Then
                                If CurrentPlacements(i, CurrentPlacements.GetLength(1) - 1 - j, 0, ImpositionState.ActiveSheetIndex) = 0 Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = Color.White
                                If CurrentPlacements(i, CurrentPlacements.GetLength(1) - 1 - j, 0, ImpositionState.ActiveSheetIndex) <> 0 Then CurrentColors(i, j, 0, ImpositionState.ActiveSheetIndex) = CurrentColors(i, CurrentPlacements.GetLength(1) - 1 - j, 0, ImpositionState.ActiveSheetIndex)
                            End If

                        End If
                    End If
                Next
            Next
        End If
        '=============================================
        Przenumeruj()
        '=============================================

        'napis o ilosci stron

        SettingsExport.SettingsExporter.MergeCount = 0
        ' MergeCount was reset to zero just above, so it ends up as the number of True entries in
        ' PageDone(1) through PageDone(10). Index 0 is not counted.
        For i = 1 To 10
            If PageDone(i) = True Then
                SettingsExport.SettingsExporter.MergeCount += 1
            End If
        Next


        ' The caption combines resource texts with string-table separators. The total is
        ' DGW_Arkusze.ColumnCount and the active count is the MergeCount just computed.
        GP_Arkusze_Prinera.Text = My.Resources.ResourceStrings.txtArkusze + StringTable.LookupString(43368) + My.Resources.ResourceStrings.txtWszystkich & StringTable.LookupString(41552) & CStr(DGW_Arkusze.ColumnCount) & StringTable.LookupString(43360) + My.Resources.ResourceStrings.txtAktywnych & StringTable.LookupString(41552) & CStr(SettingsExport.SettingsExporter.MergeCount) & StringTable.LookupString(39176)

        ' Both imposition buttons are enabled only when at least one page is marked done.
        ' MergeCount cannot be negative here, so the Else branch means one or more.
        If SettingsExport.SettingsExporter.MergeCount = 0 Then
            ButtonX3_WykonajImpozycje.Enabled = False
            ButtonX3_WykonajImpozycje_I.Enabled = False
        Else
            ButtonX3_WykonajImpozycje.Enabled = True
            ButtonX3_WykonajImpozycje_I.Enabled = True
        End If
        ' This button always ends in the same state as ButtonX3_WykonajImpozycje_I.
        ButtonX_WykonajIMakieteI.Enabled = ButtonX3_WykonajImpozycje_I.Enabled
        '==============================================
    End Sub

End Class
End Namespace
