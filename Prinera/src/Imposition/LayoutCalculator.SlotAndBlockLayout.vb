' Computes imposition layouts, either for a page range split into groups of GroupSize pages or for
' a page count split into blocks. UpdateLayout splits the range into full groups plus a leftover
' and derives ExtraSheets and ItemCount. It then dispatches on mode to BuildPageLayout or
' ComputeSlotLayout, which fills parallel per-item arrays of start, end, kind and label.
' CalculateBlocks splits the page count into blocks of GroupSize times GridStep pages and calls
' ComputeBlockLayout to fill parallel block arrays. All state lives in shared module fields, so
' each layout Sub must run after the Sub that sets its counts. Index 0 of every array holds
' summary values rather than an item.
Imports SettingsExport

Namespace Imposition
Partial Module LayoutCalculator


    ''' <summary>
    ''' Pages covered by whole groups, set in UpdateLayout as FullGroupCount * GroupSize; ByeCount
    ''' is the range length minus this.
    ''' </summary>
    Public FullGroupPages As Integer


    ''' <summary>
    ''' Reads ItemCount, FullGroupCount, ByeCount and GroupSize as left by UpdateLayout, so it must
    ''' be called after that Sub has set them.
    ''' </summary>
    Public Sub ComputeSlotLayout(ByVal firstPage As Integer, ByVal lastPage As Integer)

        ' Arrays are sized ItemCount, giving indices 0..ItemCount: slots 1..ItemCount hold items
        ' and slot 0 holds seed values, then summary values.
        ReDim ItemNumbers(ItemCount)
        ReDim XPositions(ItemCount)
        ReDim EndPositions(ItemCount)
        ReDim Labels(ItemCount)
        ReDim ItemKinds(ItemCount)
        Dim i As Integer = 0

        Dim WskaznikiSZeszytyAwa(2) As Boolean
        Dim WskaznikiSZeszyty(1) As Boolean
        Dim WskaznikiSZZeszytyB(1) As Boolean

        ' The three entry lists come from colon-separated settings text; when both boxes are
        ' checked, the later assignment wins.
        Dim SzeszytyAwa() As String = SettingsExporter.DocumentSubject.Split(":")
        If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked = True Then SzeszytyAwa =
            SettingsExporter.DocumentSubject.Split(":")
        If My.Forms.Form_Glowna.BI_SzytoKlejona.Checked = True Then SzeszytyAwa =
            SettingsExporter.DocumentAuthor.Split(":")

        Dim Szeszyty() As String = SettingsExporter.DocumentCreator.Split(":")
        If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked = True Then Szeszyty =
            SettingsExporter.DocumentCreator.Split(":")
        If My.Forms.Form_Glowna.BI_SzytoKlejona.Checked = True Then Szeszyty =
            SettingsExporter.DocumentProducer.Split(":")

        Dim WskaznikiSZZeszyty() As String = SettingsExporter.CustomSuffix.Split(":")
        If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked = True Then WskaznikiSZZeszyty =
            SettingsExporter.CustomSuffix.Split(":")
        If My.Forms.Form_Glowna.BI_SzytoKlejona.Checked = True Then WskaznikiSZZeszyty =
            SettingsExporter.HeaderText.Split(":")

        For i = 0 To SzeszytyAwa.Length - 1
            WskaznikiSZeszytyAwa(i) = False
        Next
        For i = 0 To Szeszyty.Length - 1
            WskaznikiSZeszyty(i) = False
        Next
        For i = 0 To WskaznikiSZZeszyty.Length - 1
            WskaznikiSZZeszytyB(i) = False
        Next


        ' Flags which list entries become trailing items. Any entry not flagged here is skipped
        ' when the tail slots are filled.
        Select Case GroupSize
            Case 12
                If FullGroupCount > 0 Then
                    For i = 0 To Szeszyty.Length - 1
                        If Szeszyty(i) = "1/1" Then WskaznikiSZeszyty(i) = True
                    Next
                End If
                ' For 12-page groups, every entry other than "1/1" is flagged and rewritten to the
                ' leftover count, so CInt later yields ByeCount; with ByeCount 6 the item kind is
                ' 6 and its label suffix is 12 \ 6 = 2.
                If ByeCount > 0 Then
                    For i = 0 To Szeszyty.Length - 1
                        If Szeszyty(i) <> "1/1" Then WskaznikiSZeszyty(i) = True
                        If Szeszyty(i) <> "1/1" Then Szeszyty(i) = CStr(ByeCount)
                    Next
                End If
            Case 16
                If FullGroupCount > 0 Then
                    For i = 0 To SzeszytyAwa.Length - 1
                        If SzeszytyAwa(i) = "EFJ16" Then WskaznikiSZeszytyAwa(i) = True
                    Next
                End If

                ' For 16-page groups, the leftover chooses which entries are flagged; for 12 or 14
                ' leftover pages, both compared entries are flagged, giving two trailing items.
                If ByeCount = 12 Or ByeCount = 14 Then
                    For i = 0 To SzeszytyAwa.Length - 1
                        If SzeszytyAwa(i) = "EFJState12" Then WskaznikiSZeszytyAwa(i) = True
                        If SzeszytyAwa(i) = "EFJState8" Then WskaznikiSZeszytyAwa(i) = True
                    Next
                End If

                If ByeCount = 8 Or ByeCount = 10 Then
                    For i = 0 To SzeszytyAwa.Length - 1
                        If SzeszytyAwa(i) = "EFJState12" Then WskaznikiSZeszytyAwa(i) = True
                    Next
                End If

                If ByeCount = 4 Or ByeCount = 6 Then
                    For i = 0 To SzeszytyAwa.Length - 1
                        If SzeszytyAwa(i) = "EFJState8" Then WskaznikiSZeszytyAwa(i) = True
                    Next
                End If

            Case 8


                If FullGroupCount > 0 Then
                    For i = 0 To WskaznikiSZZeszyty.Length - 1
                        If WskaznikiSZZeszyty(i) = "EFJState12" Then WskaznikiSZZeszytyB(i) = True
                    Next
                End If

                If ByeCount = 4 Or ByeCount = 6 Then
                    For i = 0 To WskaznikiSZZeszyty.Length - 1
                        If WskaznikiSZZeszyty(i) = "EFJState8" Then WskaznikiSZZeszytyB(i) = True
                    Next
                End If

        End Select

        ' Slot 0 seeds the chain: with kind 0, the first tail item inherits firstPage and lastPage
        ' unchanged. These values are overwritten with summary data after the loop.
        XPositions(0) = firstPage
        EndPositions(0) = lastPage
        ItemKinds(0) = 0

        For i = 1 To ItemCount

            ' Slots 1..FullGroupCount-1 are whole groups placed directly. The last whole group, if
            ' flagged, comes from the entry list in the tail branch instead.
            If (FullGroupCount > 1) And (i <= FullGroupCount - 1) Then
                ItemNumbers(i) = i
                ' Each group consumes half its pages from each end, e.g. GroupSize 16, range
                ' 1..64: slot 1 spans 1..64, slot 2 spans 9..56.
                XPositions(i) = (i - 1) * (GroupSize / 2) + firstPage
                EndPositions(i) = lastPage - (i - 1) * (GroupSize / 2)
                Labels(i) = My.Resources.ResourceStrings.LocalizedTextAP
                ItemKinds(i) = GroupSize
            End If

            ' Tail items are chained: each starts after the previous item's start plus half its
            ' kind and ends that much before its end. For example, after kind 16 at 9..56, the
            ' next item spans 17..48.
            If i > FullGroupCount - 1 Then

                Select Case GroupSize
                    Case 16
                        For j = 0 To SzeszytyAwa.Length - 1
                            If WskaznikiSZeszytyAwa(j) = True Then
                                ItemNumbers(i) = i
                                XPositions(i) = XPositions(i - 1) + ItemKinds(i - 1) / 2
                                EndPositions(i) = EndPositions(i - 1) - ItemKinds(i - 1) / 2
                                ItemKinds(i) = CInt(SzeszytyAwa(j))

                                If ItemKinds(i) = GroupSize Then
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAP
                                Else
                                    ' Partial items get a suffix of GroupSize divided by their
                                    ' kind, e.g. kind 8 in a 16-page group gives "-2".
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAN + "-" + CStr(GroupSize / ItemKinds(i))
                                End If

                                ' Advancing i here moves the outer loop past the slot just filled,
                                ' so each flagged entry occupies its own consecutive slot.
                                i = i + 1
                            End If
                        Next
                    Case 12
                        For j = 0 To Szeszyty.Length - 1
                            If WskaznikiSZeszyty(j) = True Then
                                ItemNumbers(i) = i
                                XPositions(i) = XPositions(i - 1) + ItemKinds(i - 1) / 2
                                EndPositions(i) = EndPositions(i - 1) - ItemKinds(i - 1) / 2
                                ItemKinds(i) = CInt(Szeszyty(j))
                                If ItemKinds(i) = GroupSize Then
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAP
                                Else
                                    ' This branch uses integer division for the suffix, e.g. 12 \
                                    ' 4 = 3.
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAN + "-" + CStr(GroupSize \ ItemKinds(i))
                                End If
                                i = i + 1
                            End If
                        Next
                    Case 8
                        For j = 0 To WskaznikiSZZeszyty.Length - 1
                            If WskaznikiSZZeszytyB(j) = True Then
                                ItemNumbers(i) = i
                                XPositions(i) = XPositions(i - 1) + ItemKinds(i - 1) / 2
                                EndPositions(i) = EndPositions(i - 1) - ItemKinds(i - 1) / 2
                                ItemKinds(i) = CInt(WskaznikiSZZeszyty(j))
                                If ItemKinds(i) = GroupSize Then
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAP
                                Else
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAN + "-" + CStr(GroupSize / ItemKinds(i))
                                End If
                                i = i + 1
                            End If
                        Next
                    ' Four-page groups use a fixed one-entry list that is always flagged, so each
                    ' pass through this branch adds exactly one item.
                    Case 4

                        Dim wElement As Integer = 0
                        Dim wTablica() As String = New String() {"EFJState8"}
                        Dim wWskaznik() As Boolean = New Boolean() {True}

                        For wElement = 0 To wTablica.Length - 1
                            If wWskaznik(wElement) = True Then
                                ItemNumbers(i) = i
                                XPositions(i) = XPositions(i - 1) + ItemKinds(i - 1) / 2
                                EndPositions(i) = EndPositions(i - 1) - ItemKinds(i - 1) / 2
                                ItemKinds(i) = CInt(wTablica(wElement))
                                If ItemKinds(i) = GroupSize Then
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAP
                                Else
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAN + "-" + CStr(GroupSize / ItemKinds(i))
                                End If
                                i = i + 1
                            End If
                        Next

                End Select

            End If
        Next

        ' After the loop, slot 0 is reused to carry the item count, extra sheets and full group
        ' count to callers.
        ItemNumbers(0) = ItemCount
        XPositions(0) = ExtraSheets
        EndPositions(0) = FullGroupCount
    End Sub

    ''' <summary>
    ''' Must run after CalculateBlocks has set BlockCount, FoldCount, BlockSize, LastSheetIndex and
    ''' BaseOffset.
    ''' </summary>
    Public Sub ComputeBlockLayout()

        ReDim BlockIndexes(BlockCount)
        ReDim BlockFirstIndexes(BlockCount)
        ReDim BlockLastIndexes(BlockCount)
        ReDim BlockLabels(BlockCount)
        ReDim BlockSizes(BlockCount)

        ' Slot 0 holds summary values: item count, BaseOffset and FoldCount.
        BlockIndexes(0) = ItemCount
        BlockFirstIndexes(0) = BaseOffset
        BlockLastIndexes(0) = FoldCount
        Dim i As Integer = 0

        If FoldCount > 1 Then
            ' Fills full blocks in slots 1..FoldCount-1 by fixed stride, e.g. BlockSize 16, slot 2
            ' spans 17..32.
            For i = 1 To FoldCount - 1
                BlockIndexes(i) = i
                BlockFirstIndexes(i) = BlockSize * (i - 1) + 1
                BlockLastIndexes(i) = BlockSize * i
                BlockLabels(i) = My.Resources.ResourceStrings.skrotSkladkaKompletna
                BlockSizes(i) = BlockSize
            Next
        End If

        ' A partial block of LastSheetIndex pages goes into slot BlockCount-1, before the final
        ' full block. For example, 50 pages with BlockSize 16 give slots 1..16, 17..32, 33..34 and
        ' then 35..50.
        If LastSheetIndex > 0 Then

            If FoldCount > 1 Then
                BlockIndexes(BlockCount - 1) = BlockCount - 1
                BlockFirstIndexes(BlockCount - 1) = BlockLastIndexes(BlockCount - 2) + 1
                BlockLastIndexes(BlockCount - 1) = BlockFirstIndexes(BlockCount - 1) + LastSheetIndex - 1
                BlockLabels(BlockCount - 1) = My.Resources.ResourceStrings.skrotSkladkaNiekompletna
                BlockSizes(BlockCount - 1) = LastSheetIndex
            End If

            If FoldCount = 1 Then
                BlockIndexes(BlockCount - 1) = BlockCount - 1
                BlockFirstIndexes(BlockCount - 1) = 1
                BlockLastIndexes(BlockCount - 1) = BlockFirstIndexes(BlockCount - 1) + LastSheetIndex - 1
                BlockLabels(BlockCount - 1) = My.Resources.ResourceStrings.skrotSkladkaNiekompletna
                BlockSizes(BlockCount - 1) = LastSheetIndex
            End If

            ' With no full block, BlockCount is 1, so the partial block alone fills slot 1.
            If FoldCount = 0 Then
                BlockIndexes(BlockCount) = BlockCount
                BlockFirstIndexes(BlockCount) = 1
                BlockLastIndexes(BlockCount) = BlockFirstIndexes(BlockCount) + LastSheetIndex - 1
                BlockLabels(BlockCount) = My.Resources.ResourceStrings.skrotSkladkaNiekompletna
                BlockSizes(BlockCount) = LastSheetIndex
            End If

        End If

        ' The last slot is always a full block, started right after the previous slot's last
        ' index.
        If FoldCount >= 1 Then
            BlockIndexes(BlockCount) = BlockCount
            BlockFirstIndexes(BlockCount) = BlockLastIndexes(BlockCount - 1) + 1
            BlockLastIndexes(BlockCount) = BlockFirstIndexes(BlockCount) + BlockSize - 1
            BlockLabels(BlockCount) = My.Resources.ResourceStrings.skrotSkladkaKompletna
            BlockSizes(BlockCount) = BlockSize
        End If

        ' With one full block and no leftover, the generic step above reads slot 0, which holds
        ' FoldCount, and would start at 2. This override restores the block to 1..BlockSize.
        If FoldCount = 1 And LastSheetIndex = 0 Then
            BlockIndexes(1) = 1
            BlockFirstIndexes(1) = 1
            BlockLastIndexes(1) = BlockSize
            BlockLabels(1) = My.Resources.ResourceStrings.skrotSkladkaKompletna
            BlockSizes(1) = BlockSize
        End If

    End Sub

    ''' <summary>
    ''' Mode "M" builds the page layout and "N" the slot layout; any other mode only updates the
    ''' counts.
    ''' </summary>
    Public Sub UpdateLayout(firstPage As Integer, lastPage As Integer, mode As String)

        ' An empty file grid falls back to one group's worth of rows.
        If My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then SettingsExporter.RowTotal = GroupSize Else SettingsExporter.RowTotal = My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount

        RangeLength = lastPage - firstPage + 1
        ' Example: pages 1..70 with GroupSize 16 give RangeLength 70, FullGroupCount 4,
        ' FullGroupPages 64 and ByeCount 6.
        FullGroupCount = RangeLength \ GroupSize
        FullGroupPages = FullGroupCount * GroupSize

        ByeCount = RangeLength - FullGroupPages

        If SettingsExporter.RowTotal <> 0 Then
            ' Reset before the Select, so leftovers with no matching Case add no extra sheets.
            ExtraSheets = 0
            Select Case GroupSize
                Case 16
                    ' An odd leftover matches no Case here, so ExtraSheets stays 0.
                    Select Case ByeCount
                        Case 14
                            ExtraSheets = 3
                        Case 12
                            ExtraSheets = 2
                        Case 10
                            ExtraSheets = 2
                        Case 8
                            ExtraSheets = 1
                        Case 6
                            ' Continuing the example, a leftover of 6 adds 2 sheets, so ItemCount
                            ' is 4 + 2 = 6.
                            ExtraSheets = 2
                        Case 4
                            ExtraSheets = 1
                        Case 2
                            ExtraSheets = 1
                        Case 0
                            ExtraSheets = 0
                    End Select
                    ItemCount = FullGroupCount + ExtraSheets
                Case 12
                    ' For 12-page groups, any leftover, whatever its size, adds exactly one sheet.
                    If ByeCount > 0 Then ExtraSheets = 1 Else ExtraSheets = 0
                    ItemCount = FullGroupCount + ExtraSheets
                Case 8
                    Select Case ByeCount
                        Case 6
                            ExtraSheets = 2
                        Case 4
                            ExtraSheets = 1
                        Case 2
                            ExtraSheets = 1
                        Case 0
                            ExtraSheets = 0
                    End Select
                    ItemCount = FullGroupCount + ExtraSheets
                Case 4
                    Select Case ByeCount
                        Case 6
                        Case 4
                        Case 2
                            ExtraSheets = 1
                        Case 0
                            ExtraSheets = 0
                    End Select
                    ItemCount = FullGroupCount + ExtraSheets
                Case 2
                    Select Case ByeCount
                        Case 1
                            ExtraSheets = 1

                        Case 0
                            ExtraSheets = 0
                    End Select
                    ItemCount = FullGroupCount + ExtraSheets
            End Select

            If mode = "M" Then BuildPageLayout()
            If mode = "N" Then ComputeSlotLayout(firstPage, lastPage)
        End If
    End Sub

    ''' <summary>
    ''' Computes block counts from the grid row count and then fills the block arrays.
    ''' </summary>
    Public Sub CalculateBlocks()


        If My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then SettingsExporter.RowTotal = GroupSize Else SettingsExporter.RowTotal = My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount

        PageCount = SettingsExporter.RowTotal


        ' Blocks span GridStep groups, e.g. GroupSize 16 and GridStep 2 give 32 pages per block.
        BlockSize = GroupSize * SettingsExporter.GridStep
        FoldCount = PageCount \ BlockSize

        FullBlockItems = FoldCount * BlockSize
        ' Example: 50 pages with BlockSize 16 give FoldCount 3, FullBlockItems 48 and
        ' LastSheetIndex 2.
        LastSheetIndex = PageCount - FullBlockItems

        ' BaseOffset is 1 only when a leftover exists, adding one slot for the partial block, so
        ' the example gets BlockCount 4.
        If FullBlockItems < PageCount Then
            BaseOffset = 1
        Else
            BaseOffset = 0
        End If

        BlockCount = FoldCount + BaseOffset

        ComputeBlockLayout()


    End Sub

End Module
End Namespace
