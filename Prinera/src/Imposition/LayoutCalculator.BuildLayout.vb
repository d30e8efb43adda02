' Fills five parallel arrays that describe an imposition layout, one slot per item: item number,
' forward position, reverse position, label and kind. BuildLayout works out which trailing kinds
' apply from GroupSize, FullGroupCount and ByeCount, lays out the full groups, then appends the
' flagged trailing items. BuildFromOrigin fills the same arrays from explicit start and end
' positions in one of two modes. Both size the arrays from ItemCount and use slot 0 as the seed
' for the position arithmetic, then overwrite it with header values, so ItemCount, GroupSize,
' FullGroupCount, ByeCount and ExtraSheets must be set before either call.
Namespace Imposition
    Partial Module LayoutCalculator

        ''' <summary>
        ''' Reverse (descending) position per item, parallel to XPositions. Slot 0 holds
        ''' FullGroupCount once either builder has finished, so item data starts at index 1.
        ''' </summary>
        Public ReversePositions() As Integer

        Public Sub BuildLayout()

            ' ReDim without Preserve throws away the previous layout and gives ItemCount + 1 slots
            ' (0 to ItemCount), so slot 0 is free for the seed and later the header.
            ReDim ItemNumbers(ItemCount)
            ReDim XPositions(ItemCount)
            ReDim ReversePositions(ItemCount)
            ReDim Labels(ItemCount)
            ReDim ItemKinds(ItemCount)

            Dim j As Integer = 0

            ' Each kinds text is split on ':' into a list of candidate trailing kinds for one
            ' group size. The flags array beside it marks which entries end up in the layout, one
            ' flag per entry by index.
            Dim kindsText16 As String = StringTable.StringTable.LookupString(103280)
            Dim flags16() As Boolean = New Boolean() {False, False, False, False}
            Dim kinds16() As String = kindsText16.Split(":"c)

            Dim kindsText12 As String = StringTable.StringTable.LookupString(103300)
            Dim flags12() As Boolean = New Boolean() {False, False}
            Dim kinds12() As String = kindsText12.Split(":"c)

            Dim kindsText8 As String = StringTable.StringTable.LookupString(103312)
            Dim flags8() As Boolean = New Boolean() {False, False, False}
            Dim kinds8() As String = kindsText8.Split(":"c)

            For j = 0 To kinds16.Length - 1
                flags16(j) = False
            Next

            For j = 0 To kinds12.Length - 1
                flags12(j) = False
            Next

            For j = 0 To kinds8.Length - 1
                flags8(j) = False
            Next

            ' Only the list for the current GroupSize gets flags. Any other size, including 4,
            ' leaves every flag False and is handled by its own case in the item loop.
            Select Case GroupSize
                Case 12
                    ' If there is at least one full group, the entry matching this lookup is
                    ' flagged, so the final-page pass can emit one more item of that kind.
                    If FullGroupCount > 0 Then
                        For j = 0 To kinds12.Length - 1
                            If kinds12(j) = StringTable.StringTable.LookupString(55434) Then
                                flags12(j) = True
                            End If
                        Next
                    End If
                    ' With any byes, every other entry is flagged and its text is replaced with
                    ' ByeCount. The item it produces then carries the bye count as its kind.
                    If ByeCount > 0 Then
                        For j = 0 To kinds12.Length - 1
                            If kinds12(j) <> StringTable.StringTable.LookupString(55434) Then
                                flags12(j) = True
                            End If
                            If kinds12(j) <> StringTable.StringTable.LookupString(55434) Then
                                kinds12(j) = ByeCount
                            End If
                        Next
                    End If
                Case 8
                    If FullGroupCount > 0 Then
                        For j = 0 To kinds8.Length - 1
                            If kinds8(j) = StringTable.StringTable.LookupString(49148) Then
                                flags8(j) = True
                            End If
                        Next
                    End If
                    ' For size 8, only bye counts 4 or 6 flag a second entry. Other bye counts add
                    ' nothing beyond the full-group entry.
                    If ByeCount = 4 Or ByeCount = 6 Then
                        For j = 0 To kinds8.Length - 1
                            If kinds8(j) = StringTable.StringTable.LookupString(49068) Then
                                flags8(j) = True
                            End If
                        Next
                    End If
                Case 16
                    If FullGroupCount > 0 Then
                        For j = 0 To kinds16.Length - 1
                            If kinds16(j) = StringTable.StringTable.LookupString(55514) Then
                                flags16(j) = True
                            End If
                        Next
                    End If
                    ' For size 16, bye counts 12/14 flag both lookup entries, 8/10 only the first
                    ' and 4/6 only the second. Any other count flags neither.
                    If ByeCount = 12 Or ByeCount = 14 Then
                        For j = 0 To kinds16.Length - 1
                            If kinds16(j) = StringTable.StringTable.LookupString(49148) Then
                                flags16(j) = True
                            End If
                            If kinds16(j) = StringTable.StringTable.LookupString(49068) Then
                                flags16(j) = True
                            End If
                        Next
                    End If
                    If ByeCount = 8 Or ByeCount = 10 Then
                        For j = 0 To kinds16.Length - 1
                            If kinds16(j) = StringTable.StringTable.LookupString(49148) Then
                                flags16(j) = True
                            End If
                        Next
                    End If
                    If ByeCount = 4 Or ByeCount = 6 Then
                        For j = 0 To kinds16.Length - 1
                            If kinds16(j) = StringTable.StringTable.LookupString(49068) Then
                                flags16(j) = True
                            End If
                        Next
                    End If

            End Select

            Dim itemIndex As Integer
            Dim kindIndex As Integer

            ' Seed values for the first item: forward starts at 1 and reverse at the grid's row
            ' count, with kind 0.
            XPositions(0) = 1
            ReversePositions(0) = My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count
            ItemKinds(0) = 0

            For itemIndex = 1 To ItemCount
                ' Full groups fill items 1 to FullGroupCount - 1 only. For example, FullGroupCount
                ' 3 gives items 1 and 2 here, and item 3 onward goes to the final-page branch.
                ' Item 3 with 32 rows gets X = 5 and reverse = 28.
                If FullGroupCount > 1 And itemIndex <= FullGroupCount - 1 Then
                    ItemNumbers(itemIndex) = itemIndex
                    XPositions(itemIndex) = (((itemIndex - 1) * 2) + 1)
                    ReversePositions(itemIndex) = My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count - ((itemIndex - 1) * 2)
                    Labels(itemIndex) = My.Resources.ResourceStrings.LocalizedTextAP
                    ItemKinds(itemIndex) = GroupSize
                End If

                'KOŃCOWA STRONA
                If itemIndex > FullGroupCount - 1 Then
                    Select Case GroupSize
                        Case 16
                            For kindIndex = 0 To kinds16.Length - 1
                                If flags16(kindIndex) = True Then
                                    ItemNumbers(itemIndex) = itemIndex
                                    ' Sizes 16, 12 and 8 step by 2, whatever the previous kind, as
                                    ' the full groups do, except item 1, which sits at the seed
                                    ' positions. Size 4 steps by half the previous kind.
                                    XPositions(itemIndex) = XPositions(itemIndex - 1) + If(itemIndex = 1, 0, 2)
                                    ReversePositions(itemIndex) = ReversePositions(itemIndex - 1) - If(itemIndex = 1, 0, 2)
                                    ItemKinds(itemIndex) = kinds16(kindIndex)

                                    ' A kind equal to GroupSize gets the plain label. Any other
                                    ' kind gets the second label, a separator and GroupSize /
                                    ' kind. VB's '/' is floating division, so 16 with kind 4 gives
                                    ' 4 and 12 with kind 8 gives 1.5.
                                    If ItemKinds(itemIndex) = GroupSize Then
                                        Labels(itemIndex) = My.Resources.ResourceStrings.LocalizedTextAP
                                    Else
                                        Labels(itemIndex) = My.Resources.ResourceStrings.LocalizedTextAN & StringTable.StringTable.LookupString(39972) & GroupSize / ItemKinds(itemIndex)
                                    End If

                                    itemIndex = itemIndex + 1
                                End If
                            Next
                        Case 12
                            For kindIndex = 0 To kinds12.Length - 1

                                If flags12(kindIndex) = True Then
                                    ItemNumbers(itemIndex) = itemIndex
                                    XPositions(itemIndex) = XPositions(itemIndex - 1) + If(itemIndex = 1, 0, 2)
                                    ReversePositions(itemIndex) = ReversePositions(itemIndex - 1) - If(itemIndex = 1, 0, 2)
                                    ItemKinds(itemIndex) = kinds12(kindIndex)
                                    If ItemKinds(itemIndex) = GroupSize Then
                                        Labels(itemIndex) = My.Resources.ResourceStrings.LocalizedTextAP
                                    Else
                                        Labels(itemIndex) = My.Resources.ResourceStrings.LocalizedTextAN & StringTable.StringTable.LookupString(39972) & GroupSize / ItemKinds(itemIndex)

                                    End If
                                    itemIndex = itemIndex + 1
                                End If
                            Next
                        Case 8
                            For kindIndex = 0 To kinds8.Length - 1

                                If flags8(kindIndex) = True Then
                                    ItemNumbers(itemIndex) = itemIndex
                                    XPositions(itemIndex) = XPositions(itemIndex - 1) + If(itemIndex = 1, 0, 2)
                                    ReversePositions(itemIndex) = ReversePositions(itemIndex - 1) - If(itemIndex = 1, 0, 2)
                                    ItemKinds(itemIndex) = kinds8(kindIndex)
                                    If ItemKinds(itemIndex) = GroupSize Then
                                        Labels(itemIndex) = My.Resources.ResourceStrings.LocalizedTextAP
                                    Else
                                        Labels(itemIndex) = My.Resources.ResourceStrings.LocalizedTextAN & StringTable.StringTable.LookupString(39972) & GroupSize / ItemKinds(itemIndex)

                                    End If
                                    itemIndex = itemIndex + 1
                                End If
                            Next
                        ' Size 4 uses a one-entry list that is always flagged, so each pass
                        ' appends exactly one item.
                        Case 4
                            Dim extraIndex As Integer
                            extraIndex = 0
                            Dim extraKinds(0) As String
                            Dim extraFlags(0) As Boolean

                            extraKinds(0) = StringTable.StringTable.LookupString(49068)
                            extraFlags(0) = True

                            For extraIndex = 0 To extraKinds.Length - 1
                                If extraFlags(extraIndex) = True Then

                                    ItemNumbers(itemIndex) = itemIndex
                                    XPositions(itemIndex) = XPositions(itemIndex - 1) + (ItemKinds(itemIndex - 1) / 2)
                                    ReversePositions(itemIndex) = ReversePositions(itemIndex - 1) - (ItemKinds(itemIndex - 1) / 2)
                                    ItemKinds(itemIndex) = extraKinds(extraIndex)
                                    If ItemKinds(itemIndex) = GroupSize Then
                                        Labels(itemIndex) = My.Resources.ResourceStrings.LocalizedTextAP
                                    Else
                                        Labels(itemIndex) = My.Resources.ResourceStrings.LocalizedTextAN & StringTable.StringTable.LookupString(39972) & GroupSize / ItemKinds(itemIndex)

                                    End If
                                    itemIndex = itemIndex + 1
                                End If
                            Next

                    End Select
                End If

            Next

            ' With the positions built, slot 0 changes from seed to header: total items,
            ' ExtraSheets and FullGroupCount.
            ItemNumbers(0) = ItemCount
            XPositions(0) = ExtraSheets
            ReversePositions(0) = FullGroupCount

            Dim rowIndex As Integer

            Dim summary As String = ""
            ' Builds one text row per item from the five arrays. The fields are joined with one
            ' looked-up separator and each row ends with another.
            For rowIndex = 1 To ItemCount

                summary = summary & ItemNumbers(rowIndex) & StringTable.StringTable.LookupString(81314) & XPositions(rowIndex) & StringTable.StringTable.LookupString(81314) & ReversePositions(rowIndex) & StringTable.StringTable.LookupString(81314) & Labels(rowIndex) & StringTable.StringTable.LookupString(81314) & ItemKinds(rowIndex) & StringTable.StringTable.LookupString(46014)
            Next rowIndex

        End Sub

        ''' <summary>
        ''' Lays out the items from startPosition (forward) and endPosition (reverse). The mode text
        ''' is compared against two lookups to pick the order, and a mode matching neither leaves
        ''' items 1 onward empty except for the header.
        ''' </summary>
        Public Sub BuildFromOrigin(ByVal startPosition As Integer, ByVal endPosition As Integer, ByVal mode As String)

            ReDim ItemNumbers(ItemCount)
            ReDim XPositions(ItemCount)
            ReDim ReversePositions(ItemCount)
            ReDim Labels(ItemCount)
            ReDim ItemKinds(ItemCount)
            Dim k As Integer = 0
            XPositions(0) = startPosition
            ReversePositions(0) = endPosition
            ItemKinds(0) = 0

            ' Full groups come first here. Group k sits GroupSize / 2 further on, so with
            ' GroupSize 16 and startPosition 1 the third group is at 17 and endPosition - 16.
            If mode = StringTable.StringTable.LookupString(103326) Then
                'Strona pierwsza, strony zwykle

                For k = 1 To FullGroupCount
                    ItemNumbers(k) = k
                    XPositions(k) = ((k - 1) * (GroupSize / 2) + startPosition)
                    ReversePositions(k) = endPosition - ((k - 1) * (GroupSize / 2))
                    Labels(k) = My.Resources.ResourceStrings.LocalizedTextAP
                    ItemKinds(k) = GroupSize
                Next

                ' One partial item always follows the full groups, even when ByeCount is 0. Its
                ' step is half the previous kind, which is GroupSize, or 0 when FullGroupCount is
                ' 0 and the seed kind 0 is used.
                k = FullGroupCount + 1

                'potem druga strona coklwiek by nie zaszlo
                ItemNumbers(k) = ItemNumbers(k - 1) + 1
                XPositions(k) = XPositions(k - 1) + (ItemKinds(k - 1) / 2)
                ReversePositions(k) = ReversePositions(k - 1) - (ItemKinds(k - 1) / 2)
                ItemKinds(k) = ByeCount
                If ItemKinds(k) = GroupSize Then
                    Labels(k) = My.Resources.ResourceStrings.LocalizedTextAP
                Else
                    Labels(k) = My.Resources.ResourceStrings.LocalizedTextAN & StringTable.StringTable.LookupString(39972) & GroupSize / ItemKinds(k)
                End If
                k = k + 1
            End If

            ' The partial item comes first here. Because ItemKinds(0) is 0, it sits exactly at
            ' startPosition and endPosition.
            If mode = StringTable.StringTable.LookupString(103336) Then
                'Strona pierwsza niepelna, potem strony zwykle
                k = 1
                ItemNumbers(k) = k
                XPositions(k) = XPositions(k - 1) + (ItemKinds(k - 1) / 2)
                ReversePositions(k) = ReversePositions(k - 1) - (ItemKinds(k - 1) / 2)
                ItemKinds(k) = ByeCount
                If ItemKinds(k) = GroupSize Then
                    Labels(k) = My.Resources.ResourceStrings.LocalizedTextAP
                Else
                    Labels(k) = My.Resources.ResourceStrings.LocalizedTextAN & StringTable.StringTable.LookupString(39972) & GroupSize / ItemKinds(k)
                End If

                ' The full groups follow the partial item, and the first one is stepped by
                ' ByeCount / 2. For example, start 1 and ByeCount 4 put item 2 at 3, then each
                ' later group steps by GroupSize / 2.
                For k = 2 To FullGroupCount + 1
                    ItemNumbers(k) = ItemNumbers(k - 1) + 1
                    XPositions(k) = XPositions(k - 1) + (ItemKinds(k - 1) / 2)
                    ReversePositions(k) = ReversePositions(k - 1) - (ItemKinds(k - 1) / 2)
                    ItemKinds(k) = GroupSize
                    Labels(k) = My.Resources.ResourceStrings.LocalizedTextAP
                Next

            End If

            ' Same header as in BuildLayout. It replaces the seed only after all positions that
            ' depend on it have been computed.
            ItemNumbers(0) = ItemCount
            XPositions(0) = ExtraSheets
            ReversePositions(0) = FullGroupCount
        End Sub
    End Module
End Namespace
