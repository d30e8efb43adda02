' Appends imposition rows for one page range to the two main-form grids, but only when the
' watermark flag is set. It sizes fresh group tables for the range and lets one of two fill
' routines populate them, chosen by the ordering argument. It then takes column 1 of the table
' that matches GroupSize as the group's page numbers, sorts them, and reorders them through the
' inverse of GroupIndexes. When the layout label matches, the reordered values are split across
' two rows, and each row is mirrored by a row in the turnover grid. It reads and overwrites shared
' module and ImpositionState fields, so GroupSize, GroupIndexes, ColorPalette and TurnoverValues
' must be set before the call.
Imports App.Geometry

Namespace Imposition
    Partial Module LayoutCalculator

        ''' <summary>
        ''' n_od and n_do bound the page range inclusively. w, sh and the layout text are copied
        ''' into each added row, and maj is compared against two lookup strings to pick the fill
        ''' routine.
        ''' </summary>
        Sub AddFullSignatureRows(ByVal n_od As Integer, ByVal n_do As Integer, ByVal w As String, ByVal sh As String, ByVal maj As String)
            'uzupełnianie tabeli stron

            If ImpositionState.IsWatermarkEnabled = True Then
                'sprawdzenie,czy będzie tworzony plik schematu
                Dim p_id_r As Integer 'p_id_r - nr dodanego wiersza
                Dim j As Integer
                Dim tmp_id As Integer = 0
                ' Arrays are declared with upper bound GroupSize, so slots 1..GroupSize are used
                ' and slot 0 stays 0.
                ImpositionState.IsDoubleSidedOutput = False
                ImpositionState.GroupPageNumbers = New Integer(GroupSize) {}
                ResultValues = New Integer(GroupSize) {}
                ' r_n_o is the inclusive page count; for example, pages 17 to 32 give 16.
                Dim r_n_o As Integer = n_do - n_od + 1
                LastRowIndex = 0
                BaseValues = New Integer(r_n_o) {}
                ' Column bounds are r_n_o divided by the group size and rounded by CInt, which
                ' rounds halves to even. For 20 pages the eight-page table gets CInt(2.5) = 2
                ' columns and the sixteen-page table gets CInt(1.25) = 1.
                TwoPageGroupTable = New Integer(2, CInt(r_n_o / 2)) {}
                ThreePageGroupTable = New Integer(3, CInt(r_n_o / 3)) {}
                FourPageGroupTable = New Integer(4, CInt(r_n_o / 4)) {}
                SixPageGroupTable = New Integer(6, CInt(r_n_o / 6)) {}
                EightPageGroupTable = New Integer(8, CInt(r_n_o / 8)) {}
                TwelvePageGroupTable = New Integer(12, CInt(r_n_o / 12)) {}
                SixteenPageGroupTable = New Integer(16, CInt(r_n_o / 16)) {}
                TwentyFourPageGroupTable = New Integer(24, CInt(r_n_o / 24)) {}
                tmp_id = 1
                p_id_r = 0

                ' The two checks are independent, so if maj matches neither string, no fill runs
                ' and every table stays zero.
                If maj = StringTable.StringTable.LookupString(79180) Then
                    FillFirstColumnMirrored(r_n_o)
                End If

                If maj = StringTable.StringTable.LookupString(79168) Then
                    FillFirstColumnLinear(r_n_o)
                End If

                ' z inverts GroupIndexes: z(p) is the position whose group index is p, so
                ' GroupIndexes 2,1,4,3 give z = 2,1,4,3. A value missing from GroupIndexes leaves
                ' its slot at 0, and a repeated value keeps the last position. The shared
                ' PlatePageCount field is the loop counter here and below, so its earlier value is
                ' lost.
                Dim z(GroupSize) As Integer
                For ImpositionState.PlatePageCount = 1 To GroupSize
                    For tmp_id = 1 To GroupSize
                        If GroupIndexes(tmp_id) = ImpositionState.PlatePageCount Then z(ImpositionState.PlatePageCount) = tmp_id
                    Next
                Next

                ' Only column 1 of the table matching GroupSize is read. Any other size leaves all
                ' page numbers at 0.
                Select Case GroupSize
                    Case 16
                        For tmp_id = 1 To 16
                            ImpositionState.GroupPageNumbers(tmp_id) = SixteenPageGroupTable(tmp_id, 1)
                        Next
                    Case 12
                        For tmp_id = 1 To 12
                            ImpositionState.GroupPageNumbers(tmp_id) = TwelvePageGroupTable(tmp_id, 1)
                        Next
                    Case 8
                        For tmp_id = 1 To 8
                            ImpositionState.GroupPageNumbers(tmp_id) = EightPageGroupTable(tmp_id, 1)
                        Next
                    Case 6
                        For tmp_id = 1 To 6
                            ImpositionState.GroupPageNumbers(tmp_id) = SixPageGroupTable(tmp_id, 1)
                        Next
                    Case 4
                        For tmp_id = 1 To 4
                            ImpositionState.GroupPageNumbers(tmp_id) = FourPageGroupTable(tmp_id, 1)
                        Next
                    Case 3
                        For tmp_id = 1 To 3
                            ImpositionState.GroupPageNumbers(tmp_id) = ThreePageGroupTable(tmp_id, 1)
                        Next
                    Case 2
                        For tmp_id = 1 To 2
                            ImpositionState.GroupPageNumbers(tmp_id) = TwoPageGroupTable(tmp_id, 1)
                        Next
                    Case 1
                        ImpositionState.GroupPageNumbers(1) = BaseValues(1)
                End Select

                ' The sort covers slot 0 as well, which holds 0. With non-negative page numbers
                ' that 0 stays first and slots 1..GroupSize come out ascending.
                Array.Sort(ImpositionState.GroupPageNumbers)


                If ImpositionState.LayoutLabel = StringTable.StringTable.LookupString(6392) Then
                    For rn As Integer = 1 To 2
                        If rn = 1 Then
                            ' ResultValues(j) takes the sorted number at the position k where z(k)
                            ' = j, which is GroupIndexes(j). With GroupIndexes 2,1,4,3 and sorted
                            ' numbers 1..4 this yields 2,1,4,3. It is filled only on the first
                            ' pass but is also read on the second.
                            For j = 1 To GroupSize
                                For k As Integer = 1 To GroupSize
                                    If z(k) = j Then
                                        ResultValues(j) = ImpositionState.GroupPageNumbers(k)
                                    End If
                                Next
                            Next
                            Form_Glowna.DataGridView_Skladka_M.Rows.Add(1)
                            Form_Glowna.DataGridView_Obroty_M.Rows.Add(1)

                            ' Both grids receive one row per pass, so using p_id_r - 1 as the
                            ' turnover grid's row index relies on the two grids having equal row
                            ' counts. Column 0 shows the 1-based row number.
                            p_id_r = Form_Glowna.DataGridView_Skladka_M.Rows.Count
                            Form_Glowna.DataGridView_Skladka_M(0, p_id_r - 1).Value = p_id_r
                            Form_Glowna.DataGridView_Skladka_M(1, p_id_r - 1).Value = My.Resources.ResourceStrings.txtTak
                            Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), p_id_r - 1).Value = w
                            Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), p_id_r - 1).Value = rn
                            Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(81086), p_id_r - 1).Value = sh
                            Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), p_id_r - 1).Value = ImpositionState.LastMessageText
                            For ImpositionState.PlatePageCount = 1 To CInt(GroupSize / 2)
                                ' Adding n_od - 1 turns a range-relative number into an absolute
                                ' page: with n_od = 17, the value 3 becomes 19. Cell background
                                ' and selection colours follow the group index of the same
                                ' position.
                                Form_Glowna.DataGridView_Skladka_M(ImpositionState.PlatePageCount.ToString, p_id_r - 1).Value = ResultValues(ImpositionState.PlatePageCount) + n_od - 1
                                Form_Glowna.DataGridView_Skladka_M(ImpositionState.PlatePageCount.ToString, p_id_r - 1).Style.BackColor = ColorPalette(GroupIndexes(ImpositionState.PlatePageCount))
                                Form_Glowna.DataGridView_Skladka_M(ImpositionState.PlatePageCount.ToString, p_id_r - 1).Style.SelectionBackColor = ColorPalette(GroupIndexes(ImpositionState.PlatePageCount))
                                Form_Glowna.DataGridView_Skladka_M(ImpositionState.PlatePageCount.ToString, p_id_r - 1).Style.SelectionForeColor = Drawing.Color.Black
                                ' The turnover grid cell under the same named column gets the
                                ' turnover value for that position, keeping the two grids aligned
                                ' column by column.
                                Form_Glowna.DataGridView_Obroty_M(ImpositionState.PlatePageCount.ToString, p_id_r - 1).Value = TurnoverValues(ImpositionState.PlatePageCount)
                            Next
                        End If
                        If rn = 2 Then
                            Form_Glowna.DataGridView_Skladka_M.Rows.Add(1)
                            Form_Glowna.DataGridView_Obroty_M.Rows.Add(1)

                            p_id_r = Form_Glowna.DataGridView_Skladka_M.Rows.Count
                            Form_Glowna.DataGridView_Skladka_M(0, p_id_r - 1).Value = p_id_r
                            Form_Glowna.DataGridView_Skladka_M(1, p_id_r - 1).Value = My.Resources.ResourceStrings.txtTak
                            Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), p_id_r - 1).Value = w
                            Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), p_id_r - 1).Value = rn
                            Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(81086), p_id_r - 1).Value = sh
                            Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), p_id_r - 1).Value = ImpositionState.LastMessageText
                            ' The second row takes the remaining positions, offset by
                            ' CInt(GroupSize / 2). For GroupSize 6 each row gets three positions.
                            ' For 3, CInt(1.5) = 2 gives two positions and then one. For 1,
                            ' CInt(0.5) = 0 leaves the first row without page cells and puts
                            ' position 1 here.
                            For ImpositionState.PlatePageCount = 1 To GroupSize - CInt(GroupSize / 2)
                                ' The offset index keeps the second row reading the upper half of
                                ' ResultValues. For GroupSize 8, column 1 shows ResultValues(5)
                                ' plus n_od - 1.
                                Form_Glowna.DataGridView_Skladka_M(ImpositionState.PlatePageCount.ToString, p_id_r - 1).Value = ResultValues(ImpositionState.PlatePageCount + CInt(GroupSize / 2)) + n_od - 1
                                Form_Glowna.DataGridView_Skladka_M(ImpositionState.PlatePageCount.ToString, p_id_r - 1).Style.BackColor = ColorPalette(GroupIndexes(ImpositionState.PlatePageCount + CInt(GroupSize / 2)))
                                Form_Glowna.DataGridView_Skladka_M(ImpositionState.PlatePageCount.ToString, p_id_r - 1).Style.SelectionBackColor = ColorPalette(GroupIndexes(ImpositionState.PlatePageCount + CInt(GroupSize / 2)))
                                Form_Glowna.DataGridView_Skladka_M(ImpositionState.PlatePageCount.ToString, p_id_r - 1).Style.SelectionForeColor = Drawing.Color.Black
                                ' The turnover values use the same offset, so each turnover cell
                                ' lines up with the page cell above it in the other grid.
                                Form_Glowna.DataGridView_Obroty_M(ImpositionState.PlatePageCount.ToString, p_id_r - 1).Value = TurnoverValues(ImpositionState.PlatePageCount + CInt(GroupSize / 2))
                            Next
                        End If
                    Next
                End If

            End If
        End Sub

    End Module
End Namespace
