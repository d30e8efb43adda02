' Builds a PDF table from the DGWX grid and handles editing of that grid on this form. The grid
' holds maxwierszy data rows followed by five summary rows. The insert and delete handlers
' renumber the data rows, rebuild naklady, NakladyPrac and the RunCount total, and cut the grid
' back to three columns. GenerujRozkladPDF relies on this layout and colours the last five rows by
' their distance from the end. Saving, whether from the button or from the close prompt, runs the
' save dialog and ImpositionState before GenerujRozkladPDF. A successful write sets
' PlikPDFWygenerowany, which suppresses the close prompt.
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Dodatkowe_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "10 GenerujRozkladPDF"

    ''' <summary>
    ''' Writes one single-page PDF to NazwaPliku: a table mirroring DGWX, then a title row and a
    ''' price row. It opens the file with its default program and marks the layout as saved.
    ''' </summary>
    Sub GenerujRozkladPDF(ByVal NazwaPliku As String)
        Dim doc As Document
        Dim strona As Page
        Dim Tabelka As Table2
        Dim R_naglowek As Row2
        Dim I As Integer

        doc = New Document
        strona = New Page

        '----------------------------------------------------------------------------------------
        Tabelka = New Table2(0, 0, 100, 100)
        ' The starting size of 100 by 100 is only a placeholder; width and height are replaced by
        ' the required size once all rows exist.
        Tabelka.CellDefault.Border.Color = ceTe.DynamicPDF.RgbColor.Black
        Tabelka.CellDefault.Border.Width = 0.1
        Tabelka.CellSpacing = 0
        Tabelka.Border.Width = 0

        ' The loop runs ColumnCount+1 times because the first PDF column holds the grid's row
        ' header. For example, 5 grid columns give widths 90, 250, 70, 70, 70, 70.
        For I = 0 To DGWX.ColumnCount
            If I = 0 Then Tabelka.Columns.Add(90)
            If I = 1 Then Tabelka.Columns.Add(250)
            If I = 2 Then Tabelka.Columns.Add(70)
            If I > 2 Then Tabelka.Columns.Add(70)
        Next I
        R_naglowek = Tabelka.Rows.Add(20, Form_Glowna.MyFontNormalH, 10, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White)

        R_naglowek.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Center
        R_naglowek.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Center
        ' The header row starts with a fixed character above the row-header column, so each header
        ' text lines up with its grid column.
        R_naglowek.Cells.Add(ChrW(40474))
        For I = 0 To DGWX.ColumnCount - 1
            R_naglowek.Cells.Add(DGWX.Columns(I).HeaderText)
        Next

        For J = 0 To DGWX.RowCount - 1
            Dim wiersz As Row2 = Tabelka.Rows.Add(20, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.Gray)

            ' The last five grid rows are summary rows. Counting from the end, the fifth, third,
            ' second and last get dark grey with white text, and the fourth gets light grey.
            If J = DGWX.RowCount - 5 Then wiersz.CellDefault.BackgroundColor = ceTe.DynamicPDF.RgbColor.DimGray
            If J = DGWX.RowCount - 5 Then wiersz.CellDefault.TextColor = ceTe.DynamicPDF.RgbColor.White

            If J = DGWX.RowCount - 4 Then wiersz.CellDefault.BackgroundColor = ceTe.DynamicPDF.RgbColor.LightGrey
            If J = DGWX.RowCount - 3 Then wiersz.CellDefault.BackgroundColor = ceTe.DynamicPDF.RgbColor.DimGray
            If J = DGWX.RowCount - 3 Then wiersz.CellDefault.TextColor = ceTe.DynamicPDF.RgbColor.White
            If J = DGWX.RowCount - 2 Then wiersz.CellDefault.BackgroundColor = ceTe.DynamicPDF.RgbColor.DimGray
            If J = DGWX.RowCount - 2 Then wiersz.CellDefault.TextColor = ceTe.DynamicPDF.RgbColor.White
            If J = DGWX.RowCount - 1 Then wiersz.CellDefault.BackgroundColor = ceTe.DynamicPDF.RgbColor.DimGray
            If J = DGWX.RowCount - 1 Then wiersz.CellDefault.TextColor = ceTe.DynamicPDF.RgbColor.White

            wiersz.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Right
            wiersz.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Center

            ' Each PDF row opens with the grid row's header cell, black text on white, spanning
            ' one column.
            wiersz.Cells.Add(DGWX.Rows(J).HeaderCell.Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White, 1)

            For K = 0 To DGWX.ColumnCount - 1
                ' Data rows shade their first three and last three columns light grey and leave
                ' the middle ones white. With 8 columns, only K = 3 and 4 are white. The
                ' fifth-from-last row reaches the Else branch and gets white on dark grey in every
                ' column.
                If K > 2 And K < DGWX.ColumnCount - 3 And J < DGWX.RowCount - 5 Then
                    If J < DGWX.RowCount - 5 Then wiersz.Cells.Add(DGWX.Item(K, J).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White, 1)
                    If J = DGWX.RowCount - 5 Then wiersz.Cells.Add(DGWX.Item(K, J).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DimGray, 1)

                Else
                    If J < DGWX.RowCount - 5 Then wiersz.Cells.Add(DGWX.Item(K, J).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.LightGrey, 1)
                    If J = DGWX.RowCount - 5 Then wiersz.Cells.Add(DGWX.Item(K, J).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DimGray, 1)
                End If

                ' In the last three rows, column ColumnCount-2 is drawn dark red and every other
                ' column dark grey. The fourth-from-last row is light grey throughout.
                If J = DGWX.RowCount - 4 Then wiersz.Cells.Add(DGWX.Item(K, J).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.LightGrey, 1)
                If J = DGWX.RowCount - 3 And K <> DGWX.ColumnCount - 2 Then wiersz.Cells.Add(DGWX.Item(K, J).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DimGray, 1)
                If J = DGWX.RowCount - 3 And K = DGWX.ColumnCount - 2 Then wiersz.Cells.Add(DGWX.Item(K, J).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DarkRed, 1)

                If J = DGWX.RowCount - 2 And K <> DGWX.ColumnCount - 2 Then wiersz.Cells.Add(DGWX.Item(K, J).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DimGray, 1)
                If J = DGWX.RowCount - 2 And K = DGWX.ColumnCount - 2 Then wiersz.Cells.Add(DGWX.Item(K, J).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DarkRed, 1)

                If J = DGWX.RowCount - 1 And K <> DGWX.ColumnCount - 2 Then wiersz.Cells.Add(DGWX.Item(K, J).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DimGray, 1)
                If J = DGWX.RowCount - 1 And K = DGWX.ColumnCount - 2 Then wiersz.Cells.Add(DGWX.Item(K, J).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DarkRed, 1)

            Next
        Next

        ' The title and price rows span every column through the column-count span argument, so
        ' they stay one cell wide whatever the grid width.
        Dim R_Pk As Row2 = Tabelka.Rows.Add(20, Form_Glowna.MyFontBoldH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White)
        R_Pk.Cells.Add(Me.Text, Form_Glowna.MyFontBoldH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White, Tabelka.Columns.Count)

        Dim R_inne As Row2 = Tabelka.Rows.Add(20, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White)
        R_inne.Cells.Add(LabelX2.Text & ChrW(40474) & NUD_CenaArkusza.Value & ChrW(40480) & LabelX3.Text & ChrW(40474) & NUD_CenaNarzadu.Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White, Tabelka.Columns.Count)
        ' The required size is measured only after all rows are added, so it covers the closing
        ' rows too.
        Tabelka.Width = Tabelka.GetRequiredWidth()
        Tabelka.Height = Tabelka.GetRequiredHeight()

        '----------------------------------------------------------------------------------------
        strona.Dimensions.Edge.Width = Tabelka.Width
        ' The page takes the table's exact size with no margins, so a long grid produces one tall
        ' page rather than several.
        strona.Dimensions.Height = Tabelka.GetRequiredHeight()
        strona.Dimensions.SetMargins(0)
        strona.Elements.Add(Tabelka)
        doc.Pages.Add(strona)

        ' If drawing or opening fails, the message is shown and PlikPDFWygenerowany stays
        ' unchanged, so the close prompt still appears.
        Try
            doc.Draw(NazwaPliku)
            System.Diagnostics.Process.Start(NazwaPliku)
            PlikPDFWygenerowany = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SavePdfClick(ByVal d As Object, ByVal e As EventArgs) Handles Btn_Zapisz.Click

        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            ' Calls TryPrepareOutputFile until it succeeds or IsOutputFileLocked becomes true.
            ' Only a locked file stops the save below.
            Do
                If ImpositionState.TryPrepareOutputFile(SaveFileDialog1.FileName) Then Exit Do
                If ImpositionState.IsOutputFileLocked = True Then Exit Do
            Loop While 1 <> 2

            If ImpositionState.IsOutputFileLocked = True Then Exit Sub

            GenerujRozkladPDF(SaveFileDialog1.FileName)
        End If
    End Sub

    Private Sub ConfirmAndClose(ByVal d As Object, ByVal e As EventArgs)

        ' The array is 1-based in both dimensions, and index 0 stays unused. Sheet J is read from
        ' the grid column named "Arkusz " & J, and row K from grid row K-1.
        ReDim arraytemp(Convert.ToInt32(NUD_IloscArkuszy.Value), maxwierszy)
        For J = 1 To Convert.ToInt32(NUD_IloscArkuszy.Value)
            For K = 1 To maxwierszy
                arraytemp(J, K) = DGWX.Item("Arkusz " & J, K - 1).Value
            Next
        Next

        ' Returns OK to the caller only after arraytemp is filled.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub OnGridCellMouseClick(ByVal d As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DGWX.CellMouseClick
        Try
            Dim row As Integer = e.RowIndex
            Dim kol As Integer = e.ColumnIndex
            ' A click on a row header reports column -1, so column 1 is selected instead and the
            ' row still gets a selected cell.
            If kol < 0 Then kol = 1
            DGWX(kol, row).Selected = True
            ' The context menu is enabled only on data rows, meaning every row above the five
            ' summary rows.
            If row <= DGWX.RowCount - 6 And row >= 0 Then MenuPK.Enabled = True Else MenuPK.Enabled = False
            ' Row removal is disabled at exactly six rows, which is one data row plus the five
            ' summary rows.
            If DGWX.RowCount = 6 Then UsunWiersz.Enabled = False Else UsunWiersz.Enabled = True

            ' A missing value in column 2 makes ToString throw, and NowyNaklad then falls back to
            ' 1. A click on the column header gives row -1, the indexer throws, and the outer
            ' Catch ignores the click.
            Try
                NowyNaklad = DGWX.Item(2, row).Value.ToString

            Catch ex As Exception
                NowyNaklad = 1
            End Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RemoveSelectedRow(ByVal d As Object, ByVal e As EventArgs) Handles UsunWiersz.Click
        Cursor = Cursors.WaitCursor
        DGWX.Rows.RemoveAt(DGWX.CurrentCell.RowIndex)
        maxwierszy -= 1
        ' Dropping every column beyond the third discards anything derived from the old rows. This
        ' also makes the close prompt skip until columns are added again.
        DGWX.ColumnCount = 3
        TLP_PokazujRozklad.Enabled = False
        RunCount = 0
        DGWKoszt.Rows.Clear()
        ' Both arrays are rebuilt with exactly maxwierszy entries from the "Arkusz 1" column, and
        ' RunCount is recomputed as their sum.
        ReDim naklady(maxwierszy - 1)
        ReDim NakladyPrac(maxwierszy - 1)
        CanUpdate = False
        ' CanUpdate is cleared around the Maximum change, as in the Load handler.
        NUD_IloscArkuszy.Maximum = maxwierszy
        CanUpdate = True
        For I = 0 To maxwierszy - 1
            naklady(I) = DGWX.Item("Arkusz 1", I).Value
            NakladyPrac(I) = DGWX.Item("Arkusz 1", I).Value
            DGWX.Rows(I).HeaderCell.Value = CStr(I + 1)
            RunCount += DGWX.Item("Arkusz 1", I).Value
        Next

        ' After removal, the total goes into row maxwierszy, the first summary row. For example, 4
        ' data rows minus one leaves the total in row 3 and summary rows 3 to 7.
        DGWX.Item("Arkusz 1", maxwierszy).Value = RunCount
        DGWX.Rows(maxwierszy).DefaultCellStyle.BackColor = System.Drawing.Color.DimGray
        DGWX.Rows(maxwierszy).ReadOnly = True
        DGWX.Rows(maxwierszy).DefaultCellStyle.ForeColor = System.Drawing.Color.White

        DGWX.Rows(maxwierszy + 1).DefaultCellStyle.BackColor = System.Drawing.Color.LightGray
        DGWX.Rows(maxwierszy + 1).DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        DGWX.Rows(maxwierszy + 1).ReadOnly = True

        DGWX.Rows(maxwierszy + 2).DefaultCellStyle.BackColor = System.Drawing.Color.DimGray
        DGWX.Rows(maxwierszy + 2).DefaultCellStyle.ForeColor = System.Drawing.Color.White
        DGWX.Rows(maxwierszy + 2).ReadOnly = True

        DGWX.Rows(maxwierszy + 3).DefaultCellStyle.BackColor = System.Drawing.Color.DimGray
        DGWX.Rows(maxwierszy + 3).DefaultCellStyle.ForeColor = System.Drawing.Color.White
        DGWX.Rows(maxwierszy + 3).ReadOnly = True

        DGWX.Rows(maxwierszy + 4).DefaultCellStyle.BackColor = System.Drawing.Color.DimGray
        DGWX.Rows(maxwierszy + 4).DefaultCellStyle.ForeColor = System.Drawing.Color.White
        DGWX.Rows(maxwierszy + 4).ReadOnly = True

        ' The four summary rows below the total are reset to 0 in the "Arkusz 1" column.
        DGWX.Item("Arkusz 1", maxwierszy + 1).Value = 0
        DGWX.Item("Arkusz 1", maxwierszy + 2).Value = 0
        DGWX.Item("Arkusz 1", maxwierszy + 3).Value = 0
        DGWX.Item("Arkusz 1", maxwierszy + 4).Value = 0

        ' With maxwierszy data rows plus five summary rows, RowCount-5 equals maxwierszy, so the
        ' row count lands in the total row.
        DGWX.Item("Naklad", DGWX.RowCount - 5).Value = maxwierszy
        Cursor = Cursors.Default
    End Sub

