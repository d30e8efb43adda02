' Computes where one signature mark rectangle goes and adds it to the current source PDF page.
' Settings are read from option forms, stored settings and SettingsExporter, and layout values
' from ImpositionState. The strip width and height are written back into ImpositionState as a side
' effect. The vertical position depends on whether a color bar is present, on the fixed or spread
' placement mode, on the mark order and on which half of the sheet the row lies in. The caller
' must fill ImpositionState, including SourcePage, before each call.
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

	''' <summary>
	''' Draws nothing when the configured mark width is zero or negative; offsetX and offsetY are
	''' added before scaling.
	''' </summary>
	Public Sub DrawSignatureMarkRectangle(ByVal markIndex As Int32, ByVal markCount As Int32, ByVal column As Int32, ByVal row As Int32, ByVal forward As Boolean, ByVal markColor As ceTe.DynamicPDF.Color, ByVal offsetX As Single, ByVal offsetY As Single)

		Dim X As Single
		Dim Y As Single
		Dim x1 As Single
		Dim y1 As Single
		Dim zaj0 As Single

		' zaj0 is a vertical shift for a color bar. Only a top bar alone gives a positive shift of
		' bar height plus spacing. Both bars on, or both off, leave zaj0 at its default of 0.
		If Znaczniki_Paski.SB_PasekNaGorze.Value = False And Znaczniki_Paski.SB_PasekNaDole.Value = False Then
			zaj0 = 0
		End If

		If Znaczniki_Paski.SB_PasekNaGorze.Value = True And Znaczniki_Paski.SB_PasekNaDole.Value = False Then
			zaj0 = SettingsExporter.ColorBarHeightMm + (Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
		End If

		If Znaczniki_Paski.SB_PasekNaGorze.Value = False And Znaczniki_Paski.SB_PasekNaDole.Value = True Then
			zaj0 = -(SettingsExporter.ColorBarHeightMm + (Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
		End If

		' A bottom-only bar gives a negative shift, which this clamps to 0, so only a top bar
		' moves the marks.
		If zaj0 < 0 Then
			zaj0 = 0
		End If
		If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = False Then
			zaj0 = 0
		End If

		' For quarter-turn rotations the guide offsets are swapped. The result stays in shared
		' state after the call. Any other StackIndex keeps the previous strip size.
		If ImpositionState.StackIndex = 0 Or ImpositionState.StackIndex = 180 Then
			ImpositionState.StripWidth = ImpositionState.GuideOffsetG
			ImpositionState.StripHeight = ImpositionState.GuideOffsetH
		End If
		If ImpositionState.StackIndex = 90 Or ImpositionState.StackIndex = 270 Then
			ImpositionState.StripWidth = ImpositionState.GuideOffsetH
			ImpositionState.StripHeight = ImpositionState.GuideOffsetG
		End If

		X = Znaczniki_Sygnatura.SgUpDown.Value


		' dod0 adds a horizontal gap for 12-up groups: half of NUD_Odstep12 for the first column
		' after the gap and the full value for later columns. For example, with a gap of 6, Single
		' mode and aktualna = 1, column 2 gets 3, column 3 gets 6 and column 1 gets 0.
		Dim dod0 As Single = 0
		If Form_PasekWykonaj.aktualna = 1 Then

			If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "Single" And column = 2 Then dod0 = Form_Opcje.NUD_Odstep12.Value / 2
			If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "Single" And column > 2 Then dod0 = Form_Opcje.NUD_Odstep12.Value
			If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "Duplex" And column = 1 Then dod0 = Form_Opcje.NUD_Odstep12.Value / 2
			If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "Duplex" And column > 1 Then dod0 = Form_Opcje.NUD_Odstep12.Value
		End If

		' With the second brand, the column thresholds are swapped between Single and Duplex
		' compared with the other two blocks.
		If Form_PasekWykonaj.aktualna = 2 And Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
			If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "Single" And column = 1 Then dod0 = Form_Opcje.NUD_Odstep12.Value / 2
			If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "Single" And column > 1 Then dod0 = Form_Opcje.NUD_Odstep12.Value
			If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "Duplex" And column = 2 Then dod0 = Form_Opcje.NUD_Odstep12.Value / 2
			If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "Duplex" And column > 2 Then dod0 = Form_Opcje.NUD_Odstep12.Value
		End If

		If Form_PasekWykonaj.aktualna = 2 And Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
			If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "Single" And column = 2 Then dod0 = Form_Opcje.NUD_Odstep12.Value / 2
			If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "Single" And column > 2 Then dod0 = Form_Opcje.NUD_Odstep12.Value
			If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "Duplex" And column = 1 Then dod0 = Form_Opcje.NUD_Odstep12.Value / 2
			If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "Duplex" And column > 1 Then dod0 = Form_Opcje.NUD_Odstep12.Value
		End If


		If X > 0 Then


			If Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = False Then

				' Spread mode splits the strip into markCount + 2 slots. For example, a strip
				' height of 300 with 4 marks gives Y = 50.
				Y = ImpositionState.StripHeight / (markCount + 2)
			Else
				Y = Znaczniki_Sygnatura.nud_DlugoscSygnatury.Value


			End If

			' The mark is centered on the column boundary. VB "/" divides as floating point, so
			' with 5 processed pages the half is 2.5: column 2 takes the left branch, column 3 the
			' right one, and no column takes the middle one.
			If column > (ImpositionState.ProcessedPageCount / 2) Then

				x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + column * ImpositionState.StripWidth + SettingsExporter.XPosition - (X / 2)

			End If

			If column < (ImpositionState.ProcessedPageCount / 2) Then
				x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + column * ImpositionState.StripWidth - (X / 2)

			End If

			If column = (ImpositionState.ProcessedPageCount / 2) Then

				x1 = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + column * ImpositionState.StripWidth + SettingsExporter.XPosition / 2 - (X / 2)
			End If

			x1 = x1 + dod0

			' Each earlier row moves the mark down by one strip height, and rows in the second
			' half also drop by StripHeightLimit. In forward order, with Y = 50, markIndex 0 sits
			' 50 below the row top and markIndex 2 sits 150 below. Reverse order uses markCount +
			' 1 - markIndex, which puts the first mark lowest.
			If Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = False Then

				If forward = True Then

					If row > (ImpositionState.RemainingPageCount / 2) Then

						y1 = ImpositionState.PaperHeightAdjust - SettingsExporter.StripHeightLimit - ImpositionState.StripHeight * (row - 1) + My.Settings.MarginesGorny - Y - ImpositionState.ExtraOffsetTop _
							+ zaj0 _
							- markIndex * Y
					End If


					If row <= (ImpositionState.RemainingPageCount / 2) Then

						y1 = ImpositionState.PaperHeightAdjust - ImpositionState.StripHeight * (row - 1) + My.Settings.MarginesGorny - Y - ImpositionState.ExtraOffsetTop _
							+ zaj0 _
							- markIndex * Y
					End If
				End If


				If forward = False Then
					If row > (ImpositionState.RemainingPageCount / 2) Then
						y1 = ImpositionState.PaperHeightAdjust - SettingsExporter.StripHeightLimit - ImpositionState.StripHeight * (row - 1) + My.Settings.MarginesGorny - Y - ImpositionState.ExtraOffsetTop _
							+ zaj0 _
							- (markCount + 1 - markIndex) * Y
					End If

					If row <= (ImpositionState.RemainingPageCount / 2) Then
						y1 = ImpositionState.PaperHeightAdjust - ImpositionState.StripHeight * (row - 1) + My.Settings.MarginesGorny - Y - ImpositionState.ExtraOffsetTop _
							+ zaj0 _
							- (markCount + 1 - markIndex) * Y
					End If

				End If
			End If

			' Fixed mode ignores markIndex, so every mark of a row shares one spot measured from
			' nud_PoczatekSygnatury. First-half rows do not depend on row.
			If Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = True Then

				If forward = True Then
					If row > (ImpositionState.RemainingPageCount / 2) Then

						y1 = ImpositionState.PaperHeightAdjust - SettingsExporter.StripHeightLimit - ImpositionState.StripHeight * (row - 1) _
							 - Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value _
							 + My.Settings.MarginesGorny _
							 - Y _
							 - ImpositionState.ExtraOffsetTop _
							 + zaj0
					End If

					If row <= (ImpositionState.RemainingPageCount / 2) Then
						y1 = ImpositionState.PaperHeightAdjust - Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value _
								 + My.Settings.MarginesGorny _
								 - Y _
								 - ImpositionState.ExtraOffsetTop _
								 + zaj0
					End If
				End If

				If forward = False Then
					If row > (ImpositionState.RemainingPageCount / 2) Then


						y1 = ImpositionState.PaperHeightAdjust - ImpositionState.StripHeight * row _
								 + Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value _
								 - SettingsExporter.StripHeightLimit _
								 + My.Settings.MarginesGorny _
								 - ImpositionState.ExtraOffsetTop _
								 + zaj0
					End If

					If row <= (ImpositionState.RemainingPageCount / 2) Then
						' The two Y terms cancel, so the net drop is one strip height.
						y1 = ImpositionState.PaperHeightAdjust - (ImpositionState.StripHeight + Y) _
								 + Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value _
								 + My.Settings.MarginesGorny _
								 + Y _
								 - ImpositionState.ExtraOffsetTop _
								 + zaj0
					End If
				End If

			End If


			' Coordinates and size are multiplied by UnitScale only at this point, so everything
			' before it stays in layout units.
			ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((x1 + offsetX) * SettingsExporter.UnitScale,
																  (y1 + offsetY) * SettingsExporter.UnitScale,
																  (X) * SettingsExporter.UnitScale,
																  (Y) * SettingsExporter.UnitScale, 0, markColor))


		End If
	End Sub

End Module
End Namespace
