' Clears one cell of a layout grid on the active sheet, then resets to white the colour cells that
' the clearing leaves without a filled partner. A series number picks one of eight placement and
' colour array pairs on KeyHandling.SheetData. Each pair is indexed by column, row, page and the
' ActiveSheetIndex from App.Geometry.ImpositionState. The placement cell is set to 0 first. Its
' mirror partners are then looked up: across pages when the sheet is double-sided or mirrored,
' across columns under horizontal symmetry, and across rows under vertical symmetry. Wherever a
' partner is also 0, both colour cells become white.
Option Strict Off
Option Explicit On

Imports System
Imports System.Drawing

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
#Region "Region reczny kreatora zaznaczania"
#End Region

#Region "Definicje CALL BACK"
#End Region

#Region "Funkcje dla kreatora"
#Region "Funkcje dla kreatora.Czyszczenie"
	''' <summary>
	''' szereg picks the arrays: 1 uses H, 2 uses G, 3 uses F, 4 uses E, 5 uses D, 6 uses B, 7 uses
	''' A and 8 uses C. Any other value changes nothing. The If blocks are separate, but szereg
	''' holds a single value, so at most one of them runs. kolumna indexes dimension 0, wiersz
	''' dimension 1 and kpage dimension 2. An index outside the bounds throws
	''' IndexOutOfRangeException at the first write, before any partner is read. Placements change
	''' only through that first write, so the later checks read a fixed state and their order does
	''' not affect the result.
	''' </summary>
	Public Sub Czyszczenie_uzytka_kreator(ByVal szereg As Integer, ByVal kolumna As Integer, ByVal wiersz As Integer, ByVal kpage As Integer)
		' Series 1 compares only against the partner on the opposite page; it has no horizontal or
		' vertical symmetry check.
		If szereg = 1 Then
			' The placement is zeroed whatever the flags say. The colour on the next lines is
			' whitened only in ColorMode, but the partner checks below whiten colours whether or
			' not ColorMode is set.
			KeyHandling.SheetData.PlacementsH(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
			If KeyHandling.SheetData.ColorMode Then
				KeyHandling.SheetData.ColorsH(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
			End If
			' Or evaluates both flags; either one alone makes the opposite-page cell the partner.
			If KeyHandling.SheetData.DoubleSided Or KeyHandling.SheetData.Mirrored Then
				' The opposite-page partner sits in the reflected column on the other page, in the
				' same row and sheet. With GetLength(0) = 6 and kolumna = 1, the column is 6 - 1 -
				' 1 = 4. Abs(1 - kpage) maps page 0 to 1 and page 1 to 0. For any kolumna that
				' passed the first write the difference is not negative, so Abs leaves it
				' unchanged.
				If KeyHandling.SheetData.PlacementsH(System.Math.Abs(KeyHandling.SheetData.PlacementsH.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					' Colours are whitened only when the partner is empty as well. If the partner
					' still holds a placement, both colour cells keep their values, including this
					' cell's colour outside ColorMode.
					KeyHandling.SheetData.ColorsH(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					' The partner's colour is addressed with the same reflected column and swapped
					' page as the placement lookup above, so both cells of the pair end up white.
					KeyHandling.SheetData.ColorsH(System.Math.Abs(KeyHandling.SheetData.PlacementsH.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
		End If
		' Series 2 checks the opposite page first, then the reflected column on the same page;
		' unlike series 3 to 8, it never checks the reflected row.
		If szereg = 2 Then
			KeyHandling.SheetData.PlacementsG(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
			If KeyHandling.SheetData.ColorMode Then
				KeyHandling.SheetData.ColorsG(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
			End If
			If KeyHandling.SheetData.DoubleSided Or KeyHandling.SheetData.Mirrored Then
				If KeyHandling.SheetData.PlacementsG(System.Math.Abs(KeyHandling.SheetData.PlacementsG.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsG(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsG(System.Math.Abs(KeyHandling.SheetData.PlacementsG.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
			' Horizontal symmetry pairs the cell with the reflected column on the same page. With
			' GetLength(0) = 5 and kolumna = 2, the partner is 5 - 1 - 2 = 2, the cell itself.
			' That cell was just zeroed, so the test passes and its colour turns white even
			' without ColorMode.
			If KeyHandling.SheetData.HorizontalSymmetry Then
				If KeyHandling.SheetData.PlacementsG(System.Math.Abs(KeyHandling.SheetData.PlacementsG.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsG(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsG(System.Math.Abs(KeyHandling.SheetData.PlacementsG.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
		End If
		' Series 3 to 8 all run the same three checks on their own arrays: reflected column,
		' opposite page, reflected row. Each check can whiten a different partner, so one call may
		' reset up to four colour cells.
		If szereg = 3 Then
			KeyHandling.SheetData.PlacementsF(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
			If KeyHandling.SheetData.ColorMode Then
				KeyHandling.SheetData.ColorsF(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
			End If
			' This has the same reflected-column test as series 2, applied to the F arrays.
			If KeyHandling.SheetData.HorizontalSymmetry Then
				If KeyHandling.SheetData.PlacementsF(System.Math.Abs(KeyHandling.SheetData.PlacementsF.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsF(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsF(System.Math.Abs(KeyHandling.SheetData.PlacementsF.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
			' This is the opposite-page test on the F arrays; the reflected column and swapped
			' page are computed exactly as for series 1.
			If KeyHandling.SheetData.DoubleSided Or KeyHandling.SheetData.Mirrored Then
				If KeyHandling.SheetData.PlacementsF(System.Math.Abs(KeyHandling.SheetData.PlacementsF.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsF(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsF(System.Math.Abs(KeyHandling.SheetData.PlacementsF.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
			' Vertical symmetry pairs the cell with the reflected row in the same column and page,
			' using dimension 1 of the placement array.
			If KeyHandling.SheetData.VerticalSymmetry Then
				' With GetLength(1) = 4 and wiersz = 0, the partner row is 4 - 1 - 0 = 3. For
				' wiersz = 1 it is row 2. When the row count is odd, the middle row is its own
				' partner and passes the test because of the zeroing above.
				If KeyHandling.SheetData.PlacementsF(kolumna, System.Math.Abs(KeyHandling.SheetData.PlacementsF.GetLength(1) - 1 - wiersz), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsF(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					' The partner's colour cell uses the same reflected row as the lookup, so the
					' row pair is whitened together.
					KeyHandling.SheetData.ColorsF(kolumna, System.Math.Abs(KeyHandling.SheetData.PlacementsF.GetLength(1) - 1 - wiersz), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
		End If
		' Series 4 works on the E arrays with the three checks in the same order as series 3.
		If szereg = 4 Then
			KeyHandling.SheetData.PlacementsE(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
			If KeyHandling.SheetData.ColorMode Then
				KeyHandling.SheetData.ColorsE(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
			End If
			If KeyHandling.SheetData.HorizontalSymmetry Then
				If KeyHandling.SheetData.PlacementsE(System.Math.Abs(KeyHandling.SheetData.PlacementsE.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsE(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsE(System.Math.Abs(KeyHandling.SheetData.PlacementsE.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
			' The opposite-page test is repeated here for the E arrays, with the partner column
			' taken from PlacementsE's own dimension 0.
			If KeyHandling.SheetData.DoubleSided Or KeyHandling.SheetData.Mirrored Then
				If KeyHandling.SheetData.PlacementsE(System.Math.Abs(KeyHandling.SheetData.PlacementsE.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsE(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsE(System.Math.Abs(KeyHandling.SheetData.PlacementsE.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
			' The reflected row comes from PlacementsE's dimension 1, and the E colour cells are
			' written with the same indices.
			If KeyHandling.SheetData.VerticalSymmetry Then
				If KeyHandling.SheetData.PlacementsE(kolumna, System.Math.Abs(KeyHandling.SheetData.PlacementsE.GetLength(1) - 1 - wiersz), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsE(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsE(kolumna, System.Math.Abs(KeyHandling.SheetData.PlacementsE.GetLength(1) - 1 - wiersz), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
		End If
		' Series 5 works on the D arrays. Each series measures reflections with its own array's
		' lengths, so pairs differ if the arrays differ in size.
		If szereg = 5 Then
			KeyHandling.SheetData.PlacementsD(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
			If KeyHandling.SheetData.ColorMode Then
				KeyHandling.SheetData.ColorsD(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
			End If
			If KeyHandling.SheetData.HorizontalSymmetry Then
				If KeyHandling.SheetData.PlacementsD(System.Math.Abs(KeyHandling.SheetData.PlacementsD.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsD(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsD(System.Math.Abs(KeyHandling.SheetData.PlacementsD.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
			' This opposite-page check on the D arrays follows the same rule: whiten both only
			' when the partner placement is 0.
			If KeyHandling.SheetData.DoubleSided Or KeyHandling.SheetData.Mirrored Then
				If KeyHandling.SheetData.PlacementsD(System.Math.Abs(KeyHandling.SheetData.PlacementsD.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsD(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsD(System.Math.Abs(KeyHandling.SheetData.PlacementsD.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
			' This row check on the D arrays reflects wiersz through PlacementsD.GetLength(1).
			If KeyHandling.SheetData.VerticalSymmetry Then
				If KeyHandling.SheetData.PlacementsD(kolumna, System.Math.Abs(KeyHandling.SheetData.PlacementsD.GetLength(1) - 1 - wiersz), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsD(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsD(kolumna, System.Math.Abs(KeyHandling.SheetData.PlacementsD.GetLength(1) - 1 - wiersz), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
		End If
		' Series 6 maps to the B arrays and series 7 to A. The series numbers do not follow the
		' letter order, so a new series must be matched to its arrays by hand.
		If szereg = 6 Then
			KeyHandling.SheetData.PlacementsB(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
			If KeyHandling.SheetData.ColorMode Then
				KeyHandling.SheetData.ColorsB(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
			End If
			If KeyHandling.SheetData.HorizontalSymmetry Then
				If KeyHandling.SheetData.PlacementsB(System.Math.Abs(KeyHandling.SheetData.PlacementsB.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsB(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsB(System.Math.Abs(KeyHandling.SheetData.PlacementsB.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
			' This opposite-page check on the B arrays swaps page 0 and page 1 through Abs(1 -
			' kpage).
			If KeyHandling.SheetData.DoubleSided Or KeyHandling.SheetData.Mirrored Then
				If KeyHandling.SheetData.PlacementsB(System.Math.Abs(KeyHandling.SheetData.PlacementsB.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsB(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsB(System.Math.Abs(KeyHandling.SheetData.PlacementsB.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
			' This row check on the B arrays works like the other series: test the reflected row,
			' then whiten both colour cells.
			If KeyHandling.SheetData.VerticalSymmetry Then
				If KeyHandling.SheetData.PlacementsB(kolumna, System.Math.Abs(KeyHandling.SheetData.PlacementsB.GetLength(1) - 1 - wiersz), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsB(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsB(kolumna, System.Math.Abs(KeyHandling.SheetData.PlacementsB.GetLength(1) - 1 - wiersz), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
		End If
		' Series 7 clears in the A arrays and applies the column, page and row checks.
		If szereg = 7 Then
			KeyHandling.SheetData.PlacementsA(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
			If KeyHandling.SheetData.ColorMode Then
				KeyHandling.SheetData.ColorsA(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
			End If
			If KeyHandling.SheetData.HorizontalSymmetry Then
				If KeyHandling.SheetData.PlacementsA(System.Math.Abs(KeyHandling.SheetData.PlacementsA.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsA(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsA(System.Math.Abs(KeyHandling.SheetData.PlacementsA.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
			' In the A arrays the opposite-page partner is tested after the column partner; both
			' tests read placements only, so one test never hides the other.
			If KeyHandling.SheetData.DoubleSided Or KeyHandling.SheetData.Mirrored Then
				If KeyHandling.SheetData.PlacementsA(System.Math.Abs(KeyHandling.SheetData.PlacementsA.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsA(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsA(System.Math.Abs(KeyHandling.SheetData.PlacementsA.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
			' This is the reflected-row check on the A arrays, computed from
			' PlacementsA.GetLength(1).
			If KeyHandling.SheetData.VerticalSymmetry Then
				If KeyHandling.SheetData.PlacementsA(kolumna, System.Math.Abs(KeyHandling.SheetData.PlacementsA.GetLength(1) - 1 - wiersz), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsA(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsA(kolumna, System.Math.Abs(KeyHandling.SheetData.PlacementsA.GetLength(1) - 1 - wiersz), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
		End If
		' Series 8 is the last branch and uses the C arrays. It is the only series after 6 that is
		' not in letter order.
		If szereg = 8 Then
			KeyHandling.SheetData.PlacementsC(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
			If KeyHandling.SheetData.ColorMode Then
				KeyHandling.SheetData.ColorsC(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
			End If
			If KeyHandling.SheetData.HorizontalSymmetry Then
				If KeyHandling.SheetData.PlacementsC(System.Math.Abs(KeyHandling.SheetData.PlacementsC.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsC(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsC(System.Math.Abs(KeyHandling.SheetData.PlacementsC.GetLength(0) - 1 - kolumna), wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
			' This is the opposite-page check on the C arrays, using the same reflected column and
			' swapped page as the other series.
			If KeyHandling.SheetData.DoubleSided Or KeyHandling.SheetData.Mirrored Then
				If KeyHandling.SheetData.PlacementsC(System.Math.Abs(KeyHandling.SheetData.PlacementsC.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsC(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsC(System.Math.Abs(KeyHandling.SheetData.PlacementsC.GetLength(0) - 1 - kolumna), wiersz, System.Math.Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
			' This row check on the C arrays is the final step. Nothing is returned; the results
			' exist only as changes to the SheetData arrays for the active sheet.
			If KeyHandling.SheetData.VerticalSymmetry Then
				If KeyHandling.SheetData.PlacementsC(kolumna, System.Math.Abs(KeyHandling.SheetData.PlacementsC.GetLength(1) - 1 - wiersz), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0 Then
					KeyHandling.SheetData.ColorsC(kolumna, wiersz, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
					KeyHandling.SheetData.ColorsC(kolumna, System.Math.Abs(KeyHandling.SheetData.PlacementsC.GetLength(1) - 1 - wiersz), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = System.Drawing.Color.White
				End If
			End If
		End If
	End Sub
#End Region
#End Region
End Class
End Namespace
