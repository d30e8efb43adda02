' Appends two consecutive rows to DataGridView_Skladka_M, and one row each to
' DataGridView_Obroty_M alongside, for a four-page unit starting at page d. It first stores the
' unit's four page numbers in the shared LayoutCalculator slots, according to which binding option
' is checked. Each row gets a running number, fixed texts, the caller's i and k values, a brand
' suffix and default colors. The first row is then colored by ApplyModeColors(d) and the second by
' ApplyMarkColors. Selection colors are copied from the final back colors afterwards, so the
' helper calls must come first.
Imports System.Drawing
Imports Imposition
Imports App.Geometry

Namespace App.ColorPatterns
	Partial Module BindingColorizer

		''' <summary>
		''' d is the unit's first page; e is read only by the AWA/SzytoKlejona branch, as the last
		''' page paired with d.
		''' </summary>
		Public Sub AddFourPageRows(ByVal d As Integer, ByVal e As Integer, ByVal i As String, ByVal k As String, ByVal o As String)
			Dim c As Integer = 0

			' LastRowIndex is shared state that the ANA formula below reads, offsetting the first
			' slot by d - 1.
			LayoutCalculator.LastRowIndex = d - 1

			If Form_Glowna.BI_KlejonaANA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
				' Example with PageCount 16, ByeCount 0 and d 1 (LastRowIndex 0): PageSlot1 9,
				' PageSlot4 8, PageSlot2 10, PageSlot3 7.
				LayoutCalculator.PageSlot1 = LayoutCalculator.PageCount / 2 - LayoutCalculator.ByeCount / 2 + 1 + LayoutCalculator.LastRowIndex
				LayoutCalculator.PageSlot4 = LayoutCalculator.PageSlot1 + LayoutCalculator.ByeCount - 1
				LayoutCalculator.PageSlot2 = LayoutCalculator.PageSlot1 + 1
				LayoutCalculator.PageSlot3 = LayoutCalculator.PageSlot4 - 1
			End If

			' Example with d 3: slots 3, 4, 5, 6. The three option blocks run in order, so if
			' several options are checked, the last matching block's values stay.
			If Form_Glowna.BI_KlejonaAOA.Checked = True Then
				LayoutCalculator.PageSlot1 = 1 + d - 1
				LayoutCalculator.PageSlot2 = 2 + d - 1
				LayoutCalculator.PageSlot3 = 3 + d - 1
				LayoutCalculator.PageSlot4 = 4 + d - 1
			End If

			' Example with d 1 and e 16: slots 1, 2, 15, 16, taking two pages from each end.
			If Form_Glowna.BI_ZeszytowaAWA.Checked = True Or Form_Glowna.BI_SzytoKlejona.Checked Then
				LayoutCalculator.PageSlot1 = d
				LayoutCalculator.PageSlot2 = d + 1
				LayoutCalculator.PageSlot3 = e - 1
				LayoutCalculator.PageSlot4 = e
			End If

			' Both grids grow by one together, and the new row sits at index RowCount - 1.
			Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
			Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

			' The number is the row's 1-based position: a grid with 4 rows grows to 5, so the new
			' row at index 4 stores 5.
			Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount 'numer
			Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(101676), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
			Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
			Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(49008)
			Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(81086), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k

			' The brand cell is written only for BrandB or BrandC; for any other brand it keeps
			' the new row's default.
			If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
				Form_Glowna.DataGridView_Skladka_M(
				StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(79106) & My.Resources.ResourceStrings.skrotMB
			End If

			If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
				Form_Glowna.DataGridView_Skladka_M(
				StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(79106) & My.Resources.ResourceStrings.skrotMC
			End If

			If Form_Glowna.BI_KlejonaANA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
				' RowCount 1 means the row just added is the only one, so there is no previous
				' number to continue from.
				If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
					Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1 & StringTable.StringTable.LookupString(110054)
				Else
					' Val reads the leading number of the previous row's text: "3" followed by the
					' suffix gives 3, so this row gets 4 and the suffix. Text with no leading
					' digits gives 0, so the count restarts at 1.
					Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CInt(Val(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1 & StringTable.StringTable.LookupString(110054)
				End If

			End If

			Form_Glowna.DataGridView_Skladka_M(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Violet

			' The shared PlatePageCount serves as the loop counter, so after the loop it holds 5.
			For ImpositionState.PlatePageCount = 1 To 4
				Form_Glowna.DataGridView_Skladka_M(ImpositionState.PlatePageCount, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
			Next

			' This runs after the gray defaults and before the selection loop below, so any back
			' colors it sets are what that loop copies.
			ApplyModeColors(d)

			' Assigning the result of / to an Integer rounds: GroupSize 8 gives 4 columns, while
			' odd sizes round to even (5 gives 2, 7 gives 4).
			Dim dupx As Integer = (LayoutCalculator.GroupSize / 2)

			For c = 1 To dupx
				' Columns are addressed by the names "1" up to dupx. Copying BackColor into
				' SelectionBackColor keeps the coloring visible when a cell is selected, and black
				' selection text keeps it readable.
				Form_Glowna.DataGridView_Skladka_M(CStr(c).ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M(CStr(c).ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
				Form_Glowna.DataGridView_Skladka_M(CStr(c).ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
			Next

			' Column 0 gets the same violet for selection as its back color, so the marker column
			' looks unchanged when selected.
			Form_Glowna.DataGridView_Skladka_M(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Violet
			Form_Glowna.DataGridView_Skladka_M(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black

			' The second row repeats the first row's steps, but stores the type text from lookup
			' 49028 instead of 49008 and is colored by ApplyMarkColors.
			Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
			Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

			Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount 'numer
			Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(101676), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
			Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
			Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(81086), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k
			Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(49028)

			If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
				Form_Glowna.DataGridView_Skladka_M(
				StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(79106) & My.Resources.ResourceStrings.skrotMB
			End If

			If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
				Form_Glowna.DataGridView_Skladka_M(
				StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(79106) & My.Resources.ResourceStrings.skrotMC
			End If

			If Form_Glowna.BI_KlejonaANA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
				If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
					Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1 & StringTable.StringTable.LookupString(110054)
				Else
					' This reads the row added just above, so the second row's number is one more
					' than the first row's.
					Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CInt(Val(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1 & StringTable.StringTable.LookupString(110054)
				End If

			End If

			Form_Glowna.DataGridView_Skladka_M(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Violet

			' As above, this loop leaves the shared PlatePageCount at 5.
			For ImpositionState.PlatePageCount = 1 To 4
				Form_Glowna.DataGridView_Skladka_M(ImpositionState.PlatePageCount, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
			Next

			' Unlike ApplyModeColors, it takes no page argument; it runs before the selection loop
			' for the same reason.
			ApplyMarkColors()

			Dim dupx2 As Integer = (LayoutCalculator.GroupSize / 2)

			' The same rounding applies, so both rows get selection colors on the same number of
			' columns.
			For c = 1 To dupx2
				Form_Glowna.DataGridView_Skladka_M(CStr(c).ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M(CStr(c).ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
				Form_Glowna.DataGridView_Skladka_M(CStr(c).ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
			Next

			Form_Glowna.DataGridView_Skladka_M(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Violet
			Form_Glowna.DataGridView_Skladka_M(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black

		End Sub
	End Module
End Namespace
