Namespace PrintLayout
Partial Module StripDrawer
	''' <summary>
	''' Draws three ruler columns: the strips on the left, the same strips inset by the bleeds on
	''' the right, then a column that splits the top and bottom offsets into their parts. Every
	''' ruler uses the same table string.
	''' </summary>
	Public Sub DrawPrintAreaHeightsISingleGrip()
		BaseX = PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + 10 + 7
		' Running total of strip heights, filled by the first loop and reused by the inner rulers
		' of both columns. It stays 0 when StripRowCount is below 1.
		Dim Margines_Dolny As Single = 0
		' ColorBarHeightMm and nud_OdsuniecieBrodzikow count only when both the top-strip and strips
		' switches are on. The same test repeats for every top-side ruler, and all copies must
		' stay in step.
		If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB)
		Else
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB)
		End If
		For D1 = 1 To StripRowCount
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_PasekWykonaj.virt_BruttoV)
			' In VB, \ gives a whole result, so with an odd StripRowCount the extra StripHeightLimit
			' ruler follows pass StripRowCount \ 2.
			If D1 = StripRowCount \ 2 And SettingsExport.SettingsExporter.StripHeightLimit > 0 Then
				DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExport.SettingsExporter.StripHeightLimit)
			End If
			Margines_Dolny = Margines_Dolny + My.Forms.Form_PasekWykonaj.virt_BruttoV
		Next D1
		If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom + App.Geometry.ImpositionState.SheetOffsetY + SettingsExport.SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.PlateIndexB)
		Else
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB)
		End If
		' The inner ruler, 6 to the right, starts at the length of the top segment above, so its
		' start must track that length. It spans all strips plus StripHeightLimit.
		If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB, Margines_Dolny + SettingsExport.SettingsExporter.StripHeightLimit)
		Else
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB, Margines_Dolny + SettingsExport.SettingsExporter.StripHeightLimit)
		End If
		' Mirrors the left column, measured back from PaperWidthAdjust with the same offsets, but
		' with 13 instead of 7.
		BaseX = PageMarginLeft + App.Geometry.ImpositionState.PaperWidthAdjust - App.Geometry.ImpositionState.ScaleX - App.Geometry.ImpositionState.SheetOffsetX - App.Geometry.ImpositionState.SideMarginMarkLength - 10 - 13
		If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop)
		Else
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop)
		End If
		' Each strip is shortened by both angle offsets and followed by a gap of their sum, so
		' each pair still totals virt_BruttoV. For 100 with NUD_Sl_i at 3, that is 94 + 6. Only
		' StripRowCount - 1 gaps are drawn, and the last strip follows the loop.
		NextAngleOffset = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sl_i.Value)
		CurrentAngleOffset = Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sl_i.Value)
		For D1 = 1 To StripRowCount - 1
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_PasekWykonaj.virt_BruttoV - NextAngleOffset - CurrentAngleOffset)
			' With an odd StripRowCount the gap after strip StripRowCount \ 2 carries StripHeightLimit.
			If D1 = StripRowCount \ 2 Then
				DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + SettingsExport.SettingsExporter.StripHeightLimit)
			Else
				DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, CurrentAngleOffset + NextAngleOffset)
			End If
		Next D1
		' Uses the offsets set before the loop, also when StripRowCount is 1 or less and the loop
		' never runs.
		DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_PasekWykonaj.virt_BruttoV - NextAngleOffset - CurrentAngleOffset)
		If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
			' The bottom side adds PlateIndexC where the top side adds PlateIndexB.
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + PageMarginBottom + SettingsExport.SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC)
		Else
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + PageMarginBottom + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC)
		End If
		If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
			' Shifted down by BleedTop and shortened by both bleeds to match the inset strips of
			' this column.
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop, Margines_Dolny + SettingsExport.SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
		Else
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, PageMarginTop + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop, Margines_Dolny + SettingsExport.SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
		End If
		BaseX = PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + 10 + 27
		' Draws the top stack piece by piece, in the order the other columns sum it. The optional
		' pieces are skipped when zero or less.
		DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop)
		If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value And SettingsExport.SettingsExporter.ColorBarHeightMm > 0 Then
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExport.SettingsExporter.ColorBarHeightMm)
		End If
		If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value And My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
		End If
		If App.Geometry.ImpositionState.SheetOffsetY > 0 Then
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetY)
		End If
		If App.Geometry.ImpositionState.PlateIndexB > 0 Then
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.PlateIndexB)
		End If
		If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
			' The pieces drawn below add up to exactly this subtracted amount, in reverse order of
			' the top stack. A height of 700 with PageMarginBottom 10, SheetOffsetY 5 and PlateIndexC
			' 3 gives 682.
			CurrentY = Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - (PageMarginBottom + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC + SettingsExport.SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
		Else
			CurrentY = Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - (PageMarginBottom + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexC)
		End If
		If App.Geometry.ImpositionState.PlateIndexC > 0 Then
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.PlateIndexC)
		End If
		If App.Geometry.ImpositionState.SheetOffsetY > 0 Then
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetY)
		End If
		If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value And My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
		End If
		If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value And SettingsExport.SettingsExporter.ColorBarHeightMm > 0 Then
			DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExport.SettingsExporter.ColorBarHeightMm)
		End If
		DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginBottom)
	End Sub
End Module
End Namespace
