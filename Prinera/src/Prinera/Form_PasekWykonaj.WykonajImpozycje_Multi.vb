' Walks every cell of the imposition grid for one set, column by column and row by row, and places
' the page assigned to each occupied cell. For each cell it reads the layout calculator's two
' half-layout tables to get the index and the double-sided flag, and its contribution table to get
' the page number. It then works out the horizontal shift _gapShiftX and the vertical shift
' _gapShiftY from the group size, the main form's options, the layout mode, the set's binding cell
' and the selected brand. Finally it calls the real or the virtual placement routine with those
' values.
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' KompletM is passed on to both placement routines, and it is also the row read from
    ''' DataGridView_Skladka_M when the binding is looked up. The method returns early, closing the
    ''' form, as soon as the rotated state is seen.
    ''' </summary>
    Public Sub WykonajImpozycje_Multi(ByVal KompletM As Integer)
        Dim minindex As Integer
        ' Cleared once before the loops rather than per cell, so it starts empty for the whole
        ' grid of this set.
        _pageDescription = ""
        ' Both ranges start at 1, so a ColumnCount or CurrentMode of zero means no cell is visited
        ' and nothing is placed.
        For LiczbaKolumn = 1 To Imposition.LayoutCalculator.ColumnCount
            For LiczbaWierszy = 1 To Imposition.LayoutCalculator.CurrentMode
                ' The rotation flag is checked again for every cell. Once it is set, the form
                ' closes and no further cell is placed, including the remaining rows of the
                ' current column.
                If App.Geometry.ImpositionState.IsRotated Then
                    Me.Close()
                    Exit Sub
                End If
                ''LOKALIZACJA
                ''index
                minindex = Imposition.LayoutCalculator.HalfLayoutA(LiczbaWierszy, LiczbaKolumn)
                ''JOB
                If Imposition.LayoutCalculator.HalfLayoutB(LiczbaWierszy, LiczbaKolumn) <> Imposition.LayoutCalculator.HalfLayoutA(LiczbaWierszy, LiczbaKolumn) Then
                    ' The flag is shared and recomputed per cell, so after the loops it holds the
                    ' value from the last cell visited.
                    Imposition.LayoutCalculator.IsDoubleSidedOn = True
                Else
                    Imposition.LayoutCalculator.IsDoubleSidedOn = False
                End If
                ''PDF
                App.Geometry.ImpositionState.PagesPerSheet = Imposition.LayoutCalculator.ContributionTable(LiczbaWierszy, LiczbaKolumn)
                ' A contribution of zero or less marks an empty cell. Nothing is placed there, and
                ' both shift fields keep whatever values they held from the previous cell.
                If App.Geometry.ImpositionState.PagesPerSheet > 0 Then
                    ' Only group size 12 uses the mode, binding and brand rules below. Other sizes
                    ' take the exporter-based branch or get no horizontal shift.
                    If Imposition.LayoutCalculator.GroupSize = 12 Then
                        ' If any one of these five options is checked, the horizontal shift is
                        ' zero whatever the mode or binding.
                        If My.Forms.Form_Glowna.BI_4Powielone.Checked = True Or My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked = True Or My.Forms.Form_Glowna.BI_StronyPowielone.Checked = True Or My.Forms.Form_Glowna.BI_KlejonaANA.Checked = True Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                            _gapShiftX = 0
                            _gapShiftX = 0
                        Else
                            ' Mode and binding are compared against looked-up strings, so they
                            ' match only when the stored text equals the lookup result exactly.
                            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
                                ' If the binding matches none of the values tested here,
                                ' _gapShiftX is not assigned and keeps its value from the
                                ' previous cell.
                                If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), KompletM).Value) = StringTable.StringTable.LookupString(49008) Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), KompletM).Value) = StringTable.StringTable.LookupString(77364) Then
                                    ' Example with CurrentMode 4: rows 1 and 2 get 0 and rows 3
                                    ' and 4 get NUD_Odstep12, so the gap falls between the second
                                    ' and third rows.
                                    If LiczbaWierszy > 2 Then
                                        _gapShiftX = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                    End If
                                    If LiczbaWierszy <= 2 Then
                                        _gapShiftX = 0
                                    End If
                                End If
                                If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), KompletM).Value) = StringTable.StringTable.LookupString(49028) Then
                                    ' For this binding, brand B puts the gap after row 1 and brand
                                    ' C after row 2. If the brand is neither, _gapShiftX is left
                                    ' as the previous cell set it.
                                    If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                                        If LiczbaWierszy = 1 Then
                                            _gapShiftX = 0
                                        End If
                                        If LiczbaWierszy > 1 Then
                                            _gapShiftX = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                        End If
                                    End If
                                    If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                                        If LiczbaWierszy > 2 Then
                                            _gapShiftX = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                        End If
                                        If LiczbaWierszy <= 2 Then
                                            _gapShiftX = 0
                                        End If
                                    End If
                                End If
                            End If
                            ' This mode mirrors the first with the thresholds swapped. The first
                            ' binding group puts the gap after row 1, brand B after row 2 and
                            ' brand C after row 1.
                            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
                                If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), KompletM).Value) = StringTable.StringTable.LookupString(49008) Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), KompletM).Value) = StringTable.StringTable.LookupString(77364) Then
                                    If LiczbaWierszy = 1 Then
                                        _gapShiftX = 0
                                    End If
                                    If LiczbaWierszy > 1 Then
                                        _gapShiftX = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                    End If
                                End If
                                If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), KompletM).Value) = StringTable.StringTable.LookupString(49028) Then
                                    If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                                        If LiczbaWierszy > 2 Then
                                            _gapShiftX = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                        End If
                                        If LiczbaWierszy <= 2 Then
                                            _gapShiftX = 0
                                        End If
                                    End If
                                    If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                                        If LiczbaWierszy > 1 Then
                                            _gapShiftX = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                        End If
                                        If LiczbaWierszy = 1 Then
                                            _gapShiftX = 0
                                        End If
                                    End If
                                End If
                            End If
                            ' In any mode other than the two above, each binding tested here
                            ' yields no horizontal shift.
                            If Imposition.LayoutCalculator.Mode <> StringTable.StringTable.LookupString(76088) And Imposition.LayoutCalculator.Mode <> StringTable.StringTable.LookupString(76062) Then
                                If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), KompletM).Value) = StringTable.StringTable.LookupString(49028) Then
                                    If LiczbaWierszy > 2 Then
                                        _gapShiftX = 0
                                    End If
                                    If LiczbaWierszy <= 2 Then
                                        _gapShiftX = 0
                                    End If
                                End If
                                If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), KompletM).Value) = StringTable.StringTable.LookupString(49008) Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), KompletM).Value) = StringTable.StringTable.LookupString(77364) Then
                                    If LiczbaWierszy = 1 Then
                                        _gapShiftX = 0
                                    End If
                                    If LiczbaWierszy > 1 Then
                                        _gapShiftX = 0
                                    End If
                                End If
                            End If
                        End If
                    ElseIf SettingsExport.SettingsExporter.IsLoadComplete And SettingsExport.SettingsExporter.XPosition > 0 Then
                        ' Dividing by CurrentMode gives a Double. With CurrentMode 5 the limit is
                        ' 2.5, so rows 1 and 2 get 0 and rows 3 to 5 get XPosition. The two tests
                        ' cover every row between them.
                        If LiczbaWierszy <= Imposition.LayoutCalculator.CurrentMode / 2 Then
                            _gapShiftX = 0
                        End If
                        If LiczbaWierszy > Imposition.LayoutCalculator.CurrentMode / 2 Then
                            _gapShiftX = SettingsExport.SettingsExporter.XPosition
                        End If
                    Else
                        ' Neither group size 12 nor a loaded positive XPosition applies, so no
                        ' horizontal shift is used.
                        _gapShiftX = 0
                    End If
                    ' The vertical shift splits by columns, not rows. With ColumnCount 4, columns
                    ' 1 and 2 get 0 and columns 3 and 4 get StripHeightLimit. Without a dirty
                    ' exporter and a positive limit, every cell gets 0.
                    If SettingsExport.SettingsExporter.IsDirty And SettingsExport.SettingsExporter.StripHeightLimit > 0 Then
                        If LiczbaKolumn <= Imposition.LayoutCalculator.ColumnCount / 2 Then
                            _gapShiftY = 0
                        End If
                        If LiczbaKolumn > Imposition.LayoutCalculator.ColumnCount / 2 Then
                            _gapShiftY = SettingsExport.SettingsExporter.StripHeightLimit
                        End If
                    Else
                        _gapShiftY = 0
                    End If
                    ' With more than one row in the file list, the real placement routine is used.
                    ' Otherwise the virtual routine places the page.
                    If My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount > 1 Then
                        ' The page number is 1-based and the grid rows are 0-based, so page 3
                        ' reads row 2. A page number beyond the list's row count would index past
                        ' the grid. The column 6 text is passed on only when it is non-empty and
                        ' column 17 holds 0.
                        If My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(6, App.Geometry.ImpositionState.PagesPerSheet - 1).Value <> "" And My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(6, App.Geometry.ImpositionState.PagesPerSheet - 1).Value <> Nothing And My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(17, App.Geometry.ImpositionState.PagesPerSheet - 1).Value = 0 Then
                            Umiesc_Strone_Na_arkuszu_M(App.Geometry.ImpositionState.PagesPerSheet, My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(6, App.Geometry.ImpositionState.PagesPerSheet - 1).Value.ToString, LiczbaKolumn, LiczbaWierszy, minindex, KompletM)
                        Else
                            ' Any other case still places the page, but with an empty file name,
                            ' so the cell keeps its position and shifts.
                            Umiesc_Strone_Na_arkuszu_M(App.Geometry.ImpositionState.PagesPerSheet, "", LiczbaKolumn, LiczbaWierszy, minindex, KompletM)
                        End If
                    Else
                        ' The virtual routine always gets an empty file name and takes the same
                        ' page, column, row, index and set as the real one.
                        Umiesc_Strone_Na_arkuszu_Mvirt(App.Geometry.ImpositionState.PagesPerSheet, "", LiczbaKolumn, LiczbaWierszy, minindex, KompletM)
                    End If
                End If
            Next
        Next
    End Sub
End Class
End Namespace
