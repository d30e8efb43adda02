' Draws a set of vertical dimension rulers in up to five x positions beside the sheet, each one a
' chain of DrawVerticalRuler segments that share the same StringTable label. The first two
' positions measure the top margin, the strips and the bottom margin, once plainly and once
' mirrored with bleeds, angle offsets and the last column's guide height. The third splits both
' margins into their components, and the fourth and fifth measure plate, paper, bottom margin and
' Lapki heights. Paper-size marks are drawn last if enabled. The order matters because hor_N is
' captured after the first position and reused by the third position and by the marks.
Namespace PrintLayout
Partial Module StripDrawer
    ''' <summary>
    ''' Draws the vertical rulers for SignatureRowIndex using module state (PageMarginLeft, PageMarginTop, BleedTop,
    ''' BleedBottom). It leaves BaseX, CurrentY, CurrentAngleOffset, NextAngleOffset and
    ''' _pageHeight changed. d selects which side's paper-size marks are drawn.
    ''' </summary>
    Public Sub DrawSheetHeightsM(d As Integer)

        ' The bottom margin is My.Settings.MarginesDolny unless sb_PoleZadruku is checked, in
        ' which case the form's NUD_MarginesDolny_I value replaces it. Every later bottom-margin
        ' term that uses dolny_marg follows this choice.
        Dim dolny_marg As Single = My.Settings.MarginesDolny
        If My.Forms.Form_Glowna.sb_PoleZadruku.Checked Then dolny_marg = My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value


        ' X of the first ruler position. For example, MarginesLewy 10, ScaleX 5, SheetOffsetX 3
        ' and SideMarginMarkLength 4 give 10 + 5 + 3 + 4 + 10 + 7 = 39. The third and fifth
        ' positions use the same sum with 27 and 45 in place of 7.
        BaseX = My.Settings.MarginesLewy + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + 10 + 7

        Dim akum_dol As Single = 0

        ' When both SB_PasekNaGorze and sb_PASKI are on, the top segment also covers
        ' SettingsExporter.ColorBarHeightMm and nud_OdsuniecieBrodzikow, so the strip segments begin after
        ' them. The same pair of tests guards every top-strip term below.
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' The first segment starts at y 0. With MarginesGorny 20, ColorBarHeightMm 5,
            ' nud_OdsuniecieBrodzikow 2, SheetOffsetY 3 and PlateIndexB 4, its length is 34.
            ' Without the top strip it is 27.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, My.Settings.MarginesGorny + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB)

        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, My.Settings.MarginesGorny + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB)
        End If


        ' With ColumnCount 0 or less the loop does not run and akum_dol stays 0. With ColumnCount
        ' 1, ColumnCount \ 2 is 0, which n never equals, so no StripHeightLimit segment is drawn.
        For n As Integer = 1 To Imposition.LayoutCalculator.ColumnCount

            ' Each strip segment is passed CurrentY as its start, so the segments follow one
            ' another down the ruler.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.StripHeight)

            ' ColumnCount \ 2 is integer division, so the extra StripHeightLimit segment follows
            ' strip ColumnCount \ 2 (ColumnCount 4 gives it after n = 2, and 3 after n = 1). A
            ' StripHeightLimit of zero or less suppresses it.
            If n = Imposition.LayoutCalculator.ColumnCount \ 2 And SettingsExport.SettingsExporter.StripHeightLimit > 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExport.SettingsExporter.StripHeightLimit)
            End If
            ' For example, 4 columns of StripHeight 100 give akum_dol 400.
            akum_dol += App.Geometry.ImpositionState.StripHeight
        Next

        ' The closing segment of the first position mirrors the opening one. It uses dolny_marg in
        ' place of MarginesGorny, and the strip terms are added only when both SB_PasekNaDole and
        ' sb_PASKI are on.
        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, dolny_marg + App.Geometry.ImpositionState.SheetOffsetY + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.PlateIndexB)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, dolny_marg + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB)
        End If

        ' Second ruler 6 units to the right. It starts where the top segment ended and spans every
        ' strip plus StripHeightLimit. For example, 3 columns of 120 and a limit of 8 give 368.
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, My.Settings.MarginesGorny + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB, akum_dol + SettingsExport.SettingsExporter.StripHeightLimit)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, My.Settings.MarginesGorny + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB, akum_dol + SettingsExport.SettingsExporter.StripHeightLimit)
        End If

        Dim hor_N As Single = CurrentY

        ' This column mirrors the first: the margin, offset and grip terms are subtracted from
        ' PageMarginLeft + PaperWidthAdjust instead of added, with 13 in place of 7.
        BaseX = PageMarginLeft + App.Geometry.ImpositionState.PaperWidthAdjust - App.Geometry.ImpositionState.ScaleX - App.Geometry.ImpositionState.SheetOffsetX - App.Geometry.ImpositionState.SideMarginMarkLength - 10 - 13

        ' Same top segment as in the first position, but based on PageMarginTop and extended by
        ' BleedTop.
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop)
        End If


        ' The ButtonX buttons are tested in order, so if more than one is checked the last one
        ' wins (ButtonX_16 over ButtonX_12, and so on). For example, ButtonX_12 gives n_jedzie 3
        ' and n_kurs 6. If none is checked, both stay 0. n_jedzie picks the grid columns used for
        ' CurrentAngleOffset and n_kurs those used for NextAngleOffset.
        Dim n_kurs As Integer = 0
        Dim n_jedzie As Integer = 0
        If My.Forms.Form_Glowna.ButtonX_2.Checked = True Then
            n_jedzie = 1
            n_kurs = 1
        End If

        If My.Forms.Form_Glowna.ButtonX_4.Checked = True Then
            n_jedzie = 1
            n_kurs = 1
        End If

        If My.Forms.Form_Glowna.ButtonX_8.Checked = True Then
            n_jedzie = 2
            n_kurs = 4
        End If

        If My.Forms.Form_Glowna.ButtonX_12.Checked = True Then
            n_jedzie = 3
            n_kurs = 6
        End If

        If My.Forms.Form_Glowna.ButtonX_16.Checked = True Then
            n_jedzie = 4
            n_kurs = 8
        End If


        ' The parity of the DataGridView_Skladka_M cell at column n_jedzie + 4 selects one of two
        ' mappings from the DataGridView_Obroty_M value in column named n_jedzie to a NUD. In the
        ' even branch 0 selects NUD_Sd_m, 18 NUD_Sg_m, 91 NUD_Sw_m and 27 NUD_Sz_m. Any other
        ' value leaves CurrentAngleOffset as it was.
        If My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(n_jedzie + 4, SignatureRowIndex).Value Mod 2 = 0 Then
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_jedzie.ToString, SignatureRowIndex).Value = 0 Then
                CurrentAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_m.Value)
            End If
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_jedzie.ToString, SignatureRowIndex).Value = 18 Then
                CurrentAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_m.Value)
            End If
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_jedzie.ToString, SignatureRowIndex).Value = 91 Then
                CurrentAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sw_m.Value)
            End If
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_jedzie.ToString, SignatureRowIndex).Value = 27 Then
                CurrentAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sz_m.Value)
            End If
        Else
            ' In the odd branch, 0 and 18 map as in the even branch, but 91 and 27 swap, giving
            ' NUD_Sz_m and NUD_Sw_m.
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_jedzie.ToString, SignatureRowIndex).Value = 0 Then
                CurrentAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_m.Value)
            End If
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_jedzie.ToString, SignatureRowIndex).Value = 18 Then
                CurrentAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_m.Value)
            End If
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_jedzie.ToString, SignatureRowIndex).Value = 91 Then
                CurrentAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sz_m.Value)
            End If
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_jedzie.ToString, SignatureRowIndex).Value = 27 Then
                CurrentAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sw_m.Value)
            End If
        End If

        ' Only runs when ButtonX_2 is off, so with ButtonX_2 NextAngleOffset keeps its previous
        ' value. The mapping reads column n_kurs and differs from the CurrentAngleOffset one: 0
        ' gives NUD_Sg_m and 18 gives NUD_Sd_m in both parities, while 91 and 27 give Sz and Sw
        ' when even and Sw and Sz when odd.
        If My.Forms.Form_Glowna.ButtonX_2.Checked = False Then
            If My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(n_kurs + 4, SignatureRowIndex).Value Mod 2 = 0 Then
                If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_kurs.ToString, SignatureRowIndex).Value = 0 Then
                    NextAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_kurs.ToString, SignatureRowIndex).Value = 18 Then
                    NextAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_kurs.ToString, SignatureRowIndex).Value = 91 Then
                    NextAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sz_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_kurs.ToString, SignatureRowIndex).Value = 27 Then
                    NextAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sw_m.Value)
                End If
            Else
                If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_kurs.ToString, SignatureRowIndex).Value = 0 Then
                    NextAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_kurs.ToString, SignatureRowIndex).Value = 18 Then
                    NextAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_kurs.ToString, SignatureRowIndex).Value = 91 Then
                    NextAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sw_m.Value)
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(n_kurs.ToString, SignatureRowIndex).Value = 27 Then
                    NextAngleOffset = System.Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sz_m.Value)
                End If
            End If

        End If

        ' The Obroty value of the last column, named by ColumnCount, picks the height. A value of
        ' 0 or 18 gives GuideOffsetF, and any other value gives GuideOffsetE. For example,
        ' ColumnCount 4 reads the column named "4".
        If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(Imposition.LayoutCalculator.ColumnCount.ToString, SignatureRowIndex).Value = 0 Or My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(Imposition.LayoutCalculator.ColumnCount.ToString, SignatureRowIndex).Value = 18 Then
            _pageHeight = App.Geometry.ImpositionState.GuideOffsetF
        Else
            _pageHeight = App.Geometry.ImpositionState.GuideOffsetE
        End If


        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, _pageHeight)
        ' Only ButtonX_8, ButtonX_12 and ButtonX_16 add this segment, so ButtonX_4 computes
        ' NextAngleOffset but draws nothing here. For example, NextAngleOffset 3,
        ' CurrentAngleOffset 2 and limit 10 give a segment of 15.
        If My.Forms.Form_Glowna.ButtonX_2.Checked = False Then

            If My.Forms.Form_Glowna.ButtonX_8.Checked = True Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + SettingsExport.SettingsExporter.StripHeightLimit)
            If My.Forms.Form_Glowna.ButtonX_12.Checked = True Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + SettingsExport.SettingsExporter.StripHeightLimit)
            If My.Forms.Form_Glowna.ButtonX_16.Checked = True Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + SettingsExport.SettingsExporter.StripHeightLimit)
        End If

        ' Both branches draw the same bottom segment, so ColumnCount 2 differs only in drawing the
        ' _pageHeight segment a second time.
        If Imposition.LayoutCalculator.ColumnCount = 2 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, _pageHeight)
            If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
                ' This bottom segment adds BleedBottom and uses PlateIndexC, where the first
                ' column used PlateIndexB.
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + dolny_marg + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + dolny_marg + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC)
            End If
        Else
            If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + dolny_marg + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + dolny_marg + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC)
            End If
        End If


        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' This span starts after BleedTop and is shortened by BleedTop and BleedBottom. For
            ' example, akum_dol 400, limit 10 and bleeds of 15 and 5 give 390.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop, akum_dol + SettingsExport.SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop, akum_dol + SettingsExport.SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        End If

        ' The third column gives each margin component its own segment, and any component that is
        ' zero is skipped. PageMarginTop and dolny_marg are the exceptions and are always drawn.
        BaseX = My.Settings.MarginesLewy + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + 10 + 27
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop)


        '-----------------------------------------------------------------------------------------------------------------------------

        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then

            ' The third position's top components follow the order PageMarginTop, colour bar,
            ' strip spacing, SheetOffsetY, PlateIndexB. Strip components need both SB_PasekNaGorze
            ' and sb_PASKI on as well as a positive amount.
            If SettingsExport.SettingsExporter.ColorBarHeightMm > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExport.SettingsExporter.ColorBarHeightMm)
        End If
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True And My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        End If

        If App.Geometry.ImpositionState.SheetOffsetY > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetY)
        If App.Geometry.ImpositionState.PlateIndexB > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.PlateIndexB)
        ' Jumps back to the first position's post-strip y, so the bottom components line up with
        ' the first position's bottom segment instead of continuing from PlateIndexB.
        CurrentY = hor_N

        ' The bottom components run in the reverse order of the top ones: PlateIndexC,
        ' SheetOffsetY, spacing, colour bar, and then dolny_marg.
        If App.Geometry.ImpositionState.PlateIndexC > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.PlateIndexC)

        If App.Geometry.ImpositionState.SheetOffsetY > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetY)

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True And My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True And SettingsExport.SettingsExporter.ColorBarHeightMm > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExport.SettingsExporter.ColorBarHeightMm)
        End If

        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, dolny_marg)
        '-----------------------------------------------------------------------------------------------------------------------------
        BaseX = PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + 10 + 36


        ' The fourth position starts again at y 0 and measures plate and paper heights taken
        ' straight from the form. Its X uses PageMarginLeft where the third and fifth use
        ' MarginesLewy.
        CurrentY = 0
        Dim V_lengthA As Single = My.Forms.Form_Glowna.Final_VPZ - My.Forms.Form_Glowna.NUD_RPlyty_Wys_I.Value
        If My.Forms.Form_Glowna.sb_RozmiarMakiety.Checked = False Then V_lengthA = 0
        If V_lengthA > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, V_lengthA)

        ' Plate height less paper height less the part of the bottom margin that Lapki does not
        ' cover. For example, plate 700, paper 640, margin 12 and Lapki 8 give 700 - 640 - 4 = 56.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, CSng(My.Forms.Form_Glowna.NUD_RPlyty_Wys_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Wys_I.Value - (My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value - My.Forms.Form_Glowna.NUD_Lapki_I.Value)))

        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, CSng(My.Forms.Form_Glowna.NUD_Lapki_I.Value))

        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' The remaining height is PageMarginTop less V_lengthA, Lapki, the bottom margin and the
            ' plate-minus-paper term, with the top-strip amounts added back when that strip is on.
            ' These terms read NUD_MarginesDolny_I directly, not dolny_marg, so sb_PoleZadruku
            ' does not change them.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginTop - V_lengthA + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) - CSng(My.Forms.Form_Glowna.NUD_Lapki_I.Value) - CSng(My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value) - CSng(My.Forms.Form_Glowna.NUD_RPlyty_Wys_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Wys_I.Value - My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value - (My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value - My.Forms.Form_Glowna.NUD_Lapki_I.Value)))
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginTop - V_lengthA - CSng(My.Forms.Form_Glowna.NUD_Lapki_I.Value) - CSng(My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value) - CSng(My.Forms.Form_Glowna.NUD_RPlyty_Wys_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Wys_I.Value - My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value - (My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value - My.Forms.Form_Glowna.NUD_Lapki_I.Value)))
        End If

        ' Total height the bottom measurements count back from: Final_VPZ with sb_RozmiarMakiety
        ' checked, otherwise the plate height.
        Dim V_lengthB As Single = 0
        If My.Forms.Form_Glowna.sb_RozmiarMakiety.Checked = True Then
            V_lengthB = My.Forms.Form_Glowna.Final_VPZ
        Else
            V_lengthB = My.Forms.Form_Glowna.NUD_RPlyty_Wys_I.Value
        End If

        ' Sets the start of the bottom-margin remainder segment. For example, V_lengthB 700,
        ' dolny_marg 12, colour bar 5 and spacing 2 give 681, or 688 without the bottom strip.
        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            CurrentY = V_lengthB - dolny_marg - SettingsExport.SettingsExporter.ColorBarHeightMm - CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        Else
            CurrentY = V_lengthB - dolny_marg
        End If

        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, V_lengthB - CSng(My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value), CSng(My.Forms.Form_Glowna.NUD_Lapki_I.Value))
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, CSng(My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value - My.Forms.Form_Glowna.NUD_Lapki_I.Value))
        BaseX = My.Settings.MarginesLewy + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + 10 + 45
        ' Fifth position, with the full bottom margin as one segment that ends at V_lengthB. For
        ' example, it starts at 688 and has length 12.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, V_lengthB - CSng(My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value), CSng(My.Forms.Form_Glowna.NUD_MarginesDolny_I.Value))


        '----------------------------------------------------
        If My.Forms.Form_PasekWykonaj.rysowanie_ZMB Then

            Dim lapki_dolne As Single = 0
            ' The marks move by the same SettingsExporter.ColorBarHeightMm plus nud_OdsuniecieBrodzikow
            ' that the bottom rulers include. Without the bottom strip this adds nothing.
            If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then lapki_dolne = SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)

            If d = 1 Then
                ' Marks sit at the paper edges centred on the layout width. For example, Final_HPZ
                ' 1000 and paper width 900 give x 50 and 950.
                If My.Forms.Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                    If My.Forms.Form_Opcje.chb_ZMP_N_LR.Checked = True Or My.Forms.Form_Opcje.chb_ZMP_N_L.Checked = True Then
                        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), (My.Forms.Form_Glowna.Final_HPZ - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2, hor_N + lapki_dolne + App.Geometry.ImpositionState.PlateIndexC + App.Geometry.ImpositionState.SheetOffsetY - My.Forms.Form_PasekWykonaj.wuz_wymiar, My.Forms.Form_PasekWykonaj.wuz_wymiar)
                    End If
                    If My.Forms.Form_Opcje.chb_ZMP_N_LR.Checked = True Or My.Forms.Form_Opcje.chb_ZMP_N_R.Checked = True Then
                        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), My.Forms.Form_Glowna.Final_HPZ - (My.Forms.Form_Glowna.Final_HPZ - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2, hor_N + lapki_dolne + App.Geometry.ImpositionState.PlateIndexC + App.Geometry.ImpositionState.SheetOffsetY - My.Forms.Form_PasekWykonaj.wuz_wymiar, My.Forms.Form_PasekWykonaj.wuz_wymiar)
                    End If
                Else
                    ' Without sb_RozmiarMakiety the plate width NUD_RPlyty_Szer_I centres the
                    ' paper instead. The Decimal result is converted with CSng.
                    If My.Forms.Form_Opcje.chb_ZMP_N_LR.Checked = True Or My.Forms.Form_Opcje.chb_ZMP_N_L.Checked = True Then
                        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), CSng((My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2), hor_N + lapki_dolne + App.Geometry.ImpositionState.PlateIndexC + App.Geometry.ImpositionState.SheetOffsetY - My.Forms.Form_PasekWykonaj.wuz_wymiar, My.Forms.Form_PasekWykonaj.wuz_wymiar)
                    End If
                    If My.Forms.Form_Opcje.chb_ZMP_N_LR.Checked = True Or My.Forms.Form_Opcje.chb_ZMP_N_R.Checked = True Then
                        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), CSng(My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - ((My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2)), hor_N + lapki_dolne + App.Geometry.ImpositionState.PlateIndexC + App.Geometry.ImpositionState.SheetOffsetY - My.Forms.Form_PasekWykonaj.wuz_wymiar, My.Forms.Form_PasekWykonaj.wuz_wymiar)
                    End If
                End If
            End If


            ' Same placement as d = 1, but gated by the chb_ZMP_P_* options.
            If d = 2 Then
                If My.Forms.Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                    If My.Forms.Form_Opcje.chb_ZMP_P_LR.Checked = True Or My.Forms.Form_Opcje.chb_ZMP_P_L.Checked = True Then
                        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), (My.Forms.Form_Glowna.Final_HPZ - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2, hor_N + lapki_dolne + App.Geometry.ImpositionState.PlateIndexC + App.Geometry.ImpositionState.SheetOffsetY - My.Forms.Form_PasekWykonaj.wuz_wymiar, My.Forms.Form_PasekWykonaj.wuz_wymiar)
                    End If
                    If My.Forms.Form_Opcje.chb_ZMP_P_LR.Checked = True Or My.Forms.Form_Opcje.chb_ZMP_P_R.Checked = True Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), My.Forms.Form_Glowna.Final_HPZ - (My.Forms.Form_Glowna.Final_HPZ - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2, hor_N + lapki_dolne + App.Geometry.ImpositionState.PlateIndexC + App.Geometry.ImpositionState.SheetOffsetY - My.Forms.Form_PasekWykonaj.wuz_wymiar, My.Forms.Form_PasekWykonaj.wuz_wymiar)
                Else
                    If My.Forms.Form_Opcje.chb_ZMP_P_LR.Checked = True Or My.Forms.Form_Opcje.chb_ZMP_P_L.Checked = True Then
                        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), CSng((My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2), hor_N + lapki_dolne + App.Geometry.ImpositionState.PlateIndexC + App.Geometry.ImpositionState.SheetOffsetY - My.Forms.Form_PasekWykonaj.wuz_wymiar, My.Forms.Form_PasekWykonaj.wuz_wymiar)
                    End If

                    If My.Forms.Form_Opcje.chb_ZMP_P_LR.Checked = True Or My.Forms.Form_Opcje.chb_ZMP_P_R.Checked = True Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), CSng(My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - ((My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2)), hor_N + lapki_dolne + App.Geometry.ImpositionState.PlateIndexC + App.Geometry.ImpositionState.SheetOffsetY - My.Forms.Form_PasekWykonaj.wuz_wymiar, My.Forms.Form_PasekWykonaj.wuz_wymiar)
                End If
            End If


        End If

    End Sub
End Module
End Namespace
