' Appends rows to two grids on Form_Glowna, DataGridView_Skladka_M and DataGridView_Obroty_M,
' growing both by one row at a time and writing at index RowCount - 1 of each, so the two grids
' stay row-for-row aligned. The first grid receives a row number, an index value, a signature
' value and two page numbers in named columns. For a recognised Mode, the second grid receives a
' fixed number pair in the columns of the same names. Which pages are written depends on the
' checked option on Form_Glowna, ImpositionState.BlankCellText and LayoutCalculator.Mode.
' BuildLayoutRows must fill FourPageGroupTable before its row loop reads it, while AppendGluedRows
' and BuildPageRows fall back on whatever PageSlot1 and PageSlot6 already hold when their option
' is unchecked. Each row ends by copying its cell colours into the selection colours, so selecting
' a row leaves its look unchanged.
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace FramePrinter
''' <summary>
''' Adds rows to DataGridView_Skladka_M and matching rows to DataGridView_Obroty_M. Each routine
''' also overwrites shared LayoutCalculator fields (LastRowIndex, PageSlot1, PageSlot6, FourPageGroupTable),
''' and later readers see those values.
''' </summary>
Module GridRowBuilder
#Region " Dodawanie wiersza na kartkach powielonych"
	''' <summary>
	''' Adds one row to each grid for a single page pair. pageNumber becomes LastRowIndex =
	''' pageNumber - 1, and the page columns then get LastRowIndex + 1 and LastRowIndex + 2, which
	''' are pageNumber and pageNumber + 1. For pageNumber 5, mode 76194 writes 6 then 5 and mode
	''' 76204 writes 5 then 6. indexText and signatureText go unchanged into their columns.
	''' </summary>
	Public Sub AppendEntryRow(pageNumber As Integer, otherPage As Integer, indexText As String, signatureText As String, extraText As String)
		' LastRowIndex has to be set before any cell is written, because the page values below are
		' computed from it; it keeps pageNumber - 1 after the call returns.
		LayoutCalculator.LastRowIndex = pageNumber - 1
		With Form_Glowna
			' Both grids grow by one so that the same index, RowCount - 1, addresses the new row
			' in each; this keeps them aligned only if their row counts already matched on entry.
			.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
			.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1
			' The row-number column holds the new RowCount, which is the 1-based position of the
			' row just added.
			.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
			.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
			.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(81086), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signatureText
			.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = indexText
			' This column gets fixed looked-up text here and in AppendGluedRows, whereas
			' BuildLayoutRows and BuildPageRows put the side number 1 or 2 into it.
			.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77364)
			.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77222) & My.Resources.ResourceStrings.skrotMB
			' Column 0 is addressed by index, not by name, and its selection colours are set to
			' match at the end of the method.
			.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold

			' ImpositionState.PlatePageCount is itself the loop counter, so after this loop that
			' shared field holds 5. Columns 1 to 4 are addressed by index here but by the names
			' "1", "2", ... in the selection loop below.
			For ImpositionState.PlatePageCount = 1 To 4
				.DataGridView_Skladka_M.Item(ImpositionState.PlatePageCount, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
			Next

			' The page cells are filled and coloured gold only when BlankCellText and Mode match
			' one of the pairs below. For any other combination the two page cells stay empty and
			' uncoloured here, and the new row of the second grid gets no values. Under this
			' BlankCellText value only modes 76194 and 76204 are handled.
			If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
				' Mode 76194 puts the higher page first: pageNumber + 1 in the first page column
				' and pageNumber in the second, with 0 in both columns of the second grid.
				If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) Then
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.LastRowIndex + 2
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.LastRowIndex + 1
					' The second grid gets a number pair per mode, and the same pairs appear in
					' AppendGluedRows and BuildLayoutRows: 0 and 0 for 76194, 18 and 18 for 76204,
					' 91 and 27 for 76114, 27 and 91 for 76154.
					.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
					.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
				End If
				' Mode 76204 reverses the page order, putting pageNumber first and pageNumber + 1
				' second, and writes 18 into both second-grid columns.
				If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) Then
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.LastRowIndex + 1
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.LastRowIndex + 2

					.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
					.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
				End If
			End If

			' This BlankCellText value handles four modes. The first two repeat the branches above
			' exactly, and 76114 and 76154 add the 91/27 and 27/91 pairs.
			If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
				If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) Then
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.LastRowIndex + 2
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.LastRowIndex + 1
					.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
					.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
				End If
				If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) Then
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.LastRowIndex + 1
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.LastRowIndex + 2
					.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
					.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
				End If
				' Mode 76114 orders the pages like 76194, with the higher page first, but writes
				' 91 and 27 to the second grid.
				If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76114) Then
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.LastRowIndex + 2
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.LastRowIndex + 1
					.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 91
					.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 27
				End If
				' Mode 76154 orders the pages like 76204, with the lower page first, and writes 27
				' then 91, the mirror of 76114.
				If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76154) Then
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.LastRowIndex + 1
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.LastRowIndex + 2
					.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 27
					.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 91
				End If
			End If
			' CInt rounds the quotient half to even: GroupSize 8 gives 4, GroupSize 5 gives 2 and
			' GroupSize 7 gives 4. The grid needs columns named "1" up to that count, because each
			' is looked up by name; a name the grid lacks makes the lookup fail.
			Dim columnCount As Integer = CInt(LayoutCalculator.GroupSize / 2)
			' PlatePageCount is the counter again; when columnCount is at least 1 the shared field
			' is left at columnCount + 1.
			For ImpositionState.PlatePageCount = 1 To columnCount
				' Copying BackColor into SelectionBackColor, with black selection text, keeps a
				' selected cell looking unselected. This must run after the colouring above, since
				' it copies the colour present at this moment.
				.DataGridView_Skladka_M.Item(ImpositionState.PlatePageCount.ToString(), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = .DataGridView_Skladka_M.Item(ImpositionState.PlatePageCount.ToString(), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
				.DataGridView_Skladka_M.Item(ImpositionState.PlatePageCount.ToString(), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
			Next

			' Column 0 lies outside the named-column loop, which starts at "1", so its selection
			' colours are set here to the gold it was given earlier.
			.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Gold
			.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black


		End With
	End Sub

#End Region


#Region "Funkcja formatu indeksu"

	''' <summary>
	''' Adds one row per step of 2 from PageSlot1 to PageSlot6. If PageSlot1 is greater than
	''' PageSlot6, no row is added.
	''' </summary>
	Public Sub AppendGluedRows()
		' The same BI_KlejonaANA check also picks the index format further down, so this option
		' both fixes the range and changes how each row is numbered.
		If Form_Glowna.BI_KlejonaANA.Checked = True Then
			' With this option the range is a single step. PageCount 16 gives PageSlot1 8 and
			' PageSlot6 9. CInt rounds halves to even, so PageCount 9 gives 4 and PageCount 11
			' gives 6. Without this option the current field values are used.
			LayoutCalculator.PageSlot1 = CInt(LayoutCalculator.PageCount / 2)
			LayoutCalculator.PageSlot6 = LayoutCalculator.PageSlot1 + 1
		End If
		Dim page As Integer = 0
		Dim column As Integer = 0
		' When PageSlot6 is at least PageSlot1, the loop runs (PageSlot6 - PageSlot1) \ 2 + 1
		' times: 8 to 9 gives one row and 1 to 8 gives four. page is not read inside the loop, so
		' every row it adds carries the same pair taken from PageSlot1 and PageSlot6.
		For page = LayoutCalculator.PageSlot1 To LayoutCalculator.PageSlot6 Step 2

			With Form_Glowna
				' Both grids grow together so that RowCount - 1 names the new row in each.
				.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
				.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

				.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
				' The row-number column gets the new RowCount, the 1-based position of this row.
				.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
				' Fixed looked-up text goes into this column, as in AppendEntryRow, rather than a
				' side number.
				.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77364)
				' With BI_KlejonaAOA the index is ErrorCount + 1 followed by the looked-up suffix.
				' The & operator binds looser than +, so ErrorCount 2 gives "3" and then the
				' suffix. ErrorCount is not changed in the loop, so every row gets the same value.
				If .BI_KlejonaAOA.Checked = True Then
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.ErrorCount + 1 & StringTable.StringTable.LookupString(110068)
				End If
				' BI_KlejonaANA is tested after BI_KlejonaAOA, so when both are checked this value
				' replaces the one just written.
				If .BI_KlejonaANA.Checked = True Then
					' The first grid row starts the count at 1. Any later row takes the index cell
					' of the row above and adds 1, so that previous value has to convert to a
					' number for the addition to succeed.
					If .DataGridView_Skladka_M.RowCount = 1 Then
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1 & StringTable.StringTable.LookupString(110068)
					Else
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = .DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value + 1 & StringTable.StringTable.LookupString(110068)
					End If
				End If
				' The description column gets the 77222 lookup followed by the skrotMB resource,
				' the same text AppendEntryRow writes.
				.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77222) & My.Resources.ResourceStrings.skrotMB
				' Unlike AppendEntryRow, both page cells turn gold here whatever BlankCellText and
				' Mode hold, even when no branch below writes page values.
				.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
				.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
				' Under this BlankCellText value only modes 76194 and 76204 write page numbers;
				' any other mode leaves the gold page cells empty and the second-grid row blank.
				If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
					If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) Then
						' PageSlot6 goes first here. With PageCount 16 under the glued option
						' this writes 9 then 8, and mode 76204 writes 8 then 9.
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.PageSlot6
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.PageSlot1
						.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
						.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
					End If
					If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) Then
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.PageSlot1
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.PageSlot6
						.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
						.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
					End If
				End If
				' This value also handles mode 76114, which puts PageSlot6 first and writes 91 and
				' 27, and mode 76154, which puts PageSlot1 first and writes 27 and 91.
				If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
					If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) Then
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.PageSlot6
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.PageSlot1
						.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
						.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
					End If
					If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) Then
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.PageSlot1
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.PageSlot6
						.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
						.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
					End If
					If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76114) Then
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.PageSlot6
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.PageSlot1
						.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 91
						.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 27
					End If
					If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76154) Then
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.PageSlot1
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.PageSlot6
						.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 27
						.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 91
					End If
				End If

				' GroupSize is not changed in the loop, so columnCount is the same for every row;
				' it is recomputed per row only because it is declared inside the loop body.
				Dim columnCount As Integer = CInt(LayoutCalculator.GroupSize / 2)
				For column = 1 To columnCount
					' This runs after the gold colouring, so the selection colour of each named
					' column copies its final background.
					.DataGridView_Skladka_M.Item(column.ToString(), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = .DataGridView_Skladka_M.Item(column.ToString(), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
					.DataGridView_Skladka_M.Item(column.ToString(), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
				Next
			End With

		Next

	End Sub


	''' <summary>
	''' Fills FourPageGroupTable with four page numbers per group for the checked option, then adds two rows
	''' per group, side 1 then side 2. Resets PageSlot1, PageSlot6 and LastRowIndex first.
	''' </summary>
	Public Sub BuildLayoutRows(firstPage As Integer, lastPage As Integer, signatureNumber As Integer, numberOnly As Boolean)

		'Stron grzbiet
		Dim lastGroup As Integer = 0
		' PageSlot1 also serves as the first group of the row loop below. firstPage stays there
		' unless BI_SzytoKlejona4 replaces it. PageSlot6 is set to lastPage but is not read again
		' in this method, so the value is left for later readers.
		LayoutCalculator.PageSlot1 = firstPage
		LayoutCalculator.PageSlot6 = lastPage
		' LastRowIndex is reset to 0 here and not changed again by this method.
		LayoutCalculator.LastRowIndex = 0
		Dim group As Integer = 0
		Dim column As Integer = 0
		Dim side As Integer = 0

		' The three options are tested in turn without Else, so if more than one is checked, the
		' last one tested rebuilds FourPageGroupTable and sets lastGroup. If none is checked,
		' lastGroup stays 0 and the table keeps its earlier contents; with a firstPage of 1 or
		' more, no row is then added.
		If Form_Glowna.BI_4Powielone.Checked = True Then
			' FourPageGroupTable has bounds 0..4 by 0..n, and index 0 is not filled in either dimension. Rows
			' 1 and 2 count up from the front, rows 3 and 4 down from the back. For lastPage 16:
			' group 1 is 1, 2, 15, 16 and group 4 is 7, 8, 9, 10.
			LayoutCalculator.FourPageGroupTable = New Integer(4, lastPage \ 4) {}
			' Group 1 holds the two lowest and the two highest pages, and each later group moves
			' two pages inward from both ends.
			For group = 1 To lastPage \ 4
				' 2 * group - 2 + 1 is 2 * group - 1, the odd page of the front pair; the next row
				' is the even page that follows it.
				LayoutCalculator.FourPageGroupTable(1, group) = 2 * group - 2 + 1
				LayoutCalculator.FourPageGroupTable(2, group) = 2 * group - 2 + 2

				' lastPage - 2 * group + 1 gives 15 for group 1 of 16 pages and 9 for group 4; the
				' next row is one page higher.
				LayoutCalculator.FourPageGroupTable(3, group) = lastPage - 2 * group + 1
				LayoutCalculator.FourPageGroupTable(4, group) = lastPage - 2 * group + 2
			Next
			' The row loop reads FourPageGroupTable up to PageCount \ 4, so PageCount \ 4 must not exceed
			' lastPage \ 4.
			lastGroup = LayoutCalculator.PageCount \ 4
		End If

		' Here the front pages start at firstPage instead of 1, and the group count comes from the
		' length of the range. firstPage 17 and lastPage 32 give 16 \ 4 = 4 groups: group 1 is 17,
		' 18, 31, 32 and group 4 is 23, 24, 25, 26.
		If Form_Glowna.BI_SzytoKlejona4.Checked = True Then
			' The group count is the lastGroup computed below.
			LayoutCalculator.FourPageGroupTable = New Integer(4, (lastPage - firstPage + 1) \ 4) {}
			' Integer division drops any remainder of the range length: 17 to 30 has length 14 and
			' gives 3 groups.
			For group = 1 To (lastPage - firstPage + 1) \ 4
				LayoutCalculator.FourPageGroupTable(1, group) = 2 * group - 2 + 0 + firstPage
				LayoutCalculator.FourPageGroupTable(2, group) = 2 * group - 2 + 1 + firstPage
				LayoutCalculator.FourPageGroupTable(3, group) = lastPage - 2 * group + 1
				LayoutCalculator.FourPageGroupTable(4, group) = lastPage - 2 * group + 2
			Next
			lastGroup = (lastPage - firstPage + 1) \ 4
			' Only this option starts the group loop at 1. The other two start at firstPage,
			' because PageSlot1 still holds it.
			LayoutCalculator.PageSlot1 = 1
		End If

		' This option builds lastPage \ 2 groups with the same formulas as BI_4Powielone, so the
		' groups run past the middle and their pairs come back mirrored. For lastPage 8, group 1
		' is 1, 2, 7, 8, group 2 is 3, 4, 5, 6 and group 3 is 5, 6, 3, 4.
		If Form_Glowna.BI_KartkiPowieloneK.Checked = True Then
			LayoutCalculator.FourPageGroupTable = New Integer(4, lastPage \ 2) {}
			For group = 1 To lastPage \ 2

				LayoutCalculator.FourPageGroupTable(1, group) = 2 * group - 2 + 1
				LayoutCalculator.FourPageGroupTable(2, group) = 2 * group - 2 + 2

				LayoutCalculator.FourPageGroupTable(3, group) = lastPage - 2 * group + 1
				LayoutCalculator.FourPageGroupTable(4, group) = lastPage - 2 * group + 2

			Next
			' lastGroup equals the upper bound of the table just built, so the row loop reads no
			' group beyond the filled ones.
			lastGroup = lastPage \ 2
		End If

		' Each group adds two rows to each grid, side 1 then side 2. With BI_4Powielone, firstPage
		' 1 and PageCount 16, groups 1 to 4 are read and 8 rows are added.
		For group = LayoutCalculator.PageSlot1 To lastGroup
			' side is written into the grid and also chooses which table rows feed the two page
			' cells.
			For side = 1 To 2
				With Form_Glowna

					.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
					.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1
					' Only the very first row of the grid gets the looked-up text as its index.
					' Every other row derives its index from the row above, which may have been
					' added by an earlier call.
					If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(49008)
					Else
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
						If side = 1 Then
							' Val reads the leading number of the previous index text and counts
							' text without one as 0. Side 1 adds 1 and side 2 repeats the value,
							' so after a row holding n the rows read n + 1, n + 1, n + 2, n + 2.
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1
						End If
						If side = 2 Then
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)
						End If

						' BI_SzytoKlejona4 replaces that index with the group number, so both
						' sides of group 3 show 3. The check sits inside the Else branch, so the
						' very first grid row keeps its looked-up text.
						If .BI_SzytoKlejona4.Checked = True Then
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = group
						End If
					End If

					' signatureNumber is written alone when numberOnly is True and followed by the
					' txtNskladka resource text otherwise. Both rows of every group get the same
					' value.
					If numberOnly = True Then
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(81086), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signatureNumber
					Else
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(81086), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signatureNumber & My.Resources.ResourceStrings.txtNskladka
					End If

					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
					' The side number, 1 or 2, goes into the column that AppendEntryRow and
					' AppendGluedRows fill with fixed text.
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = side
					' The description here uses the 79052 lookup where the other three methods use
					' 77222.
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(79052) & My.Resources.ResourceStrings.skrotMB

					' In every handled mode the Goldenrod cell holds the page from table row 4 on
					' side 1 and from row 3 on side 2, which is the page counted from the back,
					' and the Gold cell holds the front page. Under this BlankCellText value only
					' modes 76194 and 76204 are handled; any other mode leaves both page cells
					' empty and uncoloured here.
					If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
						If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) Then
							If side = 1 Then
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Goldenrod
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold

								' Mode 76194 side 1 puts the back page first. For group 1 of 16
								' pages this is 16 then 1, and side 2 gives 2 then 15.
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(4, group)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(1, group)
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
							End If
							If side = 2 Then
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Goldenrod

								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(2, group)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(3, group)
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
							End If
						End If
						' Mode 76204 swaps the two cells of each row compared with 76194: for
						' group 1 of 16 pages, side 1 is 1 then 16 and side 2 is 15 then 2. The
						' colours set here suit side 1, and side 2 swaps them below.
						If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) Then
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Goldenrod
							If side = 1 Then
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(1, group)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(4, group)
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
							End If
							If side = 2 Then
								' Side 2 overwrites the colours set just before the side check, so
								' the Goldenrod cell follows the back page, which is now in the
								' first column.
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Goldenrod
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(3, group)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(2, group)
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
							End If
						End If
					End If

					' This BlankCellText value handles four modes. 76194 and 76204 repeat the
					' branches above. 76114 places pages like 76194 and writes 91/27, and 76154
					' places them like 76204 and writes 27/91, on both sides.
					If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
						If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) Then
							If side = 1 Then
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Goldenrod
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(4, group)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(1, group)
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
							End If
							If side = 2 Then
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Goldenrod

								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(2, group)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(3, group)
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
							End If
						End If
						If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) Then
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Goldenrod
							If side = 1 Then
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(1, group)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(4, group)
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
							End If
							If side = 2 Then
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Goldenrod
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(3, group)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(2, group)
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
							End If
						End If
						' Mode 76114 uses the same page order and colours as 76194; only the
						' second-grid values differ.
						If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76114) Then
							If side = 1 Then
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Goldenrod
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold

								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(4, group)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(1, group)
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 91
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 27
							End If
							If side = 2 Then
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Goldenrod

								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(2, group)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(3, group)
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 91
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 27
							End If
						End If
						' Mode 76154 uses the same page order and colours as 76204, including the
						' colour swap on side 2; only the second-grid values differ.
						If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76154) Then
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Goldenrod
							If side = 1 Then
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(1, group)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(4, group)
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 27
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 91
							End If
							If side = 2 Then
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Goldenrod
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold

								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(3, group)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LayoutCalculator.FourPageGroupTable(2, group)
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 27
								.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 91
							End If
						End If
					End If

				End With

				' This runs after End With but still inside the side loop, so each added row
				' copies the Gold and Goldenrod just set into its selection colours.
				Dim columnCount As Integer = CInt(LayoutCalculator.GroupSize / 2)
				For column = 1 To columnCount
					Form_Glowna.DataGridView_Skladka_M.Item(column.ToString(), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(column.ToString(), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
					Form_Glowna.DataGridView_Skladka_M.Item(column.ToString(), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
				Next
			Next
		Next
	End Sub
#End Region

#Region "Strony drukowane"

	''' <summary>
	''' Adds two rows per step of 2 from PageSlot1 to PageSlot6, with side 1 showing page and side 2
	''' showing page + 1, each in both page columns. It recognises a different set of Mode values
	''' from the other three methods: 77282, 77304 and 77326, plus 101782 under one BlankCellText
	''' value. For a Mode outside these, the description and second-grid cells stay empty.
	''' </summary>
	Public Sub BuildPageRows()
		' BI_StronyPowielone covers every page from 1 to PageCount. With PageCount 16 the loop
		' visits 1, 3, ..., 15 and adds 16 rows, covering pages 1 to 16.
		If Form_Glowna.BI_StronyPowielone.Checked = True Then
			LayoutCalculator.PageSlot1 = 1
			LayoutCalculator.PageSlot6 = LayoutCalculator.PageCount
		End If
		' BI_KlejonaANA takes ByeCount pages centred on the middle: PageCount 16 and ByeCount 4
		' give PageSlot1 7 and PageSlot6 10, so the rows cover pages 7 to 10. CInt rounds half to
		' even, so 7.5 becomes 8. This option is tested second, so it wins when both are checked.
		If Form_Glowna.BI_KlejonaANA.Checked = True Then
			LayoutCalculator.PageSlot1 = CInt(LayoutCalculator.PageCount / 2 - LayoutCalculator.ByeCount / 2 + 1)
			LayoutCalculator.PageSlot6 = LayoutCalculator.PageSlot1 + LayoutCalculator.ByeCount - 1
		End If
		'Stron grzbiet
		Dim page As Integer = 0
		Dim column As Integer = 0
		Dim side As Integer = 0

		' With neither option checked, the current PageSlot1 and PageSlot6 are used. If
		' PageSlot1 is greater than PageSlot6, no row is added.
		For page = LayoutCalculator.PageSlot1 To LayoutCalculator.PageSlot6 Step 2
			For side = 1 To 2
				With Form_Glowna
					' Both grids grow together so that RowCount - 1 names the new row in each.
					.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
					.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
					' The side number goes into the column that AppendEntryRow and AppendGluedRows
					' fill with fixed text.
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = side
					' Only the very first row of the grid takes the looked-up index text; later
					' rows build on the row above, which may come from an earlier call.
					If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(49008)
					Else
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(103346), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
						' The index is first copied from the row above; on side 1 it is then
						' replaced by that value plus 1. So side 1 starts a new index and side 2
						' shares it. Val counts text with no leading number as 0.
						.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)
						If side = 1 Then
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1
						End If
						If side = 2 Then
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)
						End If
					End If

					' Both page cells turn gold on every row, whatever BlankCellText and Mode
					' hold.
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
					.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold

					' Under this value the page cells are filled for any Mode, and only the
					' description and the second-grid pair depend on the Mode cases.
					If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
						If side = 1 Then
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page
							' Modes 77282 and 77326 append the skrotMC resource to the
							' description. Their second-grid values swap between the sides: 77282
							' gives 18/0 on side 1 and 0/18 on side 2, 77326 the reverse. Mode
							' 77304 gives 0/0 on both sides.
							Select Case LayoutCalculator.Mode
								Case StringTable.StringTable.LookupString(77282)
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77222) & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
								Case StringTable.StringTable.LookupString(77304)
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77222) & My.Resources.ResourceStrings.skrotMB
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
								Case StringTable.StringTable.LookupString(77326)
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77222) & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
							End Select
						End If
						If side = 2 Then
							' Side 2 shows the next page, so page 7 yields one row for page 7 and
							' one for page 8.
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page + 1
							.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page + 1
							Select Case LayoutCalculator.Mode
								Case StringTable.StringTable.LookupString(77282)
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77222) & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
								Case StringTable.StringTable.LookupString(77304)
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77222) & My.Resources.ResourceStrings.skrotMB
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
								Case StringTable.StringTable.LookupString(77326)
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77222) & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
							End Select
						End If
					End If

					' Under this value the page numbers are written only inside the Mode cases, so
					' a Mode matching none of them leaves both page cells empty apart from their
					' gold colour.
					If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
						' Here only 77282 appends skrotMC. The second-grid values are: 77282
						' writes 91/27 on both sides, 77304 writes 27/27 then 91/91, 77326 writes
						' 18/0 then 0/18, and 101782 writes 0/18 then 18/0.
						Select Case LayoutCalculator.Mode
							Case StringTable.StringTable.LookupString(77282)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77222) & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
								If side = 1 Then
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 91
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 27
								End If
								If side = 2 Then
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page + 1
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page + 1
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 91
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 27
								End If
							Case StringTable.StringTable.LookupString(77304)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77222) & My.Resources.ResourceStrings.skrotMB
								If side = 1 Then
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 27
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 27
								End If
								If side = 2 Then
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page + 1
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page + 1
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 91
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 91
								End If
							Case StringTable.StringTable.LookupString(77326)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77222) & My.Resources.ResourceStrings.skrotMB
								If side = 1 Then
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
								End If
								If side = 2 Then
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page + 1
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page + 1
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
								End If
							' Mode 101782 is recognised only under this BlankCellText value; under
							' the other value it matches no case, and the rows get page numbers
							' without a description.
							Case StringTable.StringTable.LookupString(101782)
								.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(77222) & My.Resources.ResourceStrings.skrotMB
								If side = 1 Then
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
								End If
								If side = 2 Then
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page + 1
									.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page + 1

									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49008), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 18
									.DataGridView_Obroty_M.Item(StringTable.StringTable.LookupString(49028), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = 0
								End If
						End Select
					End If
					' Runs once per added row, after the gold colouring, so the selection colours
					' of columns "1" to columnCount copy their final backgrounds; CInt rounds
					' GroupSize / 2 half to even as in the other methods.
					Dim columnCount As Integer = CInt(LayoutCalculator.GroupSize / 2)
					For column = 1 To columnCount
						Form_Glowna.DataGridView_Skladka_M.Item(column.ToString(), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(column.ToString(), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
						Form_Glowna.DataGridView_Skladka_M.Item(column.ToString(), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
					Next
				End With

			Next
		Next
	End Sub
#End Region
End Module
End Namespace
