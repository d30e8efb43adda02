' Draws net trim marks for one sheet onto the shared PDF page ImpositionState.SourcePage. It takes
' column and row geometry from SettingsExporter and ImpositionState and reads option values live
' from the open forms. Strona_p_n picks the page slot of the two-dimensional offset, width and
' height arrays, which are always read at Strona_p_n - 1. There are three passes: short vertical
' marks above and below each column, short horizontal marks left and right of each row, and
' optional L-shaped corner marks for every column/row cell. Before the passes, one source tab
' resets the column and row counts, and a shift option fills four margin offsets that move the
' marks. Elements are only appended, so a second call for the same page draws every mark again.
Imports ceTe.DynamicPDF
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loop bounds come from ImpositionState.ProcessedPageCount (columns) and RemainingPageCount
    ''' (rows), so a caller must set them first, except in the tab matched by LookupString(71346),
    ''' which sets them below. Strona_p_n must be at least 1 because the geometry arrays are read at
    ''' Strona_p_n - 1.
    ''' </summary>
    Sub RysujZnacznikiNetto_Normal(ByVal Strona_p_n As Integer)

        ' StripWidth and StripHeight are copied from the guide offsets and are not read again in
        ' this method. They stay in ImpositionState for whatever reads them later.
        If (SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346)) Then
            ImpositionState.StripWidth = ImpositionState.GuideOffsetG
            ImpositionState.StripHeight = ImpositionState.GuideOffsetH

            Dim NN_Cale_H As Single = Convert.ToSingle(My.Forms.Form_Glowna.NUD_HNetto_i.Value)
            Dim NN_Cale_V As Single = Convert.ToSingle(My.Forms.Form_Glowna.NUD_VNetto_i.Value)
            ' In preview mode the two net sizes are read from the opposite controls, which swaps
            ' the horizontal and vertical values.
            If SettingsExporter.IsPreviewMode Then
                NN_Cale_H = Convert.ToSingle(My.Forms.Form_Glowna.NUD_VNetto_i.Value)
                NN_Cale_V = Convert.ToSingle(My.Forms.Form_Glowna.NUD_HNetto_i.Value)
            End If
            ' In this tab the loop counts are overwritten. The j loops (columns) run
            ' PlateColumnsCount times and the i loops (rows) run PlateRowCount times. These values
            ' stay in ImpositionState after the method returns.
            ImpositionState.ProcessedPageCount = ImpositionState.PlateColumnsCount
            ImpositionState.RemainingPageCount = ImpositionState.PlateRowCount
        End If

        Dim j As Integer
        Dim i As Integer
        Dim k As Integer

        Dim Yn As Single
        Dim Wysokosc_Wiersza As Single = 0
        Dim Szerokosc_Wiersza As Single = 0


        ' Every mark in the method depends on this toggle. When it is off, only the tab setup
        ' above runs.
        If My.Forms.Form_Glowna.ButtonX_ZnacznikiNetto.Checked Then

            k = 0

            ' Each margin shifts the marks of one side. L moves the top column marks, P the bottom
            ' column marks, G the left row marks and D the right row marks. They stay 0 unless the
            ' shift switch is on in the 71346 tab, so they are always 0 in the corner pass, which
            ' needs the switch off.
            Dim Margines_L As Single = 0
            Dim Margines_P As Single = 0
            Dim Margines_G As Single = 0
            Dim Margines_D As Single = 0

            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                If My.Forms.Form_Glowna.sb_PrzesuniecieOnOff.Value = True Then
                    If My.Forms.Form_Glowna.sb_PrzesuniecieWierszy.Value = False Then
                        ' With the row-shift switch off, PageHeightNumeric drives the column-mark
                        ' margins, and the bottom side also depends on whether the row count is
                        ' even. For 4: top marks move 4, bottom marks move 4 with 3 rows and 0
                        ' with 4 rows. For -4: top marks stay, bottom marks move 4 with 4 rows and
                        ' 0 with 3 rows.
                        If My.Forms.Form_Glowna.PageHeightNumeric.Value > 0 Then Margines_L = My.Forms.Form_Glowna.PageHeightNumeric.Value
                        If My.Forms.Form_Glowna.PageHeightNumeric.Value < 0 And ImpositionState.RemainingPageCount Mod 2 = 0 Then Margines_P = -My.Forms.Form_Glowna.PageHeightNumeric.Value
                        If My.Forms.Form_Glowna.PageHeightNumeric.Value > 0 And ImpositionState.RemainingPageCount Mod 2 = 1 Then Margines_P = My.Forms.Form_Glowna.PageHeightNumeric.Value
                    End If
                    If My.Forms.Form_Glowna.sb_PrzesuniecieWierszy.Value = True Then
                        ' The same rule applies with the row-shift switch on, using
                        ' PageWidthNumeric for the row-mark margins G and D and the parity of the
                        ' column count ProcessedPageCount.
                        If My.Forms.Form_Glowna.PageWidthNumeric.Value > 0 Then Margines_G = My.Forms.Form_Glowna.PageWidthNumeric.Value
                        If My.Forms.Form_Glowna.PageWidthNumeric.Value < 0 And ImpositionState.ProcessedPageCount Mod 2 = 0 Then Margines_D = -My.Forms.Form_Glowna.PageWidthNumeric.Value
                        If My.Forms.Form_Glowna.PageWidthNumeric.Value > 0 And ImpositionState.ProcessedPageCount Mod 2 = 1 Then Margines_D = My.Forms.Form_Glowna.PageWidthNumeric.Value
                    End If
                End If
            End If

            ' Xtmp and Ytmp hold the vertical start points of the top and bottom column marks. In
            ' the column pass Yn holds a horizontal coordinate, and in the row pass a vertical
            ' one.
            Dim Ytmp As Single
            Dim Xtmp As Single

            ' A top/bottom mark length of zero or less skips the whole column pass.
            If My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value > 0 Then

                ' k advances twice per column, so column j reads its leading-edge inset at index
                ' 2j - 1 and its trailing-edge inset at 2j. The centre mark also reads k + 1, so
                ' the A and B spacing arrays must reach index 2 * ProcessedPageCount.
                For j = 1 To ImpositionState.ProcessedPageCount
                    ' Wysokosc_Wiersza is an extra horizontal gap added to column j. In this tab
                    ' it depends on group size, layout mode, the DataGridView_Skladka_M cell at
                    ' row Strona_p_n, and the brand symbol. When no branch below assigns it, it
                    ' keeps the previous column's value, which is 0 at the start.
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        ' For example, in mode 76062 with cell value 49008, columns 1 and 2 get 0
                        ' and later columns get NUD_Odstep12, which opens a gap before the third
                        ' column.
                        If LayoutCalculator.GroupSize = 12 Then
                            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
                                ' The grid is read at row Strona_p_n, while every array below is
                                ' indexed at Strona_p_n - 1. The two differ by one on purpose of
                                ' the indexing, so they must change together.
                                If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then
                                    If j > 2 Then Wysokosc_Wiersza = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                    If j <= 2 Then Wysokosc_Wiersza = 0
                                End If
                                If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then
                                    ' BrandB keeps only the first column at 0. BrandC keeps the
                                    ' first two at 0. Any other symbol leaves the value from the
                                    ' previous column.
                                    If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                                        If j = 1 Then Wysokosc_Wiersza = 0
                                        If j > 1 Then Wysokosc_Wiersza = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                    End If
                                    If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                                        If j > 2 Then Wysokosc_Wiersza = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                        If j <= 2 Then Wysokosc_Wiersza = 0
                                    End If
                                End If
                            End If
                            ' In this mode the cell values trade places with the first mode: 49028
                            ' opens the gap after column 2, and 49008 or 77364 open it after
                            ' column 1.
                            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
                                If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then
                                    If j > 2 Then Wysokosc_Wiersza = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                    If j <= 2 Then Wysokosc_Wiersza = 0
                                End If

                                If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then
                                    If j = 1 Then Wysokosc_Wiersza = 0
                                    If j > 1 Then Wysokosc_Wiersza = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                End If
                            End If

                            ' In any other mode both value groups give 0, but only when the cell
                            ' matches one of the three values. Otherwise the earlier value carries
                            ' over.
                            If LayoutCalculator.Mode <> StringTable.StringTable.LookupString(76088) And LayoutCalculator.Mode <> StringTable.StringTable.LookupString(76062) Then
                                If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then
                                    If j > 2 Then Wysokosc_Wiersza = 0
                                    If j <= 2 Then Wysokosc_Wiersza = 0
                                End If
                                If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then
                                    If j = 1 Then Wysokosc_Wiersza = 0
                                    If j > 1 Then Wysokosc_Wiersza = 0
                                End If
                            End If


                            ' Any of these five checkboxes cancels the gap for this column,
                            ' overriding whichever mode branch set it above.
                            If My.Forms.Form_Glowna.BI_4Powielone.Checked = True Or My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked = True Or My.Forms.Form_Glowna.BI_StronyPowielone.Checked = True Or My.Forms.Form_Glowna.BI_KlejonaANA.Checked = True Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then Wysokosc_Wiersza = 0
                        Else
                            ' Outside group size 12, the columns split into halves with a gap of
                            ' XPosition before the second half. The division is floating-point:
                            ' with 5 columns the limit is 2.5, so columns 1–2 get 0 and columns
                            ' 3–5 get XPosition. An odd count therefore puts the middle column in
                            ' the second half.
                            If SettingsExporter.XPosition > 0 Then
                                If j <= ImpositionState.ProcessedPageCount / 2 Then Wysokosc_Wiersza = 0
                                If j > ImpositionState.ProcessedPageCount / 2 Then Wysokosc_Wiersza = SettingsExporter.XPosition
                            Else
                                Wysokosc_Wiersza = 0
                            End If

                        End If
                    End If

                    ' The 71346 tab uses the same half split for every column, whatever the group
                    ' size.
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then

                        If SettingsExporter.XPosition > 0 Then
                            If j <= ImpositionState.ProcessedPageCount / 2 Then Wysokosc_Wiersza = 0
                            If j > ImpositionState.ProcessedPageCount / 2 Then Wysokosc_Wiersza = SettingsExporter.XPosition
                        Else
                            Wysokosc_Wiersza = 0
                        End If
                    End If

                    ' First increment: k now points at this column's leading-edge entry.
                    k += 1

                    ' Top marks start GripperClearance below the top margin and run downward for
                    ' the mark length.
                    Xtmp = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                    ' The start is pulled back by the mark length so the bottom mark ends at
                    ' MarginesGorny + PaperHeightAdjust - MinimumMarginX. With margin 10,
                    ' PaperHeightAdjust 500, MinimumMarginX 5 and length 8, it runs from 497 to
                    ' 505.
                    Ytmp = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)
                    ' Leading-edge x of column j for the top mark. It adds the left margin,
                    ' CropOffsetLeft, the column's offset on this page, the top-side inset
                    ' NineCellSpacingA(k) and the gap chosen above.
                    Yn = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(j, Strona_p_n - 1) + ImpositionState.NineCellSpacingA(k) + Wysokosc_Wiersza
                    ' With the shift on and the row-shift switch on, each column is staggered by
                    ' PageHeightNumeric times its zero-based index. At 3 per column, column 3
                    ' moves by 6. This must be repeated after every recomputation of Yn below.
                    If My.Forms.Form_Glowna.sb_PrzesuniecieOnOff.Value = True And My.Forms.Form_Glowna.sb_PrzesuniecieWierszy.Value = True Then Yn += (j - 1) * My.Forms.Form_Glowna.PageHeightNumeric.Value
                    ' A vertical line: both ends share x, and y runs from Xtmp to Xtmp + length.
                    ' Coordinates are multiplied by UnitScale only at the call, so the arithmetic
                    ' above stays in layout units, while the thickness value is passed without
                    ' scaling.
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Yn + Margines_L) * SettingsExporter.UnitScale, Xtmp * SettingsExporter.UnitScale, (Yn + Margines_L) * SettingsExporter.UnitScale, (Xtmp + Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), My.Forms.Znaczniki_Netto.LineColor))
                    ' The centre mark sits midway between this column's leading and trailing net
                    ' edges. With ColumnWidths 210, leading spacing 3 at index k and trailing
                    ' spacing 5 at index k+1, the edges fall at 3 and 205, and the centre at 3 +
                    ' (210 - 5 - 3) / 2 = 104.
                    If My.Forms.Znaczniki_Netto.SwitchNettoCenter.Value = True Then ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Yn + Margines_L + ((SettingsExporter.ColumnWidths(j, Strona_p_n - 1) - ImpositionState.NineCellSpacingA(k + 1) - ImpositionState.NineCellSpacingA(k)) / 2)) * SettingsExporter.UnitScale, Xtmp * SettingsExporter.UnitScale, (Yn + Margines_L + ((SettingsExporter.ColumnWidths(j, Strona_p_n - 1) - ImpositionState.NineCellSpacingA(k + 1) - ImpositionState.NineCellSpacingA(k)) / 2)) * SettingsExporter.UnitScale, (Xtmp + Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), My.Forms.Znaczniki_Netto.LineColor))

                    ' Bottom marks repeat the same edge with NineCellSpacingB and Margines_P, so
                    ' the top and bottom insets and shifts can differ.
                    Yn = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(j, Strona_p_n - 1) + ImpositionState.NineCellSpacingB(k) + Wysokosc_Wiersza
                    If My.Forms.Form_Glowna.sb_PrzesuniecieOnOff.Value = True And My.Forms.Form_Glowna.sb_PrzesuniecieWierszy.Value = True Then Yn += (j - 1) * My.Forms.Form_Glowna.PageHeightNumeric.Value
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Yn + Margines_P) * SettingsExporter.UnitScale, Ytmp * SettingsExporter.UnitScale, (Yn + Margines_P) * SettingsExporter.UnitScale, (Ytmp + Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), My.Forms.Znaczniki_Netto.LineColor))
                    If My.Forms.Znaczniki_Netto.SwitchNettoCenter.Value = True Then ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Yn + Margines_P + ((SettingsExporter.ColumnWidths(j, Strona_p_n - 1) - ImpositionState.NineCellSpacingB(k + 1) - ImpositionState.NineCellSpacingB(k)) / 2)) * SettingsExporter.UnitScale, Ytmp * SettingsExporter.UnitScale, (Yn + Margines_P + ((SettingsExporter.ColumnWidths(j, Strona_p_n - 1) - ImpositionState.NineCellSpacingB(k + 1) - ImpositionState.NineCellSpacingB(k)) / 2)) * SettingsExporter.UnitScale, (Ytmp + Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), My.Forms.Znaczniki_Netto.LineColor))

                    ' Second increment: k now points at this column's trailing-edge entry, which
                    ' the centre marks above read as k + 1.
                    k += 1

                    ' Trailing edge: the column's far side (offset plus width) minus the inset,
                    ' mirroring the leading edge. No centre mark is drawn here because the
                    ' leading-edge step already placed one per column.
                    Yn = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(j, Strona_p_n - 1) + SettingsExporter.ColumnWidths(j, Strona_p_n - 1) - ImpositionState.NineCellSpacingA(k) + Wysokosc_Wiersza
                    If My.Forms.Form_Glowna.sb_PrzesuniecieOnOff.Value = True And My.Forms.Form_Glowna.sb_PrzesuniecieWierszy.Value = True Then Yn += (j - 1) * My.Forms.Form_Glowna.PageHeightNumeric.Value
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Yn + Margines_L) * SettingsExporter.UnitScale, Xtmp * SettingsExporter.UnitScale, (Yn + Margines_L) * SettingsExporter.UnitScale, (Xtmp + Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), My.Forms.Znaczniki_Netto.LineColor))

                    ' Bottom-side trailing edge, using the B insets and Margines_P.
                    Yn = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(j, Strona_p_n - 1) + SettingsExporter.ColumnWidths(j, Strona_p_n - 1) - ImpositionState.NineCellSpacingB(k) + Wysokosc_Wiersza
                    If My.Forms.Form_Glowna.sb_PrzesuniecieOnOff.Value = True And My.Forms.Form_Glowna.sb_PrzesuniecieWierszy.Value = True Then Yn += (j - 1) * My.Forms.Form_Glowna.PageHeightNumeric.Value
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Yn + Margines_P) * SettingsExporter.UnitScale, Ytmp * SettingsExporter.UnitScale, (Yn + Margines_P) * SettingsExporter.UnitScale, (Ytmp + Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), My.Forms.Znaczniki_Netto.LineColor))

                Next
            End If


            ' Left row marks start ScaleX in from the left margin. Right row marks start one mark
            ' length before MarginesLewy + PaperWidthAdjust - ScaleX, so they end there, like the
            ' bottom column marks.
            Dim Xn As Single = My.Settings.MarginesLewy + ImpositionState.ScaleX
            Dim Xp As Single = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)
            ' k restarts so the row spacing arrays are also read at 2i - 1 and 2i.
            k = 0

            ' A left/right mark length of zero or less skips the whole row pass.
            If My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value > 0 Then
                For i = 1 To ImpositionState.RemainingPageCount
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then

                        ' Row version of the half split, with StripHeightLimit as the gap before
                        ' the second half of the rows. Outside this tab Szerokosc_Wiersza stays 0.
                        If SettingsExporter.StripHeightLimit > 0 Then
                            If i <= ImpositionState.RemainingPageCount / 2 Then Szerokosc_Wiersza = 0
                            If i > ImpositionState.RemainingPageCount / 2 Then Szerokosc_Wiersza = SettingsExporter.StripHeightLimit
                        Else
                            Szerokosc_Wiersza = 0
                        End If
                    End If

                    k += 1
                    ' Top-edge y of row i for the left marks. It adds the top margin,
                    ' ExtraOffsetTop, the row offset on this page, the FiveCellSpacing inset and
                    ' the row gap.
                    Yn = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + ImpositionState.FiveCellSpacing(k) + Szerokosc_Wiersza
                    ' Rows are staggered by PageWidthNumeric per zero-based row only when the
                    ' shift is on and the row-shift switch is off. The column stagger needs that
                    ' switch on, so at most one of the two staggers applies.
                    If My.Forms.Form_Glowna.sb_PrzesuniecieOnOff.Value = True And My.Forms.Form_Glowna.sb_PrzesuniecieWierszy.Value = False Then Yn += (i - 1) * My.Forms.Form_Glowna.PageWidthNumeric.Value
                    ' A horizontal line: y is fixed, and x runs from Xn to Xn + length.
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Xn * SettingsExporter.UnitScale, (Yn + Margines_G) * SettingsExporter.UnitScale, (Xn + Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (Yn + Margines_G) * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), My.Forms.Znaczniki_Netto.LineColor))
                    ' The row centre mark sits midway between the leading and trailing insets.
                    ' With RowHeights 297, FiveCellSpacing(k) 3 and FiveCellSpacing(k+1) 5, it
                    ' lands at 3 + (297 - 5 - 3) / 2 = 147.5 from the row offset.
                    If My.Forms.Znaczniki_Netto.SwitchNettoCenter.Value = True Then ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Xn * SettingsExporter.UnitScale, (Yn + Margines_G + ((SettingsExporter.RowHeights(i, Strona_p_n - 1) - ImpositionState.FiveCellSpacing(k + 1) - ImpositionState.FiveCellSpacing(k)) / 2)) * SettingsExporter.UnitScale, (Xn + Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (Yn + Margines_G + ((SettingsExporter.RowHeights(i, Strona_p_n - 1) - ImpositionState.FiveCellSpacing(k + 1) - ImpositionState.FiveCellSpacing(k)) / 2)) * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), My.Forms.Znaczniki_Netto.LineColor))

                    ' Right-side marks use NineCellSpacingC and Margines_D, so the left and right
                    ' insets and shifts can differ.
                    Yn = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + ImpositionState.NineCellSpacingC(k) + Szerokosc_Wiersza
                    If My.Forms.Form_Glowna.sb_PrzesuniecieOnOff.Value = True And My.Forms.Form_Glowna.sb_PrzesuniecieWierszy.Value = False Then Yn += (i - 1) * My.Forms.Form_Glowna.PageWidthNumeric.Value
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Xp * SettingsExporter.UnitScale, (Yn + Margines_D) * SettingsExporter.UnitScale, (Xp + Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (Yn + Margines_D) * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), My.Forms.Znaczniki_Netto.LineColor))
                    If My.Forms.Znaczniki_Netto.SwitchNettoCenter.Value = True Then ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Xp * SettingsExporter.UnitScale, (Yn + Margines_D + ((SettingsExporter.RowHeights(i, Strona_p_n - 1) - ImpositionState.NineCellSpacingC(k + 1) - ImpositionState.NineCellSpacingC(k)) / 2)) * SettingsExporter.UnitScale, (Xp + Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (Yn + Margines_D + ((SettingsExporter.RowHeights(i, Strona_p_n - 1) - ImpositionState.NineCellSpacingC(k + 1) - ImpositionState.NineCellSpacingC(k)) / 2)) * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), My.Forms.Znaczniki_Netto.LineColor))

                    k += 1
                    ' Bottom edge of row i: row offset plus height minus the trailing inset at the
                    ' new k.
                    Yn = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + SettingsExporter.RowHeights(i, Strona_p_n - 1) - ImpositionState.FiveCellSpacing(k) + Szerokosc_Wiersza
                    If My.Forms.Form_Glowna.sb_PrzesuniecieOnOff.Value = True And My.Forms.Form_Glowna.sb_PrzesuniecieWierszy.Value = False Then Yn += (i - 1) * My.Forms.Form_Glowna.PageWidthNumeric.Value
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Xn * SettingsExporter.UnitScale, (Yn + Margines_G) * SettingsExporter.UnitScale, (Xn + Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (Yn + Margines_G) * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), My.Forms.Znaczniki_Netto.LineColor))

                    Yn = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + SettingsExporter.RowHeights(i, Strona_p_n - 1) - ImpositionState.NineCellSpacingC(k) + Szerokosc_Wiersza
                    If My.Forms.Form_Glowna.sb_PrzesuniecieOnOff.Value = True And My.Forms.Form_Glowna.sb_PrzesuniecieWierszy.Value = False Then Yn += (i - 1) * My.Forms.Form_Glowna.PageWidthNumeric.Value
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Xp * SettingsExporter.UnitScale, (Yn + Margines_D) * SettingsExporter.UnitScale, (Xp + Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (Yn + Margines_D) * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), My.Forms.Znaczniki_Netto.LineColor))

                Next
            End If


            ' KRECKA
            Wysokosc_Wiersza = 0
            ' Both gaps are reset so the corner pass recomputes them per cell instead of
            ' inheriting the last row's value.
            Szerokosc_Wiersza = 0
            ' Corner marks need the shift off, so Margines_L below is 0 and neither stagger
            ' applies in this pass.
            If My.Forms.Znaczniki_Netto.SwitchNettoCorners.Value = True And My.Forms.Form_Glowna.sb_PrzesuniecieOnOff.Value = False Then

                For j = 1 To ImpositionState.ProcessedPageCount
                    For i = 1 To ImpositionState.RemainingPageCount

                        ' Nkrecki is the horizontal leg, clipped to half of ScaleGrid(j, …).
                        ' Ngrubosc is the vertical leg, read from the same length control but
                        ' clipped to half of OffsetGrid(i, …). With length 6, ScaleGrid 8 and
                        ' OffsetGrid 20, the legs are 4 and 6.
                        Dim Nkrecki As Single = Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_NettoDlugoscKreskiNaroznej.Value)
                        If Nkrecki > ImpositionState.ScaleGrid(j, Strona_p_n - 1) / 2 Then Nkrecki = ImpositionState.ScaleGrid(j, Strona_p_n - 1) / 2
                        Dim Ngrubosc As Single = Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_NettoDlugoscKreskiNaroznej.Value)
                        If Ngrubosc > ImpositionState.OffsetGrid(i, Strona_p_n - 1) / 2 Then Ngrubosc = ImpositionState.OffsetGrid(i, Strona_p_n - 1) / 2

                        ' The column and row gaps use the same half-split rules as the two passes
                        ' above, now checked for each cell.
                        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then

                            If SettingsExporter.XPosition > 0 Then
                                If j <= ImpositionState.ProcessedPageCount / 2 Then Wysokosc_Wiersza = 0
                                If j > ImpositionState.ProcessedPageCount / 2 Then Wysokosc_Wiersza = SettingsExporter.XPosition
                            Else
                                Wysokosc_Wiersza = 0
                            End If
                        End If

                        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then

                            If SettingsExporter.StripHeightLimit > 0 Then
                                If i <= ImpositionState.RemainingPageCount / 2 Then Szerokosc_Wiersza = 0
                                If i > ImpositionState.RemainingPageCount / 2 Then Szerokosc_Wiersza = SettingsExporter.StripHeightLimit
                            Else
                                Szerokosc_Wiersza = 0
                            End If
                        End If

                        ' Top-left corner: the column's leading edge and the row's top edge, each
                        ' moved inward. Inset arrays use odd index 2j - 1 or 2i - 1 for the
                        ' leading inset and even index 2j or 2i for the trailing inset, and the
                        ' second index is the other axis, so each cell can have its own insets.
                        Yn = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(j, Strona_p_n - 1) + Wysokosc_Wiersza
                        Xn = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + Szerokosc_Wiersza
                        Yn += ImpositionState.NineGridWidths(j * 2 - 1, i)
                        Xn += ImpositionState.NineGridHeights(i * 2 - 1, j)

                        ' Each corner has its own checkbox. The position is computed even when the
                        ' box is unchecked.
                        If My.Forms.Znaczniki_Netto.chb_NettoNaroznikLG.Checked = True Then
                            ' Each corner path is drawn twice: first in cmykWhite at double
                            ' thickness, then in LineColor at normal thickness. The coloured path
                            ' is added later, so it paints over the white one and leaves a white
                            ' outline. The open path starts at the end of the horizontal leg, runs
                            ' to the corner, then down the vertical leg.
                            Dim Krecka As New ceTe.DynamicPDF.PageElements.Path((Yn + Margines_L + Nkrecki) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale, cmykWhite, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), ceTe.DynamicPDF.LineStyle.Solid, False)
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale))
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, (Xn + Ngrubosc) * SettingsExporter.UnitScale))
                            ImpositionState.SourcePage.Elements.Add(Krecka)

                            Krecka = New ceTe.DynamicPDF.PageElements.Path((Yn + Margines_L + Nkrecki) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale, My.Forms.Znaczniki_Netto.LineColor, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ceTe.DynamicPDF.LineStyle.Solid, False)
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale))
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, (Xn + Ngrubosc) * SettingsExporter.UnitScale))
                            ImpositionState.SourcePage.Elements.Add(Krecka)
                        End If

                        ' Top-right corner: the trailing column edge minus the even-index width
                        ' inset. The horizontal leg starts Nkrecki to the left, so both legs point
                        ' into the cell.
                        Yn = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(j, Strona_p_n - 1) + SettingsExporter.ColumnWidths(j, Strona_p_n - 1) + Wysokosc_Wiersza
                        Xn = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + Szerokosc_Wiersza
                        Yn -= ImpositionState.NineGridWidths(j * 2, i)
                        Xn += ImpositionState.NineGridHeights(i * 2 - 1, j)

                        If My.Forms.Znaczniki_Netto.chb_NettoNaroznikPG.Checked = True Then
                            Dim Krecka As New ceTe.DynamicPDF.PageElements.Path((Yn + Margines_L - Nkrecki) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale, cmykWhite, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), ceTe.DynamicPDF.LineStyle.Solid, False)
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale))
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, (Xn + Ngrubosc) * SettingsExporter.UnitScale))
                            ImpositionState.SourcePage.Elements.Add(Krecka)

                            Krecka = New ceTe.DynamicPDF.PageElements.Path((Yn + Margines_L - Nkrecki) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale, My.Forms.Znaczniki_Netto.LineColor, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ceTe.DynamicPDF.LineStyle.Solid, False)
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale))
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, (Xn + Ngrubosc) * SettingsExporter.UnitScale))
                            ImpositionState.SourcePage.Elements.Add(Krecka)
                        End If

                        ' Bottom-left corner: the row's bottom edge minus the even-index height
                        ' inset. The path starts Ngrubosc above the corner, reaches it, then runs
                        ' right for Nkrecki.
                        Yn = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(j, Strona_p_n - 1) + Wysokosc_Wiersza
                        Xn = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + SettingsExporter.RowHeights(i, Strona_p_n - 1) + Szerokosc_Wiersza
                        Yn += ImpositionState.NineGridWidths(j * 2 - 1, i)
                        Xn -= ImpositionState.NineGridHeights(i * 2, j)

                        If My.Forms.Znaczniki_Netto.chb_NettoNaroznikLD.Checked = True Then
                            Dim Krecka As New ceTe.DynamicPDF.PageElements.Path((Yn + Margines_L) * SettingsExporter.UnitScale, (Xn - Ngrubosc) * SettingsExporter.UnitScale, cmykWhite, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), ceTe.DynamicPDF.LineStyle.Solid, False)
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale))
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L + Nkrecki) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale))
                            ImpositionState.SourcePage.Elements.Add(Krecka)

                            Krecka = New ceTe.DynamicPDF.PageElements.Path((Yn + Margines_L) * SettingsExporter.UnitScale, (Xn - Ngrubosc) * SettingsExporter.UnitScale, My.Forms.Znaczniki_Netto.LineColor, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ceTe.DynamicPDF.LineStyle.Solid, False)
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale))
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L + Nkrecki) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale))
                            ImpositionState.SourcePage.Elements.Add(Krecka)
                        End If

                        ' Bottom-right corner: both trailing insets apply, and the legs run left
                        ' and up from the corner.
                        Yn = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(j, Strona_p_n - 1) + SettingsExporter.ColumnWidths(j, Strona_p_n - 1) + Wysokosc_Wiersza
                        Xn = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + SettingsExporter.RowHeights(i, Strona_p_n - 1) + Szerokosc_Wiersza
                        Yn -= ImpositionState.NineGridWidths(j * 2, i)
                        Xn -= ImpositionState.NineGridHeights(i * 2, j)

                        If My.Forms.Znaczniki_Netto.chb_NettoNaroznikPD.Checked = True Then
                            Dim Krecka As New ceTe.DynamicPDF.PageElements.Path((Yn + Margines_L - Nkrecki) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale, cmykWhite, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), ceTe.DynamicPDF.LineStyle.Solid, False)
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale))
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, (Xn - Ngrubosc) * SettingsExporter.UnitScale))
                            ImpositionState.SourcePage.Elements.Add(Krecka)

                            Krecka = New ceTe.DynamicPDF.PageElements.Path((Yn + Margines_L - Nkrecki) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale, My.Forms.Znaczniki_Netto.LineColor, Convert.ToSingle(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ceTe.DynamicPDF.LineStyle.Solid, False)
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, Xn * SettingsExporter.UnitScale))
                            Krecka.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((Yn + Margines_L) * SettingsExporter.UnitScale, (Xn - Ngrubosc) * SettingsExporter.UnitScale))
                            ImpositionState.SourcePage.Elements.Add(Krecka)
                        End If

                    Next

                Next

            End If

        End If
    End Sub


End Class
End Namespace
