' Draws three vertical columns of DrawVerticalRuler segments that split the sheet height into its
' parts, each labelled with the same looked-up string. The first column, near the left edge,
' chains a top-offset segment, then one StripHeight segment per column with StripHeightLimit added
' once mid-way, then a bottom-offset segment, with one long rule 6 units to its right. The second
' column mirrors it toward the right edge and adds bleeds, a page height and angle offsets read
' from the signature grids for the checked ButtonX_ choice. The third column breaks the top and
' bottom margin stacks into their parts. Only the first call of each column gives an explicit
' start Y. Later calls take their start from the shared CurrentY, which this method sets itself
' only before the bottom stack of the third column.
Imports App.Geometry
Imports Imposition

Namespace PrintLayout
Partial Module StripDrawer
    Public Sub DrawPrintAreaHeightsM()

        ' The first column sits 10 + 7 units past the side-mark position. The third column later
        ' uses 10 + 27, which puts it 20 units further right.
        BaseX = PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10 + 7
        ' d sums StripHeight over the loop, so it ends at ColumnCount * StripHeight: 4 columns of
        ' 100 give 400. With ColumnCount 0 the loop is skipped and d stays 0.
        Dim d As Single = 0
        ' ColorBarHeightMm and the nud_OdsuniecieBrodzikow value join the top block only when both the top
        ' strip switch and sb_PASKI are on. Every top and bottom branch below follows the same
        ' rule.
        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            ' Measures from 0 down to where the strips begin. The long rule beside this column
            ' starts at this same sum, so the two meet.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        End If
        Dim krok, ix As Integer
        For S = 1 To LayoutCalculator.ColumnCount
            ' Each pass draws one StripHeight segment starting at CurrentY. Nothing in the loop
            ' computes a position.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.StripHeight)

            ' `\` is integer division, so 4 gives 2 and 3 gives 1: the extra StripHeightLimit
            ' segment follows that row, as in the layout.
            If S = LayoutCalculator.ColumnCount \ 2 And SettingsExport.SettingsExporter.StripHeightLimit > 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExport.SettingsExporter.StripHeightLimit)
            End If

            d = d + ImpositionState.StripHeight
        Next

        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value Then
            ' The bottom segment mirrors the top one with PageMarginBottom in place of
            ' PageMarginTop and still adds PlateIndexB. The second and third columns use
            ' PlateIndexC for their bottom parts.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom + ImpositionState.SheetOffsetY + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.PlateIndexB)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        End If

        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            ' Starts where the top segment ended and is d + StripHeightLimit long, so one span
            ' covers every strip segment plus the extra mid segment. With d 400 and a limit of 20
            ' it is 420 long.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB, d + SettingsExport.SettingsExporter.StripHeightLimit)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB, d + SettingsExport.SettingsExporter.StripHeightLimit)
        End If

        ' This is the second side, measured back from PageMarginLeft + PaperWidthAdjust using the same
        ' offsets as the first side.
        BaseX = PageMarginLeft + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - ImpositionState.SheetOffsetX - ImpositionState.SideMarginMarkLength - 10 - 13

        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            ' This top segment also includes BleedTop, so the chain below it starts past the
            ' bleed.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop)
        End If

        ' krok and ix pick grid columns from the layout button. Buttons 2 and 4 give 1 and 1, 8
        ' gives ix 2 and krok 4, 12 gives 3 and 6, and 16 gives 4 and 8. The tests are not
        ' exclusive, so if several buttons are checked the last one tested wins. With none
        ' checked, both stay 0.
        krok = 0
        ix = 0
        If Form_Glowna.ButtonX_2.Checked Then
            ix = 1
            krok = 1
        End If
        If Form_Glowna.ButtonX_4.Checked Then
            ix = 1
            krok = 1
        End If
        If Form_Glowna.ButtonX_8.Checked Then
            ix = 2
            krok = 4
        End If
        If Form_Glowna.ButtonX_12.Checked Then
            ix = 3
            krok = 6
        End If
        If Form_Glowna.ButtonX_16.Checked Then
            ix = 4
            krok = 8
        End If

        ' The parity of the DataGridView_Skladka_M value in column ix + 4 of the signature row
        ' picks the mapping. The DataGridView_Obroty_M value in the column named by ix then picks
        ' which NUD becomes CurrentAngleOffset. Even and odd rows differ only in that 91 and 27
        ' swap NUD_Sw_m and NUD_Sz_m. A value other than 0, 18, 91 or 27 leaves CurrentAngleOffset
        ' as it was.
        If (Form_Glowna.DataGridView_Skladka_M(ix + 4, SignatureRowIndex).Value Mod 2) = 0 Then
            If Form_Glowna.DataGridView_Obroty_M(CStr(ix).ToString, SignatureRowIndex).Value = 0 Then CurrentAngleOffset = Form_Glowna.NUD_Sd_m.Value
            If Form_Glowna.DataGridView_Obroty_M(CStr(ix).ToString, SignatureRowIndex).Value = 18 Then CurrentAngleOffset = Form_Glowna.NUD_Sg_m.Value
            If Form_Glowna.DataGridView_Obroty_M(CStr(ix).ToString, SignatureRowIndex).Value = 91 Then CurrentAngleOffset = Form_Glowna.NUD_Sw_m.Value
            If Form_Glowna.DataGridView_Obroty_M(CStr(ix).ToString, SignatureRowIndex).Value = 27 Then CurrentAngleOffset = Form_Glowna.NUD_Sz_m.Value
        Else
            If Form_Glowna.DataGridView_Obroty_M(CStr(ix).ToString, SignatureRowIndex).Value = 0 Then CurrentAngleOffset = Form_Glowna.NUD_Sd_m.Value
            If Form_Glowna.DataGridView_Obroty_M(CStr(ix).ToString, SignatureRowIndex).Value = 18 Then CurrentAngleOffset = Form_Glowna.NUD_Sg_m.Value
            If Form_Glowna.DataGridView_Obroty_M(CStr(ix).ToString, SignatureRowIndex).Value = 91 Then CurrentAngleOffset = Form_Glowna.NUD_Sz_m.Value
            If Form_Glowna.DataGridView_Obroty_M(CStr(ix).ToString, SignatureRowIndex).Value = 27 Then CurrentAngleOffset = Form_Glowna.NUD_Sw_m.Value
        End If

        ' NextAngleOffset reads the krok column and reverses the 0 and 18 pairing, giving Sg for 0
        ' and Sd for 18. With ButtonX_2 checked it is neither set nor used, because the block that
        ' uses it is skipped as well.
        If Not Form_Glowna.ButtonX_2.Checked Then
            ' On an even row, 91 goes to Sz and 27 to Sw, the reverse of the even case for
            ' CurrentAngleOffset.
            If (Form_Glowna.DataGridView_Skladka_M(krok + 4, SignatureRowIndex).Value Mod 2) = 0 Then
                If Form_Glowna.DataGridView_Obroty_M(CStr(krok).ToString, SignatureRowIndex).Value = 0 Then NextAngleOffset = Form_Glowna.NUD_Sg_m.Value
                If Form_Glowna.DataGridView_Obroty_M(CStr(krok).ToString, SignatureRowIndex).Value = 18 Then NextAngleOffset = Form_Glowna.NUD_Sd_m.Value
                If Form_Glowna.DataGridView_Obroty_M(CStr(krok).ToString, SignatureRowIndex).Value = 91 Then NextAngleOffset = Form_Glowna.NUD_Sz_m.Value
                If Form_Glowna.DataGridView_Obroty_M(CStr(krok).ToString, SignatureRowIndex).Value = 27 Then NextAngleOffset = Form_Glowna.NUD_Sw_m.Value
            Else
                If Form_Glowna.DataGridView_Obroty_M(CStr(krok).ToString, SignatureRowIndex).Value = 0 Then NextAngleOffset = Form_Glowna.NUD_Sg_m.Value
                If Form_Glowna.DataGridView_Obroty_M(CStr(krok).ToString, SignatureRowIndex).Value = 18 Then NextAngleOffset = Form_Glowna.NUD_Sd_m.Value
                If Form_Glowna.DataGridView_Obroty_M(CStr(krok).ToString, SignatureRowIndex).Value = 91 Then NextAngleOffset = Form_Glowna.NUD_Sw_m.Value
                If Form_Glowna.DataGridView_Obroty_M(CStr(krok).ToString, SignatureRowIndex).Value = 27 Then NextAngleOffset = Form_Glowna.NUD_Sz_m.Value
            End If
        End If

        ' The page height depends only on the DataGridView_Obroty_M column named "1", whichever
        ' button is checked. A value of 0 or 18 picks GuideOffsetF; anything else, including 91
        ' and 27, picks GuideOffsetE.
        If Form_Glowna.DataGridView_Obroty_M(CStr(1).ToString, SignatureRowIndex).Value = 0 Or Form_Glowna.DataGridView_Obroty_M(CStr(1).ToString, SignatureRowIndex).Value = 18 Then
            _pageHeight = ImpositionState.GuideOffsetF
        Else
            _pageHeight = ImpositionState.GuideOffsetE
        End If

        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, _pageHeight)

        ' For 8, 12 and 16, one extra segment adds both angle offsets and StripHeightLimit. Button
        ' 4, or no button, draws nothing here, even though 4 still sets NextAngleOffset above.
        If Not Form_Glowna.ButtonX_2.Checked Then
            If Form_Glowna.ButtonX_8.Checked Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + SettingsExport.SettingsExporter.StripHeightLimit)
            End If

            If Form_Glowna.ButtonX_12.Checked Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + SettingsExport.SettingsExporter.StripHeightLimit)
            End If

            If Form_Glowna.ButtonX_16.Checked Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + SettingsExport.SettingsExporter.StripHeightLimit)
            End If
        End If

        'buchmechaniki na dole
        If LayoutCalculator.ColumnCount = 2 Then
            ' With exactly two columns, a second _pageHeight segment comes before the bottom one.
            ' The bottom segment is the same in both branches: BleedBottom, PageMarginBottom,
            ' SheetOffsetY and PlateIndexC, plus the colour bar and the nud_OdsuniecieBrodzikow
            ' value when the bottom strip is on.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, _pageHeight)

            If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + PageMarginBottom + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
            End If

        Else
            If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + PageMarginBottom + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
            End If

        End If

        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            ' This is the same long rule as on the first side, moved down by BleedTop and
            ' shortened by both bleeds.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop, d + SettingsExport.SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop, d + SettingsExport.SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        End If

        ' The third column lists the top stack in the order PageMarginTop, colour bar,
        ' nud_OdsuniecieBrodzikow value, SheetOffsetY, PlateIndexB. Every part except the margin
        ' is drawn only when it is above zero.
        BaseX = PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10 + 27

        ' The margin segment is the only one in this column that starts from an explicit 0. The
        ' top parts after it follow from CurrentY.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop)

        ' rysowanie zaposkow  podwojnych
        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value And SettingsExport.SettingsExporter.ColorBarHeightMm > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExport.SettingsExporter.ColorBarHeightMm)
        End If
        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value And Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        End If

        If ImpositionState.SheetOffsetY > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetY)
        End If
        If ImpositionState.PlateIndexB > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.PlateIndexB)
        End If

        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value Then
            ' The bottom stack starts at the NUD_RPapieru_Wys_Cyfra value minus its own total. The
            ' parts drawn next add back that same total in reverse order, plate first and margin
            ' last. For example, a height of 700, margin 10, offset 5, plate 3 and the strip off
            ' give a start of 682, and 3 + 5 + 10 reaches 700. This holds only when every part is
            ' non-negative, since negative parts are subtracted here but skipped below.
            CurrentY = (Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - (PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC + SettingsExport.SettingsExporter.ColorBarHeightMm + System.Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
        Else
            CurrentY = (Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - (PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
        End If

        ' PlateIndexC comes first because it lies nearest the printed area in the total subtracted
        ' above.
        If ImpositionState.PlateIndexC > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.PlateIndexC)
        End If
        If ImpositionState.SheetOffsetY > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetY)
        End If

        ' rysowanie zaposkow  podwojnych
        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value And Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        End If

        ' The colour bar here is tested on its own value being above zero. It is still subtracted
        ' in the start above whenever the bottom strip is on, and a zero adds nothing either way.
        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value And SettingsExport.SettingsExporter.ColorBarHeightMm > 0 Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExport.SettingsExporter.ColorBarHeightMm)
        End If

        ' The margin is drawn unconditionally as the last piece, closing the stack at the sheet's
        ' bottom edge.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom)
    End Sub
End Module
End Namespace
