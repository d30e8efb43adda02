' Places one cell of an imposition sheet, either a page of a source PDF listed in the main form's
' file grid or an empty cell, at a given row, column, sheet side and rotation. Bleeds are picked
' from the form by sheet side, duplex mode, rotation and preview mode, recorded in
' ImpositionState's spacing grids, then turned into gaps, clip amounts, outer-bleed extensions and
' an anchor point. The result is added to ImpositionState.SourcePage as an ImportedPageArea or
' handed to NarysujSymulacjeI. State flows through ImpositionState, SettingsExporter and form
' fields, and later blocks read what earlier blocks of the same call wrote, so their order
' matters.
Imports System.IO
Imports ceTe.DynamicPDF.Merger
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
    Partial Public Class Form_PasekWykonaj
        Inherits System.Windows.Forms.Form

#Region "Umieszczanie strony na arkusza (na obszarze)"

        ''' <summary>
        ''' Strona is a one-based row of the file grid (Strona - 1 indexes it), and 0 marks an empty
        ''' cell. wiersz and kolumna are one-based, since edges are tested against 1 and against the
        ''' plate counts. Strona_arkusza is compared only with 0 and 1. obrot is in degrees, and
        ''' after folding only 0, 90, 180 and 270 are handled. Besides the PDF output, the call
        ''' leaves its bleeds, clip bases and anchor in shared fields and properties, which the next
        ''' call may overwrite or, in some branches, reuse.
        ''' </summary>
        Sub Umiesc_Strone_Na_arkuszu_I(wywolanie As String, Strona_arkusza As Integer, ByVal Strona As Integer, plik_pdf As String, wiersz As Integer, kolumna As Integer, ByVal obrot As Integer)


            ' Angles are folded below 360 first, so the bleed mapping and clip sizes, which test
            ' just 0, 90, 180 and 270, see 360 as 0.
            If obrot >= 360 Then
                ' Only one subtraction is made: 450 becomes 90, but 720 becomes 360, which matches
                ' none of the angle branches, so every bleed stays 0 and no clip base or anchor is
                ' recomputed.
                obrot -= 360
            End If

            ' Read once here and added into the anchor formulas below; this method does not write
            ' either property.
            Dim pola_marginesy_przesuniecie_x As Single = ImpositionState.CropOffsetLeft
            Dim pola_marginesy_przesuniecie_y As Single = ImpositionState.ExtraOffsetTop

            Dim x As Single = 0
            Dim y As Single = 0

            ' x and y are the width and height of this cell on this sheet side. They are copied
            ' into GuideOffsetG and GuideOffsetH, which the clip step later compares ColumnGap and
            ' RowGap against.
            x = SettingsExporter.ColumnWidths(kolumna, Strona_arkusza)
            ImpositionState.GuideOffsetG = x
            y = SettingsExporter.RowHeights(wiersz, Strona_arkusza)
            ImpositionState.GuideOffsetH = y
            Dim rotacja_str As Integer = 0
            ' A cell holds a real page only when Strona is nonzero and a path is given. Column 16
            ' of that row sets EmptyCellText. Column 1 gives rotacja_str, which is used below as
            ' the page number for GetPage and ImportedPageArea; Val yields 0 for text that does
            ' not start with a number.
            If Strona <> 0 And plik_pdf <> "" Then
                ImpositionState.EmptyCellText = Form_Glowna.DGW_ListaPlikowI.Item(16, Strona - 1).Value

                rotacja_str = Val(Form_Glowna.DGW_ListaPlikowI.Item(1, Strona - 1).Value)
            Else
                ' For an empty cell the gaps come from the form's net sizes plus the raw bleed
                ' controls, and the four size values are zeroed. EmptyCellText is forced to
                ' DefaultCellText, which routes every bleed choice below into its default branch.
                ' rotacja_str takes Strona, which is 0 here unless a nonzero Strona came with an
                ' empty path.
                SettingsExporter.ColumnGap = Form_Glowna.NUD_HNetto_i.Value + Form_Glowna.NUD_Sl_i.Value + Form_Glowna.NUD_Sp_i.Value
                SettingsExporter.RowGap = Form_Glowna.NUD_VNetto_i.Value + Form_Glowna.NUD_Sg_i.Value + Form_Glowna.NUD_Sd_i.Value
                SettingsExporter.WidthMm = 0
                SettingsExporter.HeightMm = 0
                SettingsExporter.MarginBottom = 0
                SettingsExporter.MarginRight = 0
                ImpositionState.EmptyCellText = ImpositionState.DefaultCellText
                rotacja_str = Strona
            End If
            ' The bleed blocks below run in sequence, and each one that matches overwrites the
            ' shared NUD_*_i_Value fields, so a later match wins. When Strona_arkusza is 1 and
            ' neither PelnyB nor PelnyC is checked, none of them runs and the values left by the
            ' previous call are used.
            If Strona_arkusza = 0 Then

                ' Default-text cells on side 0 copy the four controls straight at every angle.
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                Else
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value

                    ' Cells whose text differs from the default get top and bottom exchanged at
                    ' 270 only; at 0, 90 and 180 the four values are copied straight.
                    If obrot = 270 Then
                        NUD_Sg_i_Value = Form_Glowna.NUD_Sd_i.Value
                        NUD_Sd_i_Value = Form_Glowna.NUD_Sg_i.Value
                    End If

                End If
            End If
            ' On sheet side 1 with PelnyB, default-text cells swap left and right. Other cells
            ' swap top and bottom, except at 270, where they are copied straight. Example: Sl 3
            ' and Sp 5 on a default-text cell give NUD_Sl_i_Value 5 and NUD_Sp_i_Value 3.
            If Strona_arkusza = 1 And Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Then


                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                Else
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sd_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sg_i.Value
                    If obrot = 270 Then
                        NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                        NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                    End If
                End If
            End If

            ' PelnyC uses exactly the same mapping as PelnyB, so checking both gives the same
            ' result as checking either one.
            If Strona_arkusza = 1 And Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then


                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                Else
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sd_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sg_i.Value
                    If obrot = 270 Then
                        NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                        NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                    End If


                End If
            End If

            ' With NiepelnyB on side 0 the columns are split at ProcessedPageCount / 2 + 1, using
            ' floating-point division. Columns below the split keep the side-0 mapping, and the
            ' rest take the swapped mapping of side 1. Example: 6 gives 4, so columns 1 to 3 stay
            ' straight and 4 onward swap; 5 gives 3.5, with the same split.
            If Strona_arkusza = 0 And Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked And ImpositionState.ProcessedPageCount / 2 + 1 > kolumna Then
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                Else
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                    If obrot = 270 Then
                        NUD_Sg_i_Value = Form_Glowna.NUD_Sd_i.Value
                        NUD_Sd_i_Value = Form_Glowna.NUD_Sg_i.Value
                    End If
                End If
            End If

            ' Complement of the block above: together they cover every column, so with NiepelnyB
            ' checked exactly one of them runs and overrides the first side-0 block.
            If Strona_arkusza = 0 And Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked And ImpositionState.ProcessedPageCount / 2 + 1 <= kolumna Then
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                Else
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sd_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sg_i.Value
                    If obrot = 270 Then
                        NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                        NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                    End If
                End If
            End If
            ' NiepelnyC splits by rows in the same way, using RemainingPageCount: 7 gives 4.5, so
            ' rows 1 to 4 stay straight and rows 5 onward swap.
            If Strona_arkusza = 0 And Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked And ImpositionState.RemainingPageCount / 2 + 1 > wiersz Then

                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                Else
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                    If obrot = 270 Then
                        NUD_Sg_i_Value = Form_Glowna.NUD_Sd_i.Value
                        NUD_Sd_i_Value = Form_Glowna.NUD_Sg_i.Value
                    End If
                End If

            End If
            ' Complement of the row test above. If NiepelnyB and NiepelnyC are both checked, this
            ' row-based pair runs last and its values win.
            If Strona_arkusza = 0 And Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked And ImpositionState.RemainingPageCount / 2 + 1 <= wiersz Then

                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                Else
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sl_i.Value
                    NUD_Sp_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sg_i_Value = Form_Glowna.NUD_Sd_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sg_i.Value
                    If obrot = 270 Then
                        NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                        NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                    End If
                End If
            End If

            ' Singles declared with Dim start at 0, so an angle outside 0, 90, 180 and 270 leaves
            ' all eight at 0. spadg and spadd feed ColumnGap and the left and right clip bases,
            ' while spadp and spadl feed RowGap and the top and bottom bases. The other four are
            ' the same values re-paired for the spacing grids.
            Dim spadg_gl, spadd_gl, spadp_gl, spadl_gl As Single
            Dim spadn_gl, spadw_gl, spad_pion1_gl, spad_pion2_gl As Single

            If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                ' At 0 degrees both preview modes give the same mapping: left and right go to
                ' spadg and spadd, top and bottom to spadp and spadl.
                If obrot = 0 Then

                    If SettingsExporter.IsPreviewMode = False Then
                        spadg_gl = NUD_Sl_i_Value
                        spadd_gl = NUD_Sp_i_Value
                        spadp_gl = NUD_Sg_i_Value
                        spadl_gl = NUD_Sd_i_Value
                    End If
                    If SettingsExporter.IsPreviewMode = True Then
                        spadg_gl = NUD_Sl_i_Value
                        spadd_gl = NUD_Sp_i_Value
                        spadp_gl = NUD_Sg_i_Value
                        spadl_gl = NUD_Sd_i_Value
                    End If
                    ' At 0 and 180, spadn and spadw take the horizontal pair and spad_pion1 and
                    ' spad_pion2 the vertical pair; at 90 and 270 the pairing is crossed.
                    spadn_gl = spadg_gl

                    spadw_gl = spadd_gl
                    spad_pion1_gl = spadp_gl
                    spad_pion2_gl = spadl_gl
                End If

                ' At 180 each pair is reversed: spadg takes the right bleed, spadd the left, spadp
                ' the bottom and spadl the top, the same in both preview modes.
                If obrot = 180 Then
                    If SettingsExporter.IsPreviewMode = False Then
                        spadp_gl = NUD_Sd_i_Value
                        spadl_gl = NUD_Sg_i_Value
                        spadd_gl = NUD_Sl_i_Value
                        spadg_gl = NUD_Sp_i_Value
                    End If
                    If SettingsExporter.IsPreviewMode = True Then
                        spadp_gl = NUD_Sd_i_Value
                        spadl_gl = NUD_Sg_i_Value
                        spadd_gl = NUD_Sl_i_Value
                        spadg_gl = NUD_Sp_i_Value
                    End If
                    spadn_gl = spadg_gl
                    spadw_gl = spadd_gl
                    spad_pion1_gl = spadp_gl
                    spad_pion2_gl = spadl_gl
                End If

                ' At 90 the preview modes differ. With Sl 3, Sp 5, Sg 2 and Sd 4, non-preview
                ' gives spadn 3, spadw 5, spad_pion1 2 and spad_pion2 4, while preview gives spadn
                ' 4, spadw 2, spad_pion1 3 and spad_pion2 5.
                If obrot = 90 Then
                    If SettingsExporter.IsPreviewMode = False Then
                        spadd_gl = NUD_Sd_i_Value
                        spadg_gl = NUD_Sg_i_Value
                        spadl_gl = NUD_Sl_i_Value
                        spadp_gl = NUD_Sp_i_Value
                    End If
                    If SettingsExporter.IsPreviewMode = True Then
                        spadp_gl = NUD_Sg_i_Value
                        spadl_gl = NUD_Sd_i_Value
                        spadd_gl = NUD_Sp_i_Value
                        spadg_gl = NUD_Sl_i_Value
                    End If
                    spadn_gl = spadl_gl
                    spadw_gl = spadp_gl
                    spad_pion1_gl = spadg_gl
                    spad_pion2_gl = spadd_gl
                End If
                ' At 270, with the same 3, 5, 2 and 4, non-preview gives spadn 5, spadw 3,
                ' spad_pion1 2 and spad_pion2 4, while preview gives spadn 2, spadw 4, spad_pion1
                ' 5 and spad_pion2 3.
                If obrot = 270 Then
                    If SettingsExporter.IsPreviewMode = False Then
                        spadg_gl = NUD_Sd_i_Value
                        spadd_gl = NUD_Sg_i_Value
                        spadl_gl = NUD_Sp_i_Value
                        spadp_gl = NUD_Sl_i_Value
                    End If
                    If SettingsExporter.IsPreviewMode = True Then
                        spadp_gl = NUD_Sd_i_Value
                        spadl_gl = NUD_Sg_i_Value
                        spadd_gl = NUD_Sp_i_Value
                        spadg_gl = NUD_Sl_i_Value
                    End If
                    spadn_gl = spadl_gl
                    spadw_gl = spadp_gl
                    spad_pion1_gl = spadd_gl
                    spad_pion2_gl = spadg_gl
                End If
            End If

            ' Cells with their own text use the same mapping as the default branch at 90 and 270
            ' and in non-preview mode; only preview at 0 and 180 differs.
            If ImpositionState.EmptyCellText <> ImpositionState.DefaultCellText Then
                If obrot = 0 Then

                    If SettingsExporter.IsPreviewMode = False Then
                        spadg_gl = NUD_Sl_i_Value
                        spadd_gl = NUD_Sp_i_Value
                        spadp_gl = NUD_Sg_i_Value
                        spadl_gl = NUD_Sd_i_Value
                    End If
                    ' In preview at 0, with Sl 3, Sp 5, Sg 2 and Sd 4, these cells get spadg 4,
                    ' spadd 2, spadp 3 and spadl 5.
                    If SettingsExporter.IsPreviewMode = True Then
                        spadg_gl = NUD_Sd_i_Value
                        spadd_gl = NUD_Sg_i_Value
                        spadp_gl = NUD_Sl_i_Value
                        spadl_gl = NUD_Sp_i_Value
                    End If
                    spadn_gl = spadg_gl

                    spadw_gl = spadd_gl
                    spad_pion1_gl = spadp_gl
                    spad_pion2_gl = spadl_gl
                End If

                If obrot = 180 Then
                    If SettingsExporter.IsPreviewMode = False Then
                        spadp_gl = NUD_Sd_i_Value
                        spadl_gl = NUD_Sg_i_Value
                        spadd_gl = NUD_Sl_i_Value
                        spadg_gl = NUD_Sp_i_Value
                    End If
                    ' In preview at 180 these cells take spadg from Sg, spadd from Sd, spadp from
                    ' Sp and spadl from Sl.
                    If SettingsExporter.IsPreviewMode = True Then
                        spadp_gl = NUD_Sp_i_Value
                        spadl_gl = NUD_Sl_i_Value
                        spadd_gl = NUD_Sd_i_Value
                        spadg_gl = NUD_Sg_i_Value
                    End If
                    spadn_gl = spadg_gl
                    spadw_gl = spadd_gl
                    spad_pion1_gl = spadp_gl
                    spad_pion2_gl = spadl_gl
                End If
                If obrot = 90 Then
                    If SettingsExporter.IsPreviewMode = False Then
                        spadd_gl = NUD_Sd_i_Value
                        spadg_gl = NUD_Sg_i_Value
                        spadl_gl = NUD_Sl_i_Value
                        spadp_gl = NUD_Sp_i_Value
                    End If
                    If SettingsExporter.IsPreviewMode = True Then
                        spadp_gl = NUD_Sg_i_Value
                        spadl_gl = NUD_Sd_i_Value
                        spadd_gl = NUD_Sp_i_Value
                        spadg_gl = NUD_Sl_i_Value
                    End If
                    spadn_gl = spadl_gl
                    spadw_gl = spadp_gl
                    spad_pion1_gl = spadg_gl
                    spad_pion2_gl = spadd_gl
                End If

                If obrot = 270 Then
                    If SettingsExporter.IsPreviewMode = False Then
                        spadg_gl = NUD_Sd_i_Value
                        spadd_gl = NUD_Sg_i_Value
                        spadl_gl = NUD_Sp_i_Value
                        spadp_gl = NUD_Sl_i_Value
                    End If
                    If SettingsExporter.IsPreviewMode = True Then
                        spadp_gl = NUD_Sd_i_Value
                        spadl_gl = NUD_Sg_i_Value
                        spadd_gl = NUD_Sp_i_Value
                        spadg_gl = NUD_Sl_i_Value
                    End If
                    spadn_gl = spadl_gl
                    spadw_gl = spadp_gl
                    spad_pion1_gl = spadd_gl
                    spad_pion2_gl = spadg_gl
                End If
            End If

            ' Edge cells record their bleeds for outer spacing: the first row into
            ' NineCellSpacingA, the last row (PlateRowCount) into B, the first column into
            ' FiveCellSpacing and the last column (PlateColumnsCount) into C. Each column or row
            ' owns slots 2n−1 and 2n, so column 3 writes slots 5 and 6. In a 1×1 layout a single
            ' cell writes all four.
            If wiersz = 1 Then
                ImpositionState.NineCellSpacingA(kolumna * 2 - 1) = spadn_gl
                ImpositionState.NineCellSpacingA(kolumna * 2) = spadw_gl
            End If
            If wiersz = ImpositionState.PlateRowCount Then
                ImpositionState.NineCellSpacingB(kolumna * 2 - 1) = spadn_gl
                ImpositionState.NineCellSpacingB(kolumna * 2) = spadw_gl
            End If
            If kolumna = 1 Then
                ImpositionState.FiveCellSpacing(wiersz * 2) = spad_pion2_gl
                ImpositionState.FiveCellSpacing(wiersz * 2 - 1) = spad_pion1_gl
            End If

            If kolumna = ImpositionState.PlateColumnsCount Then
                ImpositionState.NineCellSpacingC(wiersz * 2) = spad_pion2_gl
                ImpositionState.NineCellSpacingC(wiersz * 2 - 1) = spad_pion1_gl
            End If

            ' Every cell, edge or not, writes its pairs into the full grids: widths are indexed by
            ' column slot and row, heights by row slot and column. Example: row 2, column 3 writes
            ' NineGridWidths(5, 2) and (6, 2) and NineGridHeights(3, 3) and (4, 3).
            ImpositionState.NineGridWidths(kolumna * 2 - 1, wiersz) = spadn_gl
            ImpositionState.NineGridWidths(kolumna * 2, wiersz) = spadw_gl

            ImpositionState.NineGridHeights(wiersz * 2, kolumna) = spad_pion2_gl
            ImpositionState.NineGridHeights(wiersz * 2 - 1, kolumna) = spad_pion1_gl


            ' A real page's sizes come from columns 12 to 15 of its grid row. Its gaps come from
            ' columns 3 and 4 plus the bleed pair chosen above, so this step must follow the bleed
            ' selection. Example: column 3 holding 200, with spadg 3 and spadd 5, gives a
            ' ColumnGap of 208. Empty cells keep the gaps set at the start.
            If Strona <> 0 And plik_pdf <> "" Then
                SettingsExporter.WidthMm = Form_Glowna.DGW_ListaPlikowI.Item(12, Strona - 1).Value
                SettingsExporter.HeightMm = Form_Glowna.DGW_ListaPlikowI.Item(13, Strona - 1).Value
                SettingsExporter.MarginBottom = Form_Glowna.DGW_ListaPlikowI.Item(14, Strona - 1).Value
                SettingsExporter.MarginRight = Form_Glowna.DGW_ListaPlikowI.Item(15, Strona - 1).Value
                SettingsExporter.ColumnGap = Form_Glowna.DGW_ListaPlikowI.Item(3, Strona - 1).Value + spadg_gl + spadd_gl
                SettingsExporter.RowGap = Form_Glowna.DGW_ListaPlikowI.Item(4, Strona - 1).Value + spadp_gl + spadl_gl
            End If

            Dim plikiv As String = ""
            ' In gripper single mode plikiv stays empty. When plikiv matches none of the five
            ' alignment keys, _pageAnchorX and _pageAnchorY are not reassigned before the
            ' scaling step.
            If ImpositionState.IsGripperSingleMode = False Then
                ' The key comes from MarkLabelGrid for this column, row, active sheet and side,
                ' and it picks one of the anchor formulas further down.
                plikiv = ImpositionState.MarkLabelGrid(kolumna, wiersz, ImpositionState.ActiveSheetIndex, Strona_arkusza)
            End If

            Dim x1 As Single = 0
            Dim y1 As Single = 0
            ' Clip bases for 0 degrees are each size value minus the bleed on that side. When
            ' ColumnGap exceeds the cell width, half the excess is added to both horizontal bases.
            ' Example: cell width 200, ColumnGap 210, WidthMm 3 and spadg 3 give DocumentWidthPt 3
            ' + 5 − 3 = 5.
            If obrot = 0 Then

                ' Below, DocumentWidthPt feeds ClipLeft, DocumentHeightPt feeds ClipRight,
                ' PdfPageWidthPt feeds ClipTop and PdfPageHeightPt feeds ClipBottom.
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - spadg_gl
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - spadd_gl
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - spadp_gl
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - spadl_gl

                If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then
                    ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 - spadg_gl
                    ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 - spadd_gl
                End If

                If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then
                    ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 - spadp_gl
                    ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 - spadl_gl
                End If

                ' x1 is half of how far ColumnGap exceeds the cell width, or 0. In the anchor
                ' formulas it cancels the negative x − ColumnGap term, so an oversized page is
                ' anchored at the cell's edge while its overflow is clipped equally on both sides.
                If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then
                    x1 = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2
                Else
                    x1 = 0
                End If
                If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then
                    y1 = (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2
                Else
                    y1 = 0

                End If

            End If

            ' At 180 the bleeds cross sides: the left base subtracts spadd and the right spadg,
            ' the top spadl and the bottom spadp. The gap tests are the same as at 0.
            If obrot = 180 Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - spadd_gl
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - spadg_gl
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - spadl_gl
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - spadp_gl

                If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then
                    ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 - spadd_gl
                    ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 - spadg_gl
                End If

                If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then
                    ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 - spadl_gl
                    ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 - spadp_gl
                End If

                If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then
                    x1 = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2
                Else
                    x1 = 0
                End If
                If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then
                    y1 = (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2
                Else
                    y1 = 0

                End If

            End If

            ' At 90 and 270 the axes are crossed. RowGap is tested against the cell width in
            ' GuideOffsetG and ColumnGap against the cell height in GuideOffsetH, and x1 and y1
            ' hold those half-excesses. At 270 the top base subtracts spadl and the bottom spadp.
            If obrot = 270 Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - spadg_gl
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - spadd_gl
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - spadl_gl
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - spadp_gl
                ' Example: a cell 100 wide with RowGap 110 grows both vertical bases by 5 and sets
                ' y1 to 5.
                If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                    ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 - spadl_gl
                    ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 - spadp_gl

                End If

                If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                    ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 - spadg_gl
                    ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 - spadd_gl
                End If
                If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                    x1 = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2
                Else
                    x1 = 0
                End If
                If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                    y1 = (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2
                Else
                    y1 = 0

                End If
            End If

            ' At 90 the same crossed tests apply, but the top base subtracts spadp and the bottom
            ' spadl, as at 0. For any other angle none of these four blocks runs, so x1 and y1
            ' stay 0 and the four clip bases keep the values of the previous call.
            If obrot = 90 Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - spadg_gl
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - spadd_gl
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - spadp_gl
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - spadl_gl
                If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                    ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 - spadp_gl
                    ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 - spadl_gl
                End If
                If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                    ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 - spadg_gl
                    ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 - spadd_gl
                End If
                If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                    x1 = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2
                Else
                    x1 = 0
                End If
                If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                    y1 = (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2
                Else
                    y1 = 0

                End If
            End If


            ' These hold the outer-bleed extension for each side, either 0 or MarkOffsetMargin.
            ' Each is subtracted from its clip amount, so that much more of the source page shows
            ' on that side, and each also shifts the anchor by the same amount.
            Dim gorny, dolny, lewy, prawy As Integer


            gorny = 0
            dolny = 0
            lewy = 0
            prawy = 0

            ' The three tests reduce to one rule: extensions are on only when MarkOffsetMargin is
            ' positive and sb_Spad_Zewnetrzne is both switched on and enabled.
            Dim rysuj_spad_zewnetrzny As Boolean = True
            If rysuj_spad_zewnetrzny = True And ImpositionState.MarkOffsetMargin > 0 Then
                rysuj_spad_zewnetrzny = True
            Else
                rysuj_spad_zewnetrzny = False

            End If
            If rysuj_spad_zewnetrzny = True And Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Value = True Then
                rysuj_spad_zewnetrzny = True
            Else
                rysuj_spad_zewnetrzny = False

            End If
            If rysuj_spad_zewnetrzny = True And Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Enabled = True Then
                rysuj_spad_zewnetrzny = True
            Else
                rysuj_spad_zewnetrzny = False
            End If
            ' Clearing the SZ_*_prev fields keeps values from an earlier cell from lingering while
            ' extensions are off.
            If rysuj_spad_zewnetrzny = False Then
                gorny = 0
                dolny = 0
                lewy = 0
                prawy = 0
                SZ_gorny_prev = 0
                SZ_dolny_prev = 0
                SZ_lewy_prev = 0
                SZ_prawy_prev = 0
            End If

            If rysuj_spad_zewnetrzny = True Then

                ' At 0 degrees a side is extended only when the cell sits on that outer edge of
                ' the plate and the form's bleed for that side is 0, so a side with a nonzero
                ' bleed setting is never extended.
                If obrot = 0 Then

                    If wiersz = 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then
                        gorny = ImpositionState.MarkOffsetMargin
                    End If
                    If wiersz = ImpositionState.PlateRowCount And Form_Glowna.NUD_Sd_i.Value = 0 Then
                        dolny = ImpositionState.MarkOffsetMargin
                    End If
                    If kolumna = 1 And Form_Glowna.NUD_Sl_i.Value = 0 Then
                        lewy = ImpositionState.MarkOffsetMargin
                    End If
                    If kolumna = ImpositionState.PlateColumnsCount And Form_Glowna.NUD_Sp_i.Value = 0 Then
                        prawy = ImpositionState.MarkOffsetMargin
                    End If
                    ' Inner edges at a vertical cut also count when IsLoadComplete is set and
                    ' NUD_WycinkaPionowa is at least twice the margin. PlateColumnsCount / 2 is a
                    ' floating division, so only even counts match. Example: 4 columns extend
                    ' column 3 on the left and column 2 on the right, while 5 give 2.5 and 3.5 and
                    ' match no column.
                    If SettingsExporter.IsLoadComplete = True And Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= ImpositionState.MarkOffsetMargin * 2 Then
                        If kolumna = ImpositionState.PlateColumnsCount / 2 + 1 And Form_Glowna.NUD_Sl_i.Value = 0 Then
                            lewy = ImpositionState.MarkOffsetMargin
                        End If
                        If kolumna = ImpositionState.PlateColumnsCount / 2 And Form_Glowna.NUD_Sp_i.Value = 0 Then
                            prawy = ImpositionState.MarkOffsetMargin
                        End If

                    End If
                    ' The same rule applies at a horizontal cut, using IsDirty, nud_WycinkaPozioma
                    ' and the row count: with 6 rows, row 4 is extended at the top and row 3 at
                    ' the bottom.
                    If SettingsExporter.IsDirty = True And Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= ImpositionState.MarkOffsetMargin * 2 Then
                        If wiersz = ImpositionState.PlateRowCount / 2 + 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then
                            gorny = ImpositionState.MarkOffsetMargin
                        End If
                        If wiersz = ImpositionState.PlateRowCount / 2 And Form_Glowna.NUD_Sd_i.Value = 0 Then
                            dolny = ImpositionState.MarkOffsetMargin
                        End If
                    End If
                End If
                ' At 180 the plate edges land on the opposite page sides: the first row extends
                ' the bottom, checked against Sd, and the first column extends the right, checked
                ' against Sp.
                If obrot = 180 Then
                    If wiersz = 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then
                        dolny = ImpositionState.MarkOffsetMargin
                    End If
                    If wiersz = ImpositionState.PlateRowCount And Form_Glowna.NUD_Sg_i.Value = 0 Then
                        gorny = ImpositionState.MarkOffsetMargin
                    End If
                    If kolumna = 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then
                        prawy = ImpositionState.MarkOffsetMargin
                    End If
                    If kolumna = ImpositionState.PlateColumnsCount And Form_Glowna.NUD_Sl_i.Value = 0 Then
                        lewy = ImpositionState.MarkOffsetMargin
                    End If
                    If SettingsExporter.IsLoadComplete = True And Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= ImpositionState.MarkOffsetMargin * 2 Then
                        If kolumna = ImpositionState.PlateColumnsCount / 2 + 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then
                            prawy = ImpositionState.MarkOffsetMargin
                        End If
                        If kolumna = ImpositionState.PlateColumnsCount / 2 And Form_Glowna.NUD_Sl_i.Value = 0 Then
                            lewy = ImpositionState.MarkOffsetMargin
                        End If
                    End If

                    If SettingsExporter.IsDirty = True And Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= ImpositionState.MarkOffsetMargin * 2 Then
                        If wiersz = ImpositionState.PlateRowCount / 2 + 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then
                            dolny = ImpositionState.MarkOffsetMargin
                        End If
                        If wiersz = ImpositionState.PlateRowCount / 2 And Form_Glowna.NUD_Sg_i.Value = 0 Then
                            gorny = ImpositionState.MarkOffsetMargin
                        End If
                    End If
                End If
                ' At 90 rows map to left and right and columns to bottom and top. The first row
                ' extends lewy (Sl), the last row prawy (Sp), the first column dolny (Sd) and the
                ' last column gorny (Sg).
                If obrot = 90 Then
                    If wiersz = 1 And Form_Glowna.NUD_Sl_i.Value = 0 Then
                        lewy = ImpositionState.MarkOffsetMargin
                    End If
                    If wiersz = ImpositionState.PlateRowCount And Form_Glowna.NUD_Sp_i.Value = 0 Then
                        prawy = ImpositionState.MarkOffsetMargin
                    End If
                    If kolumna = 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then
                        dolny = ImpositionState.MarkOffsetMargin
                    End If
                    If kolumna = ImpositionState.PlateColumnsCount And Form_Glowna.NUD_Sg_i.Value = 0 Then
                        gorny = ImpositionState.MarkOffsetMargin
                    End If
                    If SettingsExporter.IsLoadComplete = True And Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= ImpositionState.MarkOffsetMargin * 2 Then
                        If kolumna = ImpositionState.PlateColumnsCount / 2 + 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then
                            dolny = ImpositionState.MarkOffsetMargin
                        End If
                        If kolumna = ImpositionState.PlateColumnsCount / 2 And Form_Glowna.NUD_Sg_i.Value = 0 Then
                            gorny = ImpositionState.MarkOffsetMargin
                        End If

                    End If
                    If SettingsExporter.IsDirty = True And Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= ImpositionState.MarkOffsetMargin * 2 Then
                        If wiersz = ImpositionState.PlateRowCount / 2 + 1 And Form_Glowna.NUD_Sl_i.Value = 0 Then
                            lewy = ImpositionState.MarkOffsetMargin
                        End If
                        If wiersz = ImpositionState.PlateRowCount / 2 And Form_Glowna.NUD_Sp_i.Value = 0 Then
                            prawy = ImpositionState.MarkOffsetMargin
                        End If
                    End If
                End If
                ' At 270 the mapping is the reverse of 90: the first row extends prawy (Sp), the
                ' last row lewy (Sl), the first column gorny (Sg) and the last column dolny (Sd).
                If obrot = 270 Then
                    If wiersz = 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then
                        prawy = ImpositionState.MarkOffsetMargin
                    End If
                    If wiersz = ImpositionState.PlateRowCount And Form_Glowna.NUD_Sl_i.Value = 0 Then
                        lewy = ImpositionState.MarkOffsetMargin
                    End If
                    If kolumna = 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then
                        gorny = ImpositionState.MarkOffsetMargin
                    End If
                    If kolumna = ImpositionState.PlateColumnsCount And Form_Glowna.NUD_Sd_i.Value = 0 Then
                        dolny = ImpositionState.MarkOffsetMargin
                    End If
                    If SettingsExporter.IsLoadComplete = True And Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= ImpositionState.MarkOffsetMargin * 2 Then
                        If kolumna = ImpositionState.PlateColumnsCount / 2 + 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then
                            gorny = ImpositionState.MarkOffsetMargin
                        End If
                        If kolumna = ImpositionState.PlateColumnsCount / 2 And Form_Glowna.NUD_Sd_i.Value = 0 Then
                            dolny = ImpositionState.MarkOffsetMargin
                        End If
                    End If
                    If SettingsExporter.IsDirty = True And Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= ImpositionState.MarkOffsetMargin * 2 Then
                        If wiersz = ImpositionState.PlateRowCount / 2 + 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then
                            prawy = ImpositionState.MarkOffsetMargin
                        End If
                        If wiersz = ImpositionState.PlateRowCount / 2 And Form_Glowna.NUD_Sl_i.Value = 0 Then
                            lewy = ImpositionState.MarkOffsetMargin
                        End If
                    End If
                End If
                ' These fields are written only when extensions are on, and the off path zeroes
                ' them above, so after any call they match the extensions just used.
                SZ_gorny_prev = gorny
                SZ_dolny_prev = dolny
                SZ_lewy_prev = lewy
                SZ_prawy_prev = prawy
            End If

            ' Every anchor starts from the cell's offset plus _gapShiftX and the margin shift. At
            ' 0 degrees the CC key adds half of (cell width − ColumnGap) plus x1, PG and PD add
            ' the whole difference plus 2·x1, and LG and LD add nothing; rows work the same way
            ' with RowGap and y1. Example: width 200 and ColumnGap 180 give +10 for CC and +20 for
            ' PG; with ColumnGap 210, x1 is 5 and both come to 0.
            If obrot = 0 Then
                If plikiv = My.Resources.ResourceStrings.LocalizedTextCC Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + (x - SettingsExporter.ColumnGap) / 2 + x1 - lewy
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + (y - SettingsExporter.RowGap) / 2 + y1 - gorny
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextLG Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x - lewy
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y - gorny
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextPG Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + x - SettingsExporter.ColumnGap + x1 + x1 - lewy
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y - gorny
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextLD Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x - lewy
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + y - SettingsExporter.RowGap + y1 + y1 - gorny
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextPD Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + x - SettingsExporter.ColumnGap + x1 + x1 - lewy
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + y - SettingsExporter.RowGap + y1 + y1 - gorny
                End If
            End If
            ' Each 180 formula equals the 0 formula for the same key plus ColumnGap − 2·x1 across
            ' and RowGap − 2·y1 down, with lewy and gorny added instead of subtracted. Example: PG
            ' at 0 adds x − ColumnGap + 2·x1 − lewy, so at 180 it adds x + lewy.
            If obrot = 180 Then
                If plikiv = My.Resources.ResourceStrings.LocalizedTextCC Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + SettingsExporter.ColumnGap + (x - SettingsExporter.ColumnGap) / 2 - x1 + lewy
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + SettingsExporter.RowGap + (y - SettingsExporter.RowGap) / 2 - y1 + gorny
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextLG Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + SettingsExporter.ColumnGap - x1 - x1 + lewy
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + SettingsExporter.RowGap - y1 - y1 + gorny
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextPG Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + x + lewy
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + SettingsExporter.RowGap - y1 - y1 + gorny
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextLD Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + SettingsExporter.ColumnGap - x1 - x1 + lewy
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + y + gorny
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextPD Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + x + lewy
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + y + gorny
                End If
            End If
            ' At 270 the axes swap: the X anchor follows the 0-degree pattern built from RowGap,
            ' y1 and gorny, and the Y anchor follows the 180-degree pattern built from ColumnGap,
            ' x1 and lewy. LG and LD share one X, as do PG and PD; LG and PG share one Y, as do LD
            ' and PD.
            If obrot = 270 Then
                If plikiv = My.Resources.ResourceStrings.LocalizedTextCC Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + (x - SettingsExporter.RowGap) / 2 + y1 - gorny
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + SettingsExporter.ColumnGap + (y - SettingsExporter.ColumnGap) / 2 - x1 + lewy
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextLG Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x - gorny
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + SettingsExporter.ColumnGap - x1 - x1 + lewy
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextPG Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + x - SettingsExporter.RowGap + y1 + y1 - gorny
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + SettingsExporter.ColumnGap - x1 - x1 + lewy
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextLD Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + ImpositionState.CropOffsetLeft - gorny
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + y + lewy
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextPD Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + x - SettingsExporter.RowGap + y1 + y1 - gorny
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + y + lewy
                End If
            End If

            ' At 90 the roles mirror 270: X follows the 180-degree pattern with RowGap, y1 and
            ' gorny, and Y follows the 0-degree pattern with ColumnGap, x1 and lewy. Example: PG
            ' and PD add x + gorny across, while LG and LD add RowGap − 2·y1 + gorny.
            If obrot = 90 Then
                If plikiv = My.Resources.ResourceStrings.LocalizedTextCC Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + SettingsExporter.RowGap + (x - SettingsExporter.RowGap) / 2 - y1 + gorny
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + (y - SettingsExporter.ColumnGap) / 2 + x1 - lewy
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextLG Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + SettingsExporter.RowGap - y1 - y1 + gorny
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y - lewy
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextPG Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + x + gorny
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y - lewy
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextLD Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + SettingsExporter.RowGap - y1 - y1 + gorny
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + y - SettingsExporter.ColumnGap + x1 + x1 - lewy
                End If
                If plikiv = My.Resources.ResourceStrings.LocalizedTextPD Then
                    _pageAnchorX = SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + _gapShiftX + pola_marginesy_przesuniecie_x + x + gorny
                    _pageAnchorY = SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + _gapShiftY + pola_marginesy_przesuniecie_y + y - SettingsExporter.ColumnGap + x1 + x1 - lewy
                End If
            End If
            ' Settings margins are added before scaling, so they share the units of the arrays
            ' and offsets. Example: an offset of 100 and a margin of 10 with UnitScale 2 give 220.
            _pageAnchorX = (_pageAnchorX + My.Settings.MarginesLewy) * SettingsExporter.UnitScale
            _pageAnchorY = (_pageAnchorY + My.Settings.MarginesGorny) * SettingsExporter.UnitScale


            ' ErrorLevelSetting selects between direct output here and the WorkerShowPreview path
            ' at the end; the two tests are complementary, so exactly one runs.
            If SettingsExporter.ErrorLevelSetting <> "WorkerShowPreview" Then


                ' This test and the one below cover complementary cases: with decorations off or
                ' split pages the page is placed directly, otherwise the decorated path runs.
                If SettingsExporter.DecorationsEnabled = False Or ImpositionState.IsSplitPages = True Then


                    ' A missing file is skipped without a dialog and without an entry in
                    ' _pageDescription.
                    If Strona <> 0 And plik_pdf <> "" And File.Exists(plik_pdf) Then
                        Try
                            ' Per-cell nudges stored as "dx:dy" in CellLabelGrid are added after
                            ' the margin scaling and are also scaled by UnitScale. A missing entry
                            ' is seeded with "0:0" and written back. Example: "2:-1" with
                            ' UnitScale 2 moves the anchor by +4 across and −2 down.
                            If ImpositionState.IsProcessingCanceled = True Then
                                If ImpositionState.CellLabelGrid(kolumna, wiersz, Strona_arkusza) = Nothing Then
                                    ImpositionState.CellLabelGrid(kolumna, wiersz, Strona_arkusza) = "0:0"
                                End If
                                Dim arrlg() As String
                                arrlg = ImpositionState.CellLabelGrid(kolumna, wiersz, Strona_arkusza).Split(":")
                                _pageAnchorX += CSng(arrlg(0)) * SettingsExporter.UnitScale
                                _pageAnchorY += CSng(arrlg(1)) * SettingsExporter.UnitScale
                            End If
                            ' pdfzbiorczy is reopened only when column 6 of tabela names a
                            ' different file than aktualna_nazwa, so consecutive cells from one
                            ' file share one PdfDocument. If the constructor throws,
                            ' aktualna_nazwa is not updated and the next call tries again.
                            If CStr(Form_Glowna.tabela.Item(6, Strona - 1).Value) <> aktualna_nazwa Then
                                pdfzbiorczy = New PdfDocument(CStr(Form_Glowna.tabela.Item(6, Strona - 1).Value))
                                aktualna_nazwa = Form_Glowna.tabela.Item(6, Strona - 1).Value
                            End If

                            ' With scale 1.0 the page keeps its natural size, so placement comes
                            ' only from the anchor and the clips.
                            Dim ddpPage As PdfPage = pdfzbiorczy.GetPage(rotacja_str)
                            Dim ipaTest3 As _
                               New ImportedPageArea(ddpPage, _pageAnchorX, _pageAnchorY, 1.0F)

                            ' Each clip is its base minus the outer extension, times UnitScale.
                            ' Example: DocumentWidthPt 5, lewy 3 and UnitScale 2 give ClipLeft 4.
                            ipaTest3.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - lewy) * SettingsExporter.UnitScale
                            ipaTest3.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - gorny) * SettingsExporter.UnitScale
                            ipaTest3.Contents.ClipRight = (ImpositionState.DocumentHeightPt - prawy) * SettingsExporter.UnitScale
                            ipaTest3.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - dolny) * SettingsExporter.UnitScale
                            ' This path sets Angle even in gripper single mode, unlike the
                            ' decorated path below.
                            ipaTest3.Angle = obrot
                            ImpositionState.SourcePage.Elements.Add(ipaTest3)

                            ' The summary is drawn only on the second pass (przebieg 2) and never
                            ' for split pages.
                            If Form_Glowna.sb_DodajSummary.Value = True And ImpositionState.IsSplitPages = False And Form_Glowna.przebieg = 2 Then
                                NarysujSymulacje_summaryI(wiersz, kolumna, obrot, Strona_arkusza)
                            End If

                            ' Page numbers are appended with a trailing ", " only after the
                            ' element was added, so a page that threw is not listed.
                            _pageDescription = _pageDescription & Strona & ", "
                        Catch ex As Exception
                            ' On DialogResult.Cancel the run is stopped: IsRotated is set, the
                            ' failing grid row is selected and the form closes. Any other answer
                            ' leaves this page out and returns normally.
                            If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & vbTab & Strona & vbTab & My.Resources.ResourceStrings.txtBlad_wyswietlania1 & vbTab & My.Resources.ResourceStrings.txtMozesz_pominac_strone, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtPomin_strone, My.Resources.ResourceStrings.txtPrzerwij, "", "!"c, False) = DialogResult.Cancel Then

                                ImpositionState.IsRotated = True
                                With Form_Glowna.DGW_ListaPlikowI
                                    .ClearSelection()
                                    .Rows.Item(Strona - 1).Selected = True
                                End With
                                Me.Close()

                            End If
                        End Try
                    End If
                End If
                If SettingsExporter.DecorationsEnabled = True And ImpositionState.IsSplitPages = False Then
                    Dim ipaTest3 As ImportedPageArea = Nothing
                    ' With btn_PreviewTrueI checked the page is added to SourcePage, and the
                    ' summary depends only on sb_DodajSummary, not on the pass.
                    If Form_Glowna.btn_PreviewTrueI.Checked = True Then
                        If Strona <> 0 And plik_pdf <> "" And File.Exists(plik_pdf) Then
                            Try

                                If ImpositionState.IsProcessingCanceled = True Then
                                    If ImpositionState.CellLabelGrid(kolumna, wiersz, Strona_arkusza) = Nothing Then
                                        ImpositionState.CellLabelGrid(kolumna, wiersz, Strona_arkusza) = "0:0"
                                    End If
                                    Dim arrlg() As String
                                    arrlg = ImpositionState.CellLabelGrid(kolumna, wiersz, Strona_arkusza).Split(":")
                                    _pageAnchorX += CSng(arrlg(0)) * SettingsExporter.UnitScale
                                    _pageAnchorY += CSng(arrlg(1)) * SettingsExporter.UnitScale
                                End If

                                ' The page is opened from plik_pdf for each cell, rather than
                                ' through the cached PdfDocument named by tabela column 6 that the
                                ' direct path uses.
                                ipaTest3 = New ImportedPageArea(plik_pdf, rotacja_str, _pageAnchorX, _pageAnchorY, 1.0F)
                                ipaTest3.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - lewy) * SettingsExporter.UnitScale
                                ipaTest3.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - gorny) * SettingsExporter.UnitScale
                                ipaTest3.Contents.ClipRight = (ImpositionState.DocumentHeightPt - prawy) * SettingsExporter.UnitScale
                                ipaTest3.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - dolny) * SettingsExporter.UnitScale
                                ' In gripper single mode Angle keeps whatever the constructor set.
                                If ImpositionState.IsGripperSingleMode = False Then
                                    ipaTest3.Angle = obrot
                                End If
                                If ipaTest3.Angle >= 360 Then
                                    ipaTest3.Angle -= 360
                                End If
                                ImpositionState.SourcePage.Elements.Add(ipaTest3)
                                If Form_Glowna.sb_DodajSummary.Value = True Then
                                    NarysujSymulacje_summaryI(wiersz, kolumna, obrot, Strona_arkusza)
                                End If
                                ipaTest3 = Nothing
                                _pageDescription = _pageDescription & Strona & ", "
                            Catch ex As Exception
                                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & vbTab & Strona & vbTab & My.Resources.ResourceStrings.txtBlad_wyswietlania1 & vbTab & My.Resources.ResourceStrings.txtMozesz_pominac_strone, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtPomin_strone, My.Resources.ResourceStrings.txtPrzerwij, "", "!"c, False) = DialogResult.Cancel Then

                                    ImpositionState.IsRotated = True
                                    With Form_Glowna.DGW_ListaPlikowI
                                        .ClearSelection()
                                        .Rows.Item(Strona - 1).Selected = True
                                    End With
                                    Me.Close()

                                End If
                            End Try
                        Else

                            ' An empty or missing page still gets its summary drawn when the
                            ' switch is on.
                            If Form_Glowna.sb_DodajSummary.Value = True Then
                                NarysujSymulacje_summaryI(wiersz, kolumna, obrot, Strona_arkusza)
                            End If
                        End If
                    End If
                    ' With btn_PreviewTrueI unchecked the area is built but not added to
                    ' SourcePage; NarysujSymulacjeI receives it together with the angle it ended
                    ' up with. No Try surrounds this, so a file that fails to open raises to the
                    ' caller instead of offering to skip the page.
                    If Form_Glowna.btn_PreviewTrueI.Checked = False Then
                        If Strona <> 0 And plik_pdf <> "" And File.Exists(plik_pdf) Then

                            If ImpositionState.IsProcessingCanceled = True Then
                                If ImpositionState.CellLabelGrid(kolumna, wiersz, Strona_arkusza) = Nothing Then
                                    ImpositionState.CellLabelGrid(kolumna, wiersz, Strona_arkusza) = "0:0"
                                End If
                                Dim arrlg() As String
                                arrlg = ImpositionState.CellLabelGrid(kolumna, wiersz, Strona_arkusza).Split(":")
                                _pageAnchorX += CSng(arrlg(0)) * SettingsExporter.UnitScale
                                _pageAnchorY += CSng(arrlg(1)) * SettingsExporter.UnitScale
                            End If

                            ipaTest3 = New ImportedPageArea(plik_pdf, rotacja_str, _pageAnchorX, _pageAnchorY, 1.0F)
                            ipaTest3.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - lewy) * SettingsExporter.UnitScale
                            ipaTest3.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - gorny) * SettingsExporter.UnitScale
                            ipaTest3.Contents.ClipRight = (ImpositionState.DocumentHeightPt - prawy) * SettingsExporter.UnitScale
                            ipaTest3.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - dolny) * SettingsExporter.UnitScale
                            If ImpositionState.IsGripperSingleMode = False Then
                                ipaTest3.Angle = obrot
                            End If
                            If ipaTest3.Angle >= 360 Then
                                ipaTest3.Angle -= 360
                            End If
                            _pageDescription = _pageDescription & Strona & ", "
                            NarysujSymulacjeI(ipaTest3, wiersz, kolumna, ipaTest3.Angle, Strona_arkusza)
                        Else
                            ' For an empty or missing page NarysujSymulacjeI gets Nothing, with
                            ' the cell position and the folded angle.
                            NarysujSymulacjeI(Nothing, wiersz, kolumna, obrot, Strona_arkusza)
                        End If
                    End If
                    ipaTest3 = Nothing
                End If

            End If


