' Builds the front and back rows for each printing sheet in two Form_Glowna grids. It first fills
' LayoutCalculator.FourPageGroupTable with four page numbers per sheet, using whichever of three
' Form_Glowna check boxes is ticked, and sets the sheet count. It then walks the sheets, adding
' one row to DataGridView_Skladka_M and DataGridView_Obroty_M for each side. Each row gets its
' number, label text and side. ApplyRowColors, AppendTurnoverRow and SetLastRowPages then set
' colours, turnover values and page placement, chosen by ImpositionState.BlankCellText and
' LayoutCalculator.Mode. The table must be complete before the loop starts, and those three
' helpers are called only after the new row exists.
Imports Infralution.Licensing
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace BindingLayout
Partial Module BindingRowFormatter
    ''' <summary>
    ''' Adds two grid rows per sheet (s = 1 front, s = 2 back) for each sheet from
    ''' LayoutCalculator.PageSlot1 to the computed sheet count. It appends to the grids without
    ''' clearing them, so Lp and Page numbering continue from rows already present.
    ''' </summary>
    Public Sub BuildSheetRows(firstPage As Integer, pageCount As Integer, labelNumber As Integer, numberOnly As Boolean)

        ' Sheet count for the loop below. Only the check-box blocks set it, so it stays 0 when
        ' none of them is ticked.
        Dim nPakowP As Integer = 0
        ' Shared state is reset at the start of every call, even though the grids themselves keep
        ' their earlier rows.
        LayoutCalculator.LastRowIndex = 0
        Dim iI As Integer = 0
        Dim s As Integer = 0
        Dim sn As Integer = 0
        ' PageSlot1 becomes the first sheet index of the loop, and PageSlot6 keeps pageCount in
        ' shared state for other code.
        LayoutCalculator.PageSlot1 = firstPage
        LayoutCalculator.PageSlot6 = pageCount

        If Form_Glowna.BI_4Powielone.Checked = True Then

            ' Only indexes 1 to 4 of the first dimension and 1 to the count of the second are
            ' written, so index 0 stays unused. Integer division drops leftover pages: with
            ' pageCount 18 there are 4 sheets, from 1,2,17,18 to 7,8,11,12, and pages 9 and 10 get
            ' no slot.
            ReDim LayoutCalculator.FourPageGroupTable(4, pageCount \ 4)

            For iI = 1 To pageCount \ 4

                ' Rows 1 and 2 count up in pairs from page 1, and rows 3 and 4 count down in pairs
                ' from pageCount. For pageCount 16, sheet 1 holds 1,2,15,16 and sheet 4 holds
                ' 7,8,9,10. This block ignores firstPage, which only shifts the starting sheet.
                LayoutCalculator.FourPageGroupTable(1, iI) = 2 * iI - 2 + 1
                LayoutCalculator.FourPageGroupTable(2, iI) = 2 * iI - 2 + 2
                LayoutCalculator.FourPageGroupTable(3, iI) = pageCount - (2 * iI) + 1
                LayoutCalculator.FourPageGroupTable(4, iI) = pageCount - (2 * iI) + 2

            Next

            nPakowP = pageCount \ 4

        End If
        ' These checks are independent. If several options are checked, the last one wins, because
        ' ReDim discards FourPageGroupTable and nPakowP is overwritten. If none is checked, nPakowP stays 0
        ' and no rows are added for firstPage of 1 or more.
        If Form_Glowna.BI_SzytoKlejona4.Checked = True Then

            ReDim LayoutCalculator.FourPageGroupTable(4, (pageCount - firstPage + 1) \ 4)


            For iI = 1 To (pageCount - firstPage + 1) \ 4
                ' Differs from the other two modes only in rows 1 and 2, which are offset by
                ' firstPage. Rows 3 and 4 still count down from pageCount.
                LayoutCalculator.FourPageGroupTable(1, iI) = 2 * iI - 2 + 0 + firstPage
                LayoutCalculator.FourPageGroupTable(2, iI) = 2 * iI - 2 + 1 + firstPage
                LayoutCalculator.FourPageGroupTable(3, iI) = pageCount - (2 * iI) + 1
                LayoutCalculator.FourPageGroupTable(4, iI) = pageCount - (2 * iI) + 2
            Next

            ' Example: firstPage 5, pageCount 20 gives (20 - 5 + 1) \ 4 = 4 sheets, from 5,6,19,20
            ' on sheet 1 to 11,12,13,14 on sheet 4. The loop indexes FourPageGroupTable up to this count, and
            ' FourPageGroupTable is sized by it.
            nPakowP = (pageCount - firstPage + 1) \ 4

            ' FourPageGroupTable rows here already include firstPage, so the sheet loop must start at 1.
            ' Starting at firstPage would skip sheets.
            LayoutCalculator.PageSlot1 = 1


        End If
        If Form_Glowna.BI_KartkiPowieloneK.Checked = True Then

            ' This mode makes twice as many sheets as the first one, with pageCount \ 2 columns.
            ReDim LayoutCalculator.FourPageGroupTable(4, pageCount \ 2)

            For iI = 1 To pageCount \ 2


                ' The formulas are the same as in the first mode, so past the midpoint the pairs
                ' come back in reverse. For pageCount 8 the sheets are 1,2,7,8, then 3,4,5,6, then
                ' 5,6,3,4, then 7,8,1,2.
                LayoutCalculator.FourPageGroupTable(1, iI) = 2 * iI - 2 + 1
                LayoutCalculator.FourPageGroupTable(2, iI) = 2 * iI - 2 + 2
                LayoutCalculator.FourPageGroupTable(3, iI) = pageCount - (2 * iI) + 1
                LayoutCalculator.FourPageGroupTable(4, iI) = pageCount - (2 * iI) + 2

            Next
            nPakowP = pageCount \ 2

        End If


        ' sn is the sheet index into FourPageGroupTable, not a page number. Outside the stitched-glued mode
        ' it starts at firstPage, so earlier sheets are skipped.
        For sn = LayoutCalculator.PageSlot1 To nPakowP
            ' s is the sheet side: 1 for the front row and 2 for the back row. The Do loop runs
            ' exactly twice per sheet.
            s = 1
            Do
                ' Both grids grow together, so the new row has index RowCount - 1 in each. Every
                ' cell written below targets that last row.
                Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
                Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

                ' Only the very first row in an empty grid starts Page at 1. Every later row
                ' derives its Page from the row above it.
                If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                    Form_Glowna.DataGridView_Skladka_M("Lp", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    Form_Glowna.DataGridView_Skladka_M("Page", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1
                Else
                    Form_Glowna.DataGridView_Skladka_M("Lp", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    ' A front row takes the previous row's Page plus 1, read with Val from the
                    ' cell text. The back row that follows copies that value, so the pages run
                    ' 1,1,2,2,3,3 across the rows.
                    If (s = 1) Then Form_Glowna.DataGridView_Skladka_M("Page", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = _
                    Val(Form_Glowna.DataGridView_Skladka_M("Page", Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1
                    If (s = 2) Then
                        Form_Glowna.DataGridView_Skladka_M("Page", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = _
  Val(Form_Glowna.DataGridView_Skladka_M("Page", Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)
                    End If
                    ' In this mode Page is overwritten with the sheet index sn for both sides, so
                    ' it matches the FourPageGroupTable column rather than a running count.
                    If (Form_Glowna.BI_SzytoKlejona4.Checked) Then Form_Glowna.DataGridView_Skladka_M("Page", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = sn
                End If


                ' With numberOnly the cell holds the bare labelNumber. Otherwise the txtNskladka
                ' resource text is appended by string concatenation.
                If numberOnly Then
                    Form_Glowna.DataGridView_Skladka_M("isNadruk", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = labelNumber
                Else
                    Form_Glowna.DataGridView_Skladka_M("isNadruk", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = labelNumber & My.Resources.ResourceStrings.txtNskladka
                End If


                ' Every row gets the same txtTak resource text, whatever the mode.
                Form_Glowna.DataGridView_Skladka_M("Etykieta", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak

                ' Records the side, 1 or 2, so later code can tell the front row from the back
                ' row.
                Form_Glowna.DataGridView_Skladka_M("Butla", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = s

                ' If BlankCellText matches neither lookup string here or below, or if Mode matches
                ' no Case, the row keeps only the values set above. It then gets no colours,
                ' turnover values, pages or Filmy text.
                If (ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392)) Then
                    Select Case LayoutCalculator.Mode

                        ' Both sides lay out one page pair mirrored across the eight cells. For
                        ' sheet 1 of 16 pages, the front row reads 16,1,16,1,1,16,1,16 and the
                        ' back row reads 2,15,2,15,15,2,15,2. Zeros fill the first four turnover
                        ' values and 18 fills the last four.
                        Case "Przodem labo Tyłem"
                            If s = 1 Then
                                ' Colour rule kept in every case of both styles: a cell is Gold
                                ' when it shows a page from FourPageGroupTable rows 1 or 2 and Goldenrod for
                                ' rows 3 or 4. Reordering pages in SetLastRowPages must reorder
                                ' these colours the same way.
                                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                                AppendTurnoverRow(0, 0, 0, 0, 18, 18, 18, 18)

                                ' The front row (s = 1) uses the outer pair, FourPageGroupTable rows 1 and 4
                                ' (1 and 16 for a 16-page sheet 1). The back row (s = 2) uses rows
                                ' 2 and 3 (2 and 15).
                                SetLastRowPages(LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn))


                                ' The Filmy text is "B1 " followed by two resource abbreviations.
                                ' It is the same for both sides and for both mirrored Mode cases.
                                Form_Glowna.DataGridView_Skladka_M("Filmy", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "B1 " & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC

                            End If
                            If s = 2 Then


                                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                                AppendTurnoverRow(0, 0, 0, 0, 18, 18, 18, 18)

                                SetLastRowPages(LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn))


                                Form_Glowna.DataGridView_Skladka_M("Filmy", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "B1 " & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
                            End If


                        ' Mirror image of the previous case. The front row begins with row 1
                        ' (1,16,1,16,16,1,16,1 for sheet 1 of 16 pages), the back row begins with
                        ' row 3, and the 18 values move to the first four turnover positions.
                        Case "Przodem Tyłem labo"
                            If (s = 1) Then

                                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)

                                AppendTurnoverRow(18, 18, 18, 18, 0, 0, 0, 0)

                                SetLastRowPages(LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn))

                                Form_Glowna.DataGridView_Skladka_M("Filmy", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "B1 " & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC

                            End If
                            If (s = 2) Then

                                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                                AppendTurnoverRow(18, 18, 18, 18, 0, 0, 0, 0)

                                SetLastRowPages(LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn))

                                Form_Glowna.DataGridView_Skladka_M("Filmy", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "B1 " & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
                            End If

                        ' The Case value is looked up at run time and compared as a string. Here
                        ' the pair alternates across all eight cells without mirroring:
                        ' 16,1,16,1,16,1,16,1 on the front for sheet 1 of 16 pages.
                        Case StringTable.StringTable.LookupString(77326)
                            If (s = 1) Then

                                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                                ' In this block, every turnover value for this case is zero on
                                ' both sides.
                                AppendTurnoverRow(0, 0, 0, 0, 0, 0, 0, 0)

                                SetLastRowPages(LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn))

                                ' Unlike the two mirrored cases, the Filmy text omits the skrotMC
                                ' abbreviation.
                                Form_Glowna.DataGridView_Skladka_M("Filmy", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "B1 " & My.Resources.ResourceStrings.skrotMB

                            End If
                            If (s = 2) Then

                                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                                AppendTurnoverRow(0, 0, 0, 0, 0, 0, 0, 0)

                                SetLastRowPages(LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn))

                                Form_Glowna.DataGridView_Skladka_M("Filmy", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "B1 " & My.Resources.ResourceStrings.skrotMB
                            End If

                    End Select
                End If
                ' This second block repeats the colours and page layout of the matching Case in
                ' the first block. Only the turnover values change, alternating between 91 and 27
                ' in every cell. The last Case here uses its own layout.
                If (ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296)) Then

                    Select Case LayoutCalculator.Mode

                        Case "Przodem labo Tyłem"
                            If s = 1 Then
                                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                                ' Turnover values start with 91 here, while the next Case starts
                                ' with 27 for the same cells.
                                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)

                                SetLastRowPages(LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn))


                                Form_Glowna.DataGridView_Skladka_M("Filmy", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "B1 " & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC

                            End If
                            If s = 2 Then


                                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                                AppendTurnoverRow(91, 27, 91, 27, 91, 27, 91, 27)

                                SetLastRowPages(LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn))


                                Form_Glowna.DataGridView_Skladka_M("Filmy", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "B1 " & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
                            End If


                        Case "Przodem Tyłem labo"
                            If (s = 1) Then

                                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)

                                ' The alternation is reversed compared with the case above, just
                                ' as the page order is reversed.
                                AppendTurnoverRow(27, 91, 27, 91, 27, 91, 27, 91)

                                SetLastRowPages(LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(1, sn))

                                Form_Glowna.DataGridView_Skladka_M("Filmy", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "B1 " & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC

                            End If
                            If (s = 2) Then

                                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                                AppendTurnoverRow(27, 91, 27, 91, 27, 91, 27, 91)

                                SetLastRowPages(LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn))

                                Form_Glowna.DataGridView_Skladka_M("Filmy", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "B1 " & My.Resources.ResourceStrings.skrotMB & My.Resources.ResourceStrings.skrotMC
                            End If

                        ' The front row puts row 1 in the first four cells and row 4 in the last
                        ' four, for example 1,1,1,1,16,16,16,16 on sheet 1 of 16 pages. The back
                        ' row does the same with rows 2 and 3.
                        Case StringTable.StringTable.LookupString(77326)
                            If (s = 1) Then

                                ' The colours split by halves to match the grouped pages: Gold for
                                ' the row 1 or 2 half and Goldenrod for the row 3 or 4 half.
                                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Goldenrod, Color.Goldenrod)
                                AppendTurnoverRow(27, 27, 27, 27, 27, 27, 27, 27)

                                SetLastRowPages(LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(1, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(4, sn), LayoutCalculator.FourPageGroupTable(4, sn))

                                Form_Glowna.DataGridView_Skladka_M("Filmy", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "B1 " & My.Resources.ResourceStrings.skrotMB

                            End If
                            If (s = 2) Then

                                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Goldenrod, Color.Goldenrod)
                                ' The two sides differ in turnover only: 27 in all eight values
                                ' for the front row and 91 for the back row.
                                AppendTurnoverRow(91, 91, 91, 91, 91, 91, 91, 91)

                                SetLastRowPages(LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(2, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(3, sn), LayoutCalculator.FourPageGroupTable(3, sn))

                                Form_Glowna.DataGridView_Skladka_M("Filmy", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "B1 " & My.Resources.ResourceStrings.skrotMB
                            End If

                    End Select
                End If

                ' GroupSize / 2 is floating division, converted to the Integer loop limit. An even
                ' GroupSize such as 16 gives columns "1" to "8", and these columns are looked up
                ' by name.
                For s2 As Integer = 1 To LayoutCalculator.GroupSize / 2
                    ' Copying BackColor into SelectionBackColor keeps a selected cell showing the
                    ' colour set above, with black text. This must run after ApplyRowColors or it
                    ' copies the earlier colour.
                    Form_Glowna.DataGridView_Skladka_M(s2.ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M(s2.ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
                    Form_Glowna.DataGridView_Skladka_M(s2.ToString, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
                Next

                ' After s reaches 3 the Do loop ends. A run over sheets 1 to 4 therefore adds 8
                ' rows to each grid.
                s = s + 1
            Loop Until s > 2

        Next

    End Sub
End Module
End Namespace
