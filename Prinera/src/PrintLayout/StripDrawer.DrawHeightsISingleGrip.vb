Imports App.Geometry
Imports SettingsExport

Namespace PrintLayout
Partial Module StripDrawer

    ''' <summary>
    ''' CurrentY is assigned only before the bottom breakdown, so the earlier calls use the value it
    ''' already holds.
    ''' </summary>
    Public Sub DrawHeightsISingleGrip()
        BaseX = PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10 + 7

        Dim bruttoNaSlupach As Single = 0

        ' ColorBarHeightMm and the nud_OdsuniecieBrodzikow gap count only when both the top strip and
        ' sb_PASKI are on. Every top branch below repeats this test.
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        End If

        For i As Integer = 1 To StripRowCount
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_PasekWykonaj.virt_BruttoV)
            ' With an odd StripRowCount this section follows strip StripRowCount \ 2. It is skipped
            ' when StripHeightLimit is zero or negative.
            If i = StripRowCount \ 2 And SettingsExporter.StripHeightLimit > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.StripHeightLimit)
            ' This total is StripRowCount times virt_BruttoV, for example 3 × 100 = 300. It stays 0
            ' when StripRowCount is below 1.
            bruttoNaSlupach += My.Forms.Form_PasekWykonaj.virt_BruttoV
        Next

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom + ImpositionState.SheetOffsetY + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.PlateIndexB)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' The total ruler sits 6 units to the right of the section column. It includes
            ' StripHeightLimit even when the middle section above was not drawn.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB, bruttoNaSlupach + SettingsExporter.StripHeightLimit)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB, bruttoNaSlupach + SettingsExporter.StripHeightLimit)
        End If

        ' This column is mirrored from the paper's right edge, using the same terms subtracted
        ' from PaperWidthAdjust.
        BaseX = PageMarginLeft + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - ImpositionState.SheetOffsetX - ImpositionState.SideMarginMarkLength - 10 - 13

        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop)
        End If


        NextAngleOffset = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sl_i.Value)
        CurrentAngleOffset = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sl_i.Value)
        For i As Integer = 1 To StripRowCount - 1
            ' Both offsets read the same control, so each strip is shortened by twice NUD_Sl_i.
            ' With virt_BruttoV 100 and NUD_Sl_i 3, each strip is 94 and each gap is 6.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_PasekWykonaj.virt_BruttoV - NextAngleOffset - CurrentAngleOffset)

            ' StripRowCount \ 2 is integer division, so with 4 strips StripHeightLimit lands after
            ' strip 2 and with 3 strips after strip 1.
            If i = StripRowCount \ 2 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + SettingsExporter.StripHeightLimit)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, CurrentAngleOffset + NextAngleOffset)
            End If
        Next

        ' This draws the last strip, so StripRowCount strips are drawn in total. With StripRowCount of 1
        ' or less the loop does not run, and the offsets set before it are used.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_PasekWykonaj.virt_BruttoV - NextAngleOffset - CurrentAngleOffset)

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + PageMarginBottom + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' The inner total starts BleedTop lower and loses both bleeds. It matches the top
            ' and bottom sections of this column, which add BleedTop and BleedBottom.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop, bruttoNaSlupach + SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        Else
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop, bruttoNaSlupach + SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
        End If

        BaseX = PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10 + 27
        CurrentY = 0

        ' Each component gets its own section only when it is positive, so zero-length sections
        ' are not drawn. The top ones run down from the top edge.
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True And SettingsExporter.ColorBarHeightMm > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, SettingsExporter.ColorBarHeightMm)
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True And My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
        If ImpositionState.SheetOffsetY > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetY)
        If ImpositionState.PlateIndexB > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.PlateIndexB)

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' The subtracted sum equals the lengths of the bottom sections drawn below. With
            ' PaperHeightAdjust 1000, PageMarginBottom 20, SheetOffsetY 5 and PlateIndexC 3, CurrentY
            ' becomes 972.
            CurrentY = ImpositionState.PaperHeightAdjust - (PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
        Else
            CurrentY = ImpositionState.PaperHeightAdjust - (PageMarginBottom + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
        End If

        If ImpositionState.PlateIndexC > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.PlateIndexC)
        If ImpositionState.SheetOffsetY > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetY)

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True And My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True And SettingsExporter.ColorBarHeightMm > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.ColorBarHeightMm)

        ' PageMarginBottom is drawn with no positive check, unlike the sections above.
        DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom)
    End Sub
End Module
End Namespace
