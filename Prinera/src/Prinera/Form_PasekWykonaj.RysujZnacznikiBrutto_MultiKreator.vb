' Adds short marks, as DynamicPDF Line elements, to ImpositionState.SourcePage along the column
' and row edges of a grid of strips laid out on the sheet. The method first copies strip width,
' strip height, column count and row count into shared ImpositionState fields from a source that
' depends on SettingsExporter.ActiveSourceTab, and every later loop reads those fields. Vertical
' marks go at the top and bottom of each column edge, horizontal marks at the left and right of
' each row edge, and optional corner marks are drawn in every cell. Positions are built from
' My.Settings margins plus ImpositionState offsets and are multiplied by
' SettingsExporter.UnitScale. ImpositionState.SourcePage must already hold a page before the call,
' because elements are added to it directly.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.ImportLib
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Forms
Imports ceTe.DynamicPDF.LayoutEngine
Imports ceTe.DynamicPDF.ReportWriter
Imports ceTe.DynamicPDF.ReportWriter.Data
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the marks for one call, with Strona_p_n used both as the value tested by the two
    ''' radio-button exits and as the row index read from DataGridView_Skladka_M. Nothing is
    ''' returned: the only output is the Line elements appended to ImpositionState.SourcePage and
    ''' the strip fields and PositionXMm/PositionYMm written into ImpositionState. Nothing is drawn
    ''' unless Form_Glowna.ButtonX_ZnacznikiBrutto is checked.
    ''' </summary>
    Public Sub RysujZnacznikiBrutto_MultiKreator(ByVal Strona_p_n As Integer)
        ' With RB_ZBNP checked, a call with Strona_p_n = 1 draws nothing, and with RB_ZBP checked,
        ' a call with 0 draws nothing. Any other value of Strona_p_n passes both tests and goes on
        ' to draw.
        If Znaczniki_Brutto.RB_ZBNP.Checked = True And Strona_p_n = 1 Then
            Exit Sub
        End If
        If Znaczniki_Brutto.RB_ZBP.Checked = True And Strona_p_n = 0 Then
            Exit Sub
        End If

        ' X and Y are reused for every mark and are overwritten right before each Line is built,
        ' so no value carries from one mark to the next.
        Dim X As Single
        Dim Y As Single

        ' Odstep_w_Kolumnie is the horizontal shift added to a column's X. It is declared outside
        ' the loops, so when no branch assigns it for a column (for instance GroupSize 12 with a
        ' grid value matching none of the tested strings), that column keeps the previous column's
        ' shift, and column 1 then keeps 0.
        Dim Odstep_w_Kolumnie As Single = 0.0F

        Dim k As Integer
        Dim i As Integer
        Dim ii_zz As Integer

        ' For this tab, the strip size comes straight from GuideOffsetG/GuideOffsetH, and the
        ' column and row counts come from PlateSequenceNumber and StackCount.
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            ImpositionState.StripWidth = ImpositionState.GuideOffsetG
            ImpositionState.StripHeight = ImpositionState.GuideOffsetH
            ImpositionState.ProcessedPageCount = ImpositionState.PlateSequenceNumber
            ImpositionState.RemainingPageCount = ImpositionState.StackCount
        End If

        ' For this tab, the rotation in HalfLayoutA(1, 1) decides orientation. At 0 or 180 the
        ' strip keeps GuideOffsetG as width, and at 90 or 270 width and height swap. Any other
        ' value leaves StripWidth and StripHeight as they were before the call.
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            If LayoutCalculator.HalfLayoutA(1, 1) = 0 Or LayoutCalculator.HalfLayoutA(1, 1) = 180 Then
                ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                ImpositionState.StripHeight = ImpositionState.GuideOffsetH
            End If
            If LayoutCalculator.HalfLayoutA(1, 1) = 90 Or LayoutCalculator.HalfLayoutA(1, 1) = 270 Then
                ImpositionState.StripWidth = ImpositionState.GuideOffsetH
                ImpositionState.StripHeight = ImpositionState.GuideOffsetG
            End If
            ' Column and row counts for this tab come from LayoutCalculator. If ActiveSourceTab
            ' matches neither string, all four ImpositionState fields keep whatever an earlier
            ' call left in them, and the marks are drawn from those values.
            ImpositionState.ProcessedPageCount = LayoutCalculator.CurrentMode
            ImpositionState.RemainingPageCount = LayoutCalculator.ColumnCount
        End If

        If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then
            ii_zz = 0
            ' Vertical marks are skipped entirely when their length control is zero or negative.
            If Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value > 0 Then
                ' One pass per column. The bound is read once at loop entry, so a
                ' ProcessedPageCount of zero or less draws no vertical marks.
                For k = 1 To ImpositionState.ProcessedPageCount
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        ' Column shifts for groups of 12 depend on LayoutCalculator.Mode, on the
                        ' grid cell in the column named by lookup 77348 at row Strona_p_n, and for
                        ' one cell value on the selected brand symbol. DataGridView.Item throws if
                        ' Strona_p_n is not a valid row index, so callers must pass an existing
                        ' row whenever this branch runs.
                        If LayoutCalculator.GroupSize = 12 Then
                            ' In this mode, cell values 49008 or 77364 shift columns from the
                            ' third on by NUD_Odstep12. For example, with 4 columns and a setting
                            ' of 3, columns 1 and 2 get 0 and columns 3 and 4 move 3 to the right.
                            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then
                                    If k > 2 Then Odstep_w_Kolumnie = Form_Opcje.NUD_Odstep12.Value
                                    If k <= 2 Then Odstep_w_Kolumnie = 0
                                End If
                                ' Cell value 49028 splits by brand. BrandB starts the shift at
                                ' column 2, and BrandC starts it at column 3. A brand matching
                                ' neither leaves the shift unassigned for this column.
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then
                                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                                        If k = 1 Then Odstep_w_Kolumnie = 0
                                        If k > 1 Then Odstep_w_Kolumnie = Form_Opcje.NUD_Odstep12.Value
                                    End If
                                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                                        If k > 2 Then Odstep_w_Kolumnie = Form_Opcje.NUD_Odstep12.Value
                                        If k <= 2 Then Odstep_w_Kolumnie = 0
                                    End If
                                End If
                            End If
                            ' This mode reverses the rules of the mode above. Values 49008/77364
                            ' shift from column 2, and for 49028, BrandB shifts from column 3
                            ' while BrandC shifts from column 2.
                            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then
                                    If k = 1 Then Odstep_w_Kolumnie = 0
                                    If k > 1 Then Odstep_w_Kolumnie = Form_Opcje.NUD_Odstep12.Value
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then
                                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                                        If k > 2 Then Odstep_w_Kolumnie = Form_Opcje.NUD_Odstep12.Value
                                        If k <= 2 Then Odstep_w_Kolumnie = 0
                                    End If
                                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                                        If k > 1 Then Odstep_w_Kolumnie = Form_Opcje.NUD_Odstep12.Value
                                        If k = 1 Then Odstep_w_Kolumnie = 0
                                    End If
                                End If
                            End If
                            ' Any other mode gives every column a shift of 0 for all three tested
                            ' cell values.
                            If LayoutCalculator.Mode <> StringTable.StringTable.LookupString(76088) And LayoutCalculator.Mode <> StringTable.StringTable.LookupString(76062) Then
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then
                                    If k > 2 Then Odstep_w_Kolumnie = 0
                                    If k <= 2 Then Odstep_w_Kolumnie = 0
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then
                                    If k = 1 Then Odstep_w_Kolumnie = 0
                                    If k > 1 Then Odstep_w_Kolumnie = 0
                                End If
                            End If

                            ' Any of these five Form_Glowna options forces the shift to 0 after
                            ' the mode rules, so they override every choice made above.
                            If Form_Glowna.BI_4Powielone.Checked = True Or Form_Glowna.BI_KartkiPowieloneK.Checked = True Or Form_Glowna.BI_StronyPowielone.Checked = True _
                            Or Form_Glowna.BI_KlejonaANA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                                Odstep_w_Kolumnie = 0
                            End If

                        ElseIf SettingsExporter.XPosition > 0 Then
                            ' Outside groups of 12, a positive XPosition splits the columns into
                            ' two halves and shifts the right half by XPosition. The / operator
                            ' yields a Double, so with 5 columns the split is at 2.5: columns 1
                            ' and 2 stay, and columns 3 to 5 move by XPosition. With 4 columns,
                            ' columns 3 and 4 move.
                            If k <= ImpositionState.ProcessedPageCount / 2 Then Odstep_w_Kolumnie = 0
                            If k > ImpositionState.ProcessedPageCount / 2 Then Odstep_w_Kolumnie = SettingsExporter.XPosition
                        Else
                            Odstep_w_Kolumnie = 0
                        End If
                    End If

                    ' The other tab uses the same half-split rule. Because its condition is
                    ' checked independently rather than with ElseIf, it would override a shift set
                    ' above if both tab tests could match.
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                        If SettingsExporter.XPosition > 0 Then
                            If k <= ImpositionState.ProcessedPageCount / 2 Then Odstep_w_Kolumnie = 0
                            If k > ImpositionState.ProcessedPageCount / 2 Then Odstep_w_Kolumnie = SettingsExporter.XPosition
                        Else
                            Odstep_w_Kolumnie = 0
                        End If
                    End If

                    ' This test and the one below are exact complements, so each column takes
                    ' exactly one branch. The k = 1 clause sends a single column to this branch,
                    ' since 1 > 0.5 would otherwise fail it. Both branches compute identical
                    ' coordinates, so the branch choice does not change the output.
                    If k <= ImpositionState.ProcessedPageCount / 2 Or k = 1 Then
                        ii_zz = ii_zz + 1
                        ' Left edge of column k. For example, MarginesLewy 10, CropOffsetLeft 5,
                        ' StripWidth 100, k = 3 and a shift of 4 give X = 10 + 5 + 200 + 4 = 219.
                        X = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + Odstep_w_Kolumnie
                        Y = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                        ' Top mark: a vertical line from Y down to Y plus the GD length.
                        ' Coordinates are multiplied by UnitScale, while the thickness from
                        ' nud_ZnacznikiBruttoGrubosc is passed unscaled. The colour is
                        ' Znaczniki_Brutto.KZB.
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value) * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                        ' Bottom mark, placed so its lower end sits at MarginesGorny +
                        ' PaperHeightAdjust − MinimumMarginX. For example, 10 + 450 − 8 − 5 gives
                        ' Y = 447, and with a length of 5 the line runs to 452.
                        Y = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value) * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))

                        ii_zz = ii_zz + 1
                        ' Right edge of column k, one StripWidth further, which is 319 in the
                        ' example above. When columns k and k+1 carry the same shift, this X
                        ' equals the next column's left edge, so that position receives two
                        ' identical marks. At the half split the two edges stand apart by the
                        ' shift.
                        X = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth + Odstep_w_Kolumnie
                        Y = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value) * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                        Y = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value) * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                    End If
                    ' Right-half columns use the same edge formulas. The shift, already chosen
                    ' above, is what moves them.
                    If k > ImpositionState.ProcessedPageCount / 2 And k > 1 Then
                        ii_zz = ii_zz + 1
                        X = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + Odstep_w_Kolumnie
                        Y = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value) * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                        Y = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value) * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))

                        ii_zz = ii_zz + 1
                        X = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth + Odstep_w_Kolumnie
                        Y = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value) * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                        Y = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value) * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                    End If
                Next
            End If
            ii_zz = 0

            ' Horizontal marks are skipped entirely when their length control is zero or negative.
            ' They use no column shift, only the row layout.
            If Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value > 0 Then
                For i = 1 To ImpositionState.RemainingPageCount

                    ' As with columns, this test and the next are complements, and row 1 always
                    ' takes this branch. Rows in this branch carry no extra offset.
                    If i <= ImpositionState.RemainingPageCount / 2 Or i = 1 Then
                        ii_zz = ii_zz + 1

                        ' Top edge of row i, measured from MarginesGorny plus ExtraOffsetTop in
                        ' steps of StripHeight.
                        Y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight
                        ' Left mark: a horizontal line starting ScaleX in from the left margin and
                        ' running right for the LP length.
                        X = My.Settings.MarginesLewy + ImpositionState.ScaleX
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                        ' Right mark, placed so it ends at MarginesLewy + PaperWidthAdjust −
                        ' ScaleX. For example, 10 + 640 − 6 − 5 = 639 gives a line from 639 to
                        ' 644.
                        X = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))

                        ii_zz = ii_zz + 1

                        ' Bottom edge of row i, which equals the top edge of row i+1 within the
                        ' same half. Such shared edges receive two identical marks.
                        Y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight
                        X = My.Settings.MarginesLewy + ImpositionState.ScaleX
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                        X = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))

                    End If
                    ' Rows in the lower half are pushed down by StripHeightLimit, whatever its
                    ' sign. With 4 rows, StripHeight 50, StripHeightLimit 5, MarginesGorny 10 and
                    ' ExtraOffsetTop 0, rows 1–2 mark Y = 10, 60, 60, 110 and rows 3–4 mark Y =
                    ' 115, 165, 165, 215.
                    If i > ImpositionState.RemainingPageCount / 2 And i > 1 Then
                        ii_zz = ii_zz + 1
                        Y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight + SettingsExporter.StripHeightLimit
                        X = My.Settings.MarginesLewy + ImpositionState.ScaleX
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                        X = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                        ii_zz = ii_zz + 1

                        Y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight + SettingsExporter.StripHeightLimit
                        X = My.Settings.MarginesLewy + ImpositionState.ScaleX
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                        X = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                    End If

                Next
            End If

            ' The corner pass recomputes the shift for each cell, so this only clears the value
            ' left by the last column of the vertical pass.
            Odstep_w_Kolumnie = 0
            'zaokraglnie *********************************************************************************************
            If Znaczniki_Brutto.sb_ZaznaczNaroznikiB.Value = True And SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                ' Corner marks run only with sb_ZaznaczNaroznikiB on and the 71346 tab active.
                ' They are drawn for every column–row pair, giving 16 Line elements per cell: a 3
                ' × 2 grid yields 6 cells and 96 lines. They are drawn even when both mark lengths
                ' are zero.
                For k = 1 To ImpositionState.ProcessedPageCount
                    For i = 1 To ImpositionState.RemainingPageCount

                        ' Within this block the tab test always holds, so the shift follows the
                        ' same XPosition half-split as the vertical marks for this tab.
                        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                            If SettingsExporter.XPosition > 0 Then
                                If k <= ImpositionState.ProcessedPageCount / 2 Then Odstep_w_Kolumnie = 0
                                If k > ImpositionState.ProcessedPageCount / 2 Then Odstep_w_Kolumnie = SettingsExporter.XPosition
                            Else
                                Odstep_w_Kolumnie = 0
                            End If
                        End If

                        ' PositionXMm carries the corner's X and PositionYMm carries its Y. Both
                        ' are shared fields that hold the last corner's position after the loop.
                        ' Unlike the horizontal marks, StripHeightLimit is added to every row
                        ' here.
                        ImpositionState.PositionXMm = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + Odstep_w_Kolumnie
                        ImpositionState.PositionYMm = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight + SettingsExporter.StripHeightLimit

                        ' Top-left corner: two arms of length 2 (before UnitScale), running right
                        ' and down from the cell corner. Each arm is first drawn in cmykWhite at
                        ' double thickness, then redrawn in KZB at normal thickness. Later page
                        ' elements paint over earlier ones, so the white forms a border around the
                        ' coloured arm, and reversing the order would hide the coloured arm under
                        ' the white.
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, (ImpositionState.PositionXMm + 2) * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, (Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, ImpositionState.PositionXMm * SettingsExporter.UnitScale, (ImpositionState.PositionYMm + 2) * SettingsExporter.UnitScale, (Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), cmykWhite))

                        ' Coloured overlay on the same two arms, at normal thickness.
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, (ImpositionState.PositionXMm + 2) * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, ImpositionState.PositionXMm * SettingsExporter.UnitScale, (ImpositionState.PositionYMm + 2) * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))


                        ' Top-right corner, at the column's right edge. Its horizontal arm runs
                        ' left, from X − 2 to X, so both arms point into the cell.
                        ImpositionState.PositionXMm = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth + Odstep_w_Kolumnie
                        ImpositionState.PositionYMm = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight + SettingsExporter.StripHeightLimit
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((ImpositionState.PositionXMm - 2) * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, (Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, ImpositionState.PositionXMm * SettingsExporter.UnitScale, (ImpositionState.PositionYMm + 2) * SettingsExporter.UnitScale, (Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((ImpositionState.PositionXMm - 2) * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, ImpositionState.PositionXMm * SettingsExporter.UnitScale, (ImpositionState.PositionYMm + 2) * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))


                        ' Bottom-left corner, at the row's lower edge. Its vertical arm runs up,
                        ' from Y − 2 to Y.
                        ImpositionState.PositionXMm = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + Odstep_w_Kolumnie
                        ImpositionState.PositionYMm = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight + SettingsExporter.StripHeightLimit
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, (ImpositionState.PositionXMm + 2) * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, (Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionState.PositionXMm * SettingsExporter.UnitScale, (ImpositionState.PositionYMm - 2) * SettingsExporter.UnitScale, ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, (Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, (ImpositionState.PositionXMm + 2) * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionState.PositionXMm * SettingsExporter.UnitScale, (ImpositionState.PositionYMm - 2) * SettingsExporter.UnitScale, ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))


                        ' Bottom-right corner, with arms running left and up. After the loops,
                        ' PositionXMm and PositionYMm hold this corner of the last cell.
                        ImpositionState.PositionXMm = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth + Odstep_w_Kolumnie
                        ImpositionState.PositionYMm = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight + SettingsExporter.StripHeightLimit
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((ImpositionState.PositionXMm - 2) * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, (Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionState.PositionXMm * SettingsExporter.UnitScale, (ImpositionState.PositionYMm - 2) * SettingsExporter.UnitScale, ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, (Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((ImpositionState.PositionXMm - 2) * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionState.PositionXMm * SettingsExporter.UnitScale, (ImpositionState.PositionYMm - 2) * SettingsExporter.UnitScale, ImpositionState.PositionXMm * SettingsExporter.UnitScale, ImpositionState.PositionYMm * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
                    Next
                Next
            End If
        End If

    End Sub

End Class
End Namespace
