' Adds two rows per page group to the fold grid and the turnover grid of the main form, for a page
' range. Page tables are sized, then filled through FillAllColumns, for two fold modes. Each
' group's column is copied, sorted, and placed into slots by the ranks in GroupIndexes. Half the
' slots go on a side-1 row and the rest on a side-2 row, each shifted by the first page and
' coloured per slot. Shared module and ImpositionState fields carry the group size, the tables and
' the results between steps.
Imports App.Geometry

Namespace Imposition
Partial Module LayoutCalculator
    ''' <summary>
    ''' Reads GroupSize, GroupIndexes, ColorPalette, TurnoverValues and FullSheets from shared
    ''' state. Writes GroupPageNumbers, ResultValues, SheetIndex, LastRowIndex and PlatePageCount,
    ''' which it also uses as a loop counter.
    ''' </summary>
    Public Sub AddFullSignatureRowsAna(ByVal firstPage As Integer, ByVal lastPage As Integer, ByVal issueName As String, ByVal foldMode As String)
        'UruchomPrzegiecia
        If ImpositionState.IsWatermarkEnabled Then
            Dim rowCount As Integer
            Dim side As Integer
            Dim groupNo As Integer
            Dim slot As Integer
            Dim groupCount As Integer
            Dim pageCount As Integer
            '
            slot = 0
            '
            ImpositionState.IsDoubleSidedOutput = False
            ' Both arrays run from 0 to GroupSize, and only elements 1 to GroupSize are filled
            ' later, so their previous contents are cleared here.
            ReDim ImpositionState.GroupPageNumbers(GroupSize)
            ReDim ResultValues(GroupSize)
            '
            pageCount = lastPage - firstPage + 1 'Obsluga przegiecia+
            LastRowIndex = 0
            If FullSheets >= 1 Then
                ' ReDim clears the tables from any previous call. CInt rounds to nearest with ties
                ' to even, so 10 pages give CInt(2.5) = 2 columns in TwoPageGroupTable.
                ReDim BaseValues(pageCount)
                ReDim TwoPageGroupTable(2, CInt(pageCount / 2.0#))
                ReDim ThreePageGroupTable(3, CInt(pageCount / 3))
                ReDim FourPageGroupTable(4, CInt(pageCount / 4))
                ReDim SixPageGroupTable(6, CInt(pageCount / 6))
                ReDim EightPageGroupTable(8, CInt(pageCount / 8))
                ReDim TwelvePageGroupTable(12, CInt(pageCount / 12))
                ReDim SixteenPageGroupTable(16, CInt(pageCount / 16))
                ReDim TwentyFourPageGroupTable(24, CInt(pageCount / 24))
                '
                rowCount = 0
                groupNo = 0
                slot = 1
                '
                If foldMode = StringTable.StringTable.LookupString(109924) Then
                    FillAllColumns(pageCount)
                End If
                If foldMode = StringTable.StringTable.LookupString(109936) Then
                    FillAllColumns(pageCount)
                End If
                '
                Dim slotOrder() As Integer
                ReDim slotOrder(GroupSize)
                '
                For ImpositionState.PlatePageCount = 1 To GroupSize
                    For slot = 1 To GroupSize
                        If GroupIndexes(slot) = ImpositionState.PlatePageCount Then
                            slotOrder(ImpositionState.PlatePageCount) = slot
                        End If
                    Next
                Next
                '
                If foldMode = StringTable.StringTable.LookupString(109924) Then SheetIndex = (pageCount \ GroupSize) * 2
                If foldMode = StringTable.StringTable.LookupString(109936) Then SheetIndex = (pageCount \ GroupSize) * 2
                '
                groupCount = 0
                ' Integer division drops a partial last group. With 10 pages and GroupSize 4 there
                ' are 2 groups, and relative pages 9 and 10 get no row.
                If foldMode = StringTable.StringTable.LookupString(109924) Then groupCount = pageCount \ GroupSize
                If foldMode = StringTable.StringTable.LookupString(109936) Then groupCount = pageCount \ GroupSize
                For groupNo = 1 To groupCount
                    ' Copies column groupNo of the table that matches the group size into slots 1
                    ' to GroupSize. Size 1 reads straight from BaseValues.
                    Select Case GroupSize
                        Case Is = 16
                            For slot = 1 To 16
                                ImpositionState.GroupPageNumbers(slot) = SixteenPageGroupTable(slot, groupNo)
                            Next
                        Case Is = 12
                            For slot = 1 To 12
                                ImpositionState.GroupPageNumbers(slot) = TwelvePageGroupTable(slot, groupNo)
                            Next
                        Case Is = 8
                            For slot = 1 To 8
                                ImpositionState.GroupPageNumbers(slot) = EightPageGroupTable(slot, groupNo)
                            Next
                        Case Is = 6
                            For slot = 1 To 6
                                ImpositionState.GroupPageNumbers(slot) = SixPageGroupTable(slot, groupNo)
                            Next
                        Case Is = 4
                            For slot = 1 To 4
                                ImpositionState.GroupPageNumbers(slot) = FourPageGroupTable(slot, groupNo)
                            Next
                        Case Is = 3
                            For slot = 1 To 3
                                ImpositionState.GroupPageNumbers(slot) = ThreePageGroupTable(slot, groupNo)
                            Next
                        Case Is = 2
                            For slot = 1 To 2
                                ImpositionState.GroupPageNumbers(slot) = TwoPageGroupTable(slot, groupNo)
                            Next
                        Case Is = 1
                            ImpositionState.GroupPageNumbers(1) = BaseValues(groupNo)
                    End Select
                    '
                    Array.Sort(ImpositionState.GroupPageNumbers)
                    '
                    If ImpositionState.LayoutLabel = StringTable.StringTable.LookupString(6392) Then
                        For side = 1 To 2
                            If side = 1 Then
                                Dim target As Integer
                                Dim source As Integer
                                ' Each slot gets the page whose rank is its GroupIndexes value.
                                ' With sorted pages 5,6,7,8 and GroupIndexes 3,1,4,2, ResultValues
                                ' becomes 7,5,8,6. ResultValues is built only here and is reused
                                ' by side 2.
                                For target = 1 To GroupSize
                                    For source = 1 To GroupSize
                                        If slotOrder(source) = target Then
                                            ResultValues(target) = ImpositionState.GroupPageNumbers(source)
                                        End If
                                    Next
                                Next
                                '
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Rows.Add(1)
                                My.Forms.Form_Glowna.DataGridView_Obroty_M.Rows.Add(1)
                                ' The new row is the last one, so its number equals the row count,
                                ' and rowCount - 1 is its index.
                                rowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.Rows.Count
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, rowCount - 1).Value = rowCount ' nr
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(1, rowCount - 1).Value = My.Resources.ResourceStrings.txtTak ' orientacja
                                ' These columns are looked up by name rather than by position.
                                ' Group number and side tell the two rows of a group apart.
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), rowCount - 1).Value = groupNo ' przegiecie
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), rowCount - 1).Value = side ' Interval
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(81086), rowCount - 1).Value = issueName ' Gazeta
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), rowCount - 1).Value = ImpositionState.LastMessageText ' Rotacja
                                '
                                For ImpositionState.PlatePageCount = 1 To CInt(GroupSize / 2.0#)
                                    ' Page-number columns are named "1", "2" and so on. Adding
                                    ' firstPage - 1 turns relative pages into real ones: firstPage
                                    ' 17 and relative page 3 give 19.
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, rowCount - 1).Value = ResultValues(ImpositionState.PlatePageCount) + firstPage - 1
                                    ' The colour follows the slot's rank in GroupIndexes, not the
                                    ' page number. Fold and selection colours stay the same so the
                                    ' colour does not change when a cell is selected.
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, rowCount - 1).Style.BackColor = ColorPalette(GroupIndexes(ImpositionState.PlatePageCount))
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, rowCount - 1).Style.SelectionBackColor = ColorPalette(GroupIndexes(ImpositionState.PlatePageCount))
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, rowCount - 1).Style.SelectionForeColor = Color.Black
                                    My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(CStr(ImpositionState.PlatePageCount).ToString, rowCount - 1).Value = TurnoverValues(ImpositionState.PlatePageCount)
                                Next
                                '
                            End If
                            '
                            If side = 2 Then
                                '
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Rows.Add(1)
                                My.Forms.Form_Glowna.DataGridView_Obroty_M.Rows.Add(1)
                                rowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.Rows.Count
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, rowCount - 1).Value = rowCount ' nr
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(1, rowCount - 1).Value = My.Resources.ResourceStrings.txtTak ' orientacja
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), rowCount - 1).Value = groupNo ' przegiecie
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), rowCount - 1).Value = side ' Interval
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(81086), rowCount - 1).Value = issueName ' Gazeta
                                My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), rowCount - 1).Value = ImpositionState.LastMessageText ' Rotacja
                                '
                                For ImpositionState.PlatePageCount = 1 To GroupSize - CInt(GroupSize / 2.0#)
                                    ' Slot k on this row reads entry k plus half of ResultValues.
                                    ' For GroupSize 8, column "1" shows slot 5.
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, rowCount - 1).Value = ResultValues(ImpositionState.PlatePageCount + CInt(GroupSize / 2.0#)) + firstPage - 1
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, rowCount - 1).Style.BackColor = ColorPalette(GroupIndexes(ImpositionState.PlatePageCount + CInt(GroupSize / 2.0#)))
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, rowCount - 1).Style.SelectionBackColor = ColorPalette(GroupIndexes(ImpositionState.PlatePageCount + CInt(GroupSize / 2.0#)))
                                    My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(CStr(ImpositionState.PlatePageCount).ToString, rowCount - 1).Style.SelectionForeColor = Color.Black
                                    My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(CStr(ImpositionState.PlatePageCount).ToString, rowCount - 1).Value = TurnoverValues(ImpositionState.PlatePageCount + CInt(GroupSize / 2.0#))
                                Next
                            End If
                        Next
                    End If
                Next groupNo
            End If
        End If
    End Sub
End Module
End Namespace
