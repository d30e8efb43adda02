' Draws the dimension rulers for a single-grip print layout onto the "ObszarRysowania" surface,
' working through horizontal rows from the top of the sheet down. Each row is a chain of
' DrawHorizontalRuler calls that share the module-level CurrentY and BaseX with the rest of
' StripDrawer: gross strip widths, net strip widths and gaps, then margin and offset frames. The d
' argument picks one of two sets of form values for the centre markers and a column of
' CellWidthGrid.
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Printing
Imports App.Geometry
Imports SettingsExport

Namespace PrintLayout
Partial Module StripDrawer
    ''' <summary>
    ''' d selects which DI_X/DI_Y pair drives the centre markers (1 uses the Nieparzysta values, 2
    ''' the Parzysta ones), and d - 1 is the second index into CellWidthGrid; any other d skips both
    ''' marker blocks.
    ''' </summary>
    Public Sub DrawPrintAreaWidthsISingleGrip(d As Integer)
        ' The top colour bar and its offset add to the row height only when both switches are on.
        ' With PageMarginTop 10, bar 5, offset 2, SheetOffsetY 3 and PlateIndexB 0, the row lies
        ' at 37; without the bar it lies at 30.
        If Znaczniki_Paski.SB_PasekNaGorze.Value And Znaczniki_Paski.sb_PASKI.Value Then
            CurrentY = PageMarginTop + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + 10 + 7
        Else
            CurrentY = PageMarginTop + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + 10 + 7
        End If
        Dim WB As Single

        WB = 0

        '----------------------------------- 1 -----------------------------------
        DrawHorizontalRuler("ObszarRysowania", 0, CurrentY, PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)

        '----------------------------------- 2 -----------------------------------
        For i As Integer = 1 To StripColumnCount
            ' Every strip uses the same gross width, virt_BruttoH, so the row consists of equal
            ' segments.
            DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, Form_PasekWykonaj.virt_BruttoH)
            ' VB's \ is integer division, so this test matches for any StripColumnCount of 2 or more.
            ' With 4 strips it fires at i = 2. With 5 strips the half is 2, so the XPosition
            ' segment follows the second strip.
            If i = StripColumnCount \ 2 And SettingsExporter.XPosition > 0 Then DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, SettingsExporter.XPosition)
            ' After the loop WB is StripColumnCount * virt_BruttoH, for example 4 * 100 = 400.
            ' XPosition is not yet included.
            WB += Form_PasekWykonaj.virt_BruttoH
        Next

        DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, PageMarginRight + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)
        ' This total row sits 6 units below the strip row and starts past the left margin
        ' components. With WB 400 and XPosition 5 it measures 405. XPosition is added as it stands
        ' here, without the > 0 test used in the loop.
        DrawHorizontalRuler("ObszarRysowania", PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength, CurrentY + 6, WB + SettingsExporter.XPosition)

        '----------------------------------- 3 -----------------------------------
        CurrentY = PageMarginTop + ImpositionState.PaperHeightAdjust - ImpositionState.SheetOffsetY - ImpositionState.PlateIndexC - 10 - 13
        If Znaczniki_Paski.SB_PasekNaDole.Value And Znaczniki_Paski.sb_PASKI.Value Then CurrentY = CurrentY - SettingsExporter.ColorBarHeightMm - Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)

        ' The left remainder here includes BleedLeft, so the net row begins one bleed further in
        ' than the gross row above.
        DrawHorizontalRuler("ObszarRysowania", 0, CurrentY, PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + BleedLeft)


        '----------------------------------- 4 -----------------------------------
        ' Both spacings come from the same control, so the net strip is BruttoH minus twice
        ' that value. A width of 100 with spacing 3 gives 94 and a gap of 6.
        RightSpacing = Convert.ToSingle(Form_Glowna.NUD_Sl_i.Value)
        LeftSpacing = Convert.ToSingle(Form_Glowna.NUD_Sl_i.Value)
        For i As Integer = 1 To StripColumnCount - 1
            DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, Form_PasekWykonaj.virt_BruttoH - RightSpacing - LeftSpacing)

            ' The same middle-gap rule applies here. On the middle gap XPosition is added to the
            ' gap, so spacings 3 + 3 with XPosition 5 give 11.
            If i = StripColumnCount \ 2 Then
                DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, LeftSpacing + RightSpacing + SettingsExporter.XPosition)
            Else
                DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, LeftSpacing + RightSpacing)
            End If
        Next
        ' The loop runs StripColumnCount - 1 times, so the last strip is drawn here with the same
        ' spacings, set before the loop even when there is only one strip.
        DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, Form_PasekWykonaj.virt_BruttoH - RightSpacing - LeftSpacing)
        DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, RightSpacing + ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount, d - 1) + PageMarginRight + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength)

        ' Both bleeds are removed from the gross total. With WB 400, bleeds 3 and 3 and XPosition
        ' 5, this gives 399, starting at the bleed-shifted left edge.
        DrawHorizontalRuler("ObszarRysowania", PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + BleedLeft, CurrentY + 6, WB - BleedLeft - BleedRight + SettingsExporter.XPosition)

        '----------------------------------- Ramki -----------------------------------
        CurrentY = PageMarginTop + SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + 10 + 15
        ' The left page margin is drawn 12 units below the frame row, starting at x = 0.
        DrawHorizontalRuler("ObszarRysowania", 0, CurrentY + 12, PageMarginLeft)

        ' Each left-side component is drawn only when it is positive, in the order ScaleX,
        ' SheetOffsetX, SideMarginMarkLength.
        If ImpositionState.ScaleX > 0 Then DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, ImpositionState.ScaleX)
        If ImpositionState.SheetOffsetX > 0 Then DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, ImpositionState.SheetOffsetX)
        If ImpositionState.SideMarginMarkLength > 0 Then DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, ImpositionState.SideMarginMarkLength)

        ' BaseX restarts at the paper width minus the right-side components. With width 700,
        ' PageMarginRight 10, SheetOffsetX 5, SideMarginMarkLength 3 and ScaleX 2, it is 680, and
        ' the four lengths drawn from here add back up to 700.
        BaseX = Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - (PageMarginRight + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + ImpositionState.ScaleX)
        ' The right side draws the components in reverse order of the left side, ending with the
        ' page margin.
        If ImpositionState.SideMarginMarkLength > 0 Then DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, ImpositionState.SideMarginMarkLength)
        If ImpositionState.SheetOffsetX > 0 Then DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, ImpositionState.SheetOffsetX)
        If ImpositionState.ScaleX > 0 Then DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, ImpositionState.ScaleX)

        DrawHorizontalRuler("ObszarRysowania", BaseX, CurrentY, PageMarginRight)

        ' Centre markers: the sign of the value picks the side of the half-width line, and its
        ' absolute value sets the length; a zero value draws nothing.
        If d = 1 Then
            '----------------------------------- Kładka pozioma 1 ------------------------------------------
            'od lewej
            If Form_Glowna.DI_X_Nieparzysta.Value > 0 Then DrawHorizontalRuler("ObszarRysowania", Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2), 2.5, Convert.ToSingle(Math.Abs(Form_Glowna.DI_X_Nieparzysta.Value)))
            If Form_Glowna.DI_X_Nieparzysta.Value < 0 Then DrawHorizontalRuler("ObszarRysowania", Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_X_Nieparzysta.Value)), 2.5, Convert.ToSingle(Math.Abs(Form_Glowna.DI_X_Nieparzysta.Value)))
            'od prawej
            If Form_Glowna.DI_X_Nieparzysta.Value > 0 Then DrawHorizontalRuler("ObszarRysowania", Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2), Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - 2.5, Convert.ToSingle(Math.Abs(Form_Glowna.DI_X_Nieparzysta.Value)))
            If Form_Glowna.DI_X_Nieparzysta.Value < 0 Then DrawHorizontalRuler("ObszarRysowania", Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_X_Nieparzysta.Value)), Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - 2.5, Convert.ToSingle(Math.Abs(Form_Glowna.DI_X_Nieparzysta.Value)))

            '----------------------------------- Kładka Pionowa 1 ------------------------------------------
            'od góry
            If Form_Glowna.DI_Y_Nieparzysta.Value > 0 Then DrawVerticalRuler("ObszarRysowania", 2.5, Convert.ToSingle(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2), Convert.ToSingle(Math.Abs(Form_Glowna.DI_Y_Nieparzysta.Value)))
            If Form_Glowna.DI_Y_Nieparzysta.Value < 0 Then DrawVerticalRuler("ObszarRysowania", 2.5, Convert.ToSingle(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_Y_Nieparzysta.Value)), Convert.ToSingle(Math.Abs(Form_Glowna.DI_Y_Nieparzysta.Value)))

            'od dołu
            If Form_Glowna.DI_Y_Nieparzysta.Value > 0 Then DrawVerticalRuler("ObszarRysowania", Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - 2.5, Convert.ToSingle(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2), Convert.ToSingle(Math.Abs(Form_Glowna.DI_Y_Nieparzysta.Value)))
            If Form_Glowna.DI_Y_Nieparzysta.Value < 0 Then DrawVerticalRuler("ObszarRysowania", Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - 2.5, Convert.ToSingle(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_Y_Nieparzysta.Value)), Convert.ToSingle(Math.Abs(Form_Glowna.DI_Y_Nieparzysta.Value)))

        End If


        ' This block repeats the d = 1 markers using the Parzysta values, so each side of the
        ' sheet gets its own marker offsets.
        If d = 2 Then
            '----------------------------------- Kładka pozioma 2 ------------------------------------------
            'od lewej
            If Form_Glowna.DI_X_Parzysta.Value > 0 Then DrawHorizontalRuler("ObszarRysowania", Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2), 2.5, Convert.ToSingle(Math.Abs(Form_Glowna.DI_X_Parzysta.Value)))
            If Form_Glowna.DI_X_Parzysta.Value < 0 Then DrawHorizontalRuler("ObszarRysowania", Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_X_Parzysta.Value)), 2.5, Convert.ToSingle(Math.Abs(Form_Glowna.DI_X_Parzysta.Value)))
            'od prawej
            If Form_Glowna.DI_X_Parzysta.Value > 0 Then DrawHorizontalRuler("ObszarRysowania", Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2), Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - 2.5, Convert.ToSingle(Math.Abs(Form_Glowna.DI_X_Parzysta.Value)))
            If Form_Glowna.DI_X_Parzysta.Value < 0 Then DrawHorizontalRuler("ObszarRysowania", Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_X_Parzysta.Value)), Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - 2.5, Convert.ToSingle(Math.Abs(Form_Glowna.DI_X_Parzysta.Value)))

            '----------------------------------- Kładka Pionowa 2 ------------------------------------------
            'od góry
            If Form_Glowna.DI_Y_Parzysta.Value > 0 Then DrawVerticalRuler("ObszarRysowania", 2.5, Convert.ToSingle(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2), Convert.ToSingle(Math.Abs(Form_Glowna.DI_Y_Parzysta.Value)))
            If Form_Glowna.DI_Y_Parzysta.Value < 0 Then DrawVerticalRuler("ObszarRysowania", 2.5, Convert.ToSingle(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_Y_Parzysta.Value)), Convert.ToSingle(Math.Abs(Form_Glowna.DI_Y_Parzysta.Value)))

            'od dołu
            If Form_Glowna.DI_Y_Parzysta.Value > 0 Then DrawVerticalRuler("ObszarRysowania", Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - 2.5, Convert.ToSingle(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2), Convert.ToSingle(Math.Abs(Form_Glowna.DI_Y_Parzysta.Value)))
            If Form_Glowna.DI_Y_Parzysta.Value < 0 Then DrawVerticalRuler("ObszarRysowania", Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - 2.5, Convert.ToSingle(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value / 2 - Math.Abs(Form_Glowna.DI_Y_Parzysta.Value)), Convert.ToSingle(Math.Abs(Form_Glowna.DI_Y_Parzysta.Value)))
        End If

    End Sub

End Module
End Namespace