#End Region

    Private Sub LoadPriceSettings(ByVal d As Object, ByVal e As EventArgs) Handles Me.Load
        CanUpdate = False
        lblDiag2.Text = ""
        lblDiag1.Text = ""
        LabelStatus.Text = ""

        ' Both prices are parsed with the invariant culture after one character substitution.
        ' Assigning a NumericUpDown value outside its range throws, and a changed value raises the
        ' ValueChanged handlers below, which save it back.
        NUD_CenaArkusza.Value = Single.Parse(My.Settings.CenaArkusza.ToString.Replace(ChrW(40490), ChrW(40496)), System.Globalization.CultureInfo.InvariantCulture)
        NUD_CenaNarzadu.Value = Single.Parse(My.Settings.CenaNarzadu.ToString.Replace(ChrW(40490), ChrW(40496)), System.Globalization.CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' F6 starts the calculation from the form's KeyDown event.
    ''' </summary>
    Private Sub OnKeyDownCalculate(ByVal d As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F6 Then
            Calculate()
        End If
    End Sub

    Private Sub InsertRowAfterCurrent(ByVal d As Object, ByVal e As EventArgs) Handles WstawWiersz.Click
        Cursor = Cursors.WaitCursor
        ' The new row goes directly below the current cell's row. For example, current row 2 puts
        ' the new row at index 3, shifting later rows down.
        Dim rowwstaw As Integer = DGWX.CurrentCell.RowIndex
        DGWX.Rows.Insert(rowwstaw + 1, 1)
        maxwierszy += 1

        ' A new row starts with 1000 in "Arkusz 1", and that value is counted in the RunCount
        ' rebuilt below.
        DGWX.Item("Arkusz 1", rowwstaw + 1).Value = 1000

        DGWX.Item("Naklad", rowwstaw + 1).Value = ChrW(40489)

        ' Same reset as in RemoveSelectedRow, but the summary rows keep their existing styles and
        ' CanUpdate is left as it is.
        DGWX.ColumnCount = 3
        TLP_PokazujRozklad.Enabled = False
        RunCount = 0
        DGWKoszt.Rows.Clear()
        ReDim naklady(maxwierszy - 1)
        ReDim NakladyPrac(maxwierszy - 1)
        NUD_IloscArkuszy.Maximum = maxwierszy
        For I = 0 To maxwierszy - 1
            naklady(I) = DGWX.Item("Arkusz 1", I).Value
            DGWX.Rows(I).HeaderCell.Value = CStr(I + 1)
            RunCount += DGWX.Item("Arkusz 1", I).Value
            NakladyPrac(I) = DGWX.Item("Arkusz 1", I).Value
        Next

        DGWX.Item("Arkusz 1", maxwierszy).Value = RunCount
        DGWX.Item("Naklad", DGWX.RowCount - 5).Value = maxwierszy
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each change is written to My.Settings and saved at once, converted from Decimal to Single.
    ''' </summary>
    Private Sub SaveSheetPrice(ByVal d As Object, ByVal e As EventArgs) Handles NUD_CenaArkusza.ValueChanged
        My.Settings.CenaArkusza = Convert.ToSingle(NUD_CenaArkusza.Value)
        My.Settings.Save()
    End Sub

    Private Sub SaveToolPrice(ByVal d As Object, ByVal e As EventArgs) Handles NUD_CenaNarzadu.ValueChanged
        My.Settings.CenaNarzadu = Convert.ToSingle(NUD_CenaNarzadu.Value)
        My.Settings.Save()
    End Sub

    Private Sub OnFormClosingPrompt(ByVal d As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt appears only when no PDF has been written and the grid has more than its
        ' three base columns.
        If PlikPDFWygenerowany = False And DGWX.ColumnCount <> 3 Then

            Try
                ' Closes caused by anything other than the user or the owner form, such as Windows
                ' shutdown, skip the prompt.
                If e.CloseReason = CloseReason.FormOwnerClosing OrElse e.CloseReason = CloseReason.UserClosing Then
                    Select Case SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtCzyZapisacRozklad, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, ChrW(40502), "?"c, False)

                        ' Choice 1 saves through the same path as the button, choice 3 cancels the
                        ' close, and any other choice closes without saving.
                        Case 1
                            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                                Do
                                    If ImpositionState.TryPrepareOutputFile(SaveFileDialog1.FileName) Then Exit Do
                                    If ImpositionState.IsOutputFileLocked = True Then Exit Do
                                Loop While 1 <> 2

                                ' This early Exit Sub also skips the reset of _cancelRequested at
                                ' the end.
                                If ImpositionState.IsOutputFileLocked = True Then Exit Sub

                                GenerujRozkladPDF(SaveFileDialog1.FileName)
                            End If

                        Case 3
                            e.Cancel = True
                    End Select
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
        ' Every path that reaches this line clears _cancelRequested, whether or not the close was
        ' cancelled.
        _cancelRequested = False
    End Sub

End Class
End Namespace
