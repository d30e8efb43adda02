' Keeps shared imposition state in public module fields and has two routines that fill parts of it
' from the main form. CalculateReductionOffsets reads the reduction settings and works out how
' many four-page sections there are. It then spreads a total reduction over those sections and
' writes per-page offsets into ReductionOffsets. LoadContributionColumn copies cells from one grid
' row into ContributionTable, and GroupSize decides how many cells it reads. Neither routine
' returns a value: each depends on fields set beforehand (PageCount, GroupSize) and writes its
' result back into module fields.
Namespace Imposition
Partial Friend Module LayoutCalculator

    Public IsFirstPageActive As Boolean = True
    Public IsLastPageActive As Boolean = True
    Public IsMiddlePageActive As Boolean = True
    Public IsCoverPageActive As Boolean = True

    '%%%%%%%%%%%%%%%%%%%%%%%%%%%  dl zszycia    %%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%

    Public ForceSecondaryGrid As Boolean = False   'czy imposition z podzialem na dwa arkusze (pojedyncze Outy) 
    Public IsDoubleSidedOn As Boolean = False  'czy auto

    Public ScratchGrid(,) As Integer = New Integer(0, 0) {}  '= (0,), ktore strony maja miec jakie zadruki
    Public ConfirmText As String = My.Resources.ResourceStrings.txtTak
    Public Mode, FallbackText As String
    Public PageNames() As String
    Public PageLabels() As String
    Public SourceFileName As String
    ' Page numbers for the positions of one page group, set by the row builders. With consecutive
    ' numbering (BI_KlejonaAOA) slot n holds the group's page n. Some builders also use PageSlot1
    ' and PageSlot6 as the first and last page of a range.
    Public PageSlot1, PageSlot2 As Integer
    Public PageSlot3, PageSlot4, PageSlot5, PageSlot6 As Integer

    '%%%%%%%%%%%%%%%%%%%%%%%%%%%  dl ostatniego zszycia    %%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
    Public PageSlot7 As Integer
    Public PageSlot8 As Integer
    Public PageSlot9 As Integer
    Public PageSlot10 As Integer
    Public StripSpacing As Integer
    ''' <summary>
    ''' Last page number used by CalculateReductionOffsets: ReductionOffsets is resized to this
    ''' bound, and back-half pages are counted down from it.
    ''' </summary>
    Public PageCount As Integer = 2
    Public RangeLength As Integer = 2
    Public FoldCount2 As Integer = 1
    Public SideCount As Integer = 2
    Public GroupSize As Integer = 2
    Public BlockSize As Integer = 2
    Public ColumnsPerPage As Integer = 1
    Public IndexA As Integer = 0
    Public FullSheets As Integer = 0
    Public IndexC As Integer = 0
    Public IndexD As Integer = 0
    Public IndexE As Integer = 0
    Public ReductionMark As String = ""

    Public CurrentMode As Integer
    Public ColumnCount As Integer

    Public PositionValues(1, 1, 1) As Single
    Public PositionWeights(1, 1, 1) As Single

    Public PositionDeltas(1, 1, 1) As Single
    Public PositionLimits(1, 1, 1) As Single
    Public ActionButtons(3) As DevComponents.DotNetBar.ButtonX
    Public ButtonLabels(3) As String
    Public PreviewPanel As New Panel
    Public IsFullSheet As Boolean = False
    Public SelectedRowCount, FullGroupCount, ExtraSheets, PartialGroupCount, ByeCount, ItemCount, ErrorCount As Integer
    Public ExpandedLevel As Integer
    Public PageIndex As Integer
    Public SheetIndex As Integer

    ''' <summary>
    ''' Number of four-page sections. CalculateReductionOffsets overwrites it with a page count
    ''' divided by 4 using integer division, and a value of 1 or less produces no offsets.
    ''' </summary>
    Public SectionCount As Integer = 1
    Public FoldCount, BaseOffset, FullBlockItems, LastSheetIndex, BlockCount, CursorIndex As Integer 'indexy

    Public BaseValues(0) As Integer
    Public TwoPageGroupTable(2, 1) As Integer
    Public ThreePageGroupTable(3, 1) As Integer
    Public FourPageGroupTable(4, 1) As Integer
    Public SixPageGroupTable(6, 1) As Integer
    Public EightPageGroupTable(8, 1) As Integer
    Public TwelvePageGroupTable(12, 1) As Integer
    Public SixteenPageGroupTable(16, 1) As Integer
    Public TwentyFourPageGroupTable(24, 1) As Integer
    Public ThirtyTwoPageGroupTable(32, 1) As Integer
    Public LastRowIndex As Integer = 0
    Public HalfLayoutA(1, 1) As Integer
    Public HalfLayoutB(1, 1) As Integer
    ''' <summary>
    ''' Filled by LoadContributionColumn as (position, column). Which entries are written depends on
    ''' GroupSize, and entries not written keep whatever they held before.
    ''' </summary>
    Public ContributionTable(1, 1) As Integer
    Public ColorPalette(32) As Color
    Public ItemNumbers(0) As Integer
    Public XPositions(0) As Integer
    Public ItemOffsets(0) As Integer
    Public Labels(0) As String
    Public ItemKinds(0) As Integer
    Public BlockIndexes(0) As Integer
    Public BlockFirstIndexes(0) As Integer
    Public BlockLastIndexes(0) As Integer
    Public BlockLabels(0) As String
    Public BlockSizes(0) As Integer
    Public GroupIndexes(16) As Integer
    Public TurnoverValues(16) As Integer
    Public ResultValues(16) As Integer
    Public ColorGrid(3, 8) As Color
    Public GridA(3, 8) As Integer
    Public GridB(3, 8) As Integer
    ''' <summary>
    ''' Per-page offsets indexed by page number from 1 to PageCount; CalculateReductionOffsets never
    ''' writes index 0.
    ''' </summary>
    Public ReductionOffsets(1) As Single

    ''' <summary>
    ''' When the reduction marker button is off, nothing is touched, so ReductionOffsets and
    ''' SectionCount keep their earlier values. Otherwise the total is split evenly across sections
    ''' 2 to SectionCount, with section k getting step times (k - 1). Each section's offset goes to
    ''' two pages counted from the front and the matching two counted from the back.
    ''' </summary>
    Public Sub CalculateReductionOffsets()
        ' Liczba kartek, których ma byc wiecej niż druk (w poszczególnych segmentach):
        If My.Forms.Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked Then
            Dim segment, upperPage, lowerPage As Integer
            Dim offset, totalReduction, reductionStep As Single
            ' The manual method takes the total straight from the form and counts sections from
            ' all grid rows, whether the count is even or odd. The automatic branch below derives
            ' both values.
            If My.Forms.Znaczniki_Redukcja.SB_RedukcjaMetodaReczna.Value = True Then
                totalReduction = Convert.ToSingle(My.Forms.Znaczniki_Redukcja.nud_RedukcjaReczna.Value)
                'Redukcja na poszczególnych papierach
                SectionCount = My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count \ 4
            Else
                ' An odd row count is recorded as 0 pages, which gives zero sections and a zero
                ' total.
                If My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count Mod 2 = 0 Then
                    My.Forms.Znaczniki_Redukcja.nud_IloscStron.Value = Convert.ToInt32(My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count)
                Else
                    My.Forms.Znaczniki_Redukcja.nud_IloscStron.Value = 0
                End If
                SectionCount = Convert.ToInt32(My.Forms.Znaczniki_Redukcja.nud_IloscStron.Value) \ 4
                If Convert.ToInt32(My.Forms.Znaczniki_Redukcja.nud_IloscStron.Value) <> 0 And Convert.ToInt32(My.Forms.Znaczniki_Redukcja.nud_IloscStron.Value) Mod 2 = 0 Then
                    ' Total = thickness times (sections - 1) times quality factor, rounded to 2
                    ' places; for example, 16 pages with 0.1 and 1.5 gives 0.1 * 3 * 1.5 = 0.45.
                    ' The value is written to the label first and then parsed back, so the total
                    ' used matches what is shown.
                    My.Forms.Znaczniki_Redukcja.L6.Text = Math.Round(My.Forms.Znaczniki_Redukcja.nud_RedukcjaGrubosc.Value * (System.Convert.ToInt32(My.Forms.Znaczniki_Redukcja.nud_IloscStron.Value) \ 4 - 1) * My.Forms.Znaczniki_Redukcja.nud_RedukcjaJakosc.Value, 2)
                    totalReduction = CSng(My.Forms.Znaczniki_Redukcja.L6.Text)
                Else
                    My.Forms.Znaczniki_Redukcja.L6.Text = 0
                    totalReduction = CSng(My.Forms.Znaczniki_Redukcja.L6.Text)
                End If
            End If
            ' With one section or none there is nothing to spread the total over, so the step is
            ' 0, which also avoids dividing by zero.
            If SectionCount > 1 Then
                reductionStep = totalReduction / (SectionCount - 1)
            Else : reductionStep = 0
            End If
            ' ReDim without Preserve clears every earlier offset to 0, so pages the loop skips
            ' (the outer two at each end) stay at 0.
            ReDim ReductionOffsets(PageCount)

            ' With PageCount 16, SectionCount 4 and a total of 0.6, the step is 0.2. Section 2
            ' sets pages 3, 4, 13 and 14 to 0.2, section 3 sets 5, 6, 11 and 12 to 0.4, and
            ' section 4 sets 7, 8, 9 and 10 to 0.6. Indexes stay within the array only while 2 *
            ' SectionCount is at most PageCount.
            For segment = 2 To SectionCount
                'segment powyzej
                upperPage = 1 + (segment - 1) * 2
                'segment pozniejszy
                lowerPage = PageCount - (segment - 1) * 2
                offset = reductionStep * (segment - 1)
                ' A zero or negative total leaves every offset at 0 even though the loop still
                ' runs.
                If totalReduction > 0 Then
                    ReductionOffsets(upperPage) = offset
                    ReductionOffsets(upperPage + 1) = offset
                    ReductionOffsets(lowerPage) = offset
                    ReductionOffsets(lowerPage - 1) = offset
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Reads GroupSize / 2 cells from row rowIndex of the contribution grid into ContributionTable.
    ''' Column keys come from StringTable entries starting at 49008 and rising by 20, in the order
    ''' the cells are filled. GroupSize values other than 2, 4, 8, 12 and 16 read nothing.
    ''' </summary>
    Public Sub LoadContributionColumn(ByVal rowIndex As Integer)
        ' For 16, eight cells fill rows 1 to 4 of column 1 and then rows 1 to 4 of column 2, so
        ' the table must allow a first index of 4 and a second of 2. Each cell Value is converted
        ' implicitly to Integer on assignment.
        If GroupSize = 16 Then
            ContributionTable(1, 1) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), rowIndex).Value
            ContributionTable(2, 1) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), rowIndex).Value
            ContributionTable(3, 1) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49048), rowIndex).Value
            ContributionTable(4, 1) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49068), rowIndex).Value
            ContributionTable(1, 2) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49088), rowIndex).Value
            ContributionTable(2, 2) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49108), rowIndex).Value
            ContributionTable(3, 2) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49128), rowIndex).Value
            ContributionTable(4, 2) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49148), rowIndex).Value

        End If

        ' For 12, six cells fill rows 1 to 3 in each of two columns, reusing the same keys in the
        ' same order as the 16 case.
        If GroupSize = 12 Then
            ContributionTable(1, 1) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), rowIndex).Value
            ContributionTable(2, 1) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), rowIndex).Value
            ContributionTable(3, 1) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49048), rowIndex).Value
            ContributionTable(1, 2) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49068), rowIndex).Value
            ContributionTable(2, 2) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49088), rowIndex).Value
            ContributionTable(3, 2) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49108), rowIndex).Value
        End If

        ' For 8, four cells fill rows 1 and 2 of both columns.
        If GroupSize = 8 Then
            ContributionTable(1, 1) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), rowIndex).Value
            ContributionTable(2, 1) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), rowIndex).Value
            ContributionTable(1, 2) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49048), rowIndex).Value
            ContributionTable(2, 2) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49068), rowIndex).Value
        End If

        ' For 4 and 2, only column 1 is filled, with two cells and one cell respectively.
        If GroupSize = 4 Then
            ContributionTable(1, 1) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), rowIndex).Value
            ContributionTable(2, 1) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), rowIndex).Value

        End If

        If GroupSize = 2 Then
            ContributionTable(1, 1) = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), rowIndex).Value
        End If

    End Sub
End Module
End Namespace
