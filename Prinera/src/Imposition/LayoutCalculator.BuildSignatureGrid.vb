' BuildSignatureGrid turns the group size picked on the main form into GroupSize and FoldCount2,
' resets the shared result arrays, then runs one output-building block for each binding-mode
' checkbox that is ticked. Each block calls RebuildOutputColumns and then sends the work by
' GroupSize: BindingRowFormatter handles 16, BindingColorizer 12, LayoutBuilder 8 and
' GridRowBuilder 4. These helpers share module state such as LastRowIndex, ByeCount, ItemCount and
' ExtraSheets, so the order of assignments before each call matters. At the end the method marks
' files as used, may renumber, and copies DataGridView_Obroty_M into ScratchGrid.
Imports App.ColorPatterns
Imports App.Geometry
Imports BindingLayout
Imports FramePrinter
Imports SettingsExport
Imports SignatureLayout

Namespace Imposition
Partial Module LayoutCalculator
    Public Sub BuildSignatureGrid()
        ' The four checks are separate Ifs, not ElseIf, so if several buttons were checked the
        ' last match (16) wins. If none is checked, GroupSize keeps whatever value it already had.
        If Form_Glowna.ButtonX_4.Checked Then
            GroupSize = 4
        End If
        If Form_Glowna.ButtonX_8.Checked Then
            GroupSize = 8
        End If
        If Form_Glowna.ButtonX_12.Checked Then
            GroupSize = 12
        End If
        If Form_Glowna.ButtonX_16.Checked Then
            GroupSize = 16
        End If
        ' FoldCount2 is always half of GroupSize for the same button: 4→2, 8→4, 12→6, 16→8.
        If Form_Glowna.ButtonX_4.Checked Then
            FoldCount2 = 2
        End If
        If Form_Glowna.ButtonX_8.Checked Then
            FoldCount2 = 4
        End If
        If Form_Glowna.ButtonX_12.Checked Then
            FoldCount2 = 6
        End If
        If Form_Glowna.ButtonX_16.Checked Then
            FoldCount2 = 8
        End If
        ' When the file list is empty, RowTotal falls back to GroupSize, so ranges of the form
        ' 1..RowTotal used below are never empty. For example, an empty list with 8 checked gives
        ' RowTotal = 8.
        If Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then : SettingsExporter.RowTotal = GroupSize : Else : SettingsExporter.RowTotal = Form_Glowna.DGW_ListaPlikowM.RowCount : End If
        ' PerWlk is only read in the BI_SzytoKlejona4 block, where it holds the upper page bound
        ' of each chunk.
        Dim PerWlk As Integer = 0
        ' The flag stays False while rows are being built and is set back to True only after every
        ' mode block has run.
        ImpositionState.IsDoubleSidedOutput = False
        ' New Integer(GroupSize) creates GroupSize + 1 elements (indices 0..GroupSize), so 1-based
        ' indexing up to GroupSize fits. For 16 that is 17 slots.
        ImpositionState.GroupPageNumbers = New Integer(GroupSize) {}
        ResultValues = New Integer(GroupSize) {}
        LastRowIndex = 0
        ' Or, not OrElse, evaluates both checkbox reads. Either mode takes this same path.
        If Form_Glowna.BI_KlejonaANA.Checked Or Form_Glowna.BI_ZeszytowaANA.Checked Then
            RebuildOutputColumns()
            ' The leftover handling below reads IndexE and ByeCount. Neither is assigned in this
            ' method before that point.
            CalculateSheets(1, SettingsExporter.RowTotal)
            AddFullSignatureRowsAna(1, SettingsExporter.RowTotal, 1, "Pdf ANA")
            ' LastRowIndex is reset after the full signatures are added, so the leftover rows
            ' begin from index 0 again.
            LastRowIndex = 0
            If IndexE > 0 Then
                Select Case GroupSize
                    Case 16
                        ' The leftover page count is split into rows of 8, 4 and 2 pages. ByeCount
                        ' is reassigned before each call to the amount still to place. For
                        ' example, 14 becomes 14 (AddEightPageRows), then 6 (AddFourPageRows), then
                        ' 2 (AddGridRow), since 14 − 8 = 6 and 6 − 4 = 2.
                        Select Case ByeCount
                            Case 14
                                ByeCount = 14
                                BindingRowFormatter.AddEightPageRows(1, 1, 1, 1, "Pdf ANA")
                                ByeCount = 6
                                BindingRowFormatter.AddFourPageRows(1, 1, 1, 1, "Pdf ANA")
                                ByeCount = 2
                                BindingRowFormatter.AddGridRow(1, 1, 1, 1, "Pdf ANA")
                            Case 12
                                ByeCount = 12
                                BindingRowFormatter.AddEightPageRows(1, 1, 1, 1, "Pdf ANA")
                                ByeCount = 4
                                BindingRowFormatter.AddFourPageRows(1, 1, 1, 1, "Pdf ANA")
                            Case 10
                                ByeCount = 10
                                BindingRowFormatter.AddEightPageRows(1, 1, 1, 1, "Pdf ANA")
                                ByeCount = 2
                                BindingRowFormatter.AddGridRow(1, 1, 1, 1, "Pdf ANA")
                            Case 8
                                ByeCount = 8
                                BindingRowFormatter.AddEightPageRows(1, 1, 1, 1, "Pdf ANA")
                            Case 6
                                ByeCount = 6
                                BindingRowFormatter.AddFourPageRows(1, 1, 1, 1, "Pdf ANA")
                                ByeCount = 2
                                BindingRowFormatter.AddGridRow(1, 1, 1, 1, "Pdf ANA")
                            Case 4
                                ByeCount = 4
                                BindingRowFormatter.AddFourPageRows(1, 1, 1, 1, "Pdf ANA")
                            Case 2
                                ByeCount = 2
                                BindingRowFormatter.AddGridRow(1, 1, 1, 1, "Pdf ANA")
                            Case 0
                                ExtraSheets = 0
                                ItemCount += ExtraSheets
                            ' A ByeCount that is odd or above 14 matches no case and adds no
                            ' leftover rows.
                            Case Else
                        End Select
                    Case 12
                        ' With groups of 12, each even remainder maps straight to one
                        ' BindingColorizer method over 1..RowTotal. ByeCount is not reassigned
                        ' here, unlike the 16 and 8 branches.
                        Select Case ByeCount
                            Case 10
                                BindingColorizer.AddTenPageRows(1, SettingsExporter.RowTotal, 1, 1, "Pdf ANA")
                            Case 8
                                BindingColorizer.AddEightPageRows(1, SettingsExporter.RowTotal, 1, 1, "Pdf ANA")
                            Case 6
                                BindingColorizer.AddSixPageRows(1, SettingsExporter.RowTotal, 1, 1, "Pdf ANA")
                            Case 4
                                BindingColorizer.AddFourPageRows(1, SettingsExporter.RowTotal, 1, 1, "Pdf ANA")
                            Case 2
                                BindingColorizer.AddTwoPageRows(1, SettingsExporter.RowTotal, 1, 1, "Pdf ANA")
                            Case 0
                                ExtraSheets = 0
                                ItemCount += ExtraSheets
                            Case Else
                        End Select
                    Case 8
                        ' For 8-page groups, a remainder of 6 is split into 4 (AddSheetRows) and 2
                        ' (AddSingleSheetRows). ByeCount is set to the part being placed before
                        ' each call, mirroring the 16 case.
                        Select Case ByeCount
                            Case 6
                                ByeCount = 6
                                LayoutBuilder.AddSheetRows(1, 1, 1, 1, "Pdf ANA")
                                ByeCount = 2
                                LayoutBuilder.AddSingleSheetRows(1, 1, 1, 1, "Pdf ANA")
                            Case 4
                                ByeCount = 4
                                LayoutBuilder.AddSheetRows(1, 1, 1, 1, "Pdf ANA")
                            Case 2
                                ByeCount = 2
                                LayoutBuilder.AddSingleSheetRows(1, 1, 1, 1, "Pdf ANA")
                            Case 0
                                ExtraSheets = 0
                                ItemCount += ExtraSheets
                            Case Else
                        End Select
                    Case 4
                        ' For 4-page groups, the leftover rows are added by one call whatever
                        ' ByeCount holds.
                        GridRowBuilder.AppendGluedRows()
                    Case Else
                End Select
            End If
        End If
        ' The duplicated-pages mode sends work by GroupSize alone, passing no page range. Sizes
        ' other than 16, 12, 8 and 4 add nothing.
        If Form_Glowna.BI_StronyPowielone.Checked Then
            RebuildOutputColumns()
            Select Case GroupSize
                Case 16 : BindingRowFormatter.FillGridRows()
                Case 12 : BindingColorizer.AddDuplicatedPageRows()
                Case 8 : LayoutBuilder.AddDuplicatedPageSheets()
                Case 4 : GridRowBuilder.BuildPageRows()
                Case Else
            End Select
        End If
        If Form_Glowna.BI_4Powielone.Checked Or Form_Glowna.BI_KartkiPowieloneK.Checked Then
            RebuildOutputColumns()
            ' The row index starts past ErrorCount whole groups. For example, ErrorCount 2 with
            ' GroupSize 8 gives LastRowIndex = 16. Each builder then gets the whole range
            ' 1..PageCount as group 1.
            LastRowIndex = ErrorCount * GroupSize
            Select Case GroupSize
                Case 16 : BindingRowFormatter.BuildSheetRows(1, PageCount, 1, True)
                Case 12 : BindingColorizer.FillPairingRows(1, PageCount, 1, True)
                Case 8 : LayoutBuilder.AddPagedSheets(1, PageCount, 1, True)
                Case 4 : GridRowBuilder.BuildLayoutRows(1, PageCount, 1, True)
                Case Else
            End Select
        End If
        ' This mode emits every row 1..RowTotal in a single EmitItems call, without rebuilding
        ' columns first.
        If Form_Glowna.BI_ZeszytowaAWA.Checked Then EmitItems(1, SettingsExporter.RowTotal, 1, "Do clejowaniaAWA")
        If Form_Glowna.BI_SzytoKlejona.Checked Then
            ' CalculateBlocks runs before the loop, which reads BlockCount and the 1-based Block*
            ' arrays it relies on.
            CalculateBlocks()
            RebuildOutputColumns()
            Dim blockNo As Integer = 0
            For blockNo = 1 To BlockCount
                ' When a block's label equals the skrotSkladkaNiekompletna resource, the emitted
                ' label is the block index followed by that label wrapped in
                ' skrotOkladkaNiekompletna on both sides. Otherwise only the block index is used.
                If BlockLabels(blockNo) = My.Resources.ResourceStrings.skrotSkladkaNiekompletna Then
                    EmitItems(BlockFirstIndexes(blockNo), BlockLastIndexes(blockNo), BlockIndexes(blockNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna & BlockLabels(blockNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna, "Do Resta szycia klejenia AOA")
                Else
                    EmitItems(BlockFirstIndexes(blockNo), BlockLastIndexes(blockNo), BlockIndexes(blockNo), "Do Resta szycia klejenia AOA")
                End If
            Next blockNo
        End If
        If Form_Glowna.BI_KlejonaAOA.Checked Then


            Dim itemNo As Integer = 0
            ' UpdateLayout is called before RebuildOutputColumns, and the loop then reads
            ' ItemCount and the 1-based item arrays (ItemKinds, XPositions, EndPositions,
            ' ItemNumbers, Labels).
            UpdateLayout(1, SettingsExporter.RowTotal, "Do Resta szycia klejenia")
            RebuildOutputColumns()
            For itemNo = 1 To ItemCount
                ' An item whose kind equals GroupSize gets full signature rows labelled with its
                ' number alone. A smaller kind goes to the builder for that page count, with its
                ' Labels entry wrapped in skrotOkladkaNiekompletna appended to the number. Kinds
                ' not listed for the current size add nothing.
                Select Case GroupSize
                    Case 16
                        ' These are separate Ifs, but ItemKinds holds one value per item, so at
                        ' most one of them fires for each item.
                        If ItemKinds(itemNo) = 16 Then
                            AddFullSignatureRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo), ItemNumbers(itemNo), "Do Resta szycia klejenia")
                        End If
                        If ItemKinds(itemNo) = 8 Then BindingRowFormatter.AddEightPageRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna & Labels(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna, ItemNumbers(itemNo), "Do Resta szycia klejenia")
                        If ItemKinds(itemNo) = 4 Then BindingRowFormatter.AddFourPageRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna & Labels(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna, ItemNumbers(itemNo), "Do Resta szycia klejenia")
                        If ItemKinds(itemNo) = 2 Then BindingRowFormatter.AddGridRow(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna & Labels(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna, ItemNumbers(itemNo), "Do Resta szycia klejenia")
                    Case 12
                        If ItemKinds(itemNo) = 12 Then
                            AddFullSignatureRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo), ItemNumbers(itemNo), "Do Resta szycia klejenia")
                        End If
                        If ItemKinds(itemNo) = 10 Then BindingColorizer.AddTenPageRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna & Labels(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna, ItemNumbers(itemNo), "Do Resta szycia klejenia")
                        If ItemKinds(itemNo) = 8 Then BindingColorizer.AddEightPageRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna & Labels(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna, ItemNumbers(itemNo), "Do Resta szycia klejenia")
                        If ItemKinds(itemNo) = 6 Then BindingColorizer.AddSixPageRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna & Labels(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna, ItemNumbers(itemNo), "Do Resta szycia klejenia")
                        If ItemKinds(itemNo) = 4 Then BindingColorizer.AddFourPageRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna & Labels(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna, ItemNumbers(itemNo), "Do Resta szycia klejenia")
                        If ItemKinds(itemNo) = 2 Then BindingColorizer.AddTwoPageRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna & Labels(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna, ItemNumbers(itemNo), "Do Resta szycia klejenia")
                    Case 8
                        If ItemKinds(itemNo) = 8 Then
                            AddFullSignatureRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo), ItemNumbers(itemNo), "Do Resta szycia klejenia")
                        End If
                        ' In the 8-page case, 4-page items use AddSheetRows and 2-page items use
                        ' AddSingleSheetRows, the same pairing as the leftover handling above.
                        If ItemKinds(itemNo) = 4 Then LayoutBuilder.AddSheetRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna & Labels(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna, ItemNumbers(itemNo), "Do Resta szycia klejenia")
                        If ItemKinds(itemNo) = 2 Then LayoutBuilder.AddSingleSheetRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna & Labels(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna, ItemNumbers(itemNo), "Do Resta szycia klejenia")
                    Case 4
                        If ItemKinds(itemNo) = 4 Then
                            AddFullSignatureRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo), ItemNumbers(itemNo), "Do Resta szycia klejenia")
                        End If
                        If ItemKinds(itemNo) = 2 Then GridRowBuilder.AppendEntryRow(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna & Labels(itemNo) & My.Resources.ResourceStrings.skrotOkladkaNiekompletna, ItemNumbers(itemNo), "Do Resta szycia klejenia")
                    Case 2
                        If ItemKinds(itemNo) = 2 Then
                            AddFullSignatureRows(XPositions(itemNo), EndPositions(itemNo), ItemNumbers(itemNo), ItemNumbers(itemNo), "Do Resta szycia klejenia")
                        End If
                    Case Else
                End Select
            Next itemNo
        End If
        ' Pages are handled in chunks of 4 × RowCount. With RowCount 3 the chunk is 12, so group g
        ' covers pages 12(g−1)+1 to 12g. The last full chunk is always emitted separately at the
        ' end with the True flag.
        If Form_Glowna.BI_SzytoKlejona4.Checked Then
            CalculateSheets()
            RebuildOutputColumns()
            Dim Per As Integer = 0
            Dim groupNo As Integer = 1
            ' PageCount \ 4 is integer division, so 50 pages give a second dimension of 0..12. The
            ' first dimension runs 0..4.
            ReDim FourPageGroupTable(4, PageCount \ 4)
            ' The loop covers every full chunk except the last one. With FullGroupCount 3 and
            ' chunk 12 it emits pages 1–12 and 13–24.
            If FullGroupCount > 1 Then
                For groupNo = 1 To FullGroupCount - 1
                    Per = 4 * SettingsExporter.RowCount * (groupNo - 1)
                    PerWlk = 4 * SettingsExporter.RowCount * groupNo
                    LastRowIndex = (groupNo - 1) * 4 * SettingsExporter.RowCount
                    Select Case GroupSize
                        Case 16 : BindingRowFormatter.BuildSheetRows(Per + 1, PerWlk, groupNo, True)
                        Case 12 : BindingColorizer.FillPairingRows(Per + 1, PerWlk, groupNo, True)
                        Case 8 : LayoutBuilder.AddPagedSheets(Per + 1, PerWlk, groupNo, True)
                        Case 4 : GridRowBuilder.BuildLayoutRows(Per + 1, PerWlk, groupNo, True)
                    End Select
                Next
            End If
            ' Leftover pages between the looped chunks and the final chunk are emitted with the
            ' False flag, numbered as group FullGroupCount.
            If ExtraSheets > 0 Then
                If FullGroupCount > 1 Then
                    Per = 4 * SettingsExporter.RowCount * (FullGroupCount - 1)
                    PerWlk = PageCount - 4 * SettingsExporter.RowCount
                    ' After a For loop finishes, groupNo holds the limit plus one, which is
                    ' FullGroupCount. If the loop never ran it stays 1, giving LastRowIndex 0.
                    ' Example: FullGroupCount 3 and chunk 12 give (3−1) × 12 = 24.
                    LastRowIndex = (groupNo - 1) * 4 * SettingsExporter.RowCount
                    Select Case GroupSize
                        Case 16 : BindingRowFormatter.BuildSheetRows(Per + 1, PerWlk, FullGroupCount, False)
                        Case 12 : BindingColorizer.FillPairingRows(Per + 1, PerWlk, FullGroupCount, False)
                        Case 8 : LayoutBuilder.AddPagedSheets(Per + 1, PerWlk, FullGroupCount, False)
                        Case 4 : GridRowBuilder.BuildLayoutRows(Per + 1, PerWlk, FullGroupCount, False)
                    End Select
                End If
                ' With exactly one full chunk, the leftover run starts at page 1 and stops one
                ' chunk before PageCount. With 30 pages and chunk 12, that is pages 1–18.
                If FullGroupCount = 1 Then
                    Per = 0
                    PerWlk = PageCount - 4 * SettingsExporter.RowCount
                    LastRowIndex = (groupNo - 1) * 4 * SettingsExporter.RowCount
                    Select Case GroupSize
                        Case 16 : BindingRowFormatter.BuildSheetRows(Per + 1, PerWlk, 1, False)
                        Case 12 : BindingColorizer.FillPairingRows(Per + 1, PerWlk, 1, False)
                        Case 8 : LayoutBuilder.AddPagedSheets(Per + 1, PerWlk, 1, False)
                        Case 4 : GridRowBuilder.BuildLayoutRows(Per + 1, PerWlk, 1, False)
                    End Select
                End If
                ' With no full chunk, all pages 1..PageCount go out in one False-flag call, and
                ' the final-chunk step below is skipped.
                If FullGroupCount = 0 Then
                    Per = 0
                    PerWlk = PageCount
                    LastRowIndex = (groupNo - 1) * 4 * SettingsExporter.RowCount
                    Select Case GroupSize
                        Case 16 : BindingRowFormatter.BuildSheetRows(Per + 1, PerWlk, 1, False)
                        Case 12 : BindingColorizer.FillPairingRows(Per + 1, PerWlk, 1, False)
                        Case 8 : LayoutBuilder.AddPagedSheets(Per + 1, PerWlk, 1, False)
                        Case 4 : GridRowBuilder.BuildLayoutRows(Per + 1, PerWlk, 1, False)
                    End Select
                End If
            End If
            ' The final full chunk spans the last 4 × RowCount pages. Its group number is
            ' FullGroupCount + ExtraSheets, for example 3 + 1 = 4. With 40 pages and chunk 12 this
            ' is pages 29–40.
            If FullGroupCount > 0 Then
                Per = PageCount - 4 * SettingsExporter.RowCount
                PerWlk = PageCount
                LastRowIndex = (groupNo - 1) * 4 * SettingsExporter.RowCount
                Select Case GroupSize
                    Case 16 : BindingRowFormatter.BuildSheetRows(Per + 1, PerWlk, FullGroupCount + ExtraSheets, True)
                    Case 12 : BindingColorizer.FillPairingRows(Per + 1, PerWlk, FullGroupCount + ExtraSheets, True)
                    Case 8 : LayoutBuilder.AddPagedSheets(Per + 1, PerWlk, FullGroupCount + ExtraSheets, True)
                    Case 4 : GridRowBuilder.BuildLayoutRows(Per + 1, PerWlk, FullGroupCount + ExtraSheets, True)
                End Select
            End If
        End If

        ' IsDoubleSidedOutput is restored to True only after all mode blocks have finished adding
        ' rows.
        ImpositionState.IsDoubleSidedOutput = True
        SettingsExporter.MarkUsedFiles()


        ' Renumbering happens before the snapshot below, so ScratchGrid receives the renumbered
        ' cell values when the MULTI tab is active.
        If Form_Glowna.RibbonTabItem_MULTI.Checked Then Form_Glowna.PrzenumerujM()

        Dim i As Integer = 0
        Dim j As Integer = 0
        ' ScratchGrid is indexed (column, row), matching the DataGridView indexer used below. When
        ' the grid has no rows the upper bound is −1, so the array is empty and the copy loop does
        ' not run.
        ReDim ScratchGrid(Form_Glowna.DataGridView_Obroty_M.ColumnCount - 1, Form_Glowna.DataGridView_Obroty_M.RowCount - 1)
        For j = 0 To Form_Glowna.DataGridView_Obroty_M.RowCount - 1
            For i = 0 To Form_Glowna.DataGridView_Obroty_M.ColumnCount - 1
                ScratchGrid(i, j) = Form_Glowna.DataGridView_Obroty_M(i, j).Value
            Next i
        Next j
    End Sub

End Module
End Namespace
