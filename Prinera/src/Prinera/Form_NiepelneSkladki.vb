Imports DevComponents.DotNetBar
Imports Imposition
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
''' <summary>
''' Eight parallel sets of controls, at indexes 1 to 8 of the arrays below, each describe one
''' Niekompletna block: switch Sb(k), slider Rs(k), numeric box nud(k), labels l(k) and pn(k), and
''' the bounds Min_lewy(k) and Max_lewy(k). Slot 0 of these arrays is never assigned.
''' </summary>
Public Class Form_NiepelneSkladki
    Inherits Office2007Form
    ''' <summary>
    ''' Stays False while ZaladujFormeNiepelne runs. The load turns switches on to match blocks that
    ''' already have grid columns, so the switch handlers must not add a column for them. Once the
    ''' flag is True, every toggle adds or removes one column.
    ''' </summary>
    Private plik_bylo_odczytane As Boolean
    ''' <summary>
    ''' Upper limit that Sprawdz_zakresy enforces on the end of slider k. The switch handlers set it
    ''' to LastSheetIndex minus 4 for every active slider after k.
    ''' </summary>
    Private ReadOnly Max_lewy(8) As Integer
    ''' <summary>
    ''' Lower limit for the start of slider k. While k is active it is 4 × (k − 1), which leaves 4
    ''' units for each earlier slider.
    ''' </summary>
    Private ReadOnly Min_lewy(8) As Integer
    ''' <summary>
    ''' Quotient of slider k's length divided by LayoutCalculator.GroupSize, computed in
    ''' Sprawdz_zakresy for the pn label.
    ''' </summary>
    Private ReadOnly ilosc_stron_wykraw(8) As Integer
    ''' <summary>
    ''' Remainder left after that division: the length minus quotient × GroupSize.
    ''' </summary>
    Private ReadOnly ilosc_stron_wkladu(8) As Integer
    ''' <summary>
    ''' Extra text for a nonzero remainder. It keeps its previous value when the remainder matches
    ''' none of the listed cases.
    ''' </summary>
    Private ReadOnly Sb_wklad(8) As String

    ''' <summary>
    ''' Switch k shows slider k when on. Its OnBackColor also paints the grid cell of block k, so
    ''' switch, slider and column share one colour.
    ''' </summary>
    Private ReadOnly Sb(8) As DevComponents.DotNetBar.Controls.SwitchButton
    Private ReadOnly Sb_Nazwa(8) As String

    ''' <summary>
    ''' The sliders are kept contiguous: each active slider's upper end equals the next one's lower
    ''' end, and rs1 always starts at 0.
    ''' </summary>
    Private ReadOnly Rs(8) As DevComponents.DotNetBar.Controls.RangeSlider
    Private ReadOnly Rs_Nazwa(8) As String

    ''' <summary>
    ''' Shows the quotient/remainder text built by Sprawdz_zakresy for slider k.
    ''' </summary>
    Private ReadOnly pn(8) As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' 1-based column of DGW_RozkladSkladek that holds Niekompletna block k. Active boxes are kept
    ''' strictly increasing from left to right.
    ''' </summary>
    Private ReadOnly nud(8) As NumericUpDown
    ''' <summary>
    ''' Shows the length of slider k, as Max minus Min.
    ''' </summary>
    Private ReadOnly l(8) As Label

    ''' <summary>
    ''' Once True, the slider handlers widen an emptied neighbour by 4 and pin the last active
    ''' slider to LastSheetIndex. Sprawdz_zakresy and Aktualizuj_tabele also do their label, bound
    ''' and grid work only while it is True.
    ''' </summary>
    Private dane_jestes_na_formie_spiecia As Boolean = False
    Private ReadOnly M_prawy_na_wszelki_wypadek As Integer = 1

    '=============================================================================================================================
    Public Sub ZaladujFormeNiepelne()
        ' Both flags are reset first, so the handlers raised by the setup below neither add grid
        ' columns nor apply the widening and relabelling until the controls and LayoutCalculator
        ' arrays agree.
        plik_bylo_odczytane = False
        dane_jestes_na_formie_spiecia = False

        'Wypełnienie tablic kontrolek 
        nud(1) = nud1
        nud(2) = nud2
        nud(3) = nud3
        nud(4) = nud4
        nud(5) = nud5
        nud(6) = nud6
        nud(7) = nud7
        nud(8) = nud8

        l(1) = l1
        l(2) = l2
        l(3) = l3
        l(4) = l4
        l(5) = l5
        l(6) = l6
        l(7) = l7
        l(8) = l8

        pn(1) = pn1
        pn(2) = pn2
        pn(3) = pn3
        pn(4) = pn4
        pn(5) = pn5
        pn(6) = pn6
        pn(7) = pn7
        pn(8) = pn8

        Sb(1) = sb1
        Sb(2) = sb2
        Sb(3) = sb3
        Sb(4) = sb4
        Sb(5) = sb5
        Sb(6) = sb6
        Sb(7) = sb7
        Sb(8) = sb8

        Sb_Nazwa(1) = sb1.Name
        Sb_Nazwa(2) = sb2.Name
        Sb_Nazwa(3) = sb3.Name
        Sb_Nazwa(4) = sb4.Name
        Sb_Nazwa(5) = sb5.Name
        Sb_Nazwa(6) = sb6.Name
        Sb_Nazwa(7) = sb7.Name
        Sb_Nazwa(8) = sb8.Name

        Rs(1) = rs1
        Rs(2) = rs2
        Rs(3) = rs3
        Rs(4) = rs4
        Rs(5) = rs5
        Rs(6) = rs6
        Rs(7) = rs7
        Rs(8) = rs8

        Rs_Nazwa(1) = rs1.Name
        Rs_Nazwa(2) = rs2.Name
        Rs_Nazwa(3) = rs3.Name
        Rs_Nazwa(4) = rs4.Name
        Rs_Nazwa(5) = rs5.Name
        Rs_Nazwa(6) = rs6.Name
        Rs_Nazwa(7) = rs7.Name
        Rs_Nazwa(8) = rs8.Name

        Dim i As Integer = 0

        'Wyłączenie kontrolek 
        For i = 1 To 8
            ' Every switch starts visible and off, and every slider hidden. Turning a switch off
            ' here can raise its ValueChanged handler; with plik_bylo_odczytane False, that
            ' handler leaves the grid's column count alone.
            Sb(i).Visible = True
            Sb(i).Value = False
            Rs(i).Visible = False
            Rs(i).Enabled = True

            Rs(i).Maximum = LayoutCalculator.LastSheetIndex
            Rs(i).ShowRangeTooltip = False
            Rs(i).Maximum = LayoutCalculator.LastSheetIndex
            ' The width is 320, integer-divided by LastSheetIndex/4 rounded to a whole number,
            ' then multiplied by the unrounded quotient, plus 20. For 12: 320 \ 3 = 106, × 3 =
            ' 318, + 20 = 338. For 10: 2.5 rounds to 2 under banker's rounding, 320 \ 2 = 160, ×
            ' 2.5 = 400, + 20 = 420. Values 0 to 2 round the divisor to 0, and the integer
            ' division throws DivideByZeroException.
            Rs(i).Width = CInt((320 \ CLng(LayoutCalculator.LastSheetIndex / 4)) * (LayoutCalculator.LastSheetIndex / 4) + 20)
            ' Colour k of the palette goes to switch k. The grid cell of block k is later painted
            ' with the same colour.
            Sb(i).OnBackColor = ImpositionState.PaletteColors(i)
            ' This uses whatever BlockCount held before it is re-read from the main grid further
            ' down. Sprawdz_zakresy later sets the Maximum of active boxes to the grid's column
            ' count.
            nud(i).Maximum = LayoutCalculator.BlockCount

            ' Box and labels follow the slider's visibility, False at this point. From now on the
            ' rs2 to rs8 VisibleChanged handlers keep them in step.
            pn(i).Visible = Rs(i).Visible
            nud(i).Visible = Rs(i).Visible
            l(i).Visible = Rs(i).Visible
        Next i

        SettingsExporter.ApplyColorScheme(Me)

        'Pokazanie pierwszej kontrolki 
        Rs(1).Visible = True
        ' The first switch and slider are shown and on whatever LastSheetIndex is. rs1 has no
        ' VisibleChanged handler, so its box and labels are shown explicitly below.
        Sb(1).Visible = True
        Sb(1).Value = True
        Sb(1).Enabled = True

        pn(1).Visible = True
        nud(1).Visible = True
        l(1).Visible = True

        ' Switch 2's final visible and enabled state is decided by the LastSheetIndex checks
        ' further down.
        Sb(2).Visible = True
        Sb(2).Enabled = True

        ' Assigning rs1.Value raises rs1_ValueChanged. That handler moves rs2's lower end to rs1's
        ' upper end, sets rs1 back to 0..rs2.Min and clamps. With the flag still False, no 4-unit
        ' widening applies. Sliders 1 and 2 keep the whole 0..LastSheetIndex as bounds until a
        ' switch handler narrows them.
        rs1.Value = New DevComponents.DotNetBar.RangeValue(0, LayoutCalculator.LastSheetIndex)
        Max_lewy(1) = LayoutCalculator.LastSheetIndex
        Min_lewy(1) = 0
        Max_lewy(2) = LayoutCalculator.LastSheetIndex
        Min_lewy(2) = 0
        rs1.Value = New DevComponents.DotNetBar.RangeValue(0, LayoutCalculator.LastSheetIndex)

        'Wypełnianie nazw etykietek 
        l15.Text = CStr(LayoutCalculator.PageCount)
        l16.Text = CStr(SettingsExporter.GridStep)
        l17.Text = CStr(LayoutCalculator.GroupSize)
        l18.Text = CStr(LayoutCalculator.BlockSize) & "" & CStr(LayoutCalculator.GroupSize) & "" & CStr(SettingsExporter.GridStep) & ""
        l19.Text = CStr(LayoutCalculator.FoldCount) & "" & CStr(LayoutCalculator.PageCount) & "" & CStr(LayoutCalculator.BlockSize) & ""
        l20.Text = CStr(LayoutCalculator.FullBlockItems) & "" & CStr(LayoutCalculator.FoldCount) & "" & CStr(LayoutCalculator.BlockSize) & ""

        'Wypełnianie nazw etykietek 
        GroupPanel2.Text = My.Resources.ResourceStrings.txtStron_na_skladkach_niepelnych & "" & CStr(LayoutCalculator.LastSheetIndex) & "" & CStr(LayoutCalculator.PageCount) & "" & CStr(LayoutCalculator.FullBlockItems) & ""

        Label10.ForeColor = Drawing.Color.DimGray
        Label11.ForeColor = Drawing.Color.DimGray
        Label12.ForeColor = Drawing.Color.DimGray
        Label13.ForeColor = Drawing.Color.DimGray

        ' The number of switches shown is LastSheetIndex / 4 for values from 4 to 28, because each
        ' slider needs at least 4. From 32 upward, all eight are shown. Any other value below 32
        ' matches no branch and leaves all eight visible.
        If LayoutCalculator.LastSheetIndex = 4 Then
            sb2.Visible = False
            sb3.Visible = False
            sb4.Visible = False
            sb5.Visible = False
            sb6.Visible = False
            sb7.Visible = False
            sb8.Visible = False
        End If

        If LayoutCalculator.LastSheetIndex = 8 Then
            sb3.Visible = False
            sb4.Visible = False
            sb5.Visible = False
            sb6.Visible = False
            sb7.Visible = False
            sb8.Visible = False
        End If

        If LayoutCalculator.LastSheetIndex = 12 Then
            sb4.Visible = False
            sb5.Visible = False
            sb6.Visible = False
            sb7.Visible = False
            sb8.Visible = False
        End If

        If LayoutCalculator.LastSheetIndex = 16 Then
            sb5.Visible = False
            sb6.Visible = False
            sb7.Visible = False
            sb8.Visible = False
        End If

        If LayoutCalculator.LastSheetIndex = 20 Then
            sb6.Visible = False
            sb7.Visible = False
            sb8.Visible = False
        End If

        If LayoutCalculator.LastSheetIndex = 24 Then
            sb7.Visible = False
            sb8.Visible = False
        End If

        If LayoutCalculator.LastSheetIndex = 28 Then
            sb8.Visible = False
        End If

        'Wyłączanie switchów 
        sb2.Enabled = False
        sb3.Enabled = False
        sb4.Enabled = False
        sb5.Enabled = False
        sb6.Enabled = False
        sb7.Enabled = False
        sb8.Enabled = False

        ' Switches can only be turned on in order. Switch 2 is enabled only when LastSheetIndex is
        ' at least 4, and each later switch is enabled by the previous switch's handler when that
        ' switch turns on. With LastSheetIndex below 4, only the first slider is usable.
        If LayoutCalculator.LastSheetIndex >= 4 Then sb2.Enabled = True

        ' The flag is set before the block loop below, so the slider lengths applied there go
        ' through the widening, pinning and relabelling rules.
        dane_jestes_na_formie_spiecia = True

        ' BlockCount comes from the last cell of the last row of the main grid. Val takes the
        ' leading number of that text, so text starting with 5 gives 5, and text with no leading
        ' digits gives 0. The arrays below get BlockCount + 1 elements, 0..BlockCount, with index
        ' 0 reserved for totals.
        LayoutCalculator.BlockCount = CInt(Val(Form_Glowna.DataGridView_Skladka_M(Form_Glowna.DataGridView_Skladka_M.ColumnCount - 1, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))
        ReDim LayoutCalculator.BlockIndexes(LayoutCalculator.BlockCount)
        ReDim LayoutCalculator.BlockFirstIndexes(LayoutCalculator.BlockCount)
        ReDim LayoutCalculator.BlockLastIndexes(LayoutCalculator.BlockCount)
        ReDim LayoutCalculator.BlockLabels(LayoutCalculator.BlockCount)
        ReDim LayoutCalculator.BlockSizes(LayoutCalculator.BlockCount)

        ' Setting ColumnCount to 0 first drops the columns and cell styles of any earlier load.
        ' The grid is then rebuilt with one column per block and a single row.
        DGW_RozkladSkladek.ColumnCount = 0
        DGW_RozkladSkladek.ColumnCount = LayoutCalculator.BlockCount
        DGW_RozkladSkladek.RowCount = 1

        'Stworzenie nazw nowej skladki 
        DGW_RozkladSkladek.DefaultCellStyle.ForeColor = Drawing.Color.Black

        ' Each main-grid row writes a label at the index that Val reads from the start of its last
        ' cell. The match is case-insensitive (CompareMethod.Text). Rows sharing a number
        ' overwrite one another, so the last one decides. A number above BlockCount would fall
        ' outside the arrays, so the count read above must be the highest in that column.
        For i = 0 To Form_Glowna.DataGridView_Skladka_M.RowCount - 1
            If InStr(CStr(Form_Glowna.DataGridView_Skladka_M(Form_Glowna.DataGridView_Skladka_M.ColumnCount - 1, i).Value), My.Resources.ResourceStrings.skrotSkladkaNiekompletna, CompareMethod.Text) > 0 Then
                LayoutCalculator.BlockLabels(CInt(Val(Form_Glowna.DataGridView_Skladka_M(Form_Glowna.DataGridView_Skladka_M.ColumnCount - 1, i).Value))) = My.Resources.ResourceStrings.skrotSkladkaNiekompletna
            Else
                LayoutCalculator.BlockLabels(CInt(Val(Form_Glowna.DataGridView_Skladka_M(Form_Glowna.DataGridView_Skladka_M.ColumnCount - 1, i).Value))) = My.Resources.ResourceStrings.skrotSkladkaKompletna
            End If
        Next i

        ' BaseOffset counts the Niekompletna blocks met so far in column order. The k-th such
        ' block from the left therefore gets switch k, slider k and box k.
        LayoutCalculator.BaseOffset = 0

        For i = 1 To LayoutCalculator.BlockCount
            LayoutCalculator.BlockSizes(i) = 0
            DGW_RozkladSkladek.Columns(i - 1).HeaderText = CStr(i)
            DGW_RozkladSkladek.Columns(i - 1).SortMode = DataGridViewColumnSortMode.NotSortable
            DGW_RozkladSkladek.Columns(i - 1).MinimumWidth = 40
            ' Integer division with a 40-pixel minimum: a 400-pixel grid with 6 blocks gives 66
            ' per column.
            DGW_RozkladSkladek.Columns(i - 1).Width = DGW_RozkladSkladek.Width \ LayoutCalculator.BlockCount

            DGW_RozkladSkladek.Item(i - 1, 0).Value = LayoutCalculator.BlockLabels(i)

            ' An exact comparison works here because the loop above stored the resource string
            ' itself, not the cell text.
            If LayoutCalculator.BlockLabels(i) = My.Resources.ResourceStrings.skrotSkladkaNiekompletna Then
                LayoutCalculator.BaseOffset = LayoutCalculator.BaseOffset + 1

                ' For k from 2, turning switch k on raises its handler, which resets Min_lewy and
                ' Max_lewy for sliders 1..k and starts slider k at the previous slider's upper
                ' end. plik_bylo_odczytane is still False, so no column is added. A ninth
                ' Niekompletna block would index past the eight controls and throw
                ' IndexOutOfRangeException.
                Sb(LayoutCalculator.BaseOffset).Value = True
                ' Box k records the 1-based column of block i.
                nud(LayoutCalculator.BaseOffset).Value = i

                DGW_RozkladSkladek.Item(i - 1, 0).Style.BackColor = ImpositionState.PaletteColors(LayoutCalculator.BaseOffset)
                DGW_RozkladSkladek.Item(i - 1, 0).Style.SelectionBackColor = ImpositionState.PaletteColors(LayoutCalculator.BaseOffset)

                ' BlockSizes(i) is summed over each main-grid row whose last cell is exactly the
                ' block number followed by txtNskladka. The third character of the third-from-last
                ' cell picks the addend: 8 adds 8 and 4 adds 4. A 1 adds 12 or 16 only when the
                ' fourth character is 2 or 6 and the second-from-last cell equals 2. Any other
                ' third character adds nothing.
                For j As Integer = 0 To Form_Glowna.DataGridView_Skladka_M.RowCount - 1
                    If Form_Glowna.DataGridView_Skladka_M(Form_Glowna.DataGridView_Skladka_M.ColumnCount - 1, j).Value = CStr(i) & My.Resources.ResourceStrings.txtNskladka Then
                        Select Case Val(Mid(Form_Glowna.DataGridView_Skladka_M(Form_Glowna.DataGridView_Skladka_M.ColumnCount - 3, j).Value.ToString, 3, 1))
                            Case 1
                                If Val(Mid(Form_Glowna.DataGridView_Skladka_M(Form_Glowna.DataGridView_Skladka_M.ColumnCount - 3, j).Value.ToString, 4, 1)) = 2 Then
                                    If Form_Glowna.DataGridView_Skladka_M(Form_Glowna.DataGridView_Skladka_M.ColumnCount - 2, j).Value = 2 Then
                                        LayoutCalculator.BlockSizes(i) = LayoutCalculator.BlockSizes(i) + 12
                                    End If
                                End If

                                If Val(Mid(Form_Glowna.DataGridView_Skladka_M(Form_Glowna.DataGridView_Skladka_M.ColumnCount - 3, j).Value.ToString, 4, 1)) = 6 Then
                                    If Form_Glowna.DataGridView_Skladka_M(Form_Glowna.DataGridView_Skladka_M.ColumnCount - 2, j).Value = 2 Then
                                        LayoutCalculator.BlockSizes(i) = LayoutCalculator.BlockSizes(i) + 16
                                    End If
                                End If

                            Case 8
                                LayoutCalculator.BlockSizes(i) = LayoutCalculator.BlockSizes(i) + 8
                            Case 4
                                LayoutCalculator.BlockSizes(i) = LayoutCalculator.BlockSizes(i) + 4
                        End Select
                    End If
                Next j

                ' Slider k keeps its lower end and is stretched by the summed size, so a size of
                ' 12 on a slider starting at 8 asks for 8..20 before clamping. Its ValueChanged
                ' handler then moves the next slider's lower end to match.
                Rs(LayoutCalculator.BaseOffset).Value = New DevComponents.DotNetBar.RangeValue(Rs(LayoutCalculator.BaseOffset).Value.Min, Rs(LayoutCalculator.BaseOffset).Value.Min + LayoutCalculator.BlockSizes(i))
            End If
        Next i

        ' FoldCount is the number of Kompletna blocks. Index 0 of the three index arrays holds
        ' totals: with 6 blocks of which 2 are Niekompletna, BlockIndexes(0) = 6,
        ' BlockFirstIndexes(0) = 2 and BlockLastIndexes(0) = 4.
        LayoutCalculator.FoldCount = LayoutCalculator.BlockCount - LayoutCalculator.BaseOffset
        LayoutCalculator.BlockIndexes(0) = LayoutCalculator.BlockCount
        LayoutCalculator.BlockFirstIndexes(0) = LayoutCalculator.BaseOffset
        LayoutCalculator.BlockLastIndexes(0) = LayoutCalculator.FoldCount

        ' A final clamp-and-relabel pass runs once every slider has been sized.
        Sprawdz_zakresy()

        ' Only from here do switch toggles add or remove a grid column, because the load has
        ' already created one column per block.
        plik_bylo_odczytane = True
    End Sub
    '=============================================================================================================================================================================================================
    ''' <summary>The form load</summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
    Private Sub Form_NiepelneSkladki_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form stays fully transparent while ZaladujFormeNiepelne rearranges controls and
        ' fires their handlers. The Shown handler makes it visible.
        Me.Opacity = 0
        ZaladujFormeNiepelne()
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub sb2_ValueChanged(sender As Object, e As EventArgs) Handles sb2.ValueChanged
        ' Turning switch 2 on adds a column, makes rs1 draggable, and narrows the bounds so each
        ' slider leaves 4 units per later slider. With LastSheetIndex 16, rs1 may span 0..12 and
        ' rs2 4..16. rs2 then starts at rs1's upper end, and box 2 one column right of box 1.
        ' Turning it off removes a column, turns switch 3 off first, locks rs1 and gives rs1 the
        ' whole range.
        If sb2.Value = True Then
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount + 1
            rs1.Enabled = True

            Max_lewy(1) = LayoutCalculator.LastSheetIndex - 4
            Max_lewy(2) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            Min_lewy(2) = 4

            Sprawdz_zakresy()

            ' rs2 is set after the clamp, so its lower end uses rs1's upper end as already limited
            ' by Max_lewy(1).
            rs2.Value = New DevComponents.DotNetBar.RangeValue(rs1.Value.Max, LayoutCalculator.LastSheetIndex)
            nud(2).Value = nud(1).Value + 1
            sb3.Enabled = True
        Else
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount - 1

            rs1.Enabled = False
            ' Turning the next switch off runs its handler first, which turns off the one after
            ' it. Later switches therefore collapse from the highest down before this slider's
            ' bounds are restored.
            sb3.Value = False

            Max_lewy(1) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            rs1.Value = New DevComponents.DotNetBar.RangeValue(0, LayoutCalculator.LastSheetIndex)
            sb3.Enabled = False
        End If

        ' The slider's visibility follows the switch, and rs2_VisibleChanged shows or hides its
        ' box and labels with it.
        rs2.Visible = sb2.Value
        Sprawdz_zakresy()
        Aktualizuj_tabele()

    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub sb3_ValueChanged(sender As Object, e As EventArgs) Handles sb3.ValueChanged
        ' Same pattern one step further: for k from 1 to 3, Min_lewy(k) = 4(k − 1) and Max_lewy(k)
        ' = LastSheetIndex − 4(3 − k). With LastSheetIndex 20 the bounds are rs1 0..12, rs2 4..16
        ' and rs3 8..20. Off restores the two-slider bounds and stretches rs2 to LastSheetIndex,
        ' as rs2 becomes the last active slider.
        If sb3.Value = True Then
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount + 1
            Max_lewy(1) = LayoutCalculator.LastSheetIndex - 8
            Max_lewy(2) = LayoutCalculator.LastSheetIndex - 4
            Max_lewy(3) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            Min_lewy(2) = 4
            Min_lewy(3) = 8
            Sprawdz_zakresy()
            rs3.Value = New DevComponents.DotNetBar.RangeValue(rs2.Value.Max, LayoutCalculator.LastSheetIndex)
            nud(3).Value = nud(2).Value + 1
            sb4.Enabled = True
        Else
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount - 1
            sb4.Value = False
            Max_lewy(1) = LayoutCalculator.LastSheetIndex - 4
            Max_lewy(2) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            Min_lewy(2) = 4
            rs2.Value = New DevComponents.DotNetBar.RangeValue(rs2.Value.Min, LayoutCalculator.LastSheetIndex)
            sb4.Enabled = False
        End If

        rs3.Visible = sb3.Value
        Sprawdz_zakresy()
        Aktualizuj_tabele()

    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub sb4_ValueChanged(sender As Object, e As EventArgs) Handles sb4.ValueChanged
        ' For switch n in general, Min_lewy(k) = 4(k − 1) and Max_lewy(k) = LastSheetIndex − 4(n −
        ' k) for k = 1..n. With LastSheetIndex 24 and n = 4, the upper bounds are 12, 16, 20, 24
        ' and the lower ones 0, 4, 8, 12.
        If sb4.Value = True Then
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount + 1
            Max_lewy(1) = LayoutCalculator.LastSheetIndex - 12
            Max_lewy(2) = LayoutCalculator.LastSheetIndex - 8
            Max_lewy(3) = LayoutCalculator.LastSheetIndex - 4
            Max_lewy(4) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            Min_lewy(2) = 4
            Min_lewy(3) = 8
            Min_lewy(4) = 12
            Sprawdz_zakresy()
            rs4.Value = New DevComponents.DotNetBar.RangeValue(rs3.Value.Max, LayoutCalculator.LastSheetIndex)
            nud(4).Value = nud(3).Value + 1
            sb5.Enabled = True
        Else
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount - 1
            sb5.Value = False
            Max_lewy(1) = LayoutCalculator.LastSheetIndex - 8
            Max_lewy(2) = LayoutCalculator.LastSheetIndex - 4
            Max_lewy(3) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            Min_lewy(2) = 4
            Min_lewy(3) = 8
            rs3.Value = New DevComponents.DotNetBar.RangeValue(rs3.Value.Min, LayoutCalculator.LastSheetIndex)
            sb5.Enabled = False
        End If

        rs4.Visible = sb4.Value
        Sprawdz_zakresy()
        Aktualizuj_tabele()

    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub sb5_ValueChanged(sender As Object, e As EventArgs) Handles sb5.ValueChanged
        ' With LastSheetIndex 32 and five active sliders, the upper bounds are 16, 20, 24, 28, 32
        ' and the lower ones 0, 4, 8, 12, 16. Off hands the end of the range to rs4.
        If sb5.Value = True Then
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount + 1
            Max_lewy(1) = LayoutCalculator.LastSheetIndex - 16
            Max_lewy(2) = LayoutCalculator.LastSheetIndex - 12
            Max_lewy(3) = LayoutCalculator.LastSheetIndex - 8
            Max_lewy(4) = LayoutCalculator.LastSheetIndex - 4
            Max_lewy(5) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            Min_lewy(2) = 4
            Min_lewy(3) = 8
            Min_lewy(4) = 12
            Min_lewy(5) = 16
            Sprawdz_zakresy()
            rs5.Value = New DevComponents.DotNetBar.RangeValue(rs4.Value.Max, LayoutCalculator.LastSheetIndex)
            nud(5).Value = nud(4).Value + 1
            sb6.Enabled = True
        Else
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount - 1
            sb6.Value = False
            Max_lewy(1) = LayoutCalculator.LastSheetIndex - 12
            Max_lewy(2) = LayoutCalculator.LastSheetIndex - 8
            Max_lewy(3) = LayoutCalculator.LastSheetIndex - 4
            Max_lewy(4) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            Min_lewy(2) = 4
            Min_lewy(3) = 8
            Min_lewy(4) = 12
            rs4.Value = New DevComponents.DotNetBar.RangeValue(rs4.Value.Min, LayoutCalculator.LastSheetIndex)
            sb6.Enabled = False
        End If

        rs5.Visible = sb5.Value
        Sprawdz_zakresy()
        Aktualizuj_tabele()

    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub sb6_ValueChanged(sender As Object, e As EventArgs) Handles sb6.ValueChanged
        ' With LastSheetIndex 28 and six active sliders, the upper bounds are 8, 12, 16, 20, 24,
        ' 28 and the lower ones 0 to 20 in steps of 4.
        If sb6.Value = True Then
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount + 1
            Max_lewy(1) = LayoutCalculator.LastSheetIndex - 20
            Max_lewy(2) = LayoutCalculator.LastSheetIndex - 16
            Max_lewy(3) = LayoutCalculator.LastSheetIndex - 12
            Max_lewy(4) = LayoutCalculator.LastSheetIndex - 8
            Max_lewy(5) = LayoutCalculator.LastSheetIndex - 4
            Max_lewy(6) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            Min_lewy(2) = 4
            Min_lewy(3) = 8
            Min_lewy(4) = 12
            Min_lewy(5) = 16
            Min_lewy(6) = 20
            Sprawdz_zakresy()
            rs6.Value = New DevComponents.DotNetBar.RangeValue(rs5.Value.Max, LayoutCalculator.LastSheetIndex)
            nud(6).Value = nud(5).Value + 1
            sb7.Enabled = True
        Else
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount - 1
            sb7.Value = False
            Max_lewy(1) = LayoutCalculator.LastSheetIndex - 16
            Max_lewy(2) = LayoutCalculator.LastSheetIndex - 12
            Max_lewy(3) = LayoutCalculator.LastSheetIndex - 8
            Max_lewy(4) = LayoutCalculator.LastSheetIndex - 4
            Max_lewy(5) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            Min_lewy(2) = 4
            Min_lewy(3) = 8
            Min_lewy(4) = 12
            Min_lewy(5) = 16
            rs5.Value = New DevComponents.DotNetBar.RangeValue(rs5.Value.Min, LayoutCalculator.LastSheetIndex)
            sb7.Enabled = False
        End If

        rs6.Visible = sb6.Value
        Sprawdz_zakresy()
        Aktualizuj_tabele()

    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub sb7_ValueChanged(sender As Object, e As EventArgs) Handles sb7.ValueChanged
        ' With LastSheetIndex 32 and seven active sliders, the upper bounds run from 8 to 32 and
        ' the lower ones from 0 to 24, in steps of 4.
        If sb7.Value = True Then
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount + 1
            Max_lewy(1) = LayoutCalculator.LastSheetIndex - 24
            Max_lewy(2) = LayoutCalculator.LastSheetIndex - 20
            Max_lewy(3) = LayoutCalculator.LastSheetIndex - 16
            Max_lewy(4) = LayoutCalculator.LastSheetIndex - 12
            Max_lewy(5) = LayoutCalculator.LastSheetIndex - 8
            Max_lewy(6) = LayoutCalculator.LastSheetIndex - 4
            Max_lewy(7) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            Min_lewy(2) = 4
            Min_lewy(3) = 8
            Min_lewy(4) = 12
            Min_lewy(5) = 16
            Min_lewy(6) = 20
            Min_lewy(7) = 24
            Sprawdz_zakresy()
            rs7.Value = New DevComponents.DotNetBar.RangeValue(rs6.Value.Max, LayoutCalculator.LastSheetIndex)
            nud(7).Value = nud(6).Value + 1
            sb8.Enabled = True
        Else
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount - 1
            sb8.Value = False
            Max_lewy(1) = LayoutCalculator.LastSheetIndex - 20
            Max_lewy(2) = LayoutCalculator.LastSheetIndex - 16
            Max_lewy(3) = LayoutCalculator.LastSheetIndex - 12
            Max_lewy(4) = LayoutCalculator.LastSheetIndex - 8
            Max_lewy(5) = LayoutCalculator.LastSheetIndex - 4
            Max_lewy(6) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            Min_lewy(2) = 4
            Min_lewy(3) = 8
            Min_lewy(4) = 12
            Min_lewy(5) = 16
            Min_lewy(6) = 20
            rs6.Value = New DevComponents.DotNetBar.RangeValue(rs6.Value.Min, LayoutCalculator.LastSheetIndex)
            sb8.Enabled = False
        End If

        rs7.Visible = sb7.Value
        Sprawdz_zakresy()
        Aktualizuj_tabele()

    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub sb8_ValueChanged(sender As Object, e As EventArgs) Handles sb8.ValueChanged
        ' Switch 8 is the last, so it enables no further switch and its off branch turns nothing
        ' else off. When it goes off, rs7 becomes the last active slider and is stretched to
        ' LastSheetIndex. With LastSheetIndex 32, the upper bounds are 4 to 32 and the lower ones
        ' 0 to 28.
        If sb8.Value = True Then
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount + 1
            Max_lewy(1) = LayoutCalculator.LastSheetIndex - 28
            Max_lewy(2) = LayoutCalculator.LastSheetIndex - 24
            Max_lewy(3) = LayoutCalculator.LastSheetIndex - 20
            Max_lewy(4) = LayoutCalculator.LastSheetIndex - 16
            Max_lewy(5) = LayoutCalculator.LastSheetIndex - 12
            Max_lewy(6) = LayoutCalculator.LastSheetIndex - 8
            Max_lewy(7) = LayoutCalculator.LastSheetIndex - 4
            Max_lewy(8) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            Min_lewy(2) = 4
            Min_lewy(3) = 8
            Min_lewy(4) = 12
            Min_lewy(5) = 16
            Min_lewy(6) = 20
            Min_lewy(7) = 24
            Min_lewy(8) = 28
            Sprawdz_zakresy()
            rs8.Value = New DevComponents.DotNetBar.RangeValue(rs7.Value.Max, LayoutCalculator.LastSheetIndex)
            nud(8).Value = nud(7).Value + 1
        Else
            If plik_bylo_odczytane Then DGW_RozkladSkladek.ColumnCount = DGW_RozkladSkladek.ColumnCount - 1
            Max_lewy(1) = LayoutCalculator.LastSheetIndex - 24
            Max_lewy(2) = LayoutCalculator.LastSheetIndex - 20
            Max_lewy(3) = LayoutCalculator.LastSheetIndex - 16
            Max_lewy(4) = LayoutCalculator.LastSheetIndex - 12
            Max_lewy(5) = LayoutCalculator.LastSheetIndex - 8
            Max_lewy(6) = LayoutCalculator.LastSheetIndex - 4
            Max_lewy(7) = LayoutCalculator.LastSheetIndex
            Min_lewy(1) = 0
            Min_lewy(2) = 4
            Min_lewy(3) = 8
            Min_lewy(4) = 12
            Min_lewy(5) = 16
            Min_lewy(6) = 20
            Min_lewy(7) = 24
            rs7.Value = New DevComponents.DotNetBar.RangeValue(rs7.Value.Min, LayoutCalculator.LastSheetIndex)
        End If

        rs8.Visible = sb8.Value
        Sprawdz_zakresy()
        Aktualizuj_tabele()

    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs2_VisibleChanged(sender As Object, e As EventArgs) Handles rs2.VisibleChanged
        ' rs1 has no such handler; its box and labels are shown by ZaladujFormeNiepelne and
        ' nothing in this form hides them again.
        l2.Visible = rs2.Visible
        pn2.Visible = rs2.Visible
        nud2.Visible = rs2.Visible
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs3_VisibleChanged(sender As Object, e As EventArgs) Handles rs3.VisibleChanged
        l3.Visible = rs3.Visible
        pn3.Visible = rs3.Visible
        nud3.Visible = rs3.Visible
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs4_VisibleChanged(sender As Object, e As EventArgs) Handles rs4.VisibleChanged
        l4.Visible = rs4.Visible
        pn4.Visible = rs4.Visible
        nud4.Visible = rs4.Visible
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs5_VisibleChanged(sender As Object, e As EventArgs) Handles rs5.VisibleChanged
        l5.Visible = rs5.Visible
        pn5.Visible = rs5.Visible
        nud5.Visible = rs5.Visible
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs6_VisibleChanged(sender As Object, e As EventArgs) Handles rs6.VisibleChanged
        l6.Visible = rs6.Visible
        pn6.Visible = rs6.Visible
        nud6.Visible = rs6.Visible
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs7_VisibleChanged(sender As Object, e As EventArgs) Handles rs7.VisibleChanged
        l7.Visible = rs7.Visible
        pn7.Visible = rs7.Visible
        nud7.Visible = rs7.Visible
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs8_VisibleChanged(sender As Object, e As EventArgs) Handles rs8.VisibleChanged
        l8.Visible = rs8.Visible
        pn8.Visible = rs8.Visible
        nud8.Visible = rs8.Visible

    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs1_ValueChanged(sender As Object, e As EventArgs) Handles rs1.ValueChanged
        ' rs1 always starts at 0 and ends where rs2 starts. Moving its end first moves rs2's start
        ' there and widens rs2 by 4 if that left it empty, then snaps rs1 to 0..rs2.Min. Example:
        ' with LastSheetIndex 16, rs1 0..8 and rs2 8..16, dragging rs1 to 12 gives rs2 12..16 and
        ' rs1 0..12, and l1 shows 12. This runs even while rs2 is hidden.
        rs2.Value = New DevComponents.DotNetBar.RangeValue(rs1.Value.Max, rs2.Value.Max)
        If dane_jestes_na_formie_spiecia = True Then
            ' The extra 4 keeps rs2 from ending at zero length when rs1 is dragged onto rs2's end.
            ' The Max_lewy(2) clamp may then cut it back.
            If rs2.Value.Max <= rs2.Value.Min Then rs2.Value = New DevComponents.DotNetBar.RangeValue(rs2.Value.Min, rs2.Value.Min + 4)
        End If

        rs1.Value = New DevComponents.DotNetBar.RangeValue(0, rs2.Value.Min)

        Sprawdz_zakresy()
        ' Math.Abs keeps the shown length non-negative even if a clamp has left Min above Max.
        l1.Text = CStr(Math.Abs(rs1.Value.Max - rs1.Value.Min))
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs2_ValueChanged(sender As Object, e As EventArgs) Handles rs2.ValueChanged
        ' Handlers for sliders 2 to 7 share one pattern and act only while their slider is
        ' visible. The previous slider's end and the next slider's start are moved to this
        ' slider's ends. An emptied neighbour is widened by 4, the previous one downward and the
        ' next one upward. When the next switch is off, this slider is stretched to
        ' LastSheetIndex.
        If rs2.Visible = True Then
            rs1.Value = New DevComponents.DotNetBar.RangeValue(0, rs2.Value.Min)
            rs3.Value = New DevComponents.DotNetBar.RangeValue(rs2.Value.Max, rs3.Value.Max)

            If dane_jestes_na_formie_spiecia = True AndAlso rs3.Value.Max <= rs3.Value.Min Then rs3.Value = New DevComponents.DotNetBar.RangeValue(rs3.Value.Min, rs3.Value.Min + 4)
            ' With switch 3 off, rs2 is the last active slider, so its end is pinned to
            ' LastSheetIndex whatever was dragged.
            If dane_jestes_na_formie_spiecia = True AndAlso sb3.Value = False Then rs2.Value = New DevComponents.DotNetBar.RangeValue(rs2.Value.Min, LayoutCalculator.LastSheetIndex)
            Sprawdz_zakresy()
        End If

        ' The label is updated even while the slider is hidden, so it is current when the slider
        ' reappears.
        l2.Text = CStr(Math.Abs(rs2.Value.Max - rs2.Value.Min))
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs3_ValueChanged(sender As Object, e As EventArgs) Handles rs3.ValueChanged
        ' Moving rs3's start first makes rs2 end there. If rs2 became empty, its start moves down
        ' 4: rs2 at 8..12 with rs3 dragged to start at 8 gives rs2 8..8, which becomes 4..8.
        If rs3.Visible = True Then
            rs2.Value = New DevComponents.DotNetBar.RangeValue(rs2.Value.Min, rs3.Value.Min)
            If dane_jestes_na_formie_spiecia = True Then
                If rs2.Value.Max <= rs2.Value.Min Then rs2.Value = New DevComponents.DotNetBar.RangeValue(rs2.Value.Min - 4, rs2.Value.Max)
            End If

            ' rs4's start then follows rs3's end. While rs4 is hidden, its handler only updates
            ' l4.
            rs4.Value = New DevComponents.DotNetBar.RangeValue(rs3.Value.Max, rs4.Value.Max)

            If dane_jestes_na_formie_spiecia = True AndAlso rs4.Value.Max <= rs4.Value.Min Then rs4.Value = New DevComponents.DotNetBar.RangeValue(rs4.Value.Min, rs4.Value.Min + 4)
            If dane_jestes_na_formie_spiecia = True AndAlso sb4.Value = False Then rs3.Value = New DevComponents.DotNetBar.RangeValue(rs3.Value.Min, LayoutCalculator.LastSheetIndex)
            Sprawdz_zakresy()
        End If

        l3.Text = CStr(Math.Abs(rs3.Value.Max - rs3.Value.Min))

    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs4_ValueChanged(sender As Object, e As EventArgs) Handles rs4.ValueChanged
        If rs4.Visible = True Then
            rs3.Value = New DevComponents.DotNetBar.RangeValue(rs3.Value.Min, rs4.Value.Min)
            If dane_jestes_na_formie_spiecia = True Then
                If rs3.Value.Max <= rs3.Value.Min Then rs3.Value = New DevComponents.DotNetBar.RangeValue(rs3.Value.Min - 4, rs3.Value.Max)
            End If

            rs5.Value = New DevComponents.DotNetBar.RangeValue(rs4.Value.Max, rs5.Value.Max)

            If dane_jestes_na_formie_spiecia = True AndAlso rs5.Value.Max <= rs5.Value.Min Then rs5.Value = New DevComponents.DotNetBar.RangeValue(rs5.Value.Min, rs5.Value.Min + 4)
            ' With switch 5 off, rs4 is the last active slider and its end stays at
            ' LastSheetIndex.
            If dane_jestes_na_formie_spiecia = True AndAlso sb5.Value = False Then rs4.Value = New DevComponents.DotNetBar.RangeValue(rs4.Value.Min, LayoutCalculator.LastSheetIndex)
            Sprawdz_zakresy()
        End If

        l4.Text = CStr(Math.Abs(rs4.Value.Max - rs4.Value.Min))
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs5_ValueChanged(sender As Object, e As EventArgs) Handles rs5.ValueChanged
        If rs5.Visible = True Then
            rs4.Value = New DevComponents.DotNetBar.RangeValue(rs4.Value.Min, rs5.Value.Min)
            If dane_jestes_na_formie_spiecia = True Then
                If rs4.Value.Max <= rs4.Value.Min Then rs4.Value = New DevComponents.DotNetBar.RangeValue(rs4.Value.Min - 4, rs4.Value.Max)
            End If

            rs6.Value = New DevComponents.DotNetBar.RangeValue(rs5.Value.Max, rs6.Value.Max)

            If dane_jestes_na_formie_spiecia = True AndAlso rs6.Value.Max <= rs6.Value.Min Then rs6.Value = New DevComponents.DotNetBar.RangeValue(rs6.Value.Min, rs6.Value.Min + 4)
            If dane_jestes_na_formie_spiecia = True AndAlso sb6.Value = False Then rs5.Value = New DevComponents.DotNetBar.RangeValue(rs5.Value.Min, LayoutCalculator.LastSheetIndex)
            Sprawdz_zakresy()
        End If

        l5.Text = CStr(Math.Abs(rs5.Value.Max - rs5.Value.Min))
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs6_ValueChanged(sender As Object, e As EventArgs) Handles rs6.ValueChanged
        If rs6.Visible = True Then
            rs5.Value = New DevComponents.DotNetBar.RangeValue(rs5.Value.Min, rs6.Value.Min)
            If dane_jestes_na_formie_spiecia = True Then
                If rs5.Value.Max <= rs5.Value.Min Then rs5.Value = New DevComponents.DotNetBar.RangeValue(rs5.Value.Min - 4, rs5.Value.Max)
            End If

            rs7.Value = New DevComponents.DotNetBar.RangeValue(rs6.Value.Max, rs7.Value.Max)

            If dane_jestes_na_formie_spiecia = True AndAlso rs7.Value.Max <= rs7.Value.Min Then rs7.Value = New DevComponents.DotNetBar.RangeValue(rs7.Value.Min, rs7.Value.Min + 4)
            If dane_jestes_na_formie_spiecia = True AndAlso sb7.Value = False Then rs6.Value = New DevComponents.DotNetBar.RangeValue(rs6.Value.Min, LayoutCalculator.LastSheetIndex)

            Sprawdz_zakresy()
        End If

        l6.Text = CStr(Math.Abs(rs6.Value.Max - rs6.Value.Min))
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs7_ValueChanged(sender As Object, e As EventArgs) Handles rs7.ValueChanged
        If rs7.Visible = True Then
            rs6.Value = New DevComponents.DotNetBar.RangeValue(rs6.Value.Min, rs7.Value.Min)
            If dane_jestes_na_formie_spiecia = True Then
                If rs6.Value.Max <= rs6.Value.Min Then rs6.Value = New DevComponents.DotNetBar.RangeValue(rs6.Value.Min - 4, rs6.Value.Max)
            End If

            rs8.Value = New DevComponents.DotNetBar.RangeValue(rs7.Value.Max, rs8.Value.Max)

            If dane_jestes_na_formie_spiecia = True AndAlso rs8.Value.Max <= rs8.Value.Min Then rs8.Value = New DevComponents.DotNetBar.RangeValue(rs8.Value.Min, rs8.Value.Min + 4)
            If dane_jestes_na_formie_spiecia = True AndAlso sb8.Value = False Then rs7.Value = New DevComponents.DotNetBar.RangeValue(rs7.Value.Min, LayoutCalculator.LastSheetIndex)

            Sprawdz_zakresy()
        End If

        l7.Text = CStr(Math.Abs(rs7.Value.Max - rs7.Value.Min))
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Private Sub rs8_ValueChanged(sender As Object, e As EventArgs) Handles rs8.ValueChanged
        ' rs8 has no slider after it, so once the flag is set its end is pinned to LastSheetIndex.
        ' Only its start can move, and that start sets rs7's end.
        If rs8.Visible = True Then
            rs7.Value = New DevComponents.DotNetBar.RangeValue(rs7.Value.Min, rs8.Value.Min)
            If dane_jestes_na_formie_spiecia = True Then
                If rs7.Value.Max <= rs7.Value.Min Then rs7.Value = New DevComponents.DotNetBar.RangeValue(rs7.Value.Min - 4, rs7.Value.Max)
            End If

            If dane_jestes_na_formie_spiecia = True Then
                rs8.Value = New DevComponents.DotNetBar.RangeValue(rs8.Value.Min, LayoutCalculator.LastSheetIndex)
            End If

            Sprawdz_zakresy()
        End If

        l8.Text = CStr(Math.Abs(rs8.Value.Max - rs8.Value.Min))
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Public Sub Sprawdz_zakresy()
        ' Clamps each slider into Min_lewy(k)..Max_lewy(k), hidden ones included. Each clamp
        ' assigns a new RangeValue and so raises that slider's ValueChanged handler, which may
        ' move neighbours and call this method again. Once the flag is set, it also rebuilds every
        ' pn text and the bounds of the active numeric boxes.
        If rs1.Value.Min < Min_lewy(1) Then rs1.Value = New DevComponents.DotNetBar.RangeValue(Min_lewy(1), rs1.Value.Max)
        If rs1.Value.Max > Max_lewy(1) Then rs1.Value = New DevComponents.DotNetBar.RangeValue(rs1.Value.Min, Max_lewy(1))

        If rs2.Value.Min < Min_lewy(2) Then rs2.Value = New DevComponents.DotNetBar.RangeValue(Min_lewy(2), rs2.Value.Max)
        If rs2.Value.Max > Max_lewy(2) Then rs2.Value = New DevComponents.DotNetBar.RangeValue(rs2.Value.Min, Max_lewy(2))

        If rs3.Value.Min < Min_lewy(3) Then rs3.Value = New DevComponents.DotNetBar.RangeValue(Min_lewy(3), rs3.Value.Max)
        If rs3.Value.Max > Max_lewy(3) Then rs3.Value = New DevComponents.DotNetBar.RangeValue(rs3.Value.Min, Max_lewy(3))

        If rs4.Value.Min < Min_lewy(4) Then rs4.Value = New DevComponents.DotNetBar.RangeValue(Min_lewy(4), rs4.Value.Max)
        If rs4.Value.Max > Max_lewy(4) Then rs4.Value = New DevComponents.DotNetBar.RangeValue(rs4.Value.Min, Max_lewy(4))

        If rs5.Value.Min < Min_lewy(5) Then rs5.Value = New DevComponents.DotNetBar.RangeValue(Min_lewy(5), rs5.Value.Max)
        If rs5.Value.Max > Max_lewy(5) Then rs5.Value = New DevComponents.DotNetBar.RangeValue(rs5.Value.Min, Max_lewy(5))

        If rs6.Value.Min < Min_lewy(6) Then rs6.Value = New DevComponents.DotNetBar.RangeValue(Min_lewy(6), rs6.Value.Max)
        If rs6.Value.Max > Max_lewy(6) Then rs6.Value = New DevComponents.DotNetBar.RangeValue(rs6.Value.Min, Max_lewy(6))

        If rs7.Value.Min < Min_lewy(7) Then rs7.Value = New DevComponents.DotNetBar.RangeValue(Min_lewy(7), rs7.Value.Max)
        If rs7.Value.Max > Max_lewy(7) Then rs7.Value = New DevComponents.DotNetBar.RangeValue(rs7.Value.Min, Max_lewy(7))

        If rs8.Value.Min < Min_lewy(8) Then rs8.Value = New DevComponents.DotNetBar.RangeValue(Min_lewy(8), rs8.Value.Max)
        If rs8.Value.Max > Max_lewy(8) Then rs8.Value = New DevComponents.DotNetBar.RangeValue(rs8.Value.Min, Max_lewy(8))

        ' Tryb_sep stays empty unless My.Settings.Zestaw is 1 or 2, in which case one of two
        ' resource strings goes into each pn text.
        Dim Tryb_sep As String = ""

        If My.Settings.Zestaw = 1 Then Tryb_sep = My.Resources.ResourceStrings.txtPopioly
        If My.Settings.Zestaw = 2 Then Tryb_sep = My.Resources.ResourceStrings.txtKulki

        Dim i As Integer = 0
        If dane_jestes_na_formie_spiecia = True Then
            For i = 1 To 8
                ' Example: a slider 4..24 has length 20. With GroupSize 8 this gives 20 \ 8 = 2
                ' and a remainder of 20 − 16 = 4. GroupSize must be nonzero, because integer \ by
                ' 0 throws DivideByZeroException.
                ilosc_stron_wykraw(i) = (Rs(i).Value.Max - Rs(i).Value.Min) \ LayoutCalculator.GroupSize
                ilosc_stron_wkladu(i) = Rs(i).Value.Max - Rs(i).Value.Min - ilosc_stron_wykraw(i) * LayoutCalculator.GroupSize

                ' LocalizedTextAN is chosen only for remainder 4 with GroupSize 8 or 12, and for
                ' remainder 4, 8 or 12 with GroupSize 16. Any other nonzero remainder keeps the
                ' text of an earlier pass, or Nothing on the first.
                Select Case LayoutCalculator.GroupSize
                    Case 12
                        Select Case ilosc_stron_wkladu(i)
                            Case 4
                                Sb_wklad(i) = My.Resources.ResourceStrings.LocalizedTextAN & ""
                        End Select
                    Case 8
                        Select Case ilosc_stron_wkladu(i)
                            Case 4
                                Sb_wklad(i) = My.Resources.ResourceStrings.LocalizedTextAN & ""
                        End Select
                    Case 16
                        Select Case ilosc_stron_wkladu(i)
                            Case 8
                                Sb_wklad(i) = My.Resources.ResourceStrings.LocalizedTextAN & ""
                            Case 4
                                Sb_wklad(i) = My.Resources.ResourceStrings.LocalizedTextAN & ""
                            Case 12
                                Sb_wklad(i) = My.Resources.ResourceStrings.LocalizedTextAN & ""
                        End Select
                End Select

                If ilosc_stron_wkladu(i) = 0 Then Sb_wklad(i) = ""

                ' A nonzero remainder shows the quotient, Tryb_sep and Sb_wklad. A zero remainder
                ' shows the quotient followed by LocalizedTextAN and the remainder, 0.
                If ilosc_stron_wkladu(i) > 0 Then
                    pn(i).Text = My.Resources.ResourceStrings.LocalizedTextAP & "" & CStr(ilosc_stron_wykraw(i)) & "" & Tryb_sep & "" & Sb_wklad(i) & ""
                Else
                    pn(i).Text = My.Resources.ResourceStrings.LocalizedTextAP & "" & ilosc_stron_wykraw(i) & " " & My.Resources.ResourceStrings.LocalizedTextAN & "" & ilosc_stron_wkladu(i)
                End If
            Next i

        End If

        If dane_jestes_na_formie_spiecia = True Then
            For i = 1 To 8
                ' Switches turn on in order, so the first switch found off ends the run of active
                ' ones. Boxes after it keep their old bounds.
                If Not Sb(i).Value Then
                    Exit For
                End If
                ' Capping each active box at the column count keeps the cell index that
                ' Aktualizuj_tabele derives from nud(i).Value inside the grid.
                nud(i).Maximum = DGW_RozkladSkladek.ColumnCount
                ' Positions are kept strictly increasing. Each Minimum is one above the previous
                ' value, and for i from 2 to 8 the previous Maximum is one below this value.
                If i > 1 Then nud(i).Minimum = nud(i - 1).Value + 1
                If i > 1 Then nud(i - 1).Maximum = nud(i).Value - 1

            Next i

        End If
    End Sub
    ''' <summary>
    ''' Repaints the one-row grid in two passes. Every column is first reset to
    ''' skrotSkladkaKompletna on white, so the labels read from the main grid at load are replaced.
    ''' Then each switch that is on marks column nud(i) with skrotSkladkaNiekompletna and its
    ''' OnBackColor. This relies on nud(i) lying in 1..ColumnCount, which the boxes' Maximum keeps.
    ''' Nothing happens before the flag is set.
    ''' </summary>
    Public Sub Aktualizuj_tabele()

        Dim i As Integer = 0

        If dane_jestes_na_formie_spiecia = True Then
            For i = 1 To DGW_RozkladSkladek.ColumnCount
                DGW_RozkladSkladek.Columns(i - 1).HeaderText = CStr(i)
                ' Floating division rounded by CInt: 400 pixels across 6 columns gives 66.67, so
                ' 67 per column. With zero columns the loop does not run, so this line never
                ' divides by zero.
                DGW_RozkladSkladek.Columns(i - 1).Width = CInt(DGW_RozkladSkladek.Width / DGW_RozkladSkladek.ColumnCount)
                DGW_RozkladSkladek.Columns(i - 1).SortMode = DataGridViewColumnSortMode.NotSortable

                DGW_RozkladSkladek.Item(i - 1, 0).Value = My.Resources.ResourceStrings.skrotSkladkaKompletna
                DGW_RozkladSkladek.Item(i - 1, 0).Style.BackColor = Drawing.Color.White
                DGW_RozkladSkladek.Item(i - 1, 0).Style.SelectionBackColor = Drawing.Color.White
            Next i

            For i = 1 To 8
                If Sb(i).Value Then
                    DGW_RozkladSkladek.Item(CInt(nud(i).Value) - 1, 0).Value = My.Resources.ResourceStrings.skrotSkladkaNiekompletna
                End If
                If Sb(i).Value Then
                    DGW_RozkladSkladek.Item(CInt(nud(i).Value) - 1, 0).Style.BackColor = Sb(i).OnBackColor
                End If
                If Sb(i).Value Then
                    DGW_RozkladSkladek.Item(CInt(nud(i).Value) - 1, 0).Style.SelectionBackColor = Sb(i).OnBackColor
                End If

            Next i

        End If
    End Sub
    '==========================================================================================================================================================================================================================
    '==========================================================================================================================================================================================================================
    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) Handles nud1.ValueChanged, nud2.ValueChanged, nud3.ValueChanged, nud4.ValueChanged, nud5.ValueChanged, nud6.ValueChanged, nud7.ValueChanged, nud8.ValueChanged
        ' Shared by all eight boxes. After any change, the active boxes' bounds are re-derived the
        ' same way as at the end of Sprawdz_zakresy. Moving box 2 to column 5 makes box 3's
        ' Minimum 6 and box 1's Maximum 4. The grid is then repainted.
        Dim i As Integer = 0
        If dane_jestes_na_formie_spiecia = True Then
            For i = 1 To 8
                If Not Sb(i).Value Then
                    Exit For
                End If
                nud(i).Maximum = DGW_RozkladSkladek.ColumnCount
                If i > 1 Then nud(i).Minimum = nud(i - 1).Value + 1
                If i > 1 Then nud(i - 1).Maximum = nud(i).Value - 1
            Next i
        End If
        Aktualizuj_tabele()
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Public Sub Wypelnij_tabele_zakresow_szyto_klejona()

        ' BlockCount becomes the current column count and the arrays are reallocated
        ' 0..BlockCount. Columns are then read left to right. The k-th Niekompletna column takes
        ' slider k's length: because the active boxes increase strictly, column order matches
        ' switch order. Each Kompletna column takes BlockSize. A cell holding neither text leaves
        ' size 0 and label Nothing.
        LayoutCalculator.BlockCount = DGW_RozkladSkladek.ColumnCount
        ReDim LayoutCalculator.BlockIndexes(LayoutCalculator.BlockCount)
        ReDim LayoutCalculator.BlockFirstIndexes(LayoutCalculator.BlockCount)
        ReDim LayoutCalculator.BlockLastIndexes(LayoutCalculator.BlockCount)
        ReDim LayoutCalculator.BlockLabels(LayoutCalculator.BlockCount)
        ReDim LayoutCalculator.BlockSizes(LayoutCalculator.BlockCount)


        Dim i As Integer = 0

        LayoutCalculator.BaseOffset = 0
        LayoutCalculator.FoldCount = 0

        For i = 0 To LayoutCalculator.BlockCount - 1
            If DGW_RozkladSkladek.Item(i, 0).Value = My.Resources.ResourceStrings.skrotSkladkaNiekompletna Then
                LayoutCalculator.BaseOffset = LayoutCalculator.BaseOffset + 1
                LayoutCalculator.BlockSizes(i + 1) = Rs(LayoutCalculator.BaseOffset).Value.Max - Rs(LayoutCalculator.BaseOffset).Value.Min
                LayoutCalculator.BlockLabels(i + 1) = My.Resources.ResourceStrings.skrotSkladkaNiekompletna
            End If
            If DGW_RozkladSkladek.Item(i, 0).Value = My.Resources.ResourceStrings.skrotSkladkaKompletna Then
                LayoutCalculator.FoldCount = LayoutCalculator.FoldCount + 1
                LayoutCalculator.BlockSizes(i + 1) = LayoutCalculator.BlockSize
                LayoutCalculator.BlockLabels(i + 1) = My.Resources.ResourceStrings.skrotSkladkaKompletna
            End If
        Next i

        ' Index 0 again holds the totals: all blocks, then the Niekompletna count, then the
        ' Kompletna count.
        LayoutCalculator.BlockIndexes(0) = LayoutCalculator.BlockCount
        LayoutCalculator.BlockFirstIndexes(0) = LayoutCalculator.BaseOffset
        LayoutCalculator.BlockLastIndexes(0) = LayoutCalculator.FoldCount

        ' Blocks are laid end to end from 1: each First is the previous Last + 1, and each Last is
        ' First + size − 1. Sizes 16, 4, 16 give 1–16, 17–20 and 21–36. A size-0 block gets Last =
        ' First − 1, and the next block starts at the same First. At least one column is needed,
        ' since BlockIndexes(1) does not exist when BlockCount is 0.
        LayoutCalculator.BlockIndexes(1) = 1
        LayoutCalculator.BlockFirstIndexes(1) = 1
        LayoutCalculator.BlockLastIndexes(1) = LayoutCalculator.BlockFirstIndexes(1) + LayoutCalculator.BlockSizes(1) - 1

        For i = 2 To LayoutCalculator.BlockCount
            LayoutCalculator.BlockIndexes(i) = i
            LayoutCalculator.BlockFirstIndexes(i) = LayoutCalculator.BlockLastIndexes(i - 1) + 1
            LayoutCalculator.BlockLastIndexes(i) = LayoutCalculator.BlockFirstIndexes(i) + LayoutCalculator.BlockSizes(i) - 1
        Next i
    End Sub
    '=============================================================================================================================================================================================================
    '=============================================================================================================================================================================================================
    Public Sub ZamknijFormeNiepelne()
        ' Commits the layout. It rebuilds the block tables from this form and clears the main
        ' grid's rows. Then, for each block in order, it calls CalculateSheets and EmitItems over
        ' that block's First..Last range. Niekompletna blocks are tagged with their number,
        ' dwukropekSpacja and label; Kompletna blocks with the number alone. IsDoubleSidedOutput
        ' is held False while the blocks are processed and set True afterwards.
        ImpositionState.IsDoubleSidedOutput = False

        Wypelnij_tabele_zakresow_szyto_klejona()
        Dim i As Integer = 0

        Form_Glowna.DataGridView_Skladka_M.RowCount = 0

        LayoutCalculator.ComputeSheetLayout(LayoutCalculator.Mode)

        For i = 1 To LayoutCalculator.BlockCount
            LayoutCalculator.CalculateSheets(LayoutCalculator.BlockFirstIndexes(i), LayoutCalculator.BlockLastIndexes(i))
            If LayoutCalculator.BlockLabels(i) = My.Resources.ResourceStrings.skrotSkladkaNiekompletna Then
                LayoutCalculator.EmitItems(LayoutCalculator.BlockFirstIndexes(i), LayoutCalculator.BlockLastIndexes(i), CStr(LayoutCalculator.BlockIndexes(i)) & My.Resources.ResourceStrings.dwukropekSpacja & LayoutCalculator.BlockLabels(i) & "", "0")
            Else
                LayoutCalculator.EmitItems(LayoutCalculator.BlockFirstIndexes(i), LayoutCalculator.BlockLastIndexes(i), CStr(LayoutCalculator.BlockIndexes(i)), "0")
            End If
        Next i

        Dim i_1 As Integer = 0
        Dim j_1 As Integer = 0

        ' ScratchGrid is indexed (column, row) and sized to DataGridView_Obroty_M. Each cell goes
        ' through CInt, so an empty cell (Nothing) gives 0 and non-numeric text throws
        ' InvalidCastException.
        ReDim LayoutCalculator.ScratchGrid(Form_Glowna.DataGridView_Obroty_M.ColumnCount - 1, Form_Glowna.DataGridView_Obroty_M.RowCount - 1)

        For j_1 = 0 To Form_Glowna.DataGridView_Obroty_M.RowCount - 1
            For i_1 = 0 To Form_Glowna.DataGridView_Obroty_M.ColumnCount - 1
                LayoutCalculator.ScratchGrid(i_1, j_1) = CInt(Form_Glowna.DataGridView_Obroty_M(i_1, j_1).Value)
            Next i_1
        Next j_1

        ImpositionState.IsDoubleSidedOutput = True

        ' The shared ImpositionState.OutputPageCount serves as the loop variable, so after the
        ' loop it equals the row count of DGW_ListaPlikowM. Column 9 of each row is set to the
        ' text "10".
        For ImpositionState.OutputPageCount = 0 To Form_Glowna.DGW_ListaPlikowM.Rows.Count - 1
            Form_Glowna.DGW_ListaPlikowM(9, ImpositionState.OutputPageCount).Value = "10"
        Next

        Form_Glowna.PrzenumerujM()

        Cursor.Current = Cursors.Default

        Form_Glowna.DataGridView_Skladka_M.Refresh()
        Form_Glowna.DataGridView_Skladka_M.Focus()

        LayoutCalculator.RefreshLayoutButtons(True)
        Me.Close()
    End Sub
    ''' <summary>
    ''' OK commits everything through ZamknijFormeNiepelne, which also closes the form.
    ''' </summary>
    Private Sub ButtonX_OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonX_OK.Click
        ZamknijFormeNiepelne()
    End Sub
    '=============================================================================================================================================================================================================
    Private Sub Wypisz_tabele(sender As Object, e As EventArgs)
        ' Rebuilds the LayoutCalculator block tables as a side effect. It then concatenates one
        ' line per block with the block number, First, Last and label, joined by zTblanki and
        ' ended by mamNowaLinie.
        Wypelnij_tabele_zakresow_szyto_klejona()
        Dim j As String = ""
        Dim i As Integer = 1
        j = ""
        For i = 1 To LayoutCalculator.BlockCount
            j = j & CStr(LayoutCalculator.BlockIndexes(i)) & My.Resources.ResourceStrings.zTblanki & CStr(LayoutCalculator.BlockFirstIndexes(i)) & My.Resources.ResourceStrings.zTblanki & CStr(LayoutCalculator.BlockLastIndexes(i)) & My.Resources.ResourceStrings.zTblanki & LayoutCalculator.BlockLabels(i) & My.Resources.ResourceStrings.mamNowaLinie
        Next i
    End Sub
    ''' <summary>
    ''' Closes without calling Wypelnij_tabele_zakresow_szyto_klejona, so the main grid keeps its
    ''' rows. LayoutCalculator still holds the BlockCount, BaseOffset, FoldCount and arrays set by
    ''' ZaladujFormeNiepelne.
    ''' </summary>
    Private Sub ButtonX_Anuluj_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub Form_NiepelneSkladki_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Opacity is a 0..1 fraction and Windows Forms clamps larger values, so 100 makes the form
        ' fully opaque when it is first shown.
        Me.Opacity = 100
    End Sub


End Class
End Namespace