#Region "Pokazywanie automatosymulacji"
            ' The WorkerShowPreview path always hands the page to NarysujSymulacjeI instead of
            ' SourcePage. It sets Angle regardless of the gripper mode and, like the branch above,
            ' has no Try.
            If SettingsExporter.ErrorLevelSetting = "WorkerShowPreview" Then
                Dim imp As ImportedPageArea = Nothing
                If Strona <> 0 And plik_pdf <> "" And File.Exists(plik_pdf) Then

                    If ImpositionState.IsProcessingCanceled = True Then
                        If ImpositionState.CellLabelGrid(kolumna, wiersz, Strona_arkusza) = Nothing Then
                            ImpositionState.CellLabelGrid(kolumna, wiersz, Strona_arkusza) = "0:0"
                        End If
                        Dim arrlg() As String
                        arrlg = ImpositionState.CellLabelGrid(kolumna, wiersz, Strona_arkusza).Split(":")
                        _pageAnchorX += CSng(arrlg(0)) * SettingsExporter.UnitScale
                        _pageAnchorY += CSng(arrlg(1)) * SettingsExporter.UnitScale
                    End If
                    ' Column 18 chooses the page: 0 uses rotacja_str, and any other value uses
                    ' page 1. The two tests are complementary, so imp is always set before its
                    ' clips are written.
                    If CInt(Form_Glowna.DGW_ListaPlikowI.Item(18, Strona - 1).Value) = 0 Then
                        imp = New ImportedPageArea(plik_pdf, rotacja_str, _pageAnchorX, _pageAnchorY, 1.0F)
                    End If
                    If CInt(Form_Glowna.DGW_ListaPlikowI.Item(18, Strona - 1).Value) <> 0 Then
                        imp = New ImportedPageArea(plik_pdf, 1, _pageAnchorX, _pageAnchorY, 1.0F)
                    End If
                    imp.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - lewy) * SettingsExporter.UnitScale
                    imp.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - gorny) * SettingsExporter.UnitScale
                    imp.Contents.ClipRight = (ImpositionState.DocumentHeightPt - prawy) * SettingsExporter.UnitScale
                    imp.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - dolny) * SettingsExporter.UnitScale
                    imp.Angle = obrot
                    If imp.Angle >= 360 Then
                        imp.Angle -= 360
                    End If

                    _pageDescription = _pageDescription & Strona & ", "
                    NarysujSymulacjeI(imp, wiersz, kolumna, imp.Angle, Strona_arkusza)
                Else
                    NarysujSymulacjeI(Nothing, wiersz, kolumna, obrot, Strona_arkusza)


                End If

                imp = Nothing
            End If
#End Region

        End Sub

#End Region

    End Class
End Namespace
