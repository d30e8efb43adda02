' Adds net (trim) cut markers as DynamicPDF Line elements to ImpositionState.SourcePage, laid out
' over a grid of ProcessedPageCount columns and RemainingPageCount rows taken from the shared
' ImpositionState. When the Vertical source tab is active, it first overwrites the strip size and
' grid counts in ImpositionState, and those values stay changed for later callers. Drawing then
' runs in three passes, gated by controls on Form_Glowna and Znaczniki_Netto: column ticks at the
' top and bottom margins, row ticks at the left and right margins, and L-shaped corners for each
' cell. Every coordinate is built in layout units and multiplied by SettingsExporter.UnitScale
' only when a Line is created, while line thickness is passed unscaled.
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    'Nanoszenie znaczników przecięcia netto 
    Sub RysujZnacznikiNetto_Kreator(ByVal Strona_p_n As Integer)
        'Nanoszenie znaczników przecięcia netto 
        Dim x1 As Single
        Dim y1 As Single
        Dim i, k As Integer
        ' Spacing between a main tick and its optional centre companion.
        ' MnoznikZnacznikowDlugosc_N shifts column centre lines along x, and
        ' MnoznikZnacznikowDlugosc_N_P shifts row centre lines along y, each by half its value.
        ' Both stay 0 outside the Vertical tab, so there the centre lines fall on the main ticks.
        Dim MnoznikZnacznikowDlugosc_N As Single = 0
        Dim MnoznikZnacznikowDlugosc_N_P As Single = 0


        'zmiana parametrów dla pomieniętych stron
        If SettingsExporter.ActiveSourceTab = "Vertical" Then
            ' The Vertical tab swaps in its own strip width and height. The column, row and corner
            ' loops below all read StripWidth and StripHeight, so this assignment must come before
            ' any drawing. It writes to shared state and is not undone at the end.
            ImpositionState.StripWidth = ImpositionState.GuideOffsetG
            ImpositionState.StripHeight = ImpositionState.GuideOffsetH

            ' Column centre spacing comes from the horizontal net value and row spacing from the
            ' vertical one, and preview mode swaps the two. Example: HNetto 90 and VNetto 60 give
            ' 90 and 60 normally, but 60 and 90 in preview.
            MnoznikZnacznikowDlugosc_N = Convert.ToSingle(Form_Glowna.NUD_HNetto_i.Value)
            MnoznikZnacznikowDlugosc_N_P = Convert.ToSingle(Form_Glowna.NUD_VNetto_i.Value)
            If SettingsExporter.IsPreviewMode Then
                MnoznikZnacznikowDlugosc_N = Convert.ToSingle(Form_Glowna.NUD_VNetto_i.Value)
                MnoznikZnacznikowDlugosc_N_P = Convert.ToSingle(Form_Glowna.NUD_HNetto_i.Value)
            End If

            ' These become the column count and row count for every loop below. Outside Vertical,
            ' both keep whatever values ImpositionState already held when the method was called.
            ImpositionState.ProcessedPageCount = ImpositionState.PlateSequenceNumber
            ImpositionState.RemainingPageCount = ImpositionState.StackCount

        End If


        ' Extra x shift for columns in the right half of a Vertical layout. It starts at 0, and
        ' only Vertical code changes it, so non-Vertical layouts are never shifted.
        Dim DodatkowaOdleglosc_N As Single = 0


        ' Nothing is drawn unless the net markers button is checked. The Vertical parameter
        ' changes above take effect either way.
        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked Then
            ' Running index into odstep_i_Nk_IN_POCZ and NineCellWidthsB. It grows by two per
            ' column: the odd entry serves the column's left edge and the even entry its right
            ' edge. Both tables therefore need entries up to 2 * ProcessedPageCount. Example:
            ' column 1 uses 1 and 2, and column 3 uses 5 and 6.
            Dim odstep_i_Nk_IN_N As Integer = 0

            'Znaczniki Netto Kolumny
            If Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value > 0 Then

                ' Column ticks are skipped when their length is 0. Each column gets four vertical
                ' ticks of that length at its left and right edges: one hanging from MarginesGorny
                ' + GripperClearance, and one ending at MarginesGorny + PaperHeightAdjust -
                ' MinimumMarginX.
                For k = 1 To ImpositionState.ProcessedPageCount
                    ' The half split uses floating division, so with an odd count the middle
                    ' column falls in the right half. Example: with 4 columns, k = 1 and 2 get 0
                    ' and k = 3 and 4 get XPosition. With 3 columns the half is 1.5, so only k = 1
                    ' gets 0.
                    If SettingsExporter.ActiveSourceTab = "Vertical" Then
                        If SettingsExporter.XPosition > 0 Then
                            If k <= ImpositionState.ProcessedPageCount / 2 Then
                                DodatkowaOdleglosc_N = 0
                            End If
                            If k > ImpositionState.ProcessedPageCount / 2 Then
                                DodatkowaOdleglosc_N = SettingsExporter.XPosition
                            End If

                        Else
                            DodatkowaOdleglosc_N = 0
                        End If

                    End If

                    'rysowanie gornich znaczniko
                    If k <= ImpositionState.ProcessedPageCount / 2 Or k = 1 Then
                        ' This branch takes the left half, plus column 1 even when it is the only
                        ' column. The second-half test excludes column 1 through k > 1, so every
                        ' column lands in exactly one branch. Both branches use the same formulas,
                        ' so the half only matters through DodatkowaOdleglosc_N.
                        odstep_i_Nk_IN_N += 1
                        ' Left edge of the column: the column start (k - 1) * StripWidth plus the
                        ' odd inset from odstep_i_Nk_IN_POCZ for the top tick.
                        x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + ImpositionState.odstep_i_Nk_IN_POCZ(odstep_i_Nk_IN_N) + DodatkowaOdleglosc_N
                        y1 = My.Settings.MarginesGorny + ImpositionState.GripperClearance

                        ' Start and end points are multiplied by UnitScale, but the thickness from
                        ' nud_ZnacznikiNettoGrubosc is not. The tick runs from y1 to y1 plus the
                        ' GD length.
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, (y1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        ' Optional centre companion, shifted along x by half of
                        ' MnoznikZnacznikowDlugosc_N. Only left-edge ticks get one.
                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((x1 + MnoznikZnacznikowDlugosc_N / 2) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + MnoznikZnacznikowDlugosc_N / 2) * SettingsExporter.UnitScale, (y1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        ' The bottom tick of the same edge takes its inset from NineCellWidthsB,
                        ' so top and bottom insets can differ. y is chosen so the tick ends
                        ' exactly at MarginesGorny + PaperHeightAdjust - MinimumMarginX.
                        x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + ImpositionState.NineCellWidthsB(odstep_i_Nk_IN_N) + DodatkowaOdleglosc_N
                        y1 = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)

                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, (y1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((x1 + MnoznikZnacznikowDlugosc_N / 2) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + MnoznikZnacznikowDlugosc_N / 2) * SettingsExporter.UnitScale, (y1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        'rysowanie dolnych znaczników
                        odstep_i_Nk_IN_N += 1
                        ' Right edge: measured back from the column end k * StripWidth by the even
                        ' inset, with no centre companion. Example: StripWidth 100, k = 2 and
                        ' inset 3 place the tick 197 units past MarginesLewy + CropOffsetLeft,
                        ' before any XPosition shift.
                        x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth - ImpositionState.odstep_i_Nk_IN_POCZ(odstep_i_Nk_IN_N) + DodatkowaOdleglosc_N
                        y1 = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, (y1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        ' Bottom tick of the right edge, inset by NineCellWidthsB with the same
                        ' even index.
                        x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth - ImpositionState.NineCellWidthsB(odstep_i_Nk_IN_N) + DodatkowaOdleglosc_N
                        y1 = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, (y1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                    End If

                    'rysowanie znaczników dla drugiej połowy kolumn
                    If k > ImpositionState.ProcessedPageCount / 2 And k > 1 Then
                        odstep_i_Nk_IN_N += 1
                        x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + ImpositionState.odstep_i_Nk_IN_POCZ(odstep_i_Nk_IN_N) + DodatkowaOdleglosc_N
                        y1 = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, (y1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((x1 + MnoznikZnacznikowDlugosc_N / 2) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + MnoznikZnacznikowDlugosc_N / 2) * SettingsExporter.UnitScale, (y1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        ' Bottom tick of the left edge, using NineCellWidthsB with the same odd
                        ' index as the top tick above.
                        x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + ImpositionState.NineCellWidthsB(odstep_i_Nk_IN_N) + DodatkowaOdleglosc_N
                        y1 = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, (y1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((x1 + MnoznikZnacznikowDlugosc_N / 2) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + MnoznikZnacznikowDlugosc_N / 2) * SettingsExporter.UnitScale, (y1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        'rysowanie dolnych znaczników
                        odstep_i_Nk_IN_N += 1
                        ' The index has moved to the even entry, which serves this column's right
                        ' edge.
                        x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth - ImpositionState.odstep_i_Nk_IN_POCZ(odstep_i_Nk_IN_N) + DodatkowaOdleglosc_N
                        y1 = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, (y1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth - ImpositionState.NineCellWidthsB(odstep_i_Nk_IN_N) + DodatkowaOdleglosc_N
                        y1 = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, (y1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                    End If
                Next k
            End If
            'Znaczniki Netto wiersze

            Dim odstep_i_Nw_IN_N As Integer = 0

            ' Row ticks are skipped when their length is 0. Each row gets horizontal ticks at its
            ' top and bottom edges: one starting at MarginesLewy + ScaleX and one ending at
            ' MarginesLewy + PaperWidthAdjust - ScaleX. odstep_i_Nw_IN_N indexes FiveCellWidths
            ' for left ticks and NineCellWidthsC for right ticks, odd for the top edge and even
            ' for the bottom. Both tables therefore need entries up to 2 * RemainingPageCount.
            If Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value > 0 Then

                ' Same half split as the columns. With 5 rows the half is 2.5, so rows 1 and 2
                ' take the first branch and rows 3 to 5 the second. A single row always takes the
                ' first branch.
                For i = 1 To ImpositionState.RemainingPageCount
                    'rysowanie srodkowych znaczników

                    If i <= ImpositionState.RemainingPageCount / 2 Or i = 1 Then
                        ' Top edge of row i: the row start (i - 1) * StripHeight plus the odd
                        ' FiveCellWidths inset, measured from MarginesGorny + ExtraOffsetTop.
                        odstep_i_Nw_IN_N += 1
                        y1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight + ImpositionState.FiveCellWidths(odstep_i_Nw_IN_N)
                        x1 = My.Settings.MarginesLewy + ImpositionState.ScaleX
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        ' The centre companion sits half of MnoznikZnacznikowDlugosc_N_P along y
                        ' from the tick. Only top-edge ticks get one.
                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, (y1 + MnoznikZnacznikowDlugosc_N_P / 2) * SettingsExporter.UnitScale, (x1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (y1 + MnoznikZnacznikowDlugosc_N_P / 2) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If
                        'rysowanie prawych znacznikow
                        y1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight + ImpositionState.NineCellWidthsC(odstep_i_Nw_IN_N)
                        ' The right tick starts one LP length before the right limit, so it ends
                        ' exactly at MarginesLewy + PaperWidthAdjust - ScaleX.
                        x1 = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, (y1 + MnoznikZnacznikowDlugosc_N_P / 2) * SettingsExporter.UnitScale, (x1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (y1 + MnoznikZnacznikowDlugosc_N_P / 2) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        ' Bottom edge of row i, measured back from i * StripHeight by the even
                        ' inset. Bottom ticks have no centre companions.
                        odstep_i_Nw_IN_N += 1
                        y1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight - ImpositionState.FiveCellWidths(odstep_i_Nw_IN_N)
                        x1 = My.Settings.MarginesLewy + ImpositionState.ScaleX
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        y1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight - ImpositionState.NineCellWidthsC(odstep_i_Nw_IN_N)
                        x1 = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                    End If


                    'ta część jest odpowiedzialna za narysowanie znacznikow w drugiej poloniwe bloku , z przeciwnej strony niż zaczynają się dla pierwszej polowioy kolumny
                    If i > ImpositionState.RemainingPageCount / 2 And i > 1 Then
                        odstep_i_Nw_IN_N += 1
                        y1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight + ImpositionState.FiveCellWidths(odstep_i_Nw_IN_N) + SettingsExporter.StripHeightLimit
                        x1 = My.Settings.MarginesLewy + ImpositionState.ScaleX
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, (y1 + MnoznikZnacznikowDlugosc_N_P / 2) * SettingsExporter.UnitScale, (x1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (y1 + MnoznikZnacznikowDlugosc_N_P / 2) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        ' Right tick of the top edge, inset by NineCellWidthsC and carrying the
                        ' same StripHeightLimit shift.
                        y1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight + ImpositionState.NineCellWidthsC(odstep_i_Nw_IN_N) + SettingsExporter.StripHeightLimit
                        x1 = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        If Znaczniki_Netto.SwitchNettoCenter.Value = True Then
                            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, (y1 + MnoznikZnacznikowDlugosc_N_P / 2) * SettingsExporter.UnitScale, (x1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (y1 + MnoznikZnacznikowDlugosc_N_P / 2) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        End If

                        ' Bottom edge of a second-half row, also shifted by StripHeightLimit.
                        odstep_i_Nw_IN_N += 1
                        y1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight - ImpositionState.FiveCellWidths(odstep_i_Nw_IN_N) + SettingsExporter.StripHeightLimit
                        x1 = My.Settings.MarginesLewy + ImpositionState.ScaleX
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        y1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight - ImpositionState.NineCellWidthsC(odstep_i_Nw_IN_N) + SettingsExporter.StripHeightLimit
                        x1 = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                    End If

                Next i

            End If


            'Rysowainie netto dla linii na naroznikach
            DodatkowaOdleglosc_N = 0
            ' Corners are drawn only when the corners switch is on and the Vertical tab is active,
            ' and they are drawn for every cell of the grid, not only the outer edge. Because of
            ' this condition, the Vertical test inside the loop always passes, so the XPosition
            ' shift is recomputed per column exactly as in the column pass.
            If Znaczniki_Netto.SwitchNettoCorners.Value And SettingsExporter.ActiveSourceTab = "Vertical" Then

                ' The outer loop walks columns and the inner loop walks rows. Each cell gets four
                ' L-shaped corners whose arms are 2 layout units long before scaling, and both
                ' arms point into the cell.
                For k = 1 To ImpositionState.ProcessedPageCount
                    For i = 1 To ImpositionState.RemainingPageCount
                        If SettingsExporter.ActiveSourceTab = "Vertical" Then
                            If SettingsExporter.XPosition > 0 Then
                                If k <= ImpositionState.ProcessedPageCount / 2 Then
                                    DodatkowaOdleglosc_N = 0
                                End If
                                If k > ImpositionState.ProcessedPageCount / 2 Then
                                    DodatkowaOdleglosc_N = SettingsExporter.XPosition
                                End If
                            Else
                                DodatkowaOdleglosc_N = 0
                            End If

                        End If
                        ' Top-left corner. It starts from the cell origin, which includes
                        ' StripHeightLimit for every row, unlike the row ticks. It is then moved
                        ' inward by NineGridOffsetX looked up with (2k - 1, i) and NineGridOffsetY
                        ' looked up with (2i - 1, k).
                        x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + DodatkowaOdleglosc_N
                        y1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight + SettingsExporter.StripHeightLimit

                        x1 += ImpositionState.NineGridOffsetX(k * 2 - 1, i)
                        y1 += ImpositionState.NineGridOffsetY(i * 2 - 1, k)

                        ' Each arm is drawn twice: first in cmykWhite at double thickness, then in
                        ' LineColor at normal thickness. PDF elements paint in the order they are
                        ' added, so the coloured arm lands on top with a white border half its
                        ' thickness wide on each side. Reversing the order would hide the coloured
                        ' arm under the white one.
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + 2) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, (y1 + 2) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + 2) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, (y1 + 2) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        ' Top-right corner: measured back from the column end using the even
                        ' NineGridOffsetX entry. Its horizontal arm runs from x - 2 to x, so it
                        ' points back into the cell.
                        x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth + DodatkowaOdleglosc_N
                        y1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (i - 1) * ImpositionState.StripHeight + SettingsExporter.StripHeightLimit

                        x1 -= ImpositionState.NineGridOffsetX(k * 2, i)
                        y1 += ImpositionState.NineGridOffsetY(i * 2 - 1, k)

                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((x1 - 2) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, (y1 + 2) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((x1 - 2) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, (y1 + 2) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        ' Bottom-left corner: measured back from the row end i * StripHeight using
                        ' the even NineGridOffsetY entry. Its vertical arm runs from y - 2 to y.
                        x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + DodatkowaOdleglosc_N
                        y1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight + SettingsExporter.StripHeightLimit

                        x1 += ImpositionState.NineGridOffsetX(k * 2 - 1, i)
                        y1 -= ImpositionState.NineGridOffsetY(i * 2, k)

                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + 2) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, (y1 - 2) * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, (x1 + 2) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, (y1 - 2) * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                        ' Bottom-right corner: combines both even offsets, so both arms extend
                        ' back into the cell from its far corner.
                        x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + k * ImpositionState.StripWidth + DodatkowaOdleglosc_N
                        y1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + i * ImpositionState.StripHeight + SettingsExporter.StripHeightLimit

                        x1 -= ImpositionState.NineGridOffsetX(k * 2, i)
                        y1 -= ImpositionState.NineGridOffsetY(i * 2, k)

                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((x1 - 2) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, (y1 - 2) * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), cmykWhite))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((x1 - 2) * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x1 * SettingsExporter.UnitScale, (y1 - 2) * SettingsExporter.UnitScale, x1 * SettingsExporter.UnitScale, y1 * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

                    Next i
                Next k
            End If

        End If


    End Sub

End Class
End Namespace
