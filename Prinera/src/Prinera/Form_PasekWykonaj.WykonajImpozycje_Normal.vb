' Lays out one side of a printed sheet as a grid of page cells. Wypelnij_StartKolumny first adds
' up the start position of every column and row from the base sizes, margin spin-box values and
' gaps. WykonajImpozycje_Normal then looks up each cell's page and hands it to
' Umiesc_Strone_Na_arkuszu_I. The offset arrays live in SettingsExporter and are shared by both
' sides. Side 1 reallocates them, while side 2 writes into the ones side 1 left, so side 1 must be
' handled first. Which of the five layout buttons on Form_Glowna is checked decides how gaps add
' up and which layer of the page grids is read.
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out where each column and row starts on one sheet side (1 or 2). The starts go into
    ''' ColumnOffsets (columns) and RowOffsets (rows). The sizes they are built from go into
    ''' ColumnWidths and RowHeights.
    ''' </summary>
    Public Sub Wypelnij_StartKolumny(aktualna_s As Integer)
        ' Only side 1 creates fresh arrays, each sized 0..count by 0..1, and index 0 of the first
        ' dimension is never written; side 2 relies on a prior side 1 call having created them,
        ' and side 1 values stay in slot 0 of the second dimension.
        If aktualna_s = 1 Then
            SettingsExporter.ColumnOffsets = New Single(ImpositionState.PlateColumnsCount, 1) {}
            SettingsExporter.ColumnWidths = New Single(ImpositionState.PlateColumnsCount, 1) {}
            SettingsExporter.RowOffsets = New Single(ImpositionState.PlateRowCount, 1) {}
            SettingsExporter.RowHeights = New Single(ImpositionState.PlateRowCount, 1) {}
        End If
        ' Declared outside the loop, but every branch below assigns it, so no width leaks from one
        ' column to the next.
        Dim columnSize As Single

        For ipP1 As Integer = 1 To ImpositionState.PlateColumnsCount
            ' The second index everywhere is the side minus one, so side 1 uses slot 0 and side 2
            ' uses slot 1.
            Dim columnBase As Single = ImpositionState.ScaleGrid(ipP1, (aktualna_s - 1))
            ' Unlocked columns outside preview add NUD_Sl_i plus NUD_Sp_i, while in preview they
            ' add NUD_Sd_i plus NUD_Sg_i, the pair rows use outside preview; locked columns always
            ' add Sl plus Sp, so base 100 with Sl 3 and Sp 3 gives 106.
            If Not ImpositionState.ColumnLockedGrid(ipP1, (aktualna_s - 1)) Then
                If Not SettingsExporter.IsPreviewMode Then
                    columnSize = columnBase + Convert.ToSingle(Form_Glowna.NUD_Sl_i.Value) + Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value)
                End If
                If SettingsExporter.IsPreviewMode Then
                    columnSize = columnBase + Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) + Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value)
                End If
            Else
                columnSize = columnBase + Convert.ToSingle(Form_Glowna.NUD_Sl_i.Value) + Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value)
            End If

            ' The width is stored before the offset so the next column can read it when adding up
            ' its own start.
            SettingsExporter.ColumnWidths(ipP1, (aktualna_s - 1)) = columnSize

            ' Each column starts where the previous one ended plus a gap from CellWidthGrid, and
            ' the first column sits at zero.
            If ipP1 = 1 Then
                SettingsExporter.ColumnOffsets(1, (aktualna_s - 1)) = 0
            Else
                ' The layout tests have no Else, so if several buttons are checked the last
                ' matching block wins; if none is checked, the offset keeps what the array holds,
                ' which is zero after a side 1 allocation.
                If Form_Glowna.ButtonX_Jednostronny.Checked Then
                    ' Single-sided uses the previous column's gap; widths of 100 and gaps of 5
                    ' give starts 0, 105, 210, 315.
                    SettingsExporter.ColumnOffsets(ipP1, (aktualna_s - 1)) = SettingsExporter.ColumnOffsets((ipP1 - 1), (aktualna_s - 1)) + SettingsExporter.ColumnWidths((ipP1 - 1), (aktualna_s - 1)) + ImpositionState.CellWidthGrid(ipP1 - 1, aktualna_s - 1)
                End If
                If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Then
                    If aktualna_s = 1 Then
                        SettingsExporter.ColumnOffsets(ipP1, (aktualna_s - 1)) = SettingsExporter.ColumnOffsets((ipP1 - 1), (aktualna_s - 1)) + SettingsExporter.ColumnWidths((ipP1 - 1), (aktualna_s - 1)) + ImpositionState.CellWidthGrid(ipP1 - 1, aktualna_s - 1)
                    End If
                    ' On side 2 the gap comes from the current column's entry instead of the
                    ' previous one's, shifting the gaps by one column against side 1.
                    If aktualna_s = 2 Then
                        SettingsExporter.ColumnOffsets(ipP1, (aktualna_s - 1)) = SettingsExporter.ColumnOffsets((ipP1 - 1), (aktualna_s - 1)) + SettingsExporter.ColumnWidths((ipP1 - 1), (aktualna_s - 1)) + ImpositionState.CellWidthGrid(ipP1, aktualna_s - 1)
                    End If
                End If
                ' For columns this mode reads the previous column's gap on both sides, because its
                ' side-2 shift is applied in the row pass.
                If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then
                    If aktualna_s = 1 Then
                        SettingsExporter.ColumnOffsets(ipP1, (aktualna_s - 1)) = SettingsExporter.ColumnOffsets((ipP1 - 1), (aktualna_s - 1)) + SettingsExporter.ColumnWidths((ipP1 - 1), (aktualna_s - 1)) + ImpositionState.CellWidthGrid(ipP1 - 1, aktualna_s - 1)
                    End If
                    If aktualna_s = 2 Then
                        SettingsExporter.ColumnOffsets(ipP1, (aktualna_s - 1)) = SettingsExporter.ColumnOffsets((ipP1 - 1), (aktualna_s - 1)) + SettingsExporter.ColumnWidths((ipP1 - 1), (aktualna_s - 1)) + ImpositionState.CellWidthGrid(ipP1 - 1, aktualna_s - 1)
                    End If
                End If
                If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then
                    ' Columns up to half the count take the ordinary gap from the previous column.
                    If ipP1 <= (ImpositionState.PlateColumnsCount / 2.0R) Then
                        SettingsExporter.ColumnOffsets(ipP1, (aktualna_s - 1)) = SettingsExporter.ColumnOffsets((ipP1 - 1), (aktualna_s - 1)) + SettingsExporter.ColumnWidths((ipP1 - 1), (aktualna_s - 1)) + ImpositionState.CellWidthGrid(ipP1 - 1, aktualna_s - 1)
                    End If
                    ' The first column past the middle adds the previous gap twice, widening the
                    ' middle gutter; with 4 columns of width 100 and all gaps 5 the starts are 0,
                    ' 105, 215, 320.
                    If ipP1 = Math.Floor(ImpositionState.PlateColumnsCount / 2.0R) + 1.0R Then
                        SettingsExporter.ColumnOffsets(ipP1, (aktualna_s - 1)) = SettingsExporter.ColumnOffsets((ipP1 - 1), (aktualna_s - 1)) + SettingsExporter.ColumnWidths((ipP1 - 1), (aktualna_s - 1)) + ImpositionState.CellWidthGrid(ipP1 - 1, aktualna_s - 1) + ImpositionState.CellWidthGrid(ipP1 - 1, aktualna_s - 1)
                    End If
                    ' Past the middle column the gap comes from the current column's entry; with 5
                    ' columns, half is 2.5, so columns 1 and 2 are ordinary, 3 is doubled, and 4
                    ' and 5 use their own gap.
                    If ipP1 > Math.Floor(ImpositionState.PlateColumnsCount / 2.0R) + 1.0R Then
                        SettingsExporter.ColumnOffsets(ipP1, (aktualna_s - 1)) = SettingsExporter.ColumnOffsets((ipP1 - 1), (aktualna_s - 1)) + SettingsExporter.ColumnWidths((ipP1 - 1), (aktualna_s - 1)) + ImpositionState.CellWidthGrid(ipP1, aktualna_s - 1)
                    End If
                End If
                ' Both halves use the previous column's gap, so for columns this mode adds up the
                ' same way as single-sided; its split is applied to rows.
                If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then
                    If ipP1 <= (ImpositionState.PlateColumnsCount / 2.0R) Then
                        SettingsExporter.ColumnOffsets(ipP1, (aktualna_s - 1)) = SettingsExporter.ColumnOffsets((ipP1 - 1), (aktualna_s - 1)) + SettingsExporter.ColumnWidths((ipP1 - 1), (aktualna_s - 1)) + ImpositionState.CellWidthGrid(ipP1 - 1, aktualna_s - 1)
                    End If
                    If ipP1 > (ImpositionState.PlateColumnsCount / 2.0R) Then
                        SettingsExporter.ColumnOffsets(ipP1, (aktualna_s - 1)) = SettingsExporter.ColumnOffsets((ipP1 - 1), (aktualna_s - 1)) + SettingsExporter.ColumnWidths((ipP1 - 1), (aktualna_s - 1)) + ImpositionState.CellWidthGrid(ipP1 - 1, aktualna_s - 1)
                    End If
                End If
            End If
        Next

        Dim rowSize As Single

        ' The row pass mirrors the column pass with B and C swapped: PelnyC shifts the gap index
        ' on side 2, and NiepelnyC doubles the middle gap.
        For ipL1 As Integer = 1 To ImpositionState.PlateRowCount
            Dim rowBase As Single = ImpositionState.OffsetGrid(ipL1, (aktualna_s - 1))
            ' The margin pairs are the reverse of the column pass: unlocked rows outside preview
            ' and all locked rows add Sd plus Sg, and unlocked rows in preview add Sl plus Sp; the
            ' lock flag comes from CellLockedGrid.
            If Not ImpositionState.CellLockedGrid(ipL1, (aktualna_s - 1)) Then
                If Not SettingsExporter.IsPreviewMode Then
                    rowSize = rowBase + Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) + Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value)
                End If
                If SettingsExporter.IsPreviewMode Then
                    rowSize = rowBase + Convert.ToSingle(Form_Glowna.NUD_Sl_i.Value) + Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value)
                End If
            Else
                rowSize = rowBase + Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) + Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value)
            End If

            SettingsExporter.RowHeights(ipL1, (aktualna_s - 1)) = rowSize

            If ipL1 = 1 Then
                SettingsExporter.RowOffsets(1, (aktualna_s - 1)) = 0
            Else
                If Form_Glowna.ButtonX_Jednostronny.Checked Then
                    SettingsExporter.RowOffsets(ipL1, (aktualna_s - 1)) = SettingsExporter.RowOffsets((ipL1 - 1), (aktualna_s - 1)) + SettingsExporter.RowHeights((ipL1 - 1), (aktualna_s - 1)) + ImpositionState.CellHeightGrid(ipL1 - 1, aktualna_s - 1)
                End If
                If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Then
                    If aktualna_s = 1 Then
                        SettingsExporter.RowOffsets(ipL1, (aktualna_s - 1)) = SettingsExporter.RowOffsets((ipL1 - 1), (aktualna_s - 1)) + SettingsExporter.RowHeights((ipL1 - 1), (aktualna_s - 1)) + ImpositionState.CellHeightGrid(ipL1 - 1, aktualna_s - 1)
                    End If
                    If aktualna_s = 2 Then
                        SettingsExporter.RowOffsets(ipL1, (aktualna_s - 1)) = SettingsExporter.RowOffsets((ipL1 - 1), (aktualna_s - 1)) + SettingsExporter.RowHeights((ipL1 - 1), (aktualna_s - 1)) + ImpositionState.CellHeightGrid(ipL1 - 1, aktualna_s - 1)
                    End If
                End If
                If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then
                    If aktualna_s = 1 Then
                        SettingsExporter.RowOffsets(ipL1, (aktualna_s - 1)) = SettingsExporter.RowOffsets((ipL1 - 1), (aktualna_s - 1)) + SettingsExporter.RowHeights((ipL1 - 1), (aktualna_s - 1)) + ImpositionState.CellHeightGrid(ipL1 - 1, aktualna_s - 1)
                    End If
                    If aktualna_s = 2 Then
                        SettingsExporter.RowOffsets(ipL1, (aktualna_s - 1)) = SettingsExporter.RowOffsets((ipL1 - 1), (aktualna_s - 1)) + SettingsExporter.RowHeights((ipL1 - 1), (aktualna_s - 1)) + ImpositionState.CellHeightGrid(ipL1, aktualna_s - 1)
                    End If
                End If
                ' Rows get no doubled gap here, but every row past half the count takes its own
                ' gap instead of the previous one's.
                If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then
                    If ipL1 <= (ImpositionState.PlateRowCount / 2.0R) Then
                        SettingsExporter.RowOffsets(ipL1, (aktualna_s - 1)) = SettingsExporter.RowOffsets((ipL1 - 1), (aktualna_s - 1)) + SettingsExporter.RowHeights((ipL1 - 1), (aktualna_s - 1)) + ImpositionState.CellHeightGrid(ipL1 - 1, aktualna_s - 1)
                    End If
                    If ipL1 > (ImpositionState.PlateRowCount / 2.0R) Then
                        SettingsExporter.RowOffsets(ipL1, (aktualna_s - 1)) = SettingsExporter.RowOffsets((ipL1 - 1), (aktualna_s - 1)) + SettingsExporter.RowHeights((ipL1 - 1), (aktualna_s - 1)) + ImpositionState.CellHeightGrid(ipL1, aktualna_s - 1)
                    End If
                End If
                If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then
                    If ipL1 <= (ImpositionState.PlateRowCount / 2.0R) Then
                        SettingsExporter.RowOffsets(ipL1, (aktualna_s - 1)) = SettingsExporter.RowOffsets((ipL1 - 1), (aktualna_s - 1)) + SettingsExporter.RowHeights((ipL1 - 1), (aktualna_s - 1)) + ImpositionState.CellHeightGrid(ipL1 - 1, aktualna_s - 1)
                    End If
                    ' The doubled gap is the current row's entry, unlike the column pass; 4 rows
                    ' of height 50 with all gaps 4 give starts 0, 54, 112, 166.
                    If ipL1 = Math.Floor(ImpositionState.PlateRowCount / 2.0R) + 1.0R Then
                        SettingsExporter.RowOffsets(ipL1, (aktualna_s - 1)) = SettingsExporter.RowOffsets((ipL1 - 1), (aktualna_s - 1)) + SettingsExporter.RowHeights((ipL1 - 1), (aktualna_s - 1)) + ImpositionState.CellHeightGrid(ipL1, aktualna_s - 1) + ImpositionState.CellHeightGrid(ipL1, aktualna_s - 1)
                    End If
                    If ipL1 > Math.Floor(ImpositionState.PlateRowCount / 2.0R) + 1.0R Then
                        SettingsExporter.RowOffsets(ipL1, (aktualna_s - 1)) = SettingsExporter.RowOffsets((ipL1 - 1), (aktualna_s - 1)) + SettingsExporter.RowHeights((ipL1 - 1), (aktualna_s - 1)) + ImpositionState.CellHeightGrid(ipL1, aktualna_s - 1)
                    End If
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Places every cell of one side for set Komplet, visiting row by row with columns inner, after
    ''' the offsets for that side are rebuilt.
    ''' </summary>
    Public Sub WykonajImpozycje_Normal(aktualna_s As Integer, Komplet As Integer)
        ' DRUK IMPOZYCJI
        If (Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked) And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True And (aktualna_s = 2) Then
            ' With a half-filled duplex layout and ChB_Cyfra_DodajParzysta set, a side 2 request
            ' is processed as side 1: the arrays are reallocated, side 1 geometry is rebuilt, and
            ' cells are placed with side index 0.
            aktualna_s = 1
        End If

        ' Runs before any cell is placed, using the side in effect after the remap above.
        Wypelnij_StartKolumny(aktualna_s)

        Dim ipL1 As Integer
        Dim ipP1 As Integer

        ' po szerokosci arkusza

        For ipL1 = 1 To ImpositionState.PlateRowCount
            For ipP1 = 1 To ImpositionState.PlateColumnsCount

                ' While decorations are disabled, pending window messages are processed between
                ' cells, so the form keeps responding during a long run.
                If Not SettingsExporter.DecorationsEnabled Then Call System.Windows.Forms.Application.DoEvents()

                ' Checked on every cell; once IsRotated is set the form closes and the rest of the
                ' grid is skipped, while cells already placed are left as they are.
                If ImpositionState.IsRotated Then
                    Close()
                    Exit Sub
                End If

                ' Only the full duplex layouts read the side's own layer of the page grids; every
                ' other layout, including the half-filled ones, reads layer 0 for both sides.
                If (Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked) Then
                    If aktualna_s = 1 Then
                        ' The page grids are indexed column first, then row, set and side. The
                        ' text is converted back with CInt for the placement call.
                        _pageNumberText = CStr(ImpositionState.CutMarkFlagGrid(ipP1, ipL1, Komplet, 0))
                        ImpositionState.PagesPerSheet = ImpositionState.FoldMarkFlagGrid(ipP1, ipL1, Komplet, 0)
                    End If
                    If aktualna_s = 2 Then
                        _pageNumberText = CStr(ImpositionState.CutMarkFlagGrid(ipP1, ipL1, Komplet, 1))
                        ImpositionState.PagesPerSheet = ImpositionState.FoldMarkFlagGrid(ipP1, ipL1, Komplet, 1)
                    End If

                Else
                    _pageNumberText = CStr(ImpositionState.CutMarkFlagGrid(ipP1, ipL1, Komplet, 0))
                    ImpositionState.PagesPerSheet = ImpositionState.FoldMarkFlagGrid(ipP1, ipL1, Komplet, 0)
                End If

                ' spadki wzgl do szerokosci
                If SettingsExporter.XPosition > 0.0F Then
                    ' When XPosition is positive, columns past the midpoint get that shift and the
                    ' rest get none; with 5 columns and XPosition 3, columns 1 and 2 get 0 and
                    ' columns 3 to 5 get 3.
                    If ipP1 <= (ImpositionState.PlateColumnsCount / 2.0R) Then
                        _gapShiftX = 0.0F
                    End If
                    If ipP1 > (ImpositionState.PlateColumnsCount / 2.0R) Then
                        _gapShiftX = SettingsExporter.XPosition
                    End If
                Else
                    ' Reset for every cell so no shift carries over from the previous column.
                    _gapShiftX = 0.0F
                End If

                ' spadki wzgl do wysokosci
                If SettingsExporter.StripHeightLimit > 0.0F Then
                    ' Rows follow the same midpoint rule using StripHeightLimit.
                    If ipL1 <= (ImpositionState.PlateRowCount / 2.0R) Then
                        _gapShiftY = 0.0F
                    End If
                    If ipL1 > (ImpositionState.PlateRowCount / 2.0R) Then
                        _gapShiftY = SettingsExporter.StripHeightLimit
                    End If
                Else
                    _gapShiftY = 0.0F
                End If

                ' A slot value of 0 marks an empty page and is placed with no file text.
                If ImpositionState.PagesPerSheet = 0 Then
                    ' jezeli strona jest pusta  
                    Call Umiesc_Strone_Na_arkuszu_I(StringTable.StringTable.LookupString(111610), (aktualna_s - 1), ImpositionState.PagesPerSheet, Nothing, ipL1, ipP1, CInt(_pageNumberText))
                Else
                    ' Otherwise the value is a 1-based row of DGW_ListaPlikowI and must not exceed
                    ' its row count. Column 6 of that row, when set, is passed as text; when it is
                    ' not set, the call gets Nothing as in the empty case but keeps the nonzero
                    ' slot.
                    If Form_Glowna.DGW_ListaPlikowI.Item(6, (ImpositionState.PagesPerSheet - 1)).Value <> Nothing Then
                        ' jezeli strona jest oznaczakona przez operatora 

                        Call Umiesc_Strone_Na_arkuszu_I(StringTable.StringTable.LookupString(111610), (aktualna_s - 1), ImpositionState.PagesPerSheet, Form_Glowna.DGW_ListaPlikowI.Item(6, (ImpositionState.PagesPerSheet - 1)).Value.ToString, ipL1, ipP1, CInt(_pageNumberText))
                    Else
                        ' jezeli strona jest normlana i posiada wlasny plik
                        Call Umiesc_Strone_Na_arkuszu_I(StringTable.StringTable.LookupString(111610), (aktualna_s - 1), ImpositionState.PagesPerSheet, Nothing, ipL1, ipP1, CInt(_pageNumberText))
                    End If
                End If
            Next
        Next
    End Sub


End Class
End Namespace
