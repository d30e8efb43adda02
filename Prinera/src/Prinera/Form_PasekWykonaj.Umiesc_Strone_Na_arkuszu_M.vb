' Places one source page into one grid cell of the imposition sheet, then adds the page to the
' output or draws a simulation of it. First it reads the cell pitch and sheet offsets from
' ImpositionState. It reads per-file cut and gap values from the Form_Glowna file grid, or from
' the form's spin boxes when there is no usable file. From these it derives four clip distances,
' which it stores in ImpositionState, and the placement point, which it stores in
' _pageAnchorX/_pageAnchorY and _cellOriginX/_cellOriginY. A final branch either imports the page
' into ImpositionState.SourcePage or passes an ImportedPageArea to NarysujSymulacjeM or
' NarysujSymulacjeMMakieta. Because SettingsExporter and ImpositionState values are overwritten on
' every call, anything read from them afterwards describes the last page placed.
Imports System.IO
Imports ceTe.DynamicPDF.Merger
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Strona is a 1-based row number into DGW_ListaPlikowM and tabela, and its parity also picks
    ''' mirrored clip and shift formulas. wiersz and kolumna are the 1-based cell on the sheet grid.
    ''' obrot is the rotation in degrees. KompletM is passed through only to NarysujSymulacjeM. The
    ''' method returns nothing: its results are the updated shared fields and whatever element or
    ''' simulation it adds.
    ''' </summary>
    Sub Umiesc_Strone_Na_arkuszu_M(ByVal Strona As Integer, ByVal plik_pdf As String, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal obrot As Integer, ByVal KompletM As Integer)
        ' The sheet-level offsets are added to every anchor and cell origin computed below, before
        ' the My.Settings margins and UnitScale are applied.
        Dim arkusz_x As Single = ImpositionState.CropOffsetLeft
        Dim arkusz_y As Single = ImpositionState.ExtraOffsetTop

        ' These four spin-box values are added into the gaps for a real file and subtracted from
        ' the clip distances. A zero value is also the condition that lets an outer margin
        ' allowance apply to that edge further down.
        Dim Netto_x As Single = CSng(My.Forms.Form_Glowna.NUD_Sw_m.Value)
        Dim Netto_y As Single = CSng(My.Forms.Form_Glowna.NUD_Sz_m.Value)
        Dim Spad_z As Single = CSng(My.Forms.Form_Glowna.NUD_Sg_m.Value)
        Dim Spad_v As Single = CSng(My.Forms.Form_Glowna.NUD_Sd_m.Value)


        ' These hold the cell pitch along the sheet's x and y. They stay 0 for any angle other
        ' than 0, 90, 180 or 270, which collapses every grid step and centring term built from
        ' them.
        Dim Strona_x_zapas As Single = 0
        Dim Strona_y_zapas As Single = 0
        ' This stays 0 for a real file and takes the angle only in the empty or placeholder
        ' branch. It selects which clip block runs below and is added to the final drawing angle.
        Dim obrot_zapas As Integer = 0

        ' obrot is reduced only once, so 360 to 719 map into 0 to 359. Only 0, 90, 180 and 270
        ' have margin and placement branches. Any other angle leaves _pageAnchorX and
        ' _pageAnchorY as the previous call set them.
        If obrot >= 360 Then
            obrot -= 360
        End If

        ' At 0 and 180 the pitch follows GuideOffsetG across and GuideOffsetH down. At 90 and 270
        ' the two are swapped, because a turned page occupies the cell sideways. With G = 100 and
        ' H = 150 at 90 degrees, the x pitch is 150 and the y pitch is 100.
        If obrot = 0 Or obrot = 180 Then
            Strona_x_zapas = ImpositionState.GuideOffsetG
            Strona_y_zapas = ImpositionState.GuideOffsetH
        End If

        If obrot = 90 Or obrot = 270 Then
            Strona_x_zapas = ImpositionState.GuideOffsetH
            Strona_y_zapas = ImpositionState.GuideOffsetG
        End If


        ' Holds the source page number read from the file grid, and stays 0 when there is no file.
        ' It picks the page to import and the parity of the trim-box adjustment.
        Dim Ilosc_stron As Integer = 0


        ' A real file takes its cut and gap values from its own grid row. An empty name or the
        ' table's placeholder string falls to the Else branch, which uses the spin boxes instead.
        If plik_pdf <> "" And plik_pdf <> StringTable.StringTable.LookupString(112418) Then
            ' Val reads the leading number of the cell text, and any text without one gives 0.
            Ilosc_stron = Val(My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(1, Strona - 1).Value)

            ' Despite their names, these four values end up as the starting point of the four
            ' clips. WidthMm feeds the left clip, HeightMm the right, MarginBottom the top and
            ' MarginRight the bottom, as the ClipLeft/ClipRight/ClipTop/ClipBottom assignments
            ' below show.
            SettingsExporter.WidthMm = My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(12, Strona - 1).Value
            SettingsExporter.HeightMm = My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(13, Strona - 1).Value
            SettingsExporter.MarginBottom = My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(14, Strona - 1).Value
            SettingsExporter.MarginRight = My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(15, Strona - 1).Value


            ' Each gap is the file's own value plus both edge allowances on that axis. For
            ' example, a column 3 value of 200 with Netto_x 3 and Netto_y 2 gives ColumnGap = 205.
            ' The gaps are compared with the pitch further down to find how far the page overhangs
            ' its cell.
            SettingsExporter.ColumnGap = My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(3, Strona - 1).Value + Netto_x + Netto_y
            SettingsExporter.RowGap = My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(4, Strona - 1).Value + Spad_z + Spad_v

        Else
            ' Only this branch gives obrot_zapas a non-zero angle, so the 90 and 270 clip blocks
            ' run only without a real file.
            obrot_zapas = obrot
            ' The horizontal and vertical sizes swap roles at 90 and 270, so RowGap takes the
            ' width-based sum and ColumnGap the height-based one.
            If obrot = 90 Or obrot = 270 Then
                SettingsExporter.RowGap = CSng(My.Forms.Form_Glowna.NUD_HNetto_m.Value + My.Forms.Form_Glowna.NUD_Sz_m.Value + My.Forms.Form_Glowna.NUD_Sw_m.Value)
                SettingsExporter.ColumnGap = CSng(My.Forms.Form_Glowna.NUD_VNetto_m.Value + My.Forms.Form_Glowna.NUD_Sg_m.Value + My.Forms.Form_Glowna.NUD_Sd_m.Value)
            Else
                SettingsExporter.RowGap = CSng(My.Forms.Form_Glowna.NUD_VNetto_m.Value + My.Forms.Form_Glowna.NUD_Sg_m.Value + My.Forms.Form_Glowna.NUD_Sd_m.Value)
                SettingsExporter.ColumnGap = CSng(My.Forms.Form_Glowna.NUD_HNetto_m.Value + My.Forms.Form_Glowna.NUD_Sz_m.Value + My.Forms.Form_Glowna.NUD_Sw_m.Value)
            End If


            ' With no file, the clip starting values are zeroed, so the clip blocks below work
            ' only from the allowances and gap excesses.
            SettingsExporter.WidthMm = 0
            SettingsExporter.HeightMm = 0
            SettingsExporter.MarginBottom = 0
            SettingsExporter.MarginRight = 0
        End If

        ' KD and KN hold half of any overhang of the gap beyond the pitch, one per axis. They are
        ' added to or subtracted from the anchors so that an oversized page spills equally on both
        ' sides.
        Dim przesuniecie_KD As Single = 0.0
        Dim przesuniecie_KN As Single = 0.0

        Dim przesun_x_strona As Single = 0.0
        Dim Naddatek As Single = 0.0

        ' A reduction allowance exists only in one of the three booklet modes with reduction marks
        ' switched on. In every other case both values are 0.
        If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Or My.Forms.Form_Glowna.BI_4Powielone.Checked Then
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked Then
                Naddatek = LayoutCalculator.ReductionOffsets(Strona)
                przesun_x_strona = Naddatek
            Else
                Naddatek = 0.0
                przesun_x_strona = 0.0
            End If
        Else
            Naddatek = 0.0
            przesun_x_strona = 0.0
        End If

        ' With the cropping method on, the allowance moves the clip window and the width is left
        ' alone. With it off, the two checks here keep przesun_x_strona for the width cut below,
        ' and Naddatek is cleared.
        If My.Forms.Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = True Then
            przesun_x_strona = 0.0
        End If

        If My.Forms.Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = False Then
            Naddatek = 0.0
        End If

        ' For a real file obrot_zapas is 0, so this block computes the clips whatever obrot is.
        ' The rotated blocks further down apply only to the empty or placeholder case.
        If obrot_zapas = 0 Then
            ' On odd pages Naddatek is added to the left clip and taken from the right, so the
            ' visible width is unchanged but the window slides by Naddatek. For example, WidthMm
            ' 5, Netto_x 2 and Naddatek 1 give a left clip of 4.
            If Strona Mod 2 = 1 Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - Netto_x + Naddatek
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - Netto_y - Naddatek
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - Spad_z
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - Spad_v

                ' When the gap exceeds the pitch, half the excess is added to each side's clip.
                ' With ColumnGap 10 and GuideOffsetG 6 the clip grows by 2, so the example above
                ' becomes 5 + 2 - 2 + 1 = 6.
                If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then
                    ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 - Netto_x + Naddatek
                    ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 - Netto_y - Naddatek
                End If


                If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then
                    ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 - Spad_z
                    ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 - Spad_v
                End If

            End If

            ' Even pages mirror the odd case: Netto_x and Netto_y change sides and Naddatek's sign
            ' flips, so the window slides the other way. Strona 0 also lands here.
            If Strona Mod 2 = 0 Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - Netto_y - Naddatek
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - Netto_x + Naddatek
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - Spad_z
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - Spad_v

                If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then
                    ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 - Netto_y - Naddatek
                    ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 - Netto_x + Naddatek
                End If

                If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then
                    ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 - Spad_z
                    ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 - Spad_v
                End If

            End If

            ' Example: ColumnGap 10 against GuideOffsetG 6 gives KD = 2, while a gap no larger
            ' than the pitch gives 0.
            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then
                przesuniecie_KD = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2
            Else
                przesuniecie_KD = 0
            End If


            If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then
                przesuniecie_KN = (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2
            Else
                przesuniecie_KN = 0
            End If

        End If

        ' At 270 the allowances trade axes, so the Netto values trim the top and bottom and the
        ' Spad values trim the left and right. RowGap is measured against GuideOffsetG and
        ' ColumnGap against GuideOffsetH, matching the swapped pitch.
        If obrot_zapas = 270 Then
            ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - Netto_x + Naddatek
            ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - Netto_y - Naddatek

            ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - Spad_v
            ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - Spad_z


            ' As in the 0-degree case, each clip on this axis gains half of RowGap's excess over
            ' GuideOffsetG.
            If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 - Netto_x + Naddatek
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 - Netto_y - Naddatek
            End If


            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 - Spad_v
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 - Spad_z
            End If


            If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                przesuniecie_KN = (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2
            Else
                przesuniecie_KN = 0
            End If


            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                przesuniecie_KD = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2
            Else
                przesuniecie_KD = 0
            End If


        End If

        ' At 90 the structure matches 270, but Netto_x and Netto_y trade places and Naddatek's
        ' sign is reversed, mirroring the page's direction.
        If obrot_zapas = 90 Then
            ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - Netto_y - Naddatek
            ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - Netto_x + Naddatek

            ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - Spad_z
            ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - Spad_v


            If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 - Netto_y - Naddatek
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 - Netto_x + Naddatek
            End If

            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 - Spad_z
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 - Spad_v
            End If


            If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                przesuniecie_KN = (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2
            Else
                przesuniecie_KN = 0
            End If


            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                przesuniecie_KD = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2
            Else
                przesuniecie_KD = 0
            End If


        End If

        ' Only an empty plik_pdf reaches this branch. Its gaps become the pitch itself, so the
        ' centring terms (pitch - gap) / 2 in the anchor formulas become 0. At 90 and 270 RowGap
        ' takes the x pitch, because those anchor formulas pair RowGap with x.
        If plik_pdf = "" And plik_pdf <> StringTable.StringTable.LookupString(112418) Then
            If obrot_zapas = 90 Or obrot_zapas = 270 Then
                SettingsExporter.RowGap = Strona_x_zapas
                SettingsExporter.ColumnGap = Strona_y_zapas
            Else
                SettingsExporter.RowGap = Strona_y_zapas
                SettingsExporter.ColumnGap = Strona_x_zapas
            End If
        End If

        ' These are the outer margin allowances per edge, stored as Integer, so a fractional
        ' MarkOffsetMargin is rounded when assigned. Each one is subtracted from its clip and
        ' shifts the anchor, letting a page on the sheet's outer edge show that much extra.
        Dim dodatek_gora As Integer = 0
        Dim dodatek_dol As Integer = 0
        Dim dodatek_lewy As Integer = 0
        Dim dodatek_prawy As Integer = 0
        Dim spad_aktywny As Boolean = True

        ' The three checks narrow spad_aktywny in turn. It stays True only when MarkOffsetMargin
        ' is positive and the outer bleed switch is both on and enabled.
        If spad_aktywny And ImpositionState.MarkOffsetMargin > 0 Then
            spad_aktywny = True
        Else
            spad_aktywny = False
        End If

        If spad_aktywny And My.Forms.Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Value Then
            spad_aktywny = True
        Else
            spad_aktywny = False
        End If

        If spad_aktywny And My.Forms.Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Enabled Then
            spad_aktywny = True
        Else
            spad_aktywny = False
        End If

        ' Both branches start from zero, and in the active branch only the edges matched below
        ' receive MarkOffsetMargin.
        If Not spad_aktywny Then
            dodatek_gora = 0
            dodatek_dol = 0
            dodatek_lewy = 0
            dodatek_prawy = 0
        Else
            dodatek_gora = 0
            dodatek_dol = 0
            dodatek_lewy = 0
            dodatek_prawy = 0

            ' At 0 degrees, a page in the first or last row, or the first or last column, gets the
            ' allowance on that sheet edge, but only if the matching edge value is 0. The last row
            ' is counted by LayoutCalculator.ColumnCount and the last column by
            ' LayoutCalculator.CurrentMode.
            If obrot = 0 Then
                If wiersz = 1 And Spad_z = 0 Then
                    dodatek_gora = ImpositionState.MarkOffsetMargin
                End If
                If wiersz = LayoutCalculator.ColumnCount And Spad_v = 0 Then
                    dodatek_dol = ImpositionState.MarkOffsetMargin
                End If
                If kolumna = 1 And Netto_y = 0 Then
                    dodatek_lewy = ImpositionState.MarkOffsetMargin
                End If
                If kolumna = LayoutCalculator.CurrentMode And Netto_y = 0 Then
                    dodatek_prawy = ImpositionState.MarkOffsetMargin
                End If

                ' With a vertical gutter at least twice the margin, the two columns either side of
                ' the centre also get the allowance on the gutter side. For CurrentMode 4, column
                ' 3 gets the left allowance and column 2 the right. CurrentMode / 2 is a floating
                ' division, so an odd count such as 5 gives 2.5 and 3.5, which match no column.
                If SettingsExporter.IsLoadComplete And My.Forms.Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If kolumna = LayoutCalculator.CurrentMode / 2 + 1 And Netto_y = 0 Then
                        dodatek_lewy = ImpositionState.MarkOffsetMargin
                    End If
                    If kolumna = LayoutCalculator.CurrentMode / 2 And Netto_y = 0 Then
                        dodatek_prawy = ImpositionState.MarkOffsetMargin
                    End If

                    ' These three blocks set the same centre-column allowances as just above, but
                    ' test Netto_x instead of Netto_y. They only ever assign the same value, so
                    ' overlap between them does no harm.
                    If My.Forms.Form_Glowna.ButtonX_8.Checked And ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                        If kolumna = LayoutCalculator.CurrentMode / 2 + 1 And Netto_x = 0 Then
                            dodatek_lewy = ImpositionState.MarkOffsetMargin
                        End If
                        If kolumna = LayoutCalculator.CurrentMode / 2 And Netto_x = 0 Then
                            dodatek_prawy = ImpositionState.MarkOffsetMargin
                        End If
                    End If

                    If My.Forms.Form_Glowna.ButtonX_4.Checked And ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                        If kolumna = LayoutCalculator.CurrentMode / 2 + 1 And Netto_x = 0 Then
                            dodatek_lewy = ImpositionState.MarkOffsetMargin
                        End If
                        If kolumna = LayoutCalculator.CurrentMode / 2 And Netto_x = 0 Then
                            dodatek_prawy = ImpositionState.MarkOffsetMargin
                        End If
                    End If

                    If My.Forms.Form_Glowna.ButtonX_4.Checked And ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                        If kolumna = LayoutCalculator.CurrentMode / 2 + 1 And Netto_x = 0 Then
                            dodatek_lewy = ImpositionState.MarkOffsetMargin
                        End If
                        If kolumna = LayoutCalculator.CurrentMode / 2 And Netto_x = 0 Then
                            dodatek_prawy = ImpositionState.MarkOffsetMargin
                        End If
                    End If
                End If

                ' This is the row equivalent for a horizontal gutter. With ColumnCount 6, row 4
                ' gets the top allowance and row 3 the bottom. An odd count matches no row.
                If SettingsExporter.IsDirty And My.Forms.Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If wiersz = LayoutCalculator.ColumnCount / 2 + 1 And Spad_z = 0 Then
                        dodatek_gora = ImpositionState.MarkOffsetMargin
                    End If
                    If wiersz = LayoutCalculator.ColumnCount / 2 And Spad_v = 0 Then
                        dodatek_dol = ImpositionState.MarkOffsetMargin
                    End If
                End If
            End If

            ' At 180 every edge is mirrored: the first row gets the bottom allowance and the last
            ' row the top, and the first column gets the right allowance and the last column the
            ' left.
            If obrot = 180 Then
                If wiersz = 1 And Spad_v = 0 Then
                    dodatek_dol = ImpositionState.MarkOffsetMargin
                End If
                If wiersz = LayoutCalculator.ColumnCount And Spad_z = 0 Then
                    dodatek_gora = ImpositionState.MarkOffsetMargin
                End If
                If kolumna = 1 And Netto_y = 0 Then
                    dodatek_prawy = ImpositionState.MarkOffsetMargin
                End If
                If kolumna = LayoutCalculator.CurrentMode And Netto_y = 0 Then
                    dodatek_lewy = ImpositionState.MarkOffsetMargin
                End If

                If SettingsExporter.IsLoadComplete And My.Forms.Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If kolumna = LayoutCalculator.CurrentMode / 2 + 1 And Netto_y = 0 Then
                        dodatek_prawy = ImpositionState.MarkOffsetMargin
                    End If
                    If kolumna = LayoutCalculator.CurrentMode / 2 And Netto_y = 0 Then
                        dodatek_lewy = ImpositionState.MarkOffsetMargin
                    End If

                    If My.Forms.Form_Glowna.ButtonX_8.Checked And ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                        If kolumna = LayoutCalculator.CurrentMode / 2 + 1 And Netto_x = 0 Then
                            dodatek_prawy = ImpositionState.MarkOffsetMargin
                        End If
                        If kolumna = LayoutCalculator.CurrentMode / 2 And Netto_x = 0 Then
                            dodatek_lewy = ImpositionState.MarkOffsetMargin
                        End If
                    End If

                    If My.Forms.Form_Glowna.ButtonX_4.Checked And ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                        If kolumna = LayoutCalculator.CurrentMode / 2 + 1 And Netto_x = 0 Then
                            dodatek_prawy = ImpositionState.MarkOffsetMargin
                        End If
                        If kolumna = LayoutCalculator.CurrentMode / 2 And Netto_x = 0 Then
                            dodatek_lewy = ImpositionState.MarkOffsetMargin
                        End If
                    End If

                    If My.Forms.Form_Glowna.ButtonX_4.Checked And ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                        If kolumna = LayoutCalculator.CurrentMode / 2 + 1 And Netto_x = 0 Then
                            dodatek_prawy = ImpositionState.MarkOffsetMargin
                        End If
                        If kolumna = LayoutCalculator.CurrentMode / 2 And Netto_x = 0 Then
                            dodatek_lewy = ImpositionState.MarkOffsetMargin
                        End If
                    End If
                End If

                If SettingsExporter.IsDirty And My.Forms.Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If wiersz = LayoutCalculator.ColumnCount / 2 + 1 And Spad_v = 0 Then
                        dodatek_dol = ImpositionState.MarkOffsetMargin
                    End If
                    If wiersz = LayoutCalculator.ColumnCount / 2 And Spad_z = 0 Then
                        dodatek_gora = ImpositionState.MarkOffsetMargin
                    End If
                End If
            End If

            ' At 90 rows map to the left and right edges and columns to the bottom and top. Rows
            ' are tested against Netto_y and columns against the Spad values.
            If obrot = 90 Then
                If wiersz = 1 And Netto_y = 0 Then
                    dodatek_lewy = ImpositionState.MarkOffsetMargin
                End If
                If wiersz = LayoutCalculator.ColumnCount And Netto_y = 0 Then
                    dodatek_prawy = ImpositionState.MarkOffsetMargin
                End If
                If kolumna = 1 And Spad_v = 0 Then
                    dodatek_dol = ImpositionState.MarkOffsetMargin
                End If
                If kolumna = LayoutCalculator.CurrentMode And Spad_z = 0 Then
                    dodatek_gora = ImpositionState.MarkOffsetMargin
                End If

                ' In this one mode combination, a first-row page with Netto_x 0 also gets the
                ' right allowance.
                If (My.Forms.Form_Glowna.ButtonX_4.Checked And ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296)) AndAlso (wiersz = 1 And Netto_x = 0) Then
                    dodatek_prawy = ImpositionState.MarkOffsetMargin
                End If

                ' The centre-column and centre-row gutter rules repeat here with the edges turned
                ' 90 degrees: the gutter columns set bottom and top, and the gutter rows set left
                ' and right.
                If SettingsExporter.IsLoadComplete And My.Forms.Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If kolumna = LayoutCalculator.CurrentMode / 2 + 1 And Spad_v = 0 Then
                        dodatek_dol = ImpositionState.MarkOffsetMargin
                    End If
                    If kolumna = LayoutCalculator.CurrentMode / 2 And Spad_z = 0 Then
                        dodatek_gora = ImpositionState.MarkOffsetMargin
                    End If
                End If

                If SettingsExporter.IsDirty And My.Forms.Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If wiersz = LayoutCalculator.ColumnCount / 2 + 1 And Netto_x = 0 Then
                        dodatek_lewy = ImpositionState.MarkOffsetMargin
                    End If
                    If wiersz = LayoutCalculator.ColumnCount / 2 And Netto_x = 0 Then
                        dodatek_prawy = ImpositionState.MarkOffsetMargin
                    End If
                End If
            End If

            ' At 270 the mapping is the 90-degree one mirrored, so the first row gets the right
            ' allowance and the first column the top.
            If obrot = 270 Then
                If wiersz = 1 And Netto_y = 0 Then
                    dodatek_prawy = ImpositionState.MarkOffsetMargin
                End If
                If wiersz = LayoutCalculator.ColumnCount And Netto_y = 0 Then
                    dodatek_lewy = ImpositionState.MarkOffsetMargin
                End If
                If kolumna = 1 And Spad_z = 0 Then
                    dodatek_gora = ImpositionState.MarkOffsetMargin
                End If
                If kolumna = LayoutCalculator.CurrentMode And Spad_v = 0 Then
                    dodatek_dol = ImpositionState.MarkOffsetMargin
                End If

                If (My.Forms.Form_Glowna.ButtonX_4.Checked And ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296)) AndAlso (wiersz = 1 And Netto_x = 0) Then
                    dodatek_lewy = ImpositionState.MarkOffsetMargin
                End If

                If SettingsExporter.IsLoadComplete And My.Forms.Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If kolumna = LayoutCalculator.CurrentMode / 2 + 1 And Spad_z = 0 Then
                        dodatek_gora = ImpositionState.MarkOffsetMargin
                    End If
                    If kolumna = LayoutCalculator.CurrentMode / 2 And Spad_v = 0 Then
                        dodatek_dol = ImpositionState.MarkOffsetMargin
                    End If
                End If

                If SettingsExporter.IsDirty And My.Forms.Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= 2 * ImpositionState.MarkOffsetMargin Then
                    If wiersz = LayoutCalculator.ColumnCount / 2 + 1 And Netto_x = 0 Then
                        dodatek_prawy = ImpositionState.MarkOffsetMargin
                    End If
                    If wiersz = LayoutCalculator.ColumnCount / 2 And Netto_x = 0 Then
                        dodatek_lewy = ImpositionState.MarkOffsetMargin
                    End If
                End If
            End If
        End If


        ' Before scaling, the position is the grid step plus _gapShiftX/Y and the sheet
        ' offsets, plus the centring term and the overflow shift, minus the outer margin. The
        ' margins from My.Settings are then added and the sum is multiplied by UnitScale, so
        ' everything before that step is in sheet units.
        If obrot = 0 Then
            ' Example: with pitch 100, kolumna 3, _gapShiftX 5, arkusz_x 10, ColumnGap 90, KD 2
            ' and no allowance, the sum is 200 + 5 + 10 + 5 + 2 = 222. With MarginesLewy 10 this
            ' becomes 232 × UnitScale.
            _pageAnchorX = Strona_x_zapas * (kolumna - 1) + _gapShiftX + arkusz_x + (Strona_x_zapas - SettingsExporter.ColumnGap) / 2 + przesuniecie_KD - dodatek_lewy
            _pageAnchorY = Strona_y_zapas * (wiersz - 1) + _gapShiftY + arkusz_y + (Strona_y_zapas - SettingsExporter.RowGap) / 2 + przesuniecie_KN - dodatek_gora
            _pageAnchorX = (_pageAnchorX + My.Settings.MarginesLewy) * SettingsExporter.UnitScale
            _pageAnchorY = (_pageAnchorY + My.Settings.MarginesGorny) * SettingsExporter.UnitScale
        End If

        If obrot = 180 Then
            ' At 180 the anchor moves a full gap further along each axis, and the KD/KN and
            ' allowance terms change sign, so they shift the page in the mirrored direction.
            _pageAnchorX = Strona_x_zapas * (kolumna - 1) + _gapShiftX + arkusz_x + SettingsExporter.ColumnGap + (Strona_x_zapas - SettingsExporter.ColumnGap) / 2 - przesuniecie_KD + dodatek_lewy
            _pageAnchorY = Strona_y_zapas * (wiersz - 1) + _gapShiftY + arkusz_y + SettingsExporter.RowGap + (Strona_y_zapas - SettingsExporter.RowGap) / 2 - przesuniecie_KN + dodatek_gora
            _pageAnchorX = (_pageAnchorX + My.Settings.MarginesLewy) * SettingsExporter.UnitScale
            _pageAnchorY = (_pageAnchorY + My.Settings.MarginesGorny) * SettingsExporter.UnitScale
        End If

        If obrot = 270 Then
            ' At 270 x uses the row-side values (RowGap, KN, top allowance) and y uses the
            ' column-side values. Only y takes the full-gap step, with the KD and left allowance
            ' signs flipped.
            _pageAnchorX = Strona_x_zapas * (kolumna - 1) + _gapShiftX + arkusz_x + (Strona_x_zapas - SettingsExporter.RowGap) / 2 + przesuniecie_KN - dodatek_gora
            _pageAnchorY = Strona_y_zapas * (wiersz - 1) + _gapShiftY + arkusz_y + SettingsExporter.ColumnGap + (Strona_y_zapas - SettingsExporter.ColumnGap) / 2 - przesuniecie_KD + dodatek_lewy
            _pageAnchorX = (_pageAnchorX + My.Settings.MarginesLewy) * SettingsExporter.UnitScale
            _pageAnchorY = (_pageAnchorY + My.Settings.MarginesGorny) * SettingsExporter.UnitScale
        End If

        If obrot = 90 Then
            ' At 90 the full-gap step moves to x. It is the mirror of 270: here KN and the top
            ' allowance subtract on x, while KD and the left allowance add on y.
            _pageAnchorX = Strona_x_zapas * (kolumna - 1) + _gapShiftX + arkusz_x + SettingsExporter.RowGap + (Strona_x_zapas - SettingsExporter.RowGap) / 2 - przesuniecie_KN + dodatek_gora
            _pageAnchorY = Strona_y_zapas * (wiersz - 1) + _gapShiftY + arkusz_y + (Strona_y_zapas - SettingsExporter.ColumnGap) / 2 + przesuniecie_KD - dodatek_lewy
            _pageAnchorX = (_pageAnchorX + My.Settings.MarginesLewy) * SettingsExporter.UnitScale
            _pageAnchorY = (_pageAnchorY + My.Settings.MarginesGorny) * SettingsExporter.UnitScale
        End If


        ' The cell origin is the plain top-left corner of the cell, less the left and top
        ' allowances. It has none of the centring, overhang or rotation terms, and it is scaled
        ' the same way as the anchor.
        _cellOriginX = Strona_x_zapas * (kolumna - 1) + _gapShiftX + arkusz_x - dodatek_lewy
        _cellOriginY = Strona_y_zapas * (wiersz - 1) + _gapShiftY + arkusz_y - dodatek_gora
        _cellOriginX = (_cellOriginX + My.Settings.MarginesLewy) * SettingsExporter.UnitScale
        _cellOriginY = (_cellOriginY + My.Settings.MarginesGorny) * SettingsExporter.UnitScale


        ' The trim-box width applies only when crop marks are on. It widens one side clip and
        ' narrows the other, depending on source page parity.
        Dim MarginesClip As Single = 0

        If My.Forms.Form_Glowna.ButtonX_ZnacznikiCrop.Checked Then
            MarginesClip = My.Forms.Znaczniki_Crop.nud_CropTrimBox.Value
        End If

        ' A false flag takes the normal placement paths. A true flag takes the block at the end,
        ' which always imports page 1 and draws through NarysujSymulacjeMMakieta.
        If LayoutCalculator.ForceSecondaryGrid = False Then


            ' Without decorations, the page is imported from the combined PDF named in tabela
            ' column 6 and added directly to the output page. plik_pdf is only tested for
            ' existence here.
            If SettingsExporter.DecorationsEnabled = False Then
                ' VB's And evaluates every operand, so File.Exists runs even for an empty name; it
                ' returns False in that case.
                If Strona <> 0 And plik_pdf <> "" And System.IO.File.Exists(plik_pdf) Then
                    Try

                        ' The combined document is reopened only when the tabela name differs from
                        ' the one cached in aktualna_nazwa. Consecutive pages from the same file
                        ' therefore reuse pdfzbiorczy.
                        If CStr(My.Forms.Form_Glowna.tabela.Item(6, Strona - 1).Value) <> aktualna_nazwa Then
                            pdfzbiorczy = New ceTe.DynamicPDF.Merger.PdfDocument(CStr(My.Forms.Form_Glowna.tabela.Item(6, Strona - 1).Value))
                            aktualna_nazwa = CStr(My.Forms.Form_Glowna.tabela.Item(6, Strona - 1).Value)
                        End If

                        ' This takes the source page whose number was read from column 1 of the
                        ' file grid.
                        Dim Wybrana_strona_pdfzbiorczy As ceTe.DynamicPDF.Merger.PdfPage = pdfzbiorczy.GetPage(Ilosc_stron)



                        ' The area starts at the computed anchor at scale 1. The reduction step
                        ' below may move it.
                        Dim I As New ceTe.DynamicPDF.Merger.ImportedPageArea(Wybrana_strona_pdfzbiorczy, _pageAnchorX, _pageAnchorY, 1)


                        ' The parity here comes from the source page number, not Strona. An even
                        ' page widens the right clip by the trim box and narrows the left; an odd
                        ' page does the reverse.
                        If Ilosc_stron Mod 2 = 0 Then
                            I.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - dodatek_lewy) * SettingsExporter.UnitScale - MarginesClip
                            I.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - dodatek_gora) * SettingsExporter.UnitScale
                            I.Contents.ClipRight = (ImpositionState.DocumentHeightPt - dodatek_prawy) * SettingsExporter.UnitScale + MarginesClip
                            I.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - dodatek_dol) * SettingsExporter.UnitScale
                        Else
                            I.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - dodatek_lewy) * SettingsExporter.UnitScale + MarginesClip
                            I.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - dodatek_gora) * SettingsExporter.UnitScale
                            I.Contents.ClipRight = (ImpositionState.DocumentHeightPt - dodatek_prawy) * SettingsExporter.UnitScale - MarginesClip
                            I.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - dodatek_dol) * SettingsExporter.UnitScale
                        End If

                        ' The width-cut form of reduction applies only in the booklet modes, on
                        ' the source tab named by table entry 71436, with reduction marks on and
                        ' the cropping method off. In that case przesun_x_strona is the only
                        ' non-zero allowance.
                        If (My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Or My.Forms.Form_Glowna.BI_4Powielone.Checked) And SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                            If My.Forms.Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked Then
                                If My.Forms.Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = False Then
                                    Dim Oryginalna_szerokosc As Single = I.Width
                                    ' The width is cut by the scaled allowance and rounded to a
                                    ' whole number, using the default banker's rounding. The
                                    ' actual amount removed is kept as przesuniecie_redukcja. For
                                    ' example, width 300, allowance 2.3 and UnitScale 2 give
                                    ' 295.4, rounded to 295, so the shift is 5.
                                    I.Width = System.Math.Round(I.Width - przesun_x_strona * SettingsExporter.UnitScale, 0)
                                    Dim przesuniecie_redukcja As Single = Oryginalna_szerokosc - I.Width
                                    ' Only even Strona pages move by the removed width: +x at 0,
                                    ' -x at 180, -y at 270 and +y at 90. This keeps their far edge
                                    ' where it was, while odd pages stay put.
                                    If obrot = 0 Then
                                        If Strona Mod 2 = 0 Then
                                            _pageAnchorX += przesuniecie_redukcja
                                        End If
                                        If Strona Mod 2 = 1 Then
                                            _pageAnchorX = _pageAnchorX
                                        End If
                                    End If
                                    If obrot = 180 Then
                                        If Strona Mod 2 = 0 Then
                                            _pageAnchorX -= przesuniecie_redukcja
                                        End If
                                        If Strona Mod 2 = 1 Then
                                            _pageAnchorX = _pageAnchorX
                                        End If
                                    End If

                                    If obrot = 270 Then
                                        If Strona Mod 2 = 0 Then
                                            _pageAnchorY -= przesuniecie_redukcja
                                        End If
                                        If Strona Mod 2 = 1 Then
                                            _pageAnchorY = _pageAnchorY
                                        End If
                                    End If
                                    If obrot = 90 Then
                                        If Strona Mod 2 = 0 Then
                                            _pageAnchorY += przesuniecie_redukcja
                                        End If
                                        If Strona Mod 2 = 1 Then
                                            _pageAnchorY = _pageAnchorY
                                        End If
                                    End If

                                    ' The area was built with the anchor before the shift, so the
                                    ' new anchor must be written back for the move to take effect.
                                    I.X = _pageAnchorX
                                    I.Y = _pageAnchorY
                                End If
                            End If
                        End If


                        ' For a real file obrot_zapas is 0, so this is just obrot. A sum of 360 or
                        ' more is wrapped once.
                        I.Angle = obrot + obrot_zapas
                        If I.Angle >= 360 Then
                            I.Angle -= 360
                        End If

                        ' From this point the page is part of the output sheet, even if a later
                        ' call in this Try throws.
                        ImpositionState.SourcePage.Elements.Add(I)

                        ' Each placed page appends its row number and a separator from the string
                        ' table. Failed pages therefore leave no entry.
                        _pageDescription = _pageDescription & Strona & StringTable.StringTable.LookupString(40490)

                        ' The position calculation receives the final area, after the reduction
                        ' shift and the angle have been applied.
                        Oblicz_polozenie_symylacjiM(I, wiersz, kolumna, obrot, aktualna)

                        ' The summary drawing is added only on the second pass and only when the
                        ' summary switch is on.
                        If My.Forms.Form_Glowna.sb_DodajSummary.Value = True And My.Forms.Form_Glowna.przebieg = 2 Then

                            NarysujSymulacje_summaryM(CInt(I.Angle))

                        End If

                    Catch ex As Exception
                        ' Any failure in the block above shows a skip-or-stop dialog. A Cancel
                        ' result sets IsRotated and closes the form, while the method itself still
                        ' runs to its end. Any other result continues without this page, unless it
                        ' had already been added before the failure.
                        If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & StringTable.StringTable.LookupString(41552) & Strona & StringTable.StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtBlad_wyswietlania1 & StringTable.StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtMozesz_pominac_strone, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtPomin_strone, My.Resources.ResourceStrings.txtPrzerwij, "", "!"c, False) = DialogResult.Cancel Then
                            ImpositionState.IsRotated = True

                            Me.Close()
                        End If
                    End Try
                End If

            End If

            ' With decorations enabled, the preview switch chooses between a real import from
            ' plik_pdf and a simulation-only drawing.
            If SettingsExporter.DecorationsEnabled = True Then


                Dim pdfGranulat_z As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing

                ' In true preview, the source page is imported straight from plik_pdf, with no
                ' cached document, and added to the output sheet.
                If My.Forms.Form_Glowna.btn_PreviewTrueM.Checked = True Then

                    If Strona <> 0 And plik_pdf <> "" And System.IO.File.Exists(plik_pdf) Then
                        Try

                            ' This opens the named file and takes page Ilosc_stron, anchored at
                            ' the current anchor and at scale 1.
                            pdfGranulat_z = New ceTe.DynamicPDF.Merger.ImportedPageArea(plik_pdf, Ilosc_stron, _pageAnchorX, _pageAnchorY, 1)


                            If Ilosc_stron Mod 2 = 0 Then
                                pdfGranulat_z.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - dodatek_lewy) * SettingsExporter.UnitScale - MarginesClip
                                pdfGranulat_z.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - dodatek_gora) * SettingsExporter.UnitScale
                                pdfGranulat_z.Contents.ClipRight = (ImpositionState.DocumentHeightPt - dodatek_prawy) * SettingsExporter.UnitScale + MarginesClip
                                pdfGranulat_z.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - dodatek_dol) * SettingsExporter.UnitScale
                            Else
                                pdfGranulat_z.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - dodatek_lewy) * SettingsExporter.UnitScale + MarginesClip
                                pdfGranulat_z.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - dodatek_gora) * SettingsExporter.UnitScale
                                pdfGranulat_z.Contents.ClipRight = (ImpositionState.DocumentHeightPt - dodatek_prawy) * SettingsExporter.UnitScale - MarginesClip
                                pdfGranulat_z.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - dodatek_dol) * SettingsExporter.UnitScale
                            End If


                            If (My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Or My.Forms.Form_Glowna.BI_4Powielone.Checked) And SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                                If My.Forms.Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked Then
                                    If My.Forms.Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = False Then
                                        Dim Oryginalna_szerokosc As Single = pdfGranulat_z.Width
                                        pdfGranulat_z.Width = System.Math.Round(pdfGranulat_z.Width - przesun_x_strona * SettingsExporter.UnitScale, 0)
                                        Dim przesuniecie_redukcja As Single = Oryginalna_szerokosc - pdfGranulat_z.Width
                                        If obrot = 0 Then
                                            If Strona Mod 2 = 0 Then
                                                _pageAnchorX += przesuniecie_redukcja
                                            End If
                                            If Strona Mod 2 = 1 Then
                                                _pageAnchorX = _pageAnchorX
                                            End If
                                        End If
                                        If obrot = 180 Then
                                            If Strona Mod 2 = 0 Then
                                                _pageAnchorX -= przesuniecie_redukcja
                                            End If
                                            If Strona Mod 2 = 1 Then
                                                _pageAnchorX = _pageAnchorX
                                            End If
                                        End If

                                        If obrot = 270 Then
                                            If Strona Mod 2 = 0 Then
                                                _pageAnchorY -= przesuniecie_redukcja
                                            End If
                                            If Strona Mod 2 = 1 Then
                                                _pageAnchorY = _pageAnchorY
                                            End If
                                        End If
                                        If obrot = 90 Then
                                            If Strona Mod 2 = 0 Then
                                                _pageAnchorY += przesuniecie_redukcja
                                            End If
                                            If Strona Mod 2 = 1 Then
                                                _pageAnchorY = _pageAnchorY
                                            End If
                                        End If

                                        pdfGranulat_z.X = _pageAnchorX
                                        pdfGranulat_z.Y = _pageAnchorY

                                    End If


                                End If
                            End If

                            ' The angle here is obrot alone, without obrot_zapas; for a real file
                            ' the two agree because obrot_zapas is 0.
                            pdfGranulat_z.Angle = obrot
                            If pdfGranulat_z.Angle >= 360 Then
                                pdfGranulat_z.Angle -= 360
                            End If

                            ImpositionState.SourcePage.Elements.Add(pdfGranulat_z)
                            _pageDescription = _pageDescription & Strona & StringTable.StringTable.LookupString(40490)

                            ' Here the summary is not tied to the second pass, and it is drawn
                            ' before the position calculation rather than after it.
                            If My.Forms.Form_Glowna.sb_DodajSummary.Value = True Then

                                NarysujSymulacje_summaryM(CInt(pdfGranulat_z.Angle))
                            End If


                            Oblicz_polozenie_symylacjiM(pdfGranulat_z, wiersz, kolumna, obrot, aktualna)


                        Catch ex As Exception
                            ' Failure handling matches the non-decorated path: Cancel sets
                            ' IsRotated and closes the form, and any other result continues
                            ' without this page.
                            If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & StringTable.StringTable.LookupString(41552) & Strona & StringTable.StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtBlad_wyswietlania1 & StringTable.StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtMozesz_pominac_strone, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtPomin_strone, My.Resources.ResourceStrings.txtPrzerwij, "", "!"c, False) = DialogResult.Cancel Then
                                ImpositionState.IsRotated = True

                                Me.Close()
                            End If
                        End Try
                    End If
                End If

                ' Without true preview, the area is built only to be drawn as a simulation. It is
                ' never added to SourcePage.Elements.
                If My.Forms.Form_Glowna.btn_PreviewTrueM.Checked = False Then

                    If Strona <> 0 And plik_pdf <> "" And System.IO.File.Exists(plik_pdf) Then

                        ' A zero in grid column 18 imports the page numbered in column 1, and any
                        ' other value imports page 1. No Try surrounds this path, so an error
                        ' opening the file propagates to the caller.
                        If CInt(My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(18, Strona - 1).Value) = 0 Then
                            pdfGranulat_z = New ceTe.DynamicPDF.Merger.ImportedPageArea(plik_pdf, Ilosc_stron, _pageAnchorX, _pageAnchorY, 1)
                        End If

                        If CInt(My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(18, Strona - 1).Value) <> 0 Then
                            pdfGranulat_z = New ceTe.DynamicPDF.Merger.ImportedPageArea(plik_pdf, 1, _pageAnchorX, _pageAnchorY, 1)
                        End If

                        ' The clip, reduction and anchor shift repeat the true-preview logic, so
                        ' the simulation matches what a real import would show.
                        If Ilosc_stron Mod 2 = 0 Then
                            pdfGranulat_z.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - dodatek_lewy) * SettingsExporter.UnitScale - MarginesClip
                            pdfGranulat_z.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - dodatek_gora) * SettingsExporter.UnitScale
                            pdfGranulat_z.Contents.ClipRight = (ImpositionState.DocumentHeightPt - dodatek_prawy) * SettingsExporter.UnitScale + MarginesClip
                            pdfGranulat_z.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - dodatek_dol) * SettingsExporter.UnitScale
                        Else
                            pdfGranulat_z.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - dodatek_lewy) * SettingsExporter.UnitScale + MarginesClip
                            pdfGranulat_z.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - dodatek_gora) * SettingsExporter.UnitScale
                            pdfGranulat_z.Contents.ClipRight = (ImpositionState.DocumentHeightPt - dodatek_prawy) * SettingsExporter.UnitScale - MarginesClip
                            pdfGranulat_z.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - dodatek_dol) * SettingsExporter.UnitScale
                        End If

                        If (My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Or My.Forms.Form_Glowna.BI_4Powielone.Checked) And SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                            If My.Forms.Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked Then
                                If My.Forms.Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = False Then
                                    Dim Oryginalna_szerokosc As Single = pdfGranulat_z.Width
                                    pdfGranulat_z.Width = System.Math.Round(pdfGranulat_z.Width - przesun_x_strona * SettingsExporter.UnitScale, 0)
                                    Dim przesuniecie_redukcja As Single = Oryginalna_szerokosc - pdfGranulat_z.Width
                                    If obrot = 0 Then
                                        If Strona Mod 2 = 0 Then
                                            _pageAnchorX += przesuniecie_redukcja
                                        End If
                                        If Strona Mod 2 = 1 Then
                                            _pageAnchorX = _pageAnchorX
                                        End If
                                    End If
                                    If obrot = 180 Then
                                        If Strona Mod 2 = 0 Then
                                            _pageAnchorX -= przesuniecie_redukcja
                                        End If
                                        If Strona Mod 2 = 1 Then
                                            _pageAnchorX = _pageAnchorX
                                        End If
                                    End If

                                    If obrot = 270 Then
                                        If Strona Mod 2 = 0 Then
                                            _pageAnchorY -= przesuniecie_redukcja
                                        End If
                                        If Strona Mod 2 = 1 Then
                                            _pageAnchorY = _pageAnchorY
                                        End If
                                    End If
                                    If obrot = 90 Then
                                        If Strona Mod 2 = 0 Then
                                            _pageAnchorY += przesuniecie_redukcja
                                        End If
                                        If Strona Mod 2 = 1 Then
                                            _pageAnchorY = _pageAnchorY
                                        End If
                                    End If

                                    pdfGranulat_z.X = _pageAnchorX
                                    pdfGranulat_z.Y = _pageAnchorY

                                End If


                            End If
                        End If

                        ' The angle is wrapped the same way and passed as an Integer to the
                        ' simulation routine.
                        pdfGranulat_z.Angle = obrot
                        If pdfGranulat_z.Angle >= 360 Then
                            pdfGranulat_z.Angle -= 360
                        End If


                        _pageDescription = _pageDescription & Strona & StringTable.StringTable.LookupString(40490)
                        ' This passes the area, cell, angle, KompletM and aktualna to the
                        ' simulation, after this page's row was recorded in _pageDescription.
                        NarysujSymulacjeM(pdfGranulat_z, wiersz, kolumna, CInt(pdfGranulat_z.Angle), KompletM, aktualna)


                    Else
                        ' Without a usable file, the simulation still runs so the empty cell is
                        ' drawn. It receives Nothing as the area and the already reduced obrot.
                        Dim obrot_form_glowna As Integer = obrot
                        If obrot_form_glowna >= 360 Then
                            obrot_form_glowna -= 360
                        End If

                        NarysujSymulacjeM(pdfGranulat_z, wiersz, kolumna, obrot, KompletM, aktualna)
                    End If

                    ' Clearing the local variable drops this call's reference to the area.
                    pdfGranulat_z = Nothing
                End If
            End If

        End If


        ' This block runs after the ones above, so a flag that is true here gets this treatment.
        If LayoutCalculator.ForceSecondaryGrid = True Then

            Dim pdfGranulat_z As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing

            If My.Forms.Form_Glowna.ButtonX_ZnacznikiCrop.Checked Then
                MarginesClip = My.Forms.Znaczniki_Crop.nud_CropTrimBox.Value
            End If

            If Strona <> 0 And plik_pdf <> "" And System.IO.File.Exists(plik_pdf) Then
                ' This path always imports page 1 of plik_pdf, whatever the grid says.
                pdfGranulat_z = New ceTe.DynamicPDF.Merger.ImportedPageArea(plik_pdf, 1, _pageAnchorX, _pageAnchorY, 1)
                ' Clip parity again follows Ilosc_stron. The width-cut reduction here subtracts
                ' the scaled allowance with no rounding and does not shift the anchor, unlike the
                ' other paths.
                If Ilosc_stron Mod 2 = 0 Then
                    pdfGranulat_z.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - dodatek_lewy) * SettingsExporter.UnitScale - MarginesClip
                    pdfGranulat_z.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - dodatek_gora) * SettingsExporter.UnitScale
                    pdfGranulat_z.Contents.ClipRight = (ImpositionState.DocumentHeightPt - dodatek_prawy) * SettingsExporter.UnitScale + MarginesClip
                    pdfGranulat_z.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - dodatek_dol) * SettingsExporter.UnitScale

                    If (My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Or My.Forms.Form_Glowna.BI_4Powielone.Checked) And SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked Then
                            If My.Forms.Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = False Then
                                pdfGranulat_z.Width -= przesun_x_strona * SettingsExporter.UnitScale
                            End If

                        End If
                    End If

                Else
                    pdfGranulat_z.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - dodatek_lewy) * SettingsExporter.UnitScale + MarginesClip
                    pdfGranulat_z.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - dodatek_gora) * SettingsExporter.UnitScale
                    pdfGranulat_z.Contents.ClipRight = (ImpositionState.DocumentHeightPt - dodatek_prawy) * SettingsExporter.UnitScale - MarginesClip
                    pdfGranulat_z.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - dodatek_dol) * SettingsExporter.UnitScale

                    If (My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Or My.Forms.Form_Glowna.BI_4Powielone.Checked) And SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked Then
                            If My.Forms.Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = False Then
                                pdfGranulat_z.Width -= przesun_x_strona * SettingsExporter.UnitScale
                            End If
                        End If
                    End If

                End If

                ' The angle is obrot plus obrot_zapas, wrapped once. A real file adds 0, so only a
                ' placeholder name can contribute a second rotation here.
                pdfGranulat_z.Angle = obrot + obrot_zapas
                If pdfGranulat_z.Angle >= 360 Then
                    pdfGranulat_z.Angle -= 360
                End If

                _pageDescription = _pageDescription & Strona & StringTable.StringTable.LookupString(40490)

                ' The drawing routine receives _signatureRowIndex in place of KompletM and
                ' aktualna.
                NarysujSymulacjeMMakieta(pdfGranulat_z, wiersz, kolumna, CInt(pdfGranulat_z.Angle), _signatureRowIndex)
            Else
                ' Without a file, NarysujSymulacjeMMakieta is still called with Nothing as the
                ' area and the reduced obrot, so the cell is drawn empty.
                Dim obrot_form_glowna As Integer = obrot + obrot_zapas
                If obrot_form_glowna >= 360 Then
                    obrot_form_glowna -= 360
                End If

                NarysujSymulacjeMMakieta(pdfGranulat_z, wiersz, kolumna, obrot, _signatureRowIndex)
            End If


            pdfGranulat_z = Nothing

        End If

    End Sub


End Class
End Namespace
