' Draws the width dimension rulers for a sheet as three horizontal rows of segments, all with the
' same label from the string table: a top row of gross strip widths, a lower row of net strip
' widths with the gaps between them, and a third row breaking down the side margins of plate and
' paper. Each segment is a DrawHorizontalRuler call with a start X, the shared CurrentY and a
' length. Within a row BaseX is passed on unchanged, so consecutive segments depend on BaseX as
' the previous call leaves it. The module-level CurrentY, BaseX, RightSpacing and LeftSpacing are
' overwritten here.
Namespace PrintLayout
Partial Module StripDrawer

    Public Sub DrawSheetWidthsISingleGrip(ByVal d As Integer)
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
            ' When the color bar is at the top and bars are enabled, the row moves down by the bar
            ' height plus the offset field. Either way it sits 17 below the top margin plus
            ' SheetOffsetY and PlateIndexB.
            CurrentY = My.Settings.MarginesGorny + SettingsExport.SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + 10 + 7
        Else
            CurrentY = My.Settings.MarginesGorny + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + 10 + 7
        End If
        Dim T1 As Single = 0
        ' The first segment starts at X 0 and spans the left margin plus ScaleX, SheetOffsetX and
        ' SideMarginMarkLength, the same sum that starts the total ruler below.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY, My.Settings.MarginesLewy + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)
        For Licznik = 1 To StripColumnCount
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_PasekWykonaj.virt_BruttoH)
            ' \ is integer division, so with an odd StripColumnCount the middle mark follows strip
            ' StripColumnCount \ 2. The extra mark also needs a positive XPosition.
            If Licznik = StripColumnCount \ 2 And SettingsExport.SettingsExporter.XPosition > 0 Then
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExport.SettingsExporter.XPosition)
            End If
            ' T1 collects the gross width of every strip: 4 columns of 100 give 400, so the total
            ' ruler is 400 plus XPosition.
            T1 += My.Forms.Form_PasekWykonaj.virt_BruttoH
        Next
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Settings.MarginesPrawy + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)
        ' A second line, 6 lower, draws that overall total from the end of the left margin
        ' segment.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), My.Settings.MarginesLewy + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength, CurrentY + 6, T1 + SettingsExport.SettingsExporter.XPosition)
        ' The lower row is placed from the bottom: top margin plus PaperHeightAdjust, less
        ' SheetOffsetY, PlateIndexC and 23. It is raised further when the color bar is at the
        ' bottom.
        CurrentY = My.Settings.MarginesGorny + App.Geometry.ImpositionState.PaperHeightAdjust - App.Geometry.ImpositionState.SheetOffsetY - App.Geometry.ImpositionState.PlateIndexC - 10 - 13
        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then : CurrentY = CurrentY - SettingsExport.SettingsExporter.ColorBarHeightMm - Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) : End If
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY, My.Settings.MarginesLewy + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + BleedLeft)
        ' Only StripColumnCount - 1 strips are drawn here. The last one follows the loop, using the
        ' spacing values set before it, also with one strip or fewer.
        RightSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sl_i.Value)
        LeftSpacing = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sl_i.Value)
        For Licznik = 1 To StripColumnCount - 1
            ' Each strip shows its net width: with virt_BruttoH 100 and NUD_Sl_i 3, the strip is
            ' 94 and the gap after it is 6.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_PasekWykonaj.virt_BruttoH - RightSpacing - LeftSpacing)
            ' With 5 columns the loop runs 1 to 4, and the gap after strip 2 also takes XPosition.
            ' Unlike the top row, this gap gets XPosition without a check that it is positive.
            If Licznik = (StripColumnCount) \ 2 Then
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, LeftSpacing + RightSpacing + SettingsExport.SettingsExporter.XPosition)
            Else
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, LeftSpacing + RightSpacing)
            End If
        Next
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_PasekWykonaj.virt_BruttoH - RightSpacing - LeftSpacing)
        ' The closing segment adds the right spacing of the last strip to the right margin sum.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + My.Settings.MarginesPrawy + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)
        ' The bottom total excludes the left and right bleeds.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), My.Settings.MarginesLewy + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + BleedLeft, CurrentY + 6, T1 - BleedLeft - BleedRight + SettingsExport.SettingsExporter.XPosition)
        ' The third row always includes the color bar height and offset, whatever the bar switches
        ' say, and with the 12 added next it sits 37 below the start sum.
        CurrentY = My.Settings.MarginesGorny + SettingsExport.SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + 10 + 15
        BaseX = 0
        CurrentY = CurrentY + 12
        ' Przesuniecie_Z is half the difference between Final_HPZ and the plate width: 1100 and
        ' 1030 give 35. It is zeroed when sb_RozmiarMakiety is unchecked, and a negative result
        ' draws no segment.
        Dim Przesuniecie_Z As Single = (My.Forms.Form_Glowna.Final_HPZ - Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value)) / 2
        If My.Forms.Form_Glowna.sb_RozmiarMakiety.Checked = False Then Przesuniecie_Z = 0
        If Przesuniecie_Z > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY, Przesuniecie_Z)
        End If
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle((My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2))
        ' Together with the Przesuniecie_Z and half-difference segments, this one brings the
        ' left-hand total to exactly MarginesLewy, since both amounts are subtracted back out.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Settings.MarginesLewy - Convert.ToSingle((My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) - Przesuniecie_Z)
        ' These offsets are drawn only when positive, so a zero or negative value leaves no
        ' segment.
        If App.Geometry.ImpositionState.ScaleX > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.ScaleX)
        If App.Geometry.ImpositionState.SheetOffsetX > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetX)
        If App.Geometry.ImpositionState.SideMarginMarkLength > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SideMarginMarkLength)
        ' BaseX jumps to the right side: the full width (Final_HPZ, or the plate width when
        ' sb_RozmiarMakiety is unchecked) minus the right margin and the offsets. The segments
        ' then repeat the left sequence in mirrored order.
        If My.Forms.Form_Glowna.sb_RozmiarMakiety.Checked = True Then BaseX = My.Forms.Form_Glowna.Final_HPZ - (My.Settings.MarginesPrawy + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + App.Geometry.ImpositionState.ScaleX)
        If My.Forms.Form_Glowna.sb_RozmiarMakiety.Checked = False Then BaseX = Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value) - (My.Settings.MarginesPrawy + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + App.Geometry.ImpositionState.ScaleX)
        If App.Geometry.ImpositionState.SideMarginMarkLength > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SideMarginMarkLength)
        If App.Geometry.ImpositionState.SheetOffsetX > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetX)
        If App.Geometry.ImpositionState.ScaleX > 0 Then DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.ScaleX)
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Settings.MarginesLewy - Convert.ToSingle((My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) - Przesuniecie_Z)
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle((My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Forms.Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2))
        If Przesuniecie_Z > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Przesuniecie_Z)
        End If
    End Sub
End Module
End Namespace
