' Checks the selected file row of a grid against a reference size, then records partner pages on
' the active sheet. ValidateAndLinkRows can compare the row's two size cells with a reference
' chosen by FoldCountHorizontal. When the gap reaches a threshold, it asks through
' SettingsExporter.ShowMessageDialog whether to go on. It then matches FoldCountHorizontal against
' string-table entries to pick one family of SheetData placement arrays. It writes the paired
' row's column 0 value into mirrored empty cells according to four layout flags, and assigns that
' family's arrays to SheetData's Current fields.
Imports System.IO.Compression
Imports System.Drawing.Printing
Imports DynamicPDF.GraphicsPort
Imports DynamicPDF
Imports O2S.Components.PDFView4NET
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports Microsoft.VisualBasic.CompilerServices
Imports KeyHandling
Imports App.Geometry
Imports SettingsExport
Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' The caller passes a cell position on the active sheet: d is the first index and e the second
    ''' index of the four-dimensional placement arrays. i picks which side slot (third index 0 or 1)
    ''' the DoubleSided and Mirrored blocks write. The method reads the selected grid row, may stop
    ''' early after the size warning, and otherwise writes only into cells that still hold 0.
    ''' Calling it again for the same cell therefore never overwrites partners already placed.
    ''' Because i is ByVal, its flips stay inside this call.
    ''' </summary>
    Private Sub ValidateAndLinkRows(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer)
        ' Both reference sizes start at the Single default of 0 and keep it unless the format
        ' check below matches. In that case the size comparison measures the file sizes against 0.
        Dim refWidth As Single
        Dim refHeight As Single
        ' With an empty grid nothing runs: no warning, no placement, and the Current fields of
        ' SheetData keep whatever they held before.
        If DGW_ListaPlikowI.RowCount > 0 Then
            ' Zero-based index of the selected row. Its sizes are checked here, and its page
            ' number and group decide the partner in every placement block.
            Dim row As Integer = DGW_ListaPlikowI.CurrentRow.Index
            ' When this option switch is off, the size check is skipped entirely and placement
            ' proceeds without any warning.
            If Form_Opcje.SB_KreatorRoznicaRozmiarow.Value = True Then
                ' Reference sizes are filled only when the sheet's format name equals this
                ' string-table entry; for any other format both stay 0.
                If SheetData.FormatName = StringTable.StringTable.LookupString(2992) Then
                    ' Each fold count from 1 to 8 has its own stored width and height, so a count
                    ' of 3 takes RefWidth3 and RefHeight3. A count outside 1..8 matches none of
                    ' these lines and leaves both references at 0.
                    If ImpositionState.FoldCountHorizontal = 1 Then refWidth = SheetData.RefWidth1
                    If ImpositionState.FoldCountHorizontal = 1 Then refHeight = SheetData.RefHeight1
                    If ImpositionState.FoldCountHorizontal = 2 Then refWidth = SheetData.RefWidth2
                    If ImpositionState.FoldCountHorizontal = 2 Then refHeight = SheetData.RefHeight2
                    If ImpositionState.FoldCountHorizontal = 3 Then refWidth = SheetData.RefWidth3
                    If ImpositionState.FoldCountHorizontal = 3 Then refHeight = SheetData.RefHeight3
                    If ImpositionState.FoldCountHorizontal = 4 Then refWidth = SheetData.RefWidth4
                    If ImpositionState.FoldCountHorizontal = 4 Then refHeight = SheetData.RefHeight4
                    If ImpositionState.FoldCountHorizontal = 5 Then refWidth = SheetData.RefWidth5
                    If ImpositionState.FoldCountHorizontal = 5 Then refHeight = SheetData.RefHeight5
                    If ImpositionState.FoldCountHorizontal = 6 Then refWidth = SheetData.RefWidth6
                    If ImpositionState.FoldCountHorizontal = 6 Then refHeight = SheetData.RefHeight6
                    If ImpositionState.FoldCountHorizontal = 7 Then refWidth = SheetData.RefWidth7
                    If ImpositionState.FoldCountHorizontal = 7 Then refHeight = SheetData.RefHeight7
                    If ImpositionState.FoldCountHorizontal = 8 Then refWidth = SheetData.RefWidth8
                    If ImpositionState.FoldCountHorizontal = 8 Then refHeight = SheetData.RefHeight8
                End If
                ' Both flags are set in every branch below, so neither is read uninitialised;
                ' either one being True triggers the warning.
                Dim widthDiffers, heightDiffers As Boolean
                ' Chooses how to pair the two size cells with the reference. When column 3 is not
                ' larger than column 4, column 3 is checked against the width and column 4 against
                ' the height. With cells 210 and 297 this branch is taken; with 297 and 210 the
                ' else branch swaps the pairing, so a turned page is compared in the same
                ' orientation as the reference.
                If DGW_ListaPlikowI(3, row).Value <= DGW_ListaPlikowI(4, row).Value Then
                    ' The Math member is named by a string-table entry and resolved at run time
                    ' through late binding on the type, with the size difference as its single
                    ' argument. With column 3 at 210 and refWidth 148 the argument is 62.
                    ' widthDiffers becomes True when the returned value is at least the threshold
                    ' in NUD_RoznicaRozmiarow; equality counts as differing.
                    If NewLateBinding.LateGet(Nothing, GetType(Math), StringTable.StringTable.LookupString(144984), New Object() {DGW_ListaPlikowI(3, row).Value - refWidth}, Nothing, Nothing, Nothing) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
                        widthDiffers = True
                    Else
                        widthDiffers = False
                    End If
                    ' Same test for column 4 against refHeight. heightDiffers is computed
                    ' independently of the width result.
                    If NewLateBinding.LateGet(Nothing, GetType(Math), StringTable.StringTable.LookupString(144984), New Object() {DGW_ListaPlikowI(4, row).Value - refHeight}, Nothing, Nothing, Nothing) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
                        heightDiffers = True
                    Else
                        heightDiffers = False
                    End If
                Else
                    ' Swapped pairing: column 3, now the larger cell, is compared with refHeight,
                    ' so the result goes to heightDiffers even though this is the cell used for
                    ' width in the other branch.
                    If NewLateBinding.LateGet(Nothing, GetType(Math), StringTable.StringTable.LookupString(144984), New Object() {DGW_ListaPlikowI(3, row).Value - refHeight}, Nothing, Nothing, Nothing) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
                        heightDiffers = True
                    Else
                        heightDiffers = False
                    End If
                    ' Column 4, the smaller cell here, is measured against refWidth and sets
                    ' widthDiffers.
                    If NewLateBinding.LateGet(Nothing, GetType(Math), StringTable.StringTable.LookupString(144984), New Object() {DGW_ListaPlikowI(4, row).Value - refWidth}, Nothing, Nothing, Nothing) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
                        widthDiffers = True
                    Else
                        widthDiffers = False
                    End If
                End If
                ' Both operands are Booleans already computed, so the non-short-circuit Or costs
                ' nothing extra. When neither size differs, the method goes straight to placement
                ' with no dialog.
                If widthDiffers Or heightDiffers Then
                    ' The row number shown is the zero-based grid index, so the first row appears
                    ' as 0. The text is joined from resource strings and string-table separators.
                    Dim message As String = My.Resources.ResourceStrings.txtWiersz & StringTable.StringTable.LookupString(41552) & row & StringTable.StringTable.LookupString(44406) & My.Resources.ResourceStrings.txt_Przynajmniej_jeden_rozmiar_rozny
                    ' Starts empty; one of the next two lines replaces it, depending on which size
                    ' cell is larger.
                    Dim sizeInfo As String = ""
                    ' Case where column 3 is not larger: the format name and fold count, then the
                    ' reference width followed by height, then the file's two cells in grid order.
                    If DGW_ListaPlikowI(3, row).Value <= DGW_ListaPlikowI(4, row).Value Then sizeInfo = SheetData.FormatName & ImpositionState.FoldCountHorizontal & StringTable.StringTable.LookupString(43368) & refWidth & StringTable.StringTable.LookupString(43408) & refHeight & StringTable.StringTable.LookupString(144994) & DGW_ListaPlikowI(3, row).Value & StringTable.StringTable.LookupString(43408) & DGW_ListaPlikowI(4, row).Value & StringTable.StringTable.LookupString(43414) & StringTable.StringTable.LookupString(46014)
                    ' Larger-first case: the reference is listed height first, matching the
                    ' swapped pairing used in the comparison, while the file's cells are still
                    ' listed column 3 then column 4.
                    If DGW_ListaPlikowI(3, row).Value > DGW_ListaPlikowI(4, row).Value Then sizeInfo = SheetData.FormatName & ImpositionState.FoldCountHorizontal & StringTable.StringTable.LookupString(43368) & refHeight & StringTable.StringTable.LookupString(43408) & refWidth & StringTable.StringTable.LookupString(144994) & DGW_ListaPlikowI(3, row).Value & StringTable.StringTable.LookupString(43408) & DGW_ListaPlikowI(4, row).Value & StringTable.StringTable.LookupString(43414) & StringTable.StringTable.LookupString(46014)
                    ' The closing question is appended after another separator entry, so the
                    ' dialog asks whether to place the file anyway.
                    message = message & sizeInfo & StringTable.StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtMimo_to_umiescic
                    ' Only a Cancel result ends the method, before any placement array or Current
                    ' field is touched. Any other result continues to placement.
                    If SettingsExporter.ShowMessageDialog(message, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "!"c, False) = DialogResult.Cancel Then Exit Sub
                End If
            End If
            ' FoldCountHorizontal is compared with a string-table entry, so the match depends on
            ' run-time conversion between the count and that text. This branch works on the H
            ' family; each later branch repeats the same four blocks for another family against a
            ' different entry. If no entry matches, nothing is placed and the Current fields keep
            ' their old values.
            If ImpositionState.FoldCountHorizontal = StringTable.StringTable.LookupString(49008) Then
                ' Horizontal pairing keeps row d and writes the partner into the column mirrored
                ' across the second dimension, on side slot 0.
                If SheetData.PairHorizontal = True Then
                    ' Each block reads the selected index again, so no block depends on how an
                    ' earlier one used row.
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    ' Odd-page case: the selected row's page number in column 1 is odd, a next row
                    ' exists, both rows share the same column 6 value, and the next row's number
                    ' is exactly one higher. With pages 5 and 6 in one group, selecting 5 pairs it
                    ' with the row below. AndAlso stops at the bounds test, so row + 1 is never
                    ' read past the last row.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' PlacementsH is indexed (first, second, side, sheet). With a second
                        ' dimension of length 4, (4 - 1) / 2 is 1.5 as a Double, so e = 0 or 1
                        ' falls here, and e = 1 targets position 4 - 1 - 1 = 2. The write happens
                        ' only if that cell still holds 0; the value written is the next row's
                        ' column 0.
                        If e <= (SheetData.PlacementsH.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        ' For e past the middle, such as e = 3 with length 4, the target is
                        ' position 0. Both halves use the same formula, so every e maps to its
                        ' mirror image.
                        If e > (SheetData.PlacementsH.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    ' Even-page counterpart of the test above: the page number is even, a previous
                    ' row exists in the same column 6 group, and that row's number is exactly one
                    ' lower. Selecting page 6 after page 5 links back to row - 1. An odd page with
                    ' no matching successor, or an even page with no matching predecessor,
                    ' produces no write.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        ' Here the previous row's column 0 is placed. For an odd length such as 5,
                        ' the middle e = 2 maps onto itself, so the partner lands in the selected
                        ' cell only while that cell is still 0.
                        If e <= (SheetData.PlacementsH.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        ' e beyond the midpoint with the previous-row partner; the target follows
                        ' the same length - 1 - e rule.
                        If e > (SheetData.PlacementsH.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Vertical pairing mirrors across the first dimension instead: e stays, d becomes
                ' length - 1 - d, still on side slot 0.
                If SheetData.PairVertical = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    ' Same odd-page and group test as in the horizontal block.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' With a first dimension of length 3 the midpoint is 1.0, so d = 0 and d =
                        ' 1 fall here. d = 0 targets position 2, while d = 1 targets position 1,
                        ' the selected cell itself, which is written only while it holds 0.
                        If d <= (SheetData.PlacementsH.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        ' d above the midpoint, such as d = 2 of 3, maps back to position 0.
                        If d > (SheetData.PlacementsH.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        ' For d in the first half, the previous row's column 0 goes to position
                        ' length - 1 - d.
                        If d <= (SheetData.PlacementsH.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        ' Second-half d, previous-row partner, same mirror rule.
                        If d > (SheetData.PlacementsH.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' DoubleSided uses i instead of a midpoint test. The partner goes to the
                ' vertically mirrored position on side slot 1 when i is 0 and on side slot 0 when
                ' i is 1.
                If SheetData.DoubleSided = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' length - d - 1 here is the same value as length - 1 - d elsewhere. With
                        ' i = 0 and a first dimension of 4, d = 1 places the next row's column 0
                        ' at position 2 on side slot 1, if that cell is 0.
                        If i = 0 AndAlso SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        ' With i = 1 the same mirrored position is used, but on side slot 0.
                        If i = 1 AndAlso SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    ' Even-page partner, with the same i-driven choice of side slot.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        ' Even page with i = 0: the previous row's value goes to side slot 1 at
                        ' the mirrored position.
                        If i = 0 AndAlso SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        ' Even page with i = 1: side slot 0 instead.
                        If i = 1 AndAlso SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(SheetData.PlacementsH.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' i is flipped after the double-sided writes, so the Mirrored block later in
                    ' this branch sees the opposite value.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' Mirrored pairing keeps d and mirrors e, with the side slot chosen by i as in the
                ' DoubleSided block.
                If SheetData.Mirrored = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' Take both flags on and i = 0 on entry. DoubleSided wrote side slot 1 and
                        ' flipped i to 1, so this line is skipped and the next one writes side
                        ' slot 0 at position length - 1 - e.
                        If i = 0 AndAlso SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        ' Reached with i = 1, either passed in by the caller or produced by the
                        ' double-sided flip.
                        If i = 1 AndAlso SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        ' Even-page partner written on side slot 1 while i is 0.
                        If i = 0 AndAlso SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        ' Side slot 0 when i is 1; as everywhere in this method, only a cell
                        ' holding 0 is filled.
                        If i = 1 AndAlso SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsH(d, SheetData.PlacementsH.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' Second flip; nothing later in this branch reads i.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' Once this branch has matched, the Current fields are assigned from the H family,
                ' whether or not any partner was written. Colours, enabled flags, placements, both
                ' rotation sets, their defaults, the auxiliary values and orientation all come
                ' from the same family.
                SheetData.CurrentColors = SheetData.ColorsH
                SheetData.CurrentEnabled = SheetData.EnabledH
                SheetData.CurrentPlacements = SheetData.PlacementsH
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationH
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationH
                SheetData.CurrentAuxValues = SheetData.AuxValuesH
                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationH
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationH
                SheetData.CurrentOrientation = SheetData.OrientationH
            End If
            ' G family, keyed by its own string-table entry. It runs the same four pairing blocks
            ' as the H branch, in the same order, then the Current assignment, all on PlacementsG.
            If ImpositionState.FoldCountHorizontal = StringTable.StringTable.LookupString(49028) Then
                ' Midpoints below come from PlacementsG's own lengths, so mirror positions follow
                ' this family's grid size rather than that of the H arrays.
                If SheetData.PairHorizontal = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    ' Example: selected page 7 with page 8 in the next row and the same column 6
                    ' value links to row + 1. If page 8 belongs to another group, or the next row
                    ' holds page 9, nothing is written.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' If PlacementsG has 6 positions in its second dimension the midpoint is
                        ' 2.5, so e = 2 lands on this line and maps to position 3.
                        If e <= (SheetData.PlacementsG.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If e > (SheetData.PlacementsG.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    ' A selected first row with an even page number fails row > 0, so it has no
                    ' predecessor to link.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        ' The previous row's column 0 goes to the mirrored position when e is in
                        ' the first half.
                        If e <= (SheetData.PlacementsG.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If e > (SheetData.PlacementsG.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Vertical mirror on PlacementsG, side slot 0.
                If SheetData.PairVertical = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' With 2 positions in the first dimension the midpoint is 0.5. d = 0 maps
                        ' to 1 on this line, and d = 1 is taken by the next line and maps to 0.
                        If d <= (SheetData.PlacementsG.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If d > (SheetData.PlacementsG.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    ' Even-page test for the vertical block, again comparing column 6 of the two
                    ' rows.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If d <= (SheetData.PlacementsG.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If d > (SheetData.PlacementsG.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' i here is the value passed in, unless an earlier matching branch in this call
                ' already flipped it.
                If SheetData.DoubleSided = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' With 5 positions in the first dimension and i = 0, d = 4 sends the next
                        ' row's value to position 0 on side slot 1, provided that cell is 0.
                        If i = 0 AndAlso SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        ' Variant for i = 1: side slot 0 at the same mirrored position.
                        If i = 1 AndAlso SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(SheetData.PlacementsG.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' Flip so the mirrored step below uses the other side slot.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' When DoubleSided is off, i keeps its passed-in value and decides the side slot
                ' alone.
                If SheetData.Mirrored = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' With 3 positions in the second dimension, e = 0 targets position 2 on
                        ' side slot 1.
                        If i = 0 AndAlso SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If i = 1 AndAlso SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    ' Previous-row partner for an even page, with the side slot still picked by i.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsG(d, SheetData.PlacementsG.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' From here the Current fields hold the G family's values in place of whatever was
                ' assigned before.
                SheetData.CurrentColors = SheetData.ColorsG
                SheetData.CurrentEnabled = SheetData.EnabledG
                SheetData.CurrentPlacements = SheetData.PlacementsG
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationG
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationG
                SheetData.CurrentAuxValues = SheetData.AuxValuesG
                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationG
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationG
                SheetData.CurrentOrientation = SheetData.OrientationG
            End If
            ' F family branch; matching works as for H and G, against another string-table entry.
            If ImpositionState.FoldCountHorizontal = StringTable.StringTable.LookupString(49048) Then
                ' Horizontal mirror on PlacementsF, side slot 0, filling only empty cells.
                If SheetData.PairHorizontal = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' If PlacementsF has a second dimension of 1, the midpoint is 0 and e = 0
                        ' maps onto itself. The partner is then placed only when the selected cell
                        ' is still empty.
                        If e <= (SheetData.PlacementsF.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If e > (SheetData.PlacementsF.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    ' Page numbers must differ by exactly one, so pages 4 and 6 in adjacent rows
                    ' of one group do not pair.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If e <= (SheetData.PlacementsF.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If e > (SheetData.PlacementsF.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Vertical mirror on PlacementsF, keeping e and reflecting d.
                If SheetData.PairVertical = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' Vertical mirror on side slot 0; a nonzero value already in the target
                        ' cell is left untouched.
                        If d <= (SheetData.PlacementsF.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If d > (SheetData.PlacementsF.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    ' The even-page test here is the same as in the horizontal block, so an even
                    ' page links back to its predecessor in both directions of mirroring.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If d <= (SheetData.PlacementsF.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If d > (SheetData.PlacementsF.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Double-sided step for PlacementsF, side slot chosen by i.
                If SheetData.DoubleSided = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' The side slot written is the opposite of the one i names, at the
                        ' vertically mirrored position.
                        If i = 0 AndAlso SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If i = 1 AndAlso SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    ' Even page with a matching predecessor: its column 0 goes to the same
                    ' i-chosen slot.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(SheetData.PlacementsF.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' After this flip, the Mirrored block of the F branch writes to the other side
                    ' slot.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' Column mirror for PlacementsF with the side slot chosen by i.
                If SheetData.Mirrored = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' Writes side slot 1 when i is 0 at this point.
                        If i = 0 AndAlso SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If i = 1 AndAlso SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsF(d, SheetData.PlacementsF.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' Flip after the mirrored writes; nothing further in this branch reads i.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' Current fields now take the F family values.
                SheetData.CurrentColors = SheetData.ColorsF
                SheetData.CurrentEnabled = SheetData.EnabledF
                SheetData.CurrentPlacements = SheetData.PlacementsF
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationF
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationF
                SheetData.CurrentAuxValues = SheetData.AuxValuesF
                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationF
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationF
                SheetData.CurrentOrientation = SheetData.OrientationF
            End If
            ' E family branch with the same structure; FoldCountHorizontal is compared with yet
            ' another string-table entry.
            If ImpositionState.FoldCountHorizontal = StringTable.StringTable.LookupString(49068) Then
                If SheetData.PairHorizontal = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    ' Pairing still requires the same column 6 value in both rows, so pages from
                    ' different groups never link, even with consecutive numbers.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' With 8 positions in the second dimension the midpoint is 3.5: e = 3 maps
                        ' to 4 here, and e = 4 maps to 3 on the next line.
                        If e <= (SheetData.PlacementsE.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If e > (SheetData.PlacementsE.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    ' Even-page case: the previous row must carry a page number exactly one lower.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If e <= (SheetData.PlacementsE.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If e > (SheetData.PlacementsE.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Vertical mirror on PlacementsE.
                If SheetData.PairVertical = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' With 4 positions in the first dimension, d = 0 maps to 3 and d = 1 to 2.
                        If d <= (SheetData.PlacementsE.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If d > (SheetData.PlacementsE.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If d <= (SheetData.PlacementsE.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If d > (SheetData.PlacementsE.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Double-sided step on PlacementsE.
                If SheetData.DoubleSided = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' Example with i = 1 passed in: this line is skipped and the side slot 0
                        ' line below writes instead.
                        If i = 0 AndAlso SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If i = 1 AndAlso SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(SheetData.PlacementsE.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' Toggled between the double-sided and mirrored steps.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' Mirrored step on PlacementsE, column reflected and side slot picked by i.
                If SheetData.Mirrored = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' The next-row and previous-row blocks test i the same way, so only one
                        ' side slot is written per block.
                        If i = 0 AndAlso SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If i = 1 AndAlso SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsE(d, SheetData.PlacementsE.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' Final flip for this branch.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' Current fields take the E family values.
                SheetData.CurrentColors = SheetData.ColorsE
                SheetData.CurrentEnabled = SheetData.EnabledE
                SheetData.CurrentPlacements = SheetData.PlacementsE
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationE
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationE
                SheetData.CurrentAuxValues = SheetData.AuxValuesE
                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationE
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationE
                SheetData.CurrentOrientation = SheetData.OrientationE
            End If
            ' D family branch, running the same four pairing steps on PlacementsD.
            If ImpositionState.FoldCountHorizontal = StringTable.StringTable.LookupString(49088) Then
                If SheetData.PairHorizontal = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    ' A selected odd-numbered last row fails the bounds test, so no next-row
                    ' partner is read.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' The midpoint comes from PlacementsD's second dimension; for 2 positions
                        ' it is 0.5, mapping e = 0 to 1.
                        If e <= (SheetData.PlacementsD.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If e > (SheetData.PlacementsD.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    ' Previous-row partner for an even page in the same column 6 group.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If e <= (SheetData.PlacementsD.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If e > (SheetData.PlacementsD.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Vertical mirror on PlacementsD, side slot 0.
                If SheetData.PairVertical = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' With 6 positions, d = 2 maps to 3 on this line.
                        If d <= (SheetData.PlacementsD.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If d > (SheetData.PlacementsD.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If d <= (SheetData.PlacementsD.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If d > (SheetData.PlacementsD.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Double-sided step on PlacementsD.
                If SheetData.DoubleSided = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' Side slot 1 at the vertically mirrored position when i is 0.
                        If i = 0 AndAlso SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If i = 1 AndAlso SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(SheetData.PlacementsD.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' The flip affects the mirrored step that follows in this branch.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' Mirrored step on PlacementsD.
                If SheetData.Mirrored = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' With i now 1 after a double-sided step, this line is skipped and side
                        ' slot 0 is used instead.
                        If i = 0 AndAlso SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If i = 1 AndAlso SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsD(d, SheetData.PlacementsD.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' Final flip for this branch.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' Current fields take the D family values.
                SheetData.CurrentColors = SheetData.ColorsD
                SheetData.CurrentEnabled = SheetData.EnabledD
                SheetData.CurrentPlacements = SheetData.PlacementsD
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationD
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationD
                SheetData.CurrentAuxValues = SheetData.AuxValuesD
                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationD
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationD
                SheetData.CurrentOrientation = SheetData.OrientationD
            End If
            ' B family branch on PlacementsB, matched against its own string-table entry.
            If ImpositionState.FoldCountHorizontal = StringTable.StringTable.LookupString(49108) Then
                If SheetData.PairHorizontal = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    ' Same odd-page rule, with column 6 as the group key.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' For 3 positions the midpoint is 1.0, so e = 1 maps to itself and fills
                        ' the selected cell only if it is empty.
                        If e <= (SheetData.PlacementsB.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If e > (SheetData.PlacementsB.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    ' Even-page case linking to the row above.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If e <= (SheetData.PlacementsB.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If e > (SheetData.PlacementsB.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Vertical mirror on PlacementsB.
                If SheetData.PairVertical = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' The d test here and its counterpart below together cover every d.
                        If d <= (SheetData.PlacementsB.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If d > (SheetData.PlacementsB.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If d <= (SheetData.PlacementsB.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If d > (SheetData.PlacementsB.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Double-sided step on PlacementsB.
                If SheetData.DoubleSided = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' Double-sided target on side slot 1 for i = 0.
                        If i = 0 AndAlso SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If i = 1 AndAlso SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(SheetData.PlacementsB.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' i flips here for the mirrored step.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' Mirrored step on PlacementsB.
                If SheetData.Mirrored = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' Mirrored target on side slot 1 for i = 0.
                        If i = 0 AndAlso SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If i = 1 AndAlso SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsB(d, SheetData.PlacementsB.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' Final flip for this branch.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' Current fields take the B family values.
                SheetData.CurrentColors = SheetData.ColorsB
                SheetData.CurrentEnabled = SheetData.EnabledB
                SheetData.CurrentPlacements = SheetData.PlacementsB
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationB
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationB
                SheetData.CurrentAuxValues = SheetData.AuxValuesB
                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationB
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationB
                SheetData.CurrentOrientation = SheetData.OrientationB
            End If
            ' A family branch on PlacementsA.
            If ImpositionState.FoldCountHorizontal = StringTable.StringTable.LookupString(49128) Then
                If SheetData.PairHorizontal = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    ' Unlike the other branches, the group key compared here is column 7. Two
                    ' consecutive pages pair only when their column 7 values are equal, and column
                    ' 6 is not consulted.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(7, row + 1).Value = DGW_ListaPlikowI(7, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        If e <= (SheetData.PlacementsA.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If e > (SheetData.PlacementsA.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    ' The even-page case is also keyed on column 7.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(7, row - 1).Value = DGW_ListaPlikowI(7, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If e <= (SheetData.PlacementsA.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If e > (SheetData.PlacementsA.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Vertical mirror on PlacementsA.
                If SheetData.PairVertical = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    ' Column 7 is the group key in the vertical block as well.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(7, row + 1).Value = DGW_ListaPlikowI(7, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        If d <= (SheetData.PlacementsA.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If d > (SheetData.PlacementsA.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(7, row - 1).Value = DGW_ListaPlikowI(7, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If d <= (SheetData.PlacementsA.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If d > (SheetData.PlacementsA.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Double-sided step on PlacementsA.
                If SheetData.DoubleSided = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    ' Double-sided pairing also tests column 7.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(7, row + 1).Value = DGW_ListaPlikowI(7, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If i = 1 AndAlso SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(7, row - 1).Value = DGW_ListaPlikowI(7, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(SheetData.PlacementsA.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' Flip before the mirrored step.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' Mirrored step on PlacementsA.
                If SheetData.Mirrored = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    ' Mirrored pairing is keyed on column 7.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(7, row + 1).Value = DGW_ListaPlikowI(7, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If i = 1 AndAlso SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(7, row - 1).Value = DGW_ListaPlikowI(7, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsA(d, SheetData.PlacementsA.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' Final flip for this branch.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' Current fields take the A family values.
                SheetData.CurrentColors = SheetData.ColorsA
                SheetData.CurrentEnabled = SheetData.EnabledA
                SheetData.CurrentPlacements = SheetData.PlacementsA
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationA
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationA
                SheetData.CurrentAuxValues = SheetData.AuxValuesA
                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationA
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationA
                SheetData.CurrentOrientation = SheetData.OrientationA
            End If
            ' C family branch, the last one tested; it uses column 6 as the group key again.
            If ImpositionState.FoldCountHorizontal = StringTable.StringTable.LookupString(49148) Then
                If SheetData.PairHorizontal = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' Column mirror on PlacementsC's second dimension, side slot 0.
                        If e <= (SheetData.PlacementsC.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If e > (SheetData.PlacementsC.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If e <= (SheetData.PlacementsC.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If e > (SheetData.PlacementsC.GetLength(1) - 1) / 2 AndAlso SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Vertical mirror on PlacementsC.
                If SheetData.PairVertical = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' Row mirror on PlacementsC's first dimension, side slot 0.
                        If d <= (SheetData.PlacementsC.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If d > (SheetData.PlacementsC.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If d <= (SheetData.PlacementsC.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If d > (SheetData.PlacementsC.GetLength(0) - 1) / 2 AndAlso SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Double-sided step on PlacementsC.
                If SheetData.DoubleSided = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        ' Side slot 1 for i = 0; the next line uses side slot 0 for i = 1.
                        If i = 0 AndAlso SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If i = 1 AndAlso SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - d - 1, e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(SheetData.PlacementsC.GetLength(0) - 1 - d, e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                    ' Flip so the mirrored step uses the other side slot.
                    If i = 0 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If
                ' Mirrored step on PlacementsC.
                If SheetData.Mirrored = True Then
                    row = DGW_ListaPlikowI.CurrentRow.Index
                    ' No toggle follows this block, and nothing after it in the method reads i.
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 1 AndAlso row < DGW_ListaPlikowI.RowCount - 1 AndAlso DGW_ListaPlikowI(6, row + 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row).Value) + 1 = CInt(DGW_ListaPlikowI(1, row + 1).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                        If i = 1 AndAlso SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row + 1).Value
                    End If
                    If CInt(DGW_ListaPlikowI(1, row).Value) Mod 2 = 0 AndAlso row > 0 AndAlso DGW_ListaPlikowI(6, row - 1).Value = DGW_ListaPlikowI(6, row).Value AndAlso CInt(DGW_ListaPlikowI(1, row - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, row).Value) Then
                        If i = 0 AndAlso SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 1, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                        If i = 1 AndAlso SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = 0 Then SheetData.PlacementsC(d, SheetData.PlacementsC.GetLength(1) - 1 - e, 0, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, row - 1).Value
                    End If
                End If
                ' Current fields take the C family values; this is the last assignment the method
                ' can make.
                SheetData.CurrentColors = SheetData.ColorsC
                SheetData.CurrentEnabled = SheetData.EnabledC
                SheetData.CurrentPlacements = SheetData.PlacementsC
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationC
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationC
                SheetData.CurrentAuxValues = SheetData.AuxValuesC
                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationC
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationC
                SheetData.CurrentOrientation = SheetData.OrientationC
            End If
        End If
    End Sub
End Class
End Namespace
