' Computes where one page lands on a virtual imposition sheet and how large its placed content is,
' then starts the simulation drawing. The method reads cell sizes and offsets from ImpositionState
' and bleed and net sizes from controls on Form_Glowna. When a file path is given, it also reads
' per-page values from row Strona - 1 of DGW_ListaPlikowM. It writes content sizes back into
' ImpositionState and gap sizes into SettingsExporter, and picks a safety-margin shift for cells
' on an outer edge or cut line. It then sets _pageAnchorX and _pageAnchorY before calling
' NarysujSymulacjeMvirt, and nearly every branch keys on the rotation, which swaps which cell
' dimension and which bleed belongs to each axis.
Imports SettingsExport
Imports App.Geometry
Imports Imposition

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Strona is the 1-based page number, used both for odd/even parity and as grid row Strona - 1.
    ''' wiersz and kolumna are 1-based cell positions, because the anchors multiply by (wiersz - 1)
    ''' and (kolumna - 1). obrot is in degrees, and KompletM is only passed on to the drawing call.
    ''' </summary>
    Public Sub Umiesc_Strone_Na_arkuszu_Mvirt(ByVal Strona As Integer, ByVal plik_pdf As String, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal obrot As Integer, ByVal KompletM As Integer)

        'Głowne określenie rozmiarów i marginesów
        Dim marginesGx1 As Single = ImpositionState.CropOffsetLeft
        ' marginesGx1 and marginesGy1 are added to every anchor below, before the My.Settings
        ' margins and the unit scaling.
        Dim marginesGy1 As Single = ImpositionState.ExtraOffsetTop
        ' The four bleeds are read crosswise from the controls: SpadWewSz_m from NUD_Sw_m,
        ' SpadWewSg_m from NUD_Sz_m, SpadWewO_m from NUD_Sg_m and SpadWewP_m from NUD_Sd_m. Keep
        ' this mapping in mind when comparing them with the NUD sums used for the gaps further
        ' down.
        Dim SpadWewSz_m As Single = CSng(Form_Glowna.NUD_Sw_m.Value)
        Dim SpadWewSg_m As Single = CSng(Form_Glowna.NUD_Sz_m.Value)
        Dim SpadWewO_m As Single = CSng(Form_Glowna.NUD_Sg_m.Value)
        Dim SpadWewP_m As Single = CSng(Form_Glowna.NUD_Sd_m.Value)

        ' Cell size on the sheet; both stay 0 when the rotation is not 0, 90, 180 or 270.
        Dim StronaSZ_m As Single = 0
        Dim StronaWY_m As Single = 0
        ' obrot2 stays 0 whenever a real file path is given, so the content-size branches below
        ' treat file pages as unrotated; only the no-file path copies the real rotation into it.
        Dim obrot2 As Integer = 0

        ' This subtracts only once: 450 becomes 90, but 720 stays out of range. The checks below
        ' match only 0, 90, 180 and 270. For any other value, _pageAnchorX and _pageAnchorY keep
        ' whatever they held before.
        If obrot >= 360 Then obrot = obrot - 360

        'poprawiam rozmar strony dla ramki (znacznikow bigowania)
        If obrot = 0 Or obrot = 180 Then
            StronaSZ_m = ImpositionState.GuideOffsetG
            StronaWY_m = ImpositionState.GuideOffsetH
        End If
        ' A quarter turn swaps the guide offsets, so the cell width comes from GuideOffsetH and
        ' its height from GuideOffsetG.
        If obrot = 90 Or obrot = 270 Then
            StronaSZ_m = ImpositionState.GuideOffsetH
            StronaWY_m = ImpositionState.GuideOffsetG
        End If

        'ściezka jest dla znacznikow wiec ja wykorzystam ( wstawianie aktualnego formatu jako tła strony )
        If plik_pdf <> "" And plik_pdf <> "null" Then
            ' The text "null" does not enter this branch; it falls to the Else below but is
            ' excluded from the frame-only override further down, so it keeps the net-plus-bleed
            ' gaps.
            Dim arkWielokrotnoscM = CInt(Val(Form_Glowna.DGW_ListaPlikowM.Item(1, Strona - 1).Value))
            SettingsExporter.WidthMm = Form_Glowna.DGW_ListaPlikowM.Item(12, Strona - 1).Value
            SettingsExporter.HeightMm = Form_Glowna.DGW_ListaPlikowM.Item(13, Strona - 1).Value
            SettingsExporter.MarginBottom = Form_Glowna.DGW_ListaPlikowM.Item(14, Strona - 1).Value
            SettingsExporter.MarginRight = Form_Glowna.DGW_ListaPlikowM.Item(15, Strona - 1).Value
            ' Each gap is the grid value plus both bleeds on that axis; for example, 210 + 3 + 3
            ' gives 216.
            SettingsExporter.ColumnGap = Form_Glowna.DGW_ListaPlikowM.Item(3, Strona - 1).Value + SpadWewSz_m + SpadWewSg_m
            SettingsExporter.RowGap = Form_Glowna.DGW_ListaPlikowM.Item(4, Strona - 1).Value + SpadWewO_m + SpadWewP_m
        Else
            obrot2 = obrot


            If obrot = 90 Or obrot = 270 Then

                ' On a quarter turn the page's horizontal net size runs along the row direction,
                ' so RowGap takes the horizontal net size plus the side bleeds and ColumnGap takes
                ' the vertical one.
                SettingsExporter.RowGap = CSng(Form_Glowna.NUD_HNetto_m.Value + Form_Glowna.NUD_Sz_m.Value + Form_Glowna.NUD_Sw_m.Value)
                SettingsExporter.ColumnGap = CSng(Form_Glowna.NUD_VNetto_m.Value + Form_Glowna.NUD_Sg_m.Value + Form_Glowna.NUD_Sd_m.Value)

            Else

                SettingsExporter.RowGap = CSng(Form_Glowna.NUD_VNetto_m.Value + Form_Glowna.NUD_Sg_m.Value + Form_Glowna.NUD_Sd_m.Value)
                SettingsExporter.ColumnGap = CSng(Form_Glowna.NUD_HNetto_m.Value + Form_Glowna.NUD_Sz_m.Value + Form_Glowna.NUD_Sw_m.Value)


            End If

            'przetwarzam na float poniewaz float nie przetwarza znaczników stron
            SettingsExporter.WidthMm = 0
            ' With no file the content sizes start from zero, so the size formulas below reduce to
            ' the bleed, surplus and SpadReduk terms.
            SettingsExporter.HeightMm = 0
            SettingsExporter.MarginBottom = 0
            SettingsExporter.MarginRight = 0

        End If

        'wykorzystuje w celu korekty położenia arkusza na froncie do środka zewnętrzny
        Dim sSGr_IX As Single = 0
        Dim sSGp_IY As Single = 0

        Dim SpadReduk As Single = 0
        ' SpadReduk is nonzero only when one of the three binding modes is on,
        ' ButtonX_ZnacznikiRedukcja is checked and sb_MetodaKadrowanie is true below; otherwise it
        ' is 0 and drops out of every size formula.
        If (Form_Glowna.BI_ZeszytowaAWA.Checked Or Form_Glowna.BI_ZeszytowaANA.Checked Or Form_Glowna.BI_4Powielone.Checked) Then
            If Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked Then
                ' ReductionOffsets takes the page number, so each page can get its own value.
                SpadReduk = LayoutCalculator.ReductionOffsets(Strona)
            Else
                SpadReduk = 0
            End If
        Else
            SpadReduk = 0
        End If

        If Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = True Then
        Else
            SpadReduk = 0
        End If

        ' For unrotated content, odd and even pages mirror each other. They swap which of
        ' SpadWewSz_m and SpadWewSg_m trims the width and which trims the height, and they flip
        ' the sign of SpadReduk, so facing pages shift in opposite directions.
        If obrot2 = 0 Then

            If Strona Mod 2 = 1 Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - SpadWewSz_m + SpadReduk
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - SpadWewSg_m - SpadReduk
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - SpadWewO_m
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - SpadWewP_m
                ' When the gap is wider than the cell's guide offset, half the surplus is added
                ' back to both sizes; for example, ColumnGap 216 with GuideOffsetG 210 adds 3.
                If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then
                    ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 - SpadWewSz_m + SpadReduk
                    ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 - SpadWewSg_m - SpadReduk
                End If
                If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then
                    ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 - SpadWewO_m
                    ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 - SpadWewP_m
                End If
            End If

            If Strona Mod 2 = 0 Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - SpadWewSg_m - SpadReduk
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - SpadWewSz_m + SpadReduk
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - SpadWewO_m
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - SpadWewP_m
                If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then
                    ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 - SpadWewSg_m - SpadReduk
                    ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 - SpadWewSz_m + SpadReduk
                End If
                If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then
                    ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 - SpadWewO_m
                    ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 - SpadWewP_m
                End If
            End If

            ' sSGr_IX and sSGp_IY hold the same half surplus for the anchor formulas; each stays 0
            ' when its gap fits within the cell.
            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then
                sSGr_IX = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2
            Else
                sSGr_IX = 0
            End If

            If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then
                sSGp_IY = (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2
            Else
                sSGp_IY = 0
            End If

        End If

        ' At 270 degrees the gaps are compared with the swapped guide offsets, RowGap against
        ' GuideOffsetG and ColumnGap against GuideOffsetH. Here the side bleeds and SpadReduk trim
        ' the PdfPage sizes, while the top and bottom bleeds trim the Document sizes.
        If obrot2 = 270 Then
            ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - SpadWewSz_m + SpadReduk
            ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - SpadWewSg_m - SpadReduk
            ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - SpadWewP_m
            ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - SpadWewO_m

            If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 - SpadWewSz_m + SpadReduk
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 - SpadWewSg_m - SpadReduk
            End If
            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 - SpadWewP_m
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 - SpadWewO_m
            End If


            If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                sSGp_IY = (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2
            Else
                sSGp_IY = 0
            End If

            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                sSGr_IX = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2
            Else
                sSGr_IX = 0
            End If

        End If

        ' This mirrors the 270 case, with SpadWewSg_m and SpadWewSz_m swapped and the sign of
        ' SpadReduk reversed. An obrot2 of 180 has no block, so its ImpositionState sizes keep
        ' earlier values and both shifts stay 0.
        If obrot2 = 90 Then
            ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - SpadWewSg_m - SpadReduk
            ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - SpadWewSz_m + SpadReduk
            ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - SpadWewO_m
            ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - SpadWewP_m

            If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 - SpadWewSg_m - SpadReduk
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 - SpadWewSz_m + SpadReduk
            End If
            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 - SpadWewO_m
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 - SpadWewP_m
            End If

            If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                sSGp_IY = (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2
            Else
                sSGp_IY = 0
            End If

            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                sSGr_IX = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2
            Else
                sSGr_IX = 0
            End If

        End If

        'przypadek rysowania tylko ramki bez zdjecia na tle strony
        If plik_pdf = "" And plik_pdf <> "null" Then
            ' Frame-only case: making each gap equal to the cell size turns the centering terms
            ' such as (StronaSZ_m - ColumnGap) / 2 into zero in the anchor formulas.
            If obrot2 = 90 Or obrot2 = 270 Then
                SettingsExporter.RowGap = StronaSZ_m
                SettingsExporter.ColumnGap = StronaWY_m
            Else
                SettingsExporter.RowGap = StronaWY_m
                SettingsExporter.ColumnGap = StronaSZ_m
            End If
        End If

        'odległość marginesu bezpieczeństwa od krawędzi
        Dim odlPiWelg As Integer = 0

        Dim odlMargBezPi As Integer = 0

        ' Starts True so that the three checks below act as a running AND: the margin applies only
        ' when MarkOffsetMargin is positive and sb_Spad_Zewnetrzne is both on and enabled.
        Dim marginMargBezpieczenstwa As Boolean = True

        If marginMargBezpieczenstwa And ImpositionState.MarkOffsetMargin > 0 Then
            marginMargBezpieczenstwa = True
        Else
            marginMargBezpieczenstwa = False
        End If

        If (marginMargBezpieczenstwa) And Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Value Then
            marginMargBezpieczenstwa = True
        Else
            marginMargBezpieczenstwa = False
        End If

        If marginMargBezpieczenstwa And Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Enabled Then
            marginMargBezpieczenstwa = True
        Else
            marginMargBezpieczenstwa = False
        End If

        ' odlPiWelg shifts the anchor along the vertical axis and odlMargBezPi along the
        ' horizontal axis. Each is set to MarkOffsetMargin only for cells on an outer edge or a
        ' cut edge whose matching bleed is zero.
        If marginMargBezpieczenstwa = False Then
            odlPiWelg = 0
            odlMargBezPi = 0
        Else

            odlPiWelg = 0
            odlMargBezPi = 0

            ' These checks use obrot, not obrot2, so they also apply to file pages. When
            ' unrotated, the first row and the first column are the outer edges.
            If obrot = 0 Then
                If wiersz = 1 And SpadWewO_m = 0 Then
                    odlPiWelg = ImpositionState.MarkOffsetMargin
                End If
                If kolumna = 1 And SpadWewSg_m = 0 Then
                    odlMargBezPi = ImpositionState.MarkOffsetMargin
                End If

                'Gdy ustalona jest wycinka pionowa to spady pionowe sa podzielone na pół
                If SettingsExporter.IsLoadComplete And Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    ' The first column to the right of the vertical cut is CurrentMode / 2 + 1.
                    ' Because "/" yields a Double, CurrentMode 4 gives column 3, while an odd
                    ' count such as 3 gives 3.5 and no column matches.
                    If kolumna = ((LayoutCalculator.CurrentMode / 2) + 1) And SpadWewSg_m = 0 Then
                        odlMargBezPi = ImpositionState.MarkOffsetMargin
                    End If

                    ' In the stitched layouts matched by BlankCellText, the same column also
                    ' qualifies when SpadWewSz_m is zero instead of SpadWewSg_m.
                    If Form_Glowna.ButtonX_8.Checked And ImpositionState.BlankCellText = "S8_4strZaszyć" Then
                        If kolumna = ((LayoutCalculator.CurrentMode / 2) + 1) And SpadWewSz_m = 0 Then
                            odlMargBezPi = ImpositionState.MarkOffsetMargin
                        End If
                    End If

                    If Form_Glowna.ButtonX_4.Checked And ImpositionState.BlankCellText = "S4_2strZaszyć" Then
                        If kolumna = ((LayoutCalculator.CurrentMode / 2) + 1) And SpadWewSz_m = 0 Then
                            odlMargBezPi = ImpositionState.MarkOffsetMargin
                        End If
                    End If

                    If Form_Glowna.ButtonX_4.Checked And ImpositionState.BlankCellText = "S8_4strZaszyć" Then
                        If kolumna = ((LayoutCalculator.CurrentMode / 2) + 1) And SpadWewSz_m = 0 Then
                            odlMargBezPi = ImpositionState.MarkOffsetMargin
                        End If
                    End If

                End If


                'Gdy ustalona jest wycinka pozioma to spady pionowe sa podzielone na dwa
                If SettingsExporter.IsDirty And Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    ' The row below the horizontal cut is ColumnCount / 2 + 1, compared with
                    ' wiersz; the same Double rule applies, so an odd ColumnCount never matches.
                    If wiersz = (LayoutCalculator.ColumnCount / 2) + 1 And SpadWewO_m = 0 Then
                        odlPiWelg = ImpositionState.MarkOffsetMargin
                    End If
                End If
            End If

            ' Rotated by 180 degrees, the outer edges are the last row (ColumnCount) and the last
            ' column (CurrentMode). The cut cells sit on the near side of each cut, at CurrentMode
            ' / 2 and ColumnCount / 2.
            If obrot = 180 Then
                If wiersz = LayoutCalculator.ColumnCount And SpadWewO_m = 0 Then
                    odlPiWelg = ImpositionState.MarkOffsetMargin
                End If
                If kolumna = LayoutCalculator.CurrentMode And SpadWewSg_m = 0 Then
                    odlMargBezPi = ImpositionState.MarkOffsetMargin
                End If

                If SettingsExporter.IsLoadComplete And Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If kolumna = ((LayoutCalculator.CurrentMode / 2)) And SpadWewSg_m = 0 Then
                        odlMargBezPi = ImpositionState.MarkOffsetMargin
                    End If

                    If Form_Glowna.ButtonX_8.Checked And ImpositionState.BlankCellText = "S8_4strZaszyć" Then
                        If kolumna = ((LayoutCalculator.CurrentMode / 2)) And SpadWewSz_m = 0 Then
                            odlMargBezPi = ImpositionState.MarkOffsetMargin
                        End If
                    End If

                    If Form_Glowna.ButtonX_4.Checked And ImpositionState.BlankCellText = "S4_2strZaszyć" Then
                        If kolumna = ((LayoutCalculator.CurrentMode / 2)) And SpadWewSz_m = 0 Then
                            odlMargBezPi = ImpositionState.MarkOffsetMargin
                        End If
                    End If

                    If Form_Glowna.ButtonX_4.Checked And ImpositionState.BlankCellText = "S8_4strZaszyć" Then
                        If kolumna = ((LayoutCalculator.CurrentMode / 2)) And SpadWewSz_m = 0 Then
                            odlMargBezPi = ImpositionState.MarkOffsetMargin
                        End If
                    End If

                End If

                If SettingsExporter.IsDirty And Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If wiersz = (LayoutCalculator.ColumnCount / 2) And SpadWewO_m = 0 Then
                        odlPiWelg = ImpositionState.MarkOffsetMargin
                    End If
                End If
            End If

            ' At 90 degrees the axes swap: row 1 sets the horizontal shift against SpadWewSg_m,
            ' the last column sets the vertical shift against SpadWewO_m, and the cut checks also
            ' trade shifts.
            If obrot = 90 Then
                If wiersz = 1 And SpadWewSg_m = 0 Then
                    odlMargBezPi = ImpositionState.MarkOffsetMargin
                End If
                If kolumna = LayoutCalculator.CurrentMode And SpadWewO_m = 0 Then
                    odlPiWelg = ImpositionState.MarkOffsetMargin
                End If

                If SettingsExporter.IsLoadComplete And Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If kolumna = ((LayoutCalculator.CurrentMode / 2)) And SpadWewO_m = 0 Then
                        odlPiWelg = ImpositionState.MarkOffsetMargin
                    End If
                End If


                If SettingsExporter.IsDirty And Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If wiersz = (LayoutCalculator.ColumnCount / 2) + 1 And SpadWewSz_m = 0 Then
                        odlMargBezPi = ImpositionState.MarkOffsetMargin
                    End If
                End If

            End If

            ' At 270 degrees the last row sets the horizontal shift and column 1 sets the vertical
            ' shift. The cut cells are column CurrentMode / 2 + 1 and row ColumnCount / 2.
            If obrot = 270 Then
                If wiersz = LayoutCalculator.ColumnCount And SpadWewSg_m = 0 Then
                    odlMargBezPi = ImpositionState.MarkOffsetMargin
                End If
                If kolumna = 1 And SpadWewO_m = 0 Then
                    odlPiWelg = ImpositionState.MarkOffsetMargin
                End If

                ' Only this rotation tests row 1 against SpadWewSz_m for the ButtonX_4 stitched
                ' layout.
                If Form_Glowna.ButtonX_4.Checked And ImpositionState.BlankCellText = "S8_4strZaszyć" Then
                    If wiersz = 1 And SpadWewSz_m = 0 Then
                        odlMargBezPi = ImpositionState.MarkOffsetMargin
                    End If
                End If

                'Pion
                If SettingsExporter.IsLoadComplete And Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If kolumna = ((LayoutCalculator.CurrentMode / 2) + 1) And SpadWewO_m = 0 Then
                        odlPiWelg = ImpositionState.MarkOffsetMargin
                    End If
                End If

                'Poziom
                If SettingsExporter.IsDirty And Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If wiersz = (LayoutCalculator.ColumnCount / 2) And SpadWewSz_m = 0 Then
                        odlMargBezPi = ImpositionState.MarkOffsetMargin
                    End If
                End If

            End If
        End If

        'Prostopadłościan reprezentujący strone.
        If obrot = 0 Then

            ' The offset is the cell origin plus centering, the surplus shift and the safety
            ' margin. For example, StronaSZ_m 220, kolumna 2, marginesGx1 10, ColumnGap 216, with
            ' _gapShiftX and the rest at 0, gives 220 + 10 + 2 = 232.
            _pageAnchorX = StronaSZ_m * (kolumna - 1) + _gapShiftX + marginesGx1 + (StronaSZ_m - SettingsExporter.ColumnGap) / 2 + sSGr_IX - odlMargBezPi
            _pageAnchorY = StronaWY_m * (wiersz - 1) + _gapShiftY + marginesGy1 + (StronaWY_m - SettingsExporter.RowGap) / 2 + sSGp_IY - odlPiWelg

            ' The My.Settings sheet margins are added before scaling, in the same units as the
            ' cell sizes, and UnitScale then converts the whole sum.
            _pageAnchorX = (_pageAnchorX + My.Settings.MarginesLewy) * SettingsExporter.UnitScale
            _pageAnchorY = (_pageAnchorY + My.Settings.MarginesGorny) * SettingsExporter.UnitScale

        End If

        If obrot = 180 Then

            ' At 180 degrees the anchor moves to the far side of the content by adding the full
            ' gap, and the shift terms change sign. With StronaSZ_m 220, kolumna 1, marginesGx1
            ' 10, ColumnGap 216 and the other terms 0, X is 10 + 216 + 2 = 228, against 12 when
            ' unrotated.
            _pageAnchorX = StronaSZ_m * (kolumna - 1) + _gapShiftX + marginesGx1 + SettingsExporter.ColumnGap + (StronaSZ_m - SettingsExporter.ColumnGap) / 2 - sSGr_IX + odlMargBezPi
            _pageAnchorY = StronaWY_m * (wiersz - 1) + _gapShiftY + marginesGy1 + SettingsExporter.RowGap + (StronaWY_m - SettingsExporter.RowGap) / 2 - sSGp_IY + odlPiWelg

            _pageAnchorX = (_pageAnchorX + My.Settings.MarginesLewy) * SettingsExporter.UnitScale
            _pageAnchorY = (_pageAnchorY + My.Settings.MarginesGorny) * SettingsExporter.UnitScale

        End If

        If obrot = 270 Then

            ' At 270 degrees, X centres the RowGap span using sSGp_IY and odlPiWelg. Y adds the
            ' full ColumnGap, so the anchor sits at the far end of the turned content along the
            ' vertical axis.
            _pageAnchorX = StronaSZ_m * (kolumna - 1) + _gapShiftX + marginesGx1 + (StronaSZ_m - SettingsExporter.RowGap) / 2 + sSGp_IY - odlPiWelg
            _pageAnchorY = StronaWY_m * (wiersz - 1) + _gapShiftY + marginesGy1 + SettingsExporter.ColumnGap + (StronaWY_m - SettingsExporter.ColumnGap) / 2 - sSGr_IX + odlMargBezPi
            _pageAnchorX = (_pageAnchorX + My.Settings.MarginesLewy) * SettingsExporter.UnitScale
            _pageAnchorY = (_pageAnchorY + My.Settings.MarginesGorny) * SettingsExporter.UnitScale

        End If

        If obrot = 90 Then

            ' At 90 degrees the roles flip from 270: X adds the full RowGap and subtracts sSGp_IY,
            ' while Y centres the ColumnGap span and uses sSGr_IX.
            _pageAnchorX = StronaSZ_m * (kolumna - 1) + _gapShiftX + marginesGx1 + SettingsExporter.RowGap + (StronaSZ_m - SettingsExporter.RowGap) / 2 - sSGp_IY + odlPiWelg
            _pageAnchorY = StronaWY_m * (wiersz - 1) + _gapShiftY + marginesGy1 + (StronaWY_m - SettingsExporter.ColumnGap) / 2 + sSGr_IX - odlMargBezPi

            _pageAnchorX = (_pageAnchorX + My.Settings.MarginesLewy) * SettingsExporter.UnitScale
            _pageAnchorY = (_pageAnchorY + My.Settings.MarginesGorny) * SettingsExporter.UnitScale

        End If
        'KLON DLA CELÓW WYDAJNOŚCIOWYCH
        If Form_Glowna.ButtonX_ZnacznikiCrop.Checked Then
            Dim AppyTrimBox As Single = CSng(Znaczniki_Crop.nud_CropTrimBox.Value)
        End If
        Dim obrot3 As Integer = obrot
        If obrot3 >= 360 Then obrot3 = obrot3 - 360

        'rysowaniesymulacji
        NarysujSymulacjeMvirt(wiersz, kolumna, obrot, KompletM, aktualna)

    End Sub


End Class
End Namespace
