' Draws short tick lines on ImpositionState.SourcePage that mark where each cell of the imposed
' grid begins and ends, together with optional centre ticks. The routine first chooses the cell
' width, cell height, centre offsets and column and row counts from whichever source tab is
' active, and writes them back into ImpositionState. It then walks the columns, placing vertical
' ticks near the top and bottom paper edges, and walks the rows, placing horizontal ticks near the
' left and right paper edges. SourcePage and the per-edge offset arrays must be filled before it
' runs.
Imports SettingsExport
Imports App.Geometry
Imports Imposition
Imports ceTe.DynamicPDF.PageElements

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' Strona_p_n is used only as the row index into DataGridView_Skladka_M, whose cell value
    ''' selects the column shift rules in the group-of-12 path. Each mark is added as a DynamicPDF
    ''' Line(x1, y1, x2, y2, width, colour). Coordinates are built in settings units and multiplied
    ''' by SettingsExporter.UnitScale at the moment each line is created.
    ''' </summary>
    Sub RysujZnacznikiNetto_Multi(ByVal Strona_p_n As Integer)
        Dim i As Integer
        Dim k As Integer
        ' Running index into the per-edge offset arrays. Every column or row consumes two entries,
        ' one for its near edge and one for its far edge, so the arrays must hold at least twice
        ' the column or row count.
        Dim numerzestawu As Integer
        Dim X As Single
        Dim Y As Single

        ' Distances from a cell's near edge to its centre tick, doubled. Each centre tick is drawn
        ' at half of this value. Both stay 0 when neither tab matches, which puts centre ticks on
        ' top of the edge ticks.
        Dim przesunOs_p_X As Single
        przesunOs_p_X = 0
        Dim przesunOs_p_Y As Single
        przesunOs_p_Y = 0


        ' In this tab the cell size is always GuideOffsetG by GuideOffsetH. The centre offsets
        ' come from the two numeric inputs on the main form.
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then

            ImpositionState.StripWidth = ImpositionState.GuideOffsetG
            ImpositionState.StripHeight = ImpositionState.GuideOffsetH

            przesunOs_p_X = System.Convert.ToSingle(Form_Glowna.NUD_HNetto_i.Value)
            przesunOs_p_Y = System.Convert.ToSingle(Form_Glowna.NUD_VNetto_i.Value)

            ' Preview mode swaps which input feeds X and which feeds Y. With H = 40 and V = 60, X
            ' becomes 60 and Y becomes 40.
            If SettingsExporter.IsPreviewMode Then

                przesunOs_p_X = System.Convert.ToSingle(Form_Glowna.NUD_VNetto_i.Value)
                przesunOs_p_Y = System.Convert.ToSingle(Form_Glowna.NUD_HNetto_i.Value)

            End If

            ' Columns come from PlateColumnsCount and rows from PlateRowCount. If neither tab
            ' matches, both counts keep whatever value they already had.
            ImpositionState.ProcessedPageCount = ImpositionState.PlateColumnsCount
            ImpositionState.RemainingPageCount = ImpositionState.PlateRowCount

        End If


        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then

            ' When HalfLayoutA(1, 1) is 0 or 180, the cell keeps G as width and H as height, with
            ' E and F as the X and Y centre offsets. Values of 90 or 270 swap both pairs. Any
            ' other value leaves StripWidth, StripHeight and the offsets unchanged.
            If LayoutCalculator.HalfLayoutA(1, 1) = 0 Or LayoutCalculator.HalfLayoutA(1, 1) = 180 Then

                ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                ImpositionState.StripHeight = ImpositionState.GuideOffsetH


                przesunOs_p_X = ImpositionState.GuideOffsetE
                przesunOs_p_Y = ImpositionState.GuideOffsetF

            End If

            If LayoutCalculator.HalfLayoutA(1, 1) = 90 Or LayoutCalculator.HalfLayoutA(1, 1) = 270 Then
                ImpositionState.StripWidth = ImpositionState.GuideOffsetH
                ImpositionState.StripHeight = ImpositionState.GuideOffsetG

                przesunOs_p_X = ImpositionState.GuideOffsetF
                przesunOs_p_Y = ImpositionState.GuideOffsetE

            End If


            ' In this tab the column count comes from CurrentMode and the row count from
            ' ColumnCount.
            ImpositionState.ProcessedPageCount = LayoutCalculator.CurrentMode
            ImpositionState.RemainingPageCount = LayoutCalculator.ColumnCount


        End If

        ' Extra X shift added to every vertical tick of the current column. It is not reset at the
        ' top of each iteration, so when no branch below assigns it for some k, the value from the
        ' previous column carries forward. It starts at 0.
        Dim s_Przesun_Grupuj_SmallN_kar_NB As Single
        s_Przesun_Grupuj_SmallN_kar_NB = 0

        ' Nothing is drawn unless the toggle on the main form is checked. The cell sizes and
        ' counts above are still written into ImpositionState either way.
        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then

            numerzestawu = 0


            ' A vertical tick length of zero or less skips all column marks. Row marks are still
            ' drawn if their own length is positive.
            If Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value > 0 Then


                For k = 1 To ImpositionState.ProcessedPageCount
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        ' This group-of-12 path decides the shift from three things: the layout
                        ' mode, the grid cell value for this page row, and the active brand.
                        ' Depending on the combination, the shift starts either at the second
                        ' column or at the third column. In both cases the shift equals
                        ' NUD_Odstep12.
                        If LayoutCalculator.GroupSize = 12 Then
                            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then

                                If CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) _
                                    Or CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then

                                    ' Example: with a cell value matching 49008 or 77364 in mode
                                    ' 76062, columns 1 and 2 get no shift. Columns 3 and later are
                                    ' moved right by NUD_Odstep12.
                                    If k > 2 Then
                                        s_Przesun_Grupuj_SmallN_kar_NB = System.Convert.ToSingle(Form_Opcje.NUD_Odstep12.Value)
                                    End If

                                    If k <= 2 Then
                                        s_Przesun_Grupuj_SmallN_kar_NB = 0
                                    End If

                                End If


                                If CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then
                                    ' When the brand matches neither BrandB nor BrandC, this block
                                    ' assigns nothing, and the shift keeps its previous value.
                                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then

                                        If k = 1 Then
                                            s_Przesun_Grupuj_SmallN_kar_NB = 0
                                        End If

                                        If k > 1 Then
                                            s_Przesun_Grupuj_SmallN_kar_NB = System.Convert.ToSingle(Form_Opcje.NUD_Odstep12.Value)
                                        End If
                                    End If

                                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                                        If k > 2 Then
                                            s_Przesun_Grupuj_SmallN_kar_NB = System.Convert.ToSingle(Form_Opcje.NUD_Odstep12.Value)
                                        End If

                                        If k <= 2 Then
                                            s_Przesun_Grupuj_SmallN_kar_NB = 0
                                        End If
                                    End If
                                End If
                            End If


                            ' Mode 76088 mirrors the 76062 rules with the thresholds exchanged.
                            ' The first cell-value group shifts from column 2 onward. Under BrandB
                            ' the 49028 value shifts from column 3 onward, and under BrandC it
                            ' shifts from column 2 onward.
                            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then

                                If CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) _
                                    Or CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then
                                    If k = 1 Then
                                        s_Przesun_Grupuj_SmallN_kar_NB = 0
                                    End If
                                    If k > 1 Then
                                        s_Przesun_Grupuj_SmallN_kar_NB = System.Convert.ToSingle(Form_Opcje.NUD_Odstep12.Value)
                                    End If
                                End If

                                If CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then
                                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                                        If k > 2 Then
                                            s_Przesun_Grupuj_SmallN_kar_NB = System.Convert.ToSingle(Form_Opcje.NUD_Odstep12.Value)
                                        End If

                                        If k <= 2 Then
                                            s_Przesun_Grupuj_SmallN_kar_NB = 0
                                        End If
                                    End If

                                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                                        If k > 1 Then
                                            s_Przesun_Grupuj_SmallN_kar_NB = System.Convert.ToSingle(Form_Opcje.NUD_Odstep12.Value)
                                        End If

                                        If k = 1 Then
                                            s_Przesun_Grupuj_SmallN_kar_NB = 0
                                        End If
                                    End If
                                End If
                            End If



                            ' For any other mode, both recognised cell-value groups give a shift
                            ' of 0 in every column.
                            If LayoutCalculator.Mode <> StringTable.StringTable.LookupString(76088) And LayoutCalculator.Mode <> StringTable.StringTable.LookupString(76062) Then
                                If CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then
                                    If k > 2 Then
                                        s_Przesun_Grupuj_SmallN_kar_NB = 0
                                    End If

                                    If k <= 2 Then
                                        s_Przesun_Grupuj_SmallN_kar_NB = 0
                                    End If
                                End If


                                If CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) _
                                        Or CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then
                                    If k = 1 Then
                                        s_Przesun_Grupuj_SmallN_kar_NB = 0
                                    End If

                                    If k > 1 Then
                                        s_Przesun_Grupuj_SmallN_kar_NB = 0
                                    End If
                                End If

                            End If

                            ' If any of these five options is checked, the shift is forced to 0
                            ' for every column, overriding whatever the mode and brand rules chose
                            ' above.
                            If Form_Glowna.BI_4Powielone.Checked = True Or Form_Glowna.BI_KartkiPowieloneK.Checked = True Or Form_Glowna.BI_StronyPowielone.Checked = True Or Form_Glowna.BI_KlejonaANA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                                s_Przesun_Grupuj_SmallN_kar_NB = 0
                            End If

                        ElseIf SettingsExporter.XPosition > 0 Then
                            ' ProcessedPageCount / 2 is floating-point division. With 5 columns
                            ' the threshold is 2.5, so columns 1 and 2 stay in place and columns
                            ' 3, 4 and 5 shift.
                            If k <= ImpositionState.ProcessedPageCount / 2 Then
                                s_Przesun_Grupuj_SmallN_kar_NB = 0
                            End If
                            If k > ImpositionState.ProcessedPageCount / 2 Then
                                s_Przesun_Grupuj_SmallN_kar_NB = SettingsExporter.XPosition
                            End If
                        Else
                            s_Przesun_Grupuj_SmallN_kar_NB = 0
                        End If
                    End If

                    ' This tab uses the same half-split shift as the non-12 path above, without
                    ' any group-of-12 rules.
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                        If SettingsExporter.XPosition > 0 Then
                            If k <= ImpositionState.ProcessedPageCount / 2 Then
                                s_Przesun_Grupuj_SmallN_kar_NB = 0
                            End If
                            If k > ImpositionState.ProcessedPageCount / 2 Then
                                s_Przesun_Grupuj_SmallN_kar_NB = SettingsExporter.XPosition
                            End If
                        Else
                            s_Przesun_Grupuj_SmallN_kar_NB = 0
                        End If
                    End If


                    ' This condition and the one further down are exact complements, so each
                    ' column is drawn by exactly one of the two blocks. The "Or k = 1" clause
                    ' sends a lone column into this first block. For a single column, 1 <= 0.5 is
                    ' false, but k = 1 still qualifies.
                    If k <= ImpositionState.ProcessedPageCount / 2 Or k = 1 Then

                        numerzestawu = numerzestawu + 1
                        ' Left edge of column k: margin plus crop offset plus (k - 1) cell widths,
                        ' then inset by NineCellOffsetsA. Example: margin 10, crop 5, width 100, k
                        ' = 2, inset 3 gives X = 118.
                        X = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + ImpositionState.NineCellOffsetsA(numerzestawu) + s_Przesun_Grupuj_SmallN_kar_NB

                        ' Top ticks start at the top margin plus the gripper clearance and extend
                        ' downward by the GD length.
                        Y = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, (Y) * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        ' The optional centre tick is drawn only next to the column's left-edge
                        ' ticks, shifted right by half of przesunOs_p_X.
                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New Line((X + przesunOs_p_X / 2) * SettingsExporter.UnitScale, (Y) * SettingsExporter.UnitScale, (X + przesunOs_p_X / 2) * SettingsExporter.UnitScale, (Y + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        ' The bottom tick uses NineCellOffsetsB, so its inset can differ from the
                        ' top tick in the same column.
                        X = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + ImpositionState.NineCellOffsetsB(numerzestawu) + s_Przesun_Grupuj_SmallN_kar_NB

                        ' Bottom ticks are placed so that they end exactly at top margin +
                        ' PaperHeightAdjust - MinimumMarginX. Example: 10 + 300 - 5 with length 4
                        ' gives Y = 301, and the line runs from 301 to 305.
                        Y = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)

                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, (Y) * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New Line((X + przesunOs_p_X / 2) * SettingsExporter.UnitScale, (Y) * SettingsExporter.UnitScale, (X + przesunOs_p_X / 2) * SettingsExporter.UnitScale, (Y + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        ' The second index of this column is used for its right edge.
                        numerzestawu = numerzestawu + 1

                        ' Right edge of column k: margin plus crop offset plus k cell widths,
                        ' minus the inset. Because the inset is subtracted, the tick is pulled
                        ' back into the cell. No centre tick is drawn here.
                        X = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth - ImpositionState.NineCellOffsetsA(numerzestawu) + s_Przesun_Grupuj_SmallN_kar_NB
                        Y = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, (Y) * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        X = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth - ImpositionState.NineCellOffsetsB(numerzestawu) + s_Przesun_Grupuj_SmallN_kar_NB
                        Y = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)
                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, (Y) * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                    End If


                    ' Columns in the second half get the same four edge ticks and centre ticks as
                    ' the first half. They differ only through the shift chosen earlier in this
                    ' iteration.
                    If k > ImpositionState.ProcessedPageCount / 2 And k > 1 Then

                        numerzestawu = numerzestawu + 1

                        X = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + ImpositionState.NineCellOffsetsA(numerzestawu) + s_Przesun_Grupuj_SmallN_kar_NB
                        Y = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, (Y) * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New Line((X + przesunOs_p_X / 2) * SettingsExporter.UnitScale, (Y) * SettingsExporter.UnitScale, (X + przesunOs_p_X / 2) * SettingsExporter.UnitScale, (Y + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        X = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + ImpositionState.NineCellOffsetsB(numerzestawu) + s_Przesun_Grupuj_SmallN_kar_NB
                        Y = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)
                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, (Y) * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New Line((X + przesunOs_p_X / 2) * SettingsExporter.UnitScale, (Y) * SettingsExporter.UnitScale, (X + przesunOs_p_X / 2) * SettingsExporter.UnitScale, (Y + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        numerzestawu = numerzestawu + 1

                        X = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth - ImpositionState.NineCellOffsetsA(numerzestawu) + s_Przesun_Grupuj_SmallN_kar_NB
                        Y = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, (Y) * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        X = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth - ImpositionState.NineCellOffsetsB(numerzestawu) + s_Przesun_Grupuj_SmallN_kar_NB
                        Y = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)
                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, (Y) * SettingsExporter.UnitScale, X * SettingsExporter.UnitScale, (Y + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                    End If

                Next
            End If

            ' Row marks restart the offset index at 1, so StripOffsets and NineCellOffsetsC are
            ' indexed independently of the column arrays.
            numerzestawu = 0

            ' A horizontal tick length of zero or less skips every row mark.
            If Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value > 0 Then


                For i = 1 To ImpositionState.RemainingPageCount

                    ' The rows are split into halves in the same way as the columns. Here,
                    ' however, the second half is moved down by SettingsExporter.StripHeightLimit
                    ' rather than by a horizontal shift.
                    If i <= ImpositionState.RemainingPageCount / 2 Or i = 1 Then
                        numerzestawu = numerzestawu + 1
                        ' Top edge of row i: top margin plus ExtraOffsetTop plus (i - 1) cell
                        ' heights, plus the left-side inset from StripOffsets. Example: margin 10,
                        ' extra 8, height 50, i = 2, inset 2 gives Y = 70.
                        Y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight + ImpositionState.StripOffsets(numerzestawu)
                        ' Left-side ticks start at ScaleX from the left margin and run rightward
                        ' by the LP length.
                        X = My.Settings.MarginesLewy + ImpositionState.ScaleX

                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then

                            ' The optional centre tick sits half of przesunOs_p_Y below the row's
                            ' top edge. Like the column centre ticks, it is drawn only next to the
                            ' near-edge ticks.
                            ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, (Y + przesunOs_p_Y / 2) * SettingsExporter.UnitScale, (X + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (Y + przesunOs_p_Y / 2) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        ' The right-side tick of the same row edge takes its inset from
                        ' NineCellOffsetsC, so its height can differ from the left-side tick.
                        Y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight + ImpositionState.NineCellOffsetsC(numerzestawu)
                        ' Right-side ticks are placed so that they end exactly at left margin +
                        ' PaperWidthAdjust - ScaleX.
                        X = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)
                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, (Y + przesunOs_p_Y / 2) * SettingsExporter.UnitScale, (X + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (Y + przesunOs_p_Y / 2) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        numerzestawu = numerzestawu + 1
                        ' Bottom edge of row i is i cell heights down, minus the inset, which
                        ' pulls the tick back into the cell. No centre ticks are drawn for bottom
                        ' edges.
                        Y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight - ImpositionState.StripOffsets(numerzestawu)
                        X = My.Settings.MarginesLewy + ImpositionState.ScaleX

                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        Y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight - ImpositionState.NineCellOffsetsC(numerzestawu)
                        X = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)
                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                    End If


                    ' This block draws the same ticks as the first-half rows, with
                    ' StripHeightLimit added to every Y. The effect is that all of the lower half
                    ' is pushed down by that gap.
                    If i > ImpositionState.RemainingPageCount / 2 And i > 1 Then
                        numerzestawu = numerzestawu + 1
                        Y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight + ImpositionState.StripOffsets(numerzestawu) + SettingsExporter.StripHeightLimit
                        X = My.Settings.MarginesLewy + ImpositionState.ScaleX

                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then

                            ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, (Y + przesunOs_p_Y / 2) * SettingsExporter.UnitScale, (X + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (Y + przesunOs_p_Y / 2) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        Y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight + ImpositionState.NineCellOffsetsC(numerzestawu) + SettingsExporter.StripHeightLimit
                        X = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)
                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, (Y + przesunOs_p_Y / 2) * SettingsExporter.UnitScale, (X + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (Y + przesunOs_p_Y / 2) * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        numerzestawu = numerzestawu + 1
                        ' The bottom-edge ticks of shifted rows also carry StripHeightLimit, so
                        ' each of these rows keeps its full StripHeight between its top and bottom
                        ' ticks.
                        Y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight - ImpositionState.StripOffsets(numerzestawu) + SettingsExporter.StripHeightLimit
                        X = My.Settings.MarginesLewy + ImpositionState.ScaleX

                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        Y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight - ImpositionState.NineCellOffsetsC(numerzestawu) + SettingsExporter.StripHeightLimit
                        X = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)
                        ImpositionState.SourcePage.Elements.Add(New Line(X * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, (X + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, Y * SettingsExporter.UnitScale, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                    End If

                Next

            End If


        End If

    End Sub

End Class
End Namespace
