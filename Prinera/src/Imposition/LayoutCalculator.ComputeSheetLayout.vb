' Rewrites two colon-separated watermark strings in App.Geometry.ImpositionState according to
' GroupSize, then parses them into the GroupIndexes and TurnoverValues arrays. First the rm_Marki
' control on Form_Glowna is either enabled or forced to BrandB's symbol and disabled, and that
' symbol later decides whether the strings are rewritten at all. For each recognised GroupSize,
' one routine receives source and LastMessageText gets a looked-up prefix plus a resource suffix.
' Under BrandC, four of the five branches reverse the second half of the segments and swap colour
' names in pairs. The final parse reads the rewritten strings, so it must stay after the Select
' Case.
Namespace Imposition
Partial Module LayoutCalculator

    ''' <summary>
    ''' source is only passed on to the routine chosen by GroupSize; everything else is read from
    ''' and written to shared module and form state.
    ''' </summary>
    Sub ComputeSheetLayout(ByVal source As String)

        ' ReDim without Preserve clears both arrays to zero, sized 0..GroupSize; the final loop
        ' fills indexes 1..GroupSize and leaves index 0 at zero.
        ReDim GroupIndexes(GroupSize)
        ReDim TurnoverValues(GroupSize)


        ' Or does not short-circuit, so all five check boxes are read. If none is checked, the
        ' Else path pins rm_Marki to BrandB's symbol, so the BrandC comparisons below compare
        ' BrandB's symbol against BrandC's.
        If Form_Glowna.BI_KlejonaAOA.Checked Or Form_Glowna.BI_ZeszytowaAWA.Checked Or Form_Glowna.BI_SzytoKlejona.Checked _
        Or Form_Glowna.BI_KlejonaANA.Checked Or Form_Glowna.BI_ZeszytowaANA.Checked Then
            Form_Glowna.rm_Marki.Enabled = True
        Else
            ' The symbol is copied before Enabled is cleared, so the user cannot change the value
            ' that the later branches test.
            Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol
            Form_Glowna.rm_Marki.Enabled = False
        End If
        ' Each Case value is a looked-up string converted with CInt, so a non-numeric entry throws
        ' at this comparison. A GroupSize matching no case skips the rewrite, but the arrays are
        ' still rebuilt below.
        Select Case GroupSize
            ' This branch touches only WatermarkColorName, and only its segment 1; segment order
            ' is left as it is.
            Case CInt(StringTable.StringTable.LookupString(49028))
                Call SetBasicPalette(source)
                ' The BrandB path only sets the message; both strings keep whatever the called
                ' routine left.
                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                    App.Geometry.ImpositionState.LastMessageText = StringTable.StringTable.LookupString(101736) & My.Resources.ResourceStrings.skrotMC
                    Dim rozbity() As String

                    ' The string must split into at least two segments, or rozbity(1) throws
                    ' IndexOutOfRangeException.
                    rozbity = App.Geometry.ImpositionState.WatermarkColorName.Split(":")
                    ' A single-pass loop over segment 1. It maps each of four source names to an
                    ' intermediate name (43400→109948, 109958→109966, 109976→109984,
                    ' 109994→110002), so a renamed value is not matched again by its partner's
                    ' test.
                    For A As Integer = 1 To 1
                        If rozbity(A) = StringTable.StringTable.LookupString(43400) Then rozbity(A) = StringTable.StringTable.LookupString(109948)
                        If rozbity(A) = StringTable.StringTable.LookupString(109958) Then rozbity(A) = StringTable.StringTable.LookupString(109966)
                        If rozbity(A) = StringTable.StringTable.LookupString(109976) Then rozbity(A) = StringTable.StringTable.LookupString(109984)
                        If rozbity(A) = StringTable.StringTable.LookupString(109994) Then rozbity(A) = StringTable.StringTable.LookupString(110002)
                    Next
                    ' The second pass maps the intermediates on to the final names. Traced
                    ' together: 43400→109948→109958 and 109958→109966→43400, so the two names
                    ' swap, and 109976 and 109994 swap the same way. A segment that already held
                    ' an intermediate name before the first pass is also rewritten here.
                    For A As Integer = 1 To 1
                        If rozbity(A) = StringTable.StringTable.LookupString(109966) Then rozbity(A) = StringTable.StringTable.LookupString(43400)
                        If rozbity(A) = StringTable.StringTable.LookupString(109948) Then rozbity(A) = StringTable.StringTable.LookupString(109958)
                        If rozbity(A) = StringTable.StringTable.LookupString(109984) Then rozbity(A) = StringTable.StringTable.LookupString(109994)
                        If rozbity(A) = StringTable.StringTable.LookupString(110002) Then rozbity(A) = StringTable.StringTable.LookupString(109976)
                    Next
                    ' The string is rebuilt from segments 0 and 1 only, joined with
                    ' LookupString(39972) rather than the ":" used to split. Any third or later
                    ' segment is dropped.
                    App.Geometry.ImpositionState.WatermarkColorName = rozbity(0) & StringTable.StringTable.LookupString(39972) & rozbity(1)
                Else
                    App.Geometry.ImpositionState.LastMessageText = StringTable.StringTable.LookupString(101736) & My.Resources.ResourceStrings.skrotMB
                End If
            ' This and the following BrandC branches need at least 2×k segments in both strings,
            ' where k is the half-size of that branch (2, 4, 6, 8). Indexing past the split's end
            ' throws.
            Case CInt(StringTable.StringTable.LookupString(49068))
                Call ApplyStatus(source)
                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                    App.Geometry.ImpositionState.LastMessageText = StringTable.StringTable.LookupString(79052) & My.Resources.ResourceStrings.skrotMC


                    Dim rozbity() As String
                    Dim rozbity3() As String

                    ' WatermarkImagePath is split after ApplyStatus has run, so it reflects any
                    ' change that routine made.
                    rozbity = App.Geometry.ImpositionState.WatermarkImagePath.Split(":")
                    rozbity3 = App.Geometry.ImpositionState.WatermarkColorName.Split(":")
                    ' Segments 2 and 3 trade places. For example, "A:B:C:D" becomes A,B,D,C joined
                    ' with LookupString(39972), and segments from index 4 on are lost.
                    App.Geometry.ImpositionState.WatermarkImagePath = rozbity(0) & StringTable.StringTable.LookupString(39972) & rozbity(1) & StringTable.StringTable.LookupString(39972) & rozbity(3) & StringTable.StringTable.LookupString(39972) & rozbity(2)
                    ' Over the reversed half (indexes 2..3) this runs the same two-pass pairwise
                    ' swap as the first branch: the first loop maps source names to intermediates
                    ' and the second maps intermediates to targets.
                    For A As Integer = 2 To 3
                        If rozbity3(A) = StringTable.StringTable.LookupString(43400) Then rozbity3(A) = StringTable.StringTable.LookupString(109948)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109958) Then rozbity3(A) = StringTable.StringTable.LookupString(109966)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109976) Then rozbity3(A) = StringTable.StringTable.LookupString(109984)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109994) Then rozbity3(A) = StringTable.StringTable.LookupString(110002)
                    Next
                    ' Both passes work on the pre-reorder indexes, so each name is swapped in its
                    ' original slot before the join below moves it.
                    For A As Integer = 2 To 3
                        If rozbity3(A) = StringTable.StringTable.LookupString(109966) Then rozbity3(A) = StringTable.StringTable.LookupString(43400)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109948) Then rozbity3(A) = StringTable.StringTable.LookupString(109958)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109984) Then rozbity3(A) = StringTable.StringTable.LookupString(109994)
                        If rozbity3(A) = StringTable.StringTable.LookupString(110002) Then rozbity3(A) = StringTable.StringTable.LookupString(109976)
                    Next
                    ' The colour string gets the same 0,1,3,2 order as the image path, so the
                    ' segment at each position still lines up between the two strings.
                    App.Geometry.ImpositionState.WatermarkColorName = rozbity3(0) & StringTable.StringTable.LookupString(39972) & rozbity3(1) & StringTable.StringTable.LookupString(39972) & rozbity3(3) & StringTable.StringTable.LookupString(39972) & rozbity3(2)

                Else
                    App.Geometry.ImpositionState.LastMessageText = StringTable.StringTable.LookupString(79052) & My.Resources.ResourceStrings.skrotMB
                End If
            ' With eight segments, indexes 0..3 are kept and 4..7 are reversed in both strings,
            ' using the same intermediate-name swap over 4..7.
            Case CInt(StringTable.StringTable.LookupString(49148))
                Call ApplyCoverStyle(source)
                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                    App.Geometry.ImpositionState.LastMessageText = StringTable.StringTable.LookupString(79042) & My.Resources.ResourceStrings.skrotMC
                    Dim rozbity() As String
                    Dim rozbity3() As String

                    rozbity = App.Geometry.ImpositionState.WatermarkImagePath.Split(":")
                    rozbity3 = App.Geometry.ImpositionState.WatermarkColorName.Split(":")
                    ' Order 0,1,2,3,7,6,5,4. For example, "a:b:c:d:e:f:g:h" becomes
                    ' a,b,c,d,h,g,f,e. Anything past index 7 is dropped.
                    App.Geometry.ImpositionState.WatermarkImagePath = rozbity(0) & StringTable.StringTable.LookupString(39972) & rozbity(1) & StringTable.StringTable.LookupString(39972) & rozbity(2) & StringTable.StringTable.LookupString(39972) & rozbity(3) & StringTable.StringTable.LookupString(39972) & rozbity(7) & StringTable.StringTable.LookupString(39972) & rozbity(6) & StringTable.StringTable.LookupString(39972) & rozbity(5) & StringTable.StringTable.LookupString(39972) & rozbity(4)
                    For A As Integer = 4 To 7
                        If rozbity3(A) = StringTable.StringTable.LookupString(43400) Then rozbity3(A) = StringTable.StringTable.LookupString(109948)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109958) Then rozbity3(A) = StringTable.StringTable.LookupString(109966)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109976) Then rozbity3(A) = StringTable.StringTable.LookupString(109984)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109994) Then rozbity3(A) = StringTable.StringTable.LookupString(110002)
                    Next
                    For A As Integer = 4 To 7
                        If rozbity3(A) = StringTable.StringTable.LookupString(109966) Then rozbity3(A) = StringTable.StringTable.LookupString(43400)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109948) Then rozbity3(A) = StringTable.StringTable.LookupString(109958)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109984) Then rozbity3(A) = StringTable.StringTable.LookupString(109994)
                        If rozbity3(A) = StringTable.StringTable.LookupString(110002) Then rozbity3(A) = StringTable.StringTable.LookupString(109976)
                    Next
                    ' This mirrors the image-path order above, so each colour segment stays paired
                    ' with its image segment.
                    App.Geometry.ImpositionState.WatermarkColorName = rozbity3(0) & StringTable.StringTable.LookupString(39972) & rozbity3(1) & StringTable.StringTable.LookupString(39972) & rozbity3(2) & StringTable.StringTable.LookupString(39972) & rozbity3(3) & StringTable.StringTable.LookupString(39972) & rozbity3(7) & StringTable.StringTable.LookupString(39972) & rozbity3(6) & StringTable.StringTable.LookupString(39972) & rozbity3(5) & StringTable.StringTable.LookupString(39972) & rozbity3(4)
                Else
                    App.Geometry.ImpositionState.LastMessageText = StringTable.StringTable.LookupString(79042) & My.Resources.ResourceStrings.skrotMB
                End If
            ' With twelve segments, indexes 0..5 stay in place and 6..11 are reversed.
            Case CInt(StringTable.StringTable.LookupString(55434))
                Call ApplyNamedPalette(source)
                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                    App.Geometry.ImpositionState.LastMessageText = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMC
                    Dim rozbity() As String
                    Dim rozbity3() As String

                    rozbity = App.Geometry.ImpositionState.WatermarkImagePath.Split(":")
                    rozbity3 = App.Geometry.ImpositionState.WatermarkColorName.Split(":")
                    ' Order 0..5 then 11,10,9,8,7,6; the split must yield at least twelve
                    ' segments.
                    App.Geometry.ImpositionState.WatermarkImagePath = rozbity(0) & StringTable.StringTable.LookupString(39972) & rozbity(1) & StringTable.StringTable.LookupString(39972) & rozbity(2) & StringTable.StringTable.LookupString(39972) & rozbity(3) & StringTable.StringTable.LookupString(39972) & rozbity(4) & StringTable.StringTable.LookupString(39972) & rozbity(5) & StringTable.StringTable.LookupString(39972) & rozbity(11) & StringTable.StringTable.LookupString(39972) & rozbity(10) & StringTable.StringTable.LookupString(39972) & rozbity(9) & StringTable.StringTable.LookupString(39972) & rozbity(8) & StringTable.StringTable.LookupString(39972) & rozbity(7) & StringTable.StringTable.LookupString(39972) & rozbity(6)
                    ' The swap covers exactly the reversed half, 6..11. Colour names in the first
                    ' six segments are never renamed.
                    For A As Integer = 6 To 11
                        If rozbity3(A) = StringTable.StringTable.LookupString(43400) Then rozbity3(A) = StringTable.StringTable.LookupString(109948)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109958) Then rozbity3(A) = StringTable.StringTable.LookupString(109966)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109976) Then rozbity3(A) = StringTable.StringTable.LookupString(109984)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109994) Then rozbity3(A) = StringTable.StringTable.LookupString(110002)
                    Next
                    For A As Integer = 6 To 11
                        If rozbity3(A) = StringTable.StringTable.LookupString(109966) Then rozbity3(A) = StringTable.StringTable.LookupString(43400)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109948) Then rozbity3(A) = StringTable.StringTable.LookupString(109958)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109984) Then rozbity3(A) = StringTable.StringTable.LookupString(109994)
                        If rozbity3(A) = StringTable.StringTable.LookupString(110002) Then rozbity3(A) = StringTable.StringTable.LookupString(109976)
                    Next
                    App.Geometry.ImpositionState.WatermarkColorName = rozbity3(0) & StringTable.StringTable.LookupString(39972) & rozbity3(1) & StringTable.StringTable.LookupString(39972) & rozbity3(2) & StringTable.StringTable.LookupString(39972) & rozbity3(3) & StringTable.StringTable.LookupString(39972) & rozbity3(4) & StringTable.StringTable.LookupString(39972) & rozbity3(5) & StringTable.StringTable.LookupString(39972) & rozbity3(11) & StringTable.StringTable.LookupString(39972) & rozbity3(10) & StringTable.StringTable.LookupString(39972) & rozbity3(9) & StringTable.StringTable.LookupString(39972) & rozbity3(8) & StringTable.StringTable.LookupString(39972) & rozbity3(7) & StringTable.StringTable.LookupString(39972) & rozbity3(6)
                Else
                    App.Geometry.ImpositionState.LastMessageText = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMB
                End If
            ' With sixteen segments, indexes 0..7 stay in place and 8..15 are reversed.
            Case CInt(StringTable.StringTable.LookupString(55514))
                Call ApplyLayoutColors(source)
                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                    App.Geometry.ImpositionState.LastMessageText = StringTable.StringTable.LookupString(79030) & My.Resources.ResourceStrings.skrotMC
                    Dim rozbity() As String
                    Dim rozbity3() As String

                    rozbity = App.Geometry.ImpositionState.WatermarkImagePath.Split(":")
                    rozbity3 = App.Geometry.ImpositionState.WatermarkColorName.Split(":")
                    ' Order 0..7 then 15 down to 8, joined with LookupString(39972); at least
                    ' sixteen segments are needed.
                    App.Geometry.ImpositionState.WatermarkImagePath = rozbity(0) & StringTable.StringTable.LookupString(39972) & rozbity(1) & StringTable.StringTable.LookupString(39972) & rozbity(2) & StringTable.StringTable.LookupString(39972) & rozbity(3) & StringTable.StringTable.LookupString(39972) & rozbity(4) & StringTable.StringTable.LookupString(39972) & rozbity(5) & StringTable.StringTable.LookupString(39972) & rozbity(6) & StringTable.StringTable.LookupString(39972) & rozbity(7) & StringTable.StringTable.LookupString(39972) & rozbity(15) & StringTable.StringTable.LookupString(39972) & rozbity(14) & StringTable.StringTable.LookupString(39972) & rozbity(13) & StringTable.StringTable.LookupString(39972) & rozbity(12) & StringTable.StringTable.LookupString(39972) & rozbity(11) & StringTable.StringTable.LookupString(39972) & rozbity(10) & StringTable.StringTable.LookupString(39972) & rozbity(9) & StringTable.StringTable.LookupString(39972) & rozbity(8)
                    ' The rename covers indexes 8..15 only, the same span that is reversed.
                    For A As Integer = 8 To 15
                        If rozbity3(A) = StringTable.StringTable.LookupString(43400) Then rozbity3(A) = StringTable.StringTable.LookupString(109948)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109958) Then rozbity3(A) = StringTable.StringTable.LookupString(109966)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109976) Then rozbity3(A) = StringTable.StringTable.LookupString(109984)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109994) Then rozbity3(A) = StringTable.StringTable.LookupString(110002)
                    Next
                    For A As Integer = 8 To 15
                        If rozbity3(A) = StringTable.StringTable.LookupString(109966) Then rozbity3(A) = StringTable.StringTable.LookupString(43400)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109948) Then rozbity3(A) = StringTable.StringTable.LookupString(109958)
                        If rozbity3(A) = StringTable.StringTable.LookupString(109984) Then rozbity3(A) = StringTable.StringTable.LookupString(109994)
                        If rozbity3(A) = StringTable.StringTable.LookupString(110002) Then rozbity3(A) = StringTable.StringTable.LookupString(109976)
                    Next
                    ' This keeps the colour string in the same segment order as the image path, so
                    ' the final loop's i-th field refers to the same position in both strings.
                    App.Geometry.ImpositionState.WatermarkColorName = rozbity3(0) & StringTable.StringTable.LookupString(39972) & rozbity3(1) & StringTable.StringTable.LookupString(39972) & rozbity3(2) & StringTable.StringTable.LookupString(39972) & rozbity3(3) & StringTable.StringTable.LookupString(39972) & rozbity3(4) & StringTable.StringTable.LookupString(39972) & rozbity3(5) & StringTable.StringTable.LookupString(39972) & rozbity3(6) & StringTable.StringTable.LookupString(39972) & rozbity3(7) & StringTable.StringTable.LookupString(39972) & rozbity3(15) & StringTable.StringTable.LookupString(39972) & rozbity3(14) & StringTable.StringTable.LookupString(39972) & rozbity3(13) & StringTable.StringTable.LookupString(39972) & rozbity3(12) & StringTable.StringTable.LookupString(39972) & rozbity3(11) & StringTable.StringTable.LookupString(39972) & rozbity3(10) & StringTable.StringTable.LookupString(39972) & rozbity3(9) & StringTable.StringTable.LookupString(39972) & rozbity3(8)
                Else
                    App.Geometry.ImpositionState.LastMessageText = StringTable.StringTable.LookupString(79030) & My.Resources.ResourceStrings.skrotMB
                End If
        End Select


        ' All four arrays are recreated and zeroed with dimensions (CurrentMode, ColumnCount, 2).
        ' They are sized here but not filled, so any values from a previous call are discarded.
        ReDim PositionValues(CurrentMode, ColumnCount, 2)
        ReDim PositionWeights(CurrentMode, ColumnCount, 2)
        ReDim PositionDeltas(CurrentMode, ColumnCount, 2)
        ReDim PositionLimits(CurrentMode, ColumnCount, 2)
        ' i runs 1..GroupSize and ignores how many segments the strings actually contain. Missing
        ' fields read as zero rather than throwing.
        For i As Integer = 1 To GroupSize
            ' The field starts at i+(i-1)*2 = 3i-2, giving positions 1, 4, 7, … for i = 1, 2, 3.
            ' This treats the string as two-character fields, each followed by one separator
            ' character. Mid past the end yields "", and Val of that, or of a non-numeric field,
            ' gives 0.
            GroupIndexes(i) = (Val(Mid(App.Geometry.ImpositionState.WatermarkImagePath, i + (i - 1) * 2, 2)))
            ' The same fixed-width read is applied to WatermarkColorName. A field longer or
            ' shorter than two characters shifts every later field, so the rewritten segments must
            ' each be two characters wide.
            TurnoverValues(i) = (Val(Mid(App.Geometry.ImpositionState.WatermarkColorName, i + (i - 1) * 2, 2)))
        Next
    End Sub

End Module
End Namespace
