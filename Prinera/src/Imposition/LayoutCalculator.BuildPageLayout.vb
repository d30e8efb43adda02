' Computes booklet and sheet counts for a page range and builds the per-item page layout of an
' imposition, using module-level state shared across this partial module. InitializeForm seeds
' defaults such as GroupSize = 2 and sets form captions. CalculateSheets derives FullSheets,
' IndexC, IndexD and IndexE from a page range and GroupSize. BuildPageLayout reads ItemCount,
' GroupSize, FullGroupCount, ByeCount and four colon-separated settings lists, so those must be
' set before it runs. It then fills the parallel arrays ItemNumbers, XPositions, EndPositions,
' Labels and ItemKinds, where each item's first page follows the previous item's last page.
Option Strict Off
Option Explicit On

Namespace Imposition
Partial Module LayoutCalculator

    ' Do klejenia

    ' tablice
    Public EndPositions() As Integer

    ''' <summary>
    ''' Sets the startup state of the layout: mode, column count, preview panel docking and a
    ''' default GroupSize of 2. It also writes two captions on the main form.
    ''' </summary>
    Sub InitializeForm()

        App.Geometry.ImpositionState.StackIndex = 90
        CurrentMode = 1
        ColumnCount = 1
        ' Runs the command before GroupSize is assigned below, so anything that command reads from
        ' GroupSize still sees its earlier value.
        Call Form_Glowna.CMD_ButtonX_2.Execute()
        PreviewPanel.Dock = DockStyle.Fill
        PreviewPanel.AutoSize = True
        ' A GroupSize of 2 routes both CalculateSheets and BuildPageLayout into their Case 2
        ' branches until another value is assigned.
        GroupSize = 2
        ' The caption joins three resource strings around the current text of AWS2. It is a
        ' one-time copy, so later edits to that control do not change this label.
        Form_Glowna.BI_SzytoKlejona.Text = My.Resources.ResourceStrings.txtSzyto_klejona & My.Resources.ResourceStrings.while & Form_Glowna.AWS2.Text & My.Resources.ResourceStrings.str1
        Form_Glowna.BI_SzytoKlejona4.Text = My.Resources.ResourceStrings.txtSzyto_klejona & My.Resources.ResourceStrings.while & Form_Glowna.AWSC1.Text & My.Resources.ResourceStrings.str1

    End Sub

    ''' <summary>
    ''' Splits a page range into whole groups of GroupSize pages plus a remainder. It then looks up
    ''' how many extra sheets (IndexE) that remainder needs and adds them to IndexD. Results go to
    ''' module fields rather than being returned.
    ''' </summary>
    Sub CalculateSheets(ByVal startPage As Integer, ByVal endPage As Integer)

        ' When IsFullSheet is set, the page arguments are ignored and the range is exactly one
        ' group, which gives FullSheets = 1 and IndexC = 0.
        If IsFullSheet = True Then
            RangeLength = GroupSize
        Else
            ' The count is inclusive, so pages 3 to 10 give 8. If endPage is below startPage the
            ' length is negative, and because \ and Mod truncate toward zero, -3 with GroupSize 4
            ' gives FullSheets 0 and IndexC -3, which no case below matches.
            RangeLength = endPage - startPage + 1
        End If

        ' wyliczenie ile należy dodać stron żeby powstał ostatni zeszyt
        FullSheets = RangeLength \ GroupSize
        ' IndexC is the page remainder, 0 to GroupSize-1 for a positive range. For example, 22
        ' pages with GroupSize 8 give FullSheets 2 and IndexC 6. A GroupSize of 0 raises
        ' DivideByZeroException at the integer division just above.
        IndexC = RangeLength Mod GroupSize

        ' "/" yields a Double that Option Strict Off converts implicitly. Every GroupSize handled
        ' here is even, so the result is whole: 16 gives 8.
        FoldCount2 = GroupSize / 2


        ' IndexD starts as the full-sheet count, and the Select below adds IndexE to it for a
        ' partial last group.
        IndexD = FullSheets
        IndexE = 0

        ' An odd remainder or an unlisted GroupSize matches no case, so IndexD stays equal to
        ' FullSheets and IndexE stays 0.
        Select Case GroupSize

            ' With two-page groups, only an even remainder of 0 is listed, and it adds nothing.
            Case Is = 2
                Select Case IndexC
                    Case Is = 0
                        IndexE = 0
                        IndexD = IndexD + IndexE
                End Select
            ' A two-page remainder adds one sheet. For example, 10 pages give FullSheets 2 plus
            ' IndexE 1, so IndexD is 3.
            Case Is = 4
                Select Case IndexC
                    Case Is = 2
                        IndexE = 1
                        IndexD = IndexD + IndexE
                    Case Is = 0
                        IndexE = 0
                        IndexD = IndexD + IndexE
                End Select
            ' Remainders map 6→2, 4→1 and 2→1. For example, 22 pages give 2 + 2, so IndexD is 4.
            Case Is = 8
                Select Case IndexC
                    Case Is = 6
                        IndexE = 2
                        IndexD = IndexD + IndexE
                    Case Is = 4
                        IndexE = 1
                        IndexD = IndexD + IndexE
                    Case Is = 2
                        IndexE = 1
                        IndexD = IndexD + IndexE
                    Case Is = 0
                        IndexE = 0
                        IndexD = IndexD + IndexE
                End Select
            ' Any nonzero even remainder adds exactly one sheet. For example, 30 pages give 2 full
            ' groups and remainder 6, so IndexD is 3.
            Case Is = 12
                Select Case IndexC
                    Case Is = 10
                        IndexE = 1
                        IndexD = IndexD + IndexE
                    Case Is = 8
                        IndexE = 1
                        IndexD = IndexD + IndexE
                    Case Is = 6
                        IndexE = 1
                        IndexD = IndexD + IndexE
                    Case Is = 4
                        IndexE = 1
                        IndexD = IndexD + IndexE
                    Case Is = 2
                        IndexE = 1
                        IndexD = IndexD + IndexE
                    Case Is = 0
                        IndexE = 0
                        IndexD = IndexD + IndexE
                End Select
            ' Remainders map 14→3, 12→2, 10→2, 8→1, 6→2, 4→1 and 2→1. For example, 38 pages give
            ' FullSheets 2 and IndexC 6, so IndexD is 4.
            Case Is = 16
                Select Case IndexC
                    Case Is = 14
                        IndexE = 3
                        IndexD = IndexD + IndexE
                    Case Is = 12
                        IndexE = 2
                        IndexD = IndexD + IndexE
                    Case Is = 10
                        IndexE = 2
                        IndexD = IndexD + IndexE
                    Case Is = 8
                        IndexE = 1
                        IndexD = IndexD + IndexE
                    Case Is = 6
                        IndexE = 2
                        IndexD = IndexD + IndexE
                    Case Is = 4
                        IndexE = 1
                        IndexD = IndexD + IndexE
                    Case Is = 2
                        IndexE = 1
                        IndexD = IndexD + IndexE
                    Case Is = 0
                        IndexE = 0
                        IndexD = IndexD + IndexE
                End Select

        End Select


    End Sub

    ''' <summary>
    ''' Builds the item table: full groups first, then tail items whose page counts come from the
    ''' settings list chosen by GroupSize, filtered by FullGroupCount and ByeCount.
    ''' </summary>
    Sub BuildPageLayout()


        ' ReDim without Preserve discards earlier contents and gives ItemCount+1 slots. Slot 0 is
        ' a sentinel and items occupy 1 to ItemCount.
        ReDim ItemNumbers(ItemCount)
        ReDim XPositions(ItemCount)
        ReDim EndPositions(ItemCount)
        ReDim Labels(ItemCount)
        ReDim ItemKinds(ItemCount)

        Dim i, j, n As Integer

        ' The flag arrays have fixed lengths (4, 2, 3 and 2 slots). A settings list with more
        ' colon-separated entries than its flag array raises IndexOutOfRangeException in the reset
        ' loops below.
        Dim use16(3) As Boolean
        ' Each list entry is a page count held as text. It is matched later by exact string
        ' comparison and converted with CInt, so an entry such as " 14" with a space would never
        ' be flagged.
        Dim sizes16() As String = SettingsExport.SettingsExporter.DocumentTitle.Split(":"c)
        Dim use12(1) As Boolean
        Dim sizes12() As String = SettingsExport.SettingsExporter.DocumentKeywords.Split(":"c)
        Dim use8(2) As Boolean
        Dim sizes8() As String = SettingsExport.SettingsExporter.CustomPrefix.Split(":"c)
        Dim use4(1) As Boolean
        Dim sizes4() As String = SettingsExport.SettingsExporter.FooterText.Split(":"c)

        ' Clears every flag so that only entries chosen by the Select below produce tail items.
        For i = 0 To sizes16.Length - 1
            use16(i) = False
        Next

        For i = 0 To sizes12.Length - 1
            use12(i) = False
        Next

        For i = 0 To sizes8.Length - 1
            use8(i) = False
        Next

        For i = 0 To sizes4.Length - 1
            use4(i) = False
        Next

        ' Only the list belonging to the current GroupSize is flagged. Each list keeps its order,
        ' which later decides the order of the tail items.
        Select Case GroupSize
            Case Is = 16
                ' When at least one full group exists, the "0" entry is flagged as well.
                If FullGroupCount > 0 Then
                    For i = 0 To sizes16.Length - 1
                        If sizes16(i) = "0" Then
                            use16(i) = True
                        End If
                    Next
                End If

                ' Only one ByeCount block can match. For 16-page groups, the sizes chosen are:
                ' 14→{14,12,10}, 12→{14,12}, 10→{14,10}, 8→{14}, 6→{12,10}, 4→{12}, 2→{10}.
                If ByeCount = 14 Then
                    For i = 0 To sizes16.Length - 1
                        If sizes16(i) = "14" Then
                            use16(i) = True
                        End If

                        If sizes16(i) = "12" Then
                            use16(i) = True
                        End If
                        If sizes16(i) = "10" Then
                            use16(i) = True
                        End If
                    Next
                End If

                If ByeCount = 12 Then
                    For i = 0 To sizes16.Length - 1

                        If sizes16(i) = "14" Then
                            use16(i) = True
                        End If

                        If sizes16(i) = "12" Then
                            use16(i) = True
                        End If

                    Next
                End If

                If ByeCount = 10 Then
                    For i = 0 To sizes16.Length - 1

                        If sizes16(i) = "14" Then
                            use16(i) = True
                        End If

                        If sizes16(i) = "10" Then
                            use16(i) = True
                        End If

                    Next
                End If

                If ByeCount = 8 Then
                    For i = 0 To sizes16.Length - 1

                        If sizes16(i) = "14" Then
                            use16(i) = True
                        End If

                    Next
                End If

                If ByeCount = 6 Then
                    For i = 0 To sizes16.Length - 1

                        If sizes16(i) = "12" Then
                            use16(i) = True
                        End If

                        If sizes16(i) = "10" Then
                            use16(i) = True
                        End If

                    Next
                End If

                If ByeCount = 4 Then
                    For i = 0 To sizes16.Length - 1

                        If sizes16(i) = "12" Then
                            use16(i) = True
                        End If

                    Next
                End If

                If ByeCount = 2 Then
                    For i = 0 To sizes16.Length - 1

                        If sizes16(i) = "10" Then
                            use16(i) = True
                        End If

                    Next
                End If

            ' For 12-page groups, any positive ByeCount flags every non-"0" entry and replaces its
            ' text with ByeCount. The tail length therefore comes from ByeCount, not from the
            ' stored value: with list "0:8" and ByeCount 6, the second entry becomes "6".
            Case Is = 12
                If FullGroupCount > 0 Then
                    For i = 0 To sizes12.Length - 1
                        If sizes12(i) = "0" Then
                            use12(i) = True
                        End If
                    Next
                End If

                If ByeCount > 0 Then

                    For i = 0 To sizes12.Length - 1
                        If sizes12(i) <> "0" Then
                            use12(i) = True
                        End If

                        If Not sizes12(i) = "0" Then
                            ' Under Option Strict Off, the Integer is converted implicitly to its
                            ' string form.
                            sizes12(i) = ByeCount
                        End If

                    Next

                End If

            Case Is = 8
                ' Here, unlike the other branches, an existing full group flags the "6" entry
                ' rather than "0".
                If FullGroupCount > 0 Then
                    For i = 0 To sizes8.Length - 1
                        If sizes8(i) = "6" Then
                            use8(i) = True
                        End If
                    Next
                End If

                ' Mapping for 8-page groups: ByeCount 6→{6,4}, 4→{6}, 2→{4}.
                If ByeCount = 6 Then
                    For i = 0 To sizes8.Length - 1

                        If sizes8(i) = "6" Then
                            use8(i) = True
                        End If

                        If sizes8(i) = "4" Then
                            use8(i) = True
                        End If

                    Next
                End If

                If ByeCount = 4 Then
                    For i = 0 To sizes8.Length - 1

                        If sizes8(i) = "6" Then
                            use8(i) = True
                        End If

                    Next
                End If

                If ByeCount = 2 Then
                    For i = 0 To sizes8.Length - 1

                        If sizes8(i) = "4" Then
                            use8(i) = True
                        End If

                    Next
                End If

            Case Is = 4
                ' For 4-page groups, a full group flags the "4" entry, and ByeCount 2 flags the
                ' "2" entry.
                If FullGroupCount > 0 Then
                    For i = 0 To sizes4.Length - 1
                        If sizes4(i) = "4" Then
                            use4(i) = True
                        End If
                    Next
                End If

                If ByeCount = 2 Then
                    For i = 0 To sizes4.Length - 1

                        If sizes4(i) = "2" Then
                            use4(i) = True
                        End If

                    Next
                End If
        End Select

        ' zapełnienie zmiennej 0, pierwszej strony
        XPositions(0) = 0
        ' The sentinel ends at page 0, so item 1 always starts at page EndPositions(0) + 1 = 1.
        EndPositions(0) = 0
        ItemKinds(0) = 0

        ' dla jednej podanej liczby zeszytów, stworzenie dokładnie takiej samej ilości zeszytów
        For i = 1 To ItemCount

            ' The first FullGroupCount-1 items are whole groups placed back to back. With
            ' GroupSize 8 and FullGroupCount 3, item 1 spans pages 1–8 and item 2 spans 9–16. When
            ' FullGroupCount is 1 or less, this block never runs.
            If FullGroupCount > 1 And i <= FullGroupCount - 1 Then
                ItemNumbers(i) = i
                XPositions(i) = EndPositions(i - 1) + 1 ' z grupą czytuje od ustalonego miejsca w grupie
                EndPositions(i) = XPositions(i) + GroupSize - 1 ' i do ustałonego miejsca

                Labels(i) = My.Resources.ResourceStrings.LocalizedTextAP
                ItemKinds(i) = GroupSize

            End If

            ' From slot FullGroupCount onward (or slot 1 when FullGroupCount ≤ 1), each flagged
            ' list entry becomes one item, in list order, starting right after the previous item's
            ' last page.
            If i > FullGroupCount - 1 Then


                Select Case GroupSize


                    Case Is = 16
                        For j = 0 To sizes16.Length - 1
                            If use16(j) = True Then
                                ItemNumbers(i) = i
                                XPositions(i) = EndPositions(i - 1) + 1 ' z grupą czytuje od ustalonego miejsca w grupie
                                ' A "0" entry gives a zero-length span whose EndPositions is one
                                ' less than its XPositions.
                                EndPositions(i) = XPositions(i) + CInt(sizes16(j)) - 1 ' i do ustałonego miejsca
                                ItemKinds(i) = CInt(sizes16(j))

                                ' An item as long as the group gets the plain label. Shorter items
                                ' get the second label followed by the ratio of GroupSize to their
                                ' length.
                                If ItemKinds(i) = GroupSize Then
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAP
                                Else
                                    ' "/" on two Integers yields a Double, formatted with the
                                    ' current culture when concatenated. 16/4 prints as 4, while
                                    ' 16/10 prints as 1.6 (or 1,6).
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAN & My.Resources.ResourceStrings.slash & (GroupSize / ItemKinds(i))
                                End If

                                ' Changing i moves the outer For counter, so the next flagged
                                ' entry goes into the next slot. The outer Next then advances i
                                ' once more.
                                i = i + 1
                            End If
                        Next

                    Case Is = 12
                        For j = 0 To sizes12.Length - 1
                            If use12(j) = True Then
                                ItemNumbers(i) = i
                                XPositions(i) = EndPositions(i - 1) + 1 ' z grupą czytuje od ustalonego miejsca w grupie
                                EndPositions(i) = XPositions(i) + CInt(sizes12(j)) - 1 ' i do ustałonego miejsca
                                ItemKinds(i) = CInt(sizes12(j))

                                If ItemKinds(i) = GroupSize Then
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAP
                                Else
                                    ' Here "\" truncates instead of dividing exactly: 12\8 gives 1
                                    ' and 12\6 gives 2.
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAN & My.Resources.ResourceStrings.slash & GroupSize \ ItemKinds(i)
                                End If

                                i = i + 1
                            End If
                        Next
                    Case Is = 8
                        For j = 0 To sizes8.Length - 1
                            If use8(j) = True Then
                                ItemNumbers(i) = i
                                XPositions(i) = EndPositions(i - 1) + 1 ' z grupą czytuje od ustalonego miejsca w grupie
                                EndPositions(i) = XPositions(i) + CInt(sizes8(j)) - 1 ' i do ustałonego miejsca
                                ItemKinds(i) = CInt(sizes8(j))

                                If ItemKinds(i) = GroupSize Then
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAP
                                Else
                                    ' The same Double ratio as the 16-page branch: 8/6 prints as a
                                    ' fraction and 8/4 as 2.
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAN & My.Resources.ResourceStrings.slash & (GroupSize / ItemKinds(i))
                                End If

                                i = i + 1
                            End If
                        Next

                    Case Is = 4
                        For j = 0 To sizes4.Length - 1
                            If use4(j) = True Then
                                ItemNumbers(i) = i
                                XPositions(i) = EndPositions(i - 1) + 1 ' z grupą czytuje od ustalonego miejsca w grupie
                                EndPositions(i) = XPositions(i) + CInt(sizes4(j)) - 1 ' i do ustałonego miejsca
                                ItemKinds(i) = CInt(sizes4(j))

                                If ItemKinds(i) = GroupSize Then
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAP
                                Else
                                    ' For 4-page groups, the only non-full entry that can be
                                    ' flagged is "2", which gives a ratio of 2.
                                    Labels(i) = My.Resources.ResourceStrings.LocalizedTextAN & My.Resources.ResourceStrings.slash & (GroupSize / ItemKinds(i))
                                End If

                                i = i + 1
                            End If
                        Next

                    Case Is = 2
                        ' For 2-page groups, the tail is one fixed 10-page entry that is always
                        ' flagged, no matter what the settings lists, FullGroupCount or ByeCount
                        ' hold.
                        Dim sizes2() As String = {"10"}
                        Dim use2() As Boolean = {True}

                        For n = 0 To sizes2.Length - 1
                            If use2(n) = True Then

                                ItemNumbers(i) = i
                                XPositions(i) = EndPositions(i - 1) + 1 ' z grupą czytuje od ustalonego miejsca w grupie
                                EndPositions(i) = XPositions(i) + CInt(sizes2(n)) - 1 ' i do ustałonego miejsca

                                ItemKinds(i) = CInt(sizes2(n))

                                ' ItemKinds is 10 here and never equals GroupSize 2, so the label
                                ' always carries the ratio 2/10 = 0.2.
                                Labels(i) = My.Resources.ResourceStrings.LocalizedTextAN & My.Resources.ResourceStrings.slash & (GroupSize / ItemKinds(i))

                                i = i + 1
                            End If
                        Next
                End Select
            End If

        Next


    End Sub

End Module
End Namespace
