' Exports the cost/layout grid DGWX to a one-page PDF and handles the form's buttons, grid clicks
' and closing prompt. The grid always ends in five summary rows that follow the data rows.
' Removing a row restyles and refills those summary rows. The PDF export colours them to match.
' Removing a row or editing a circulation sets DGWX back to three columns, which marks that no
' layout is shown. PlikPDFWygenerowany, set after a successful export, and the column count decide
' whether closing the form asks to save first.
Namespace Prinera
Partial Public Class Form_Autoobliczanie
  Inherits DevComponents.DotNetBar.Office2007Form

  Public Sub GenerujRozkladPDF(ByVal NazwaPliku As String)
    Dim d As New ceTe.DynamicPDF.Document
    Dim p As New ceTe.DynamicPDF.Page
    Dim t As New ceTe.DynamicPDF.PageElements.Table2(0, 0, 100, 100)
    Dim tr As ceTe.DynamicPDF.PageElements.Row2
    t.CellDefault.Border.Color = ceTe.DynamicPDF.RgbColor.Black
    t.CellDefault.Border.Width = 0.1
    t.CellSpacing = 0
    t.Border.Width = 0
    ' The loop runs to ColumnCount inclusive, so the table gets one more column than the grid, and
    ' the first one holds the row headers. With ColumnCount 6, widths are 90, 250, 40, 70, 70, 70,
    ' 70, which totals 660.
    For i As Integer = 0 To DGWX.ColumnCount
      If i = 0 Then t.Columns.Add(90)
      If i = 1 Then t.Columns.Add(250)
      If i = 2 Then t.Columns.Add(40)
      If i > 2 Then t.Columns.Add(70)
    Next
    ' The header row's first cell sits above the row-header column, and the grid's column headers
    ' follow it.
    tr = t.Rows.Add(20, Form_Glowna.MyFontNormalH, 10, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White)
    tr.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Center
    tr.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Center
    tr.Cells.Add(StringTable.StringTable.LookupString(40474))
    For i As Integer = 0 To DGWX.ColumnCount - 1
      tr.Cells.Add(DGWX.Columns(i).HeaderText)
    Next
    For j As Integer = 0 To DGWX.RowCount - 1
      ' Each grid row becomes one table row. The last five rows (RowCount-5 to RowCount-1) are the
      ' summary rows and get the dark or light grey styling that RemoveRowAndRecalculate gives
      ' them on screen.
      Dim r = t.Rows.Add(20, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.Gray)
      If j = DGWX.RowCount - 5 Then r.CellDefault.BackgroundColor = ceTe.DynamicPDF.RgbColor.DimGray
      If j = DGWX.RowCount - 5 Then r.CellDefault.TextColor = ceTe.DynamicPDF.RgbColor.White
      If j = DGWX.RowCount - 4 Then r.CellDefault.BackgroundColor = ceTe.DynamicPDF.RgbColor.LightGrey
      If j = DGWX.RowCount - 3 Then r.CellDefault.BackgroundColor = ceTe.DynamicPDF.RgbColor.DimGray
      If j = DGWX.RowCount - 3 Then r.CellDefault.TextColor = ceTe.DynamicPDF.RgbColor.White
      If j = DGWX.RowCount - 2 Then r.CellDefault.BackgroundColor = ceTe.DynamicPDF.RgbColor.DimGray
      If j = DGWX.RowCount - 2 Then r.CellDefault.TextColor = ceTe.DynamicPDF.RgbColor.White
      If j = DGWX.RowCount - 1 Then r.CellDefault.BackgroundColor = ceTe.DynamicPDF.RgbColor.DimGray
      If j = DGWX.RowCount - 1 Then r.CellDefault.TextColor = ceTe.DynamicPDF.RgbColor.White
      r.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Right
      r.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Center
      ' The grid row's header value fills the first table column, so each table row has
      ' ColumnCount + 1 cells, matching the columns added above.
      r.Cells.Add(DGWX.Rows(j).HeaderCell.Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White)
      For i As Integer = 0 To DGWX.ColumnCount - 1
        ' In data rows, the columns between the first three and the last three get white cells and
        ' the outer columns get light grey. The RowCount-5 summary row falls to the Else branch
        ' and is drawn dim grey with white text.
        If (i > 2) And (i < (DGWX.ColumnCount - 3)) And (j < (DGWX.RowCount - 5)) Then
          If j < (DGWX.RowCount - 5) Then
            r.Cells.Add(DGWX.Item(i, j).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White)
          End If
          If j = (DGWX.RowCount - 5) Then
            r.Cells.Add(DGWX.Item(i, j).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DimGray)
          End If
        Else
          If j < (DGWX.RowCount - 5) Then
            r.Cells.Add(DGWX.Item(i, j).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.LightGrey)
          End If
          If j = (DGWX.RowCount - 5) Then
            r.Cells.Add(DGWX.Item(i, j).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DimGray)
          End If
        End If
        If j = (DGWX.RowCount - 4) Then
          r.Cells.Add(DGWX.Item(i, j).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.LightGrey)
        End If
        ' In the last three summary rows the ColumnCount-2 column is drawn dark red. Every other
        ' column in those rows is dim grey.
        If j = (DGWX.RowCount - 3) And (i <> (DGWX.ColumnCount - 2)) Then
          r.Cells.Add(DGWX.Item(i, j).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DimGray)
        End If
        If j = (DGWX.RowCount - 3) And (i = (DGWX.ColumnCount - 2)) Then
          r.Cells.Add(DGWX.Item(i, j).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DarkRed)
        End If
        If j = (DGWX.RowCount - 2) And (i <> (DGWX.ColumnCount - 2)) Then
          r.Cells.Add(DGWX.Item(i, j).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DimGray)
        End If
        If j = (DGWX.RowCount - 2) And (i = (DGWX.ColumnCount - 2)) Then
          r.Cells.Add(DGWX.Item(i, j).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DarkRed)
        End If
        If j = (DGWX.RowCount - 1) And (i <> (DGWX.ColumnCount - 2)) Then
          r.Cells.Add(DGWX.Item(i, j).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DimGray)
        End If
        If j = (DGWX.RowCount - 1) And (i = (DGWX.ColumnCount - 2)) Then
          r.Cells.Add(DGWX.Item(i, j).Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.White, ceTe.DynamicPDF.RgbColor.DarkRed)
        End If
      Next
    Next
    ' Two footer rows span all columns through the colspan argument. The first holds the form
    ' caption, and the second holds the two label texts with the sheet and tool prices.
    Dim trr = t.Rows.Add(20, Form_Glowna.MyFontBoldH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White)
    trr.Cells.Add(Me.Text, Form_Glowna.MyFontBoldH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White, t.Columns.Count)
    Dim trrr = t.Rows.Add(20, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White).Cells.Add(LabelX2.Text & StringTable.StringTable.LookupString(40474) & NUD_CenaArkusza.Value & StringTable.StringTable.LookupString(40480) & LabelX3.Text & StringTable.StringTable.LookupString(40474) & NUD_CenaNarzadu.Value, Form_Glowna.MyFontNormalH, 11, ceTe.DynamicPDF.RgbColor.Black, ceTe.DynamicPDF.RgbColor.White, t.Columns.Count)
    ' The table is sized to its content and the page is set to the same size with zero margins, so
    ' the page fits the table exactly.
    t.Width = t.GetRequiredWidth()
    t.Height = t.GetRequiredHeight()
    p.Dimensions.Edge.Width = t.Width
    p.Dimensions.Height = t.GetRequiredHeight()
    p.Dimensions.SetMargins(0)
    p.Elements.Add(t)
    d.Pages.Add(p)
    ' Linearized output is used only when the option switch on Form_Opcje is on.
    If Form_Opcje.SB_Linearyzacja.Value = True Then d.PdfFormat = ceTe.DynamicPDF.PdfFormat.Linearized
    ' The file is opened with its associated program right after drawing. The flag is set only if
    ' both steps succeed. On any exception the message is shown and the flag stays as it was.
    Try
      d.Draw(NazwaPliku)
      System.Diagnostics.Process.Start(NazwaPliku)
      PlikPDFWygenerowany = True
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  Private Sub ExportPdfClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Zapisz.Click
    If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
      ' The call is retried until TryPrepareOutputFile returns True or the file is reported
      ' locked. The PDF is generated only in the first case.
      Do While Not App.Geometry.ImpositionState.TryPrepareOutputFile(SaveFileDialog1.FileName)
        If App.Geometry.ImpositionState.IsOutputFileLocked Then Exit Do
      Loop
      If App.Geometry.ImpositionState.IsOutputFileLocked = False Then
        GenerujRozkladPDF(SaveFileDialog1.FileName)
      End If
    End If
  End Sub
  Private Sub CloseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Anuluj.Click
    Me.Close()
  End Sub
  Private Sub UpdateFillDirectionSymbol(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_KierunekWypelnianiaKolumny.ValueChanged
    ' The symbol is a character whose code point is read from the string table and converted with
    ' CInt and ChrW.
    If Not sb_KierunekWypelnianiaKolumny.Value = True Then
      SymbolBox1.Symbol = ChrW(CInt(StringTable.StringTable.LookupString(39984)))
    Else
      SymbolBox1.Symbol = ChrW(CInt(StringTable.StringTable.LookupString(40000)))
    End If
  End Sub
  Private Sub ConfirmButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Wypelnij.Click
    ' The array is sized to (sheet count, maxwierszy) and filled from index 1, so index 0 in both
    ' dimensions stays unused. Sheet j is read from the column named by the table prefix followed
    ' by j, and row i is read from grid row i-1. For example, with 2 sheets and 3 rows,
    ' arraytemp(2,3) comes from that sheet's column at grid row 2.
    ReDim arraytemp(NUD_IloscArkuszy.Value, maxwierszy)
    For j As Integer = 1 To NUD_IloscArkuszy.Value
      For i As Integer = 1 To maxwierszy
        arraytemp(j, i) = DGWX.Item(StringTable.StringTable.LookupString(39390) & j, i - 1).Value
      Next
    Next
    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub
  ''' <summary>
  ''' A column index below zero (the row header) is mapped to column 1. A negative row index makes
  ''' the Item call throw, and the outer Catch ignores it, so header clicks change nothing.
  ''' </summary>
  Private Sub DataGridCellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
    Try
      Dim yyy As Integer = e.RowIndex
      Dim xxx As Integer = e.ColumnIndex
      If xxx < 0 Then xxx = 1
      DGWX.Item(xxx, yyy).Selected = True
      ' The context menu is enabled only for data rows, which excludes the five summary rows. With
      ' RowCount 8, rows 0 to 2 enable it.
      If yyy <= (DGWX.RowCount - 6) And yyy >= 0 Then
        MenuPK.Enabled = True
      Else
        MenuPK.Enabled = False
      End If
      ' A RowCount of 6 means one data row plus the five summary rows, so the last data row cannot
      ' be removed.
      If DGWX.RowCount = 6 Then
        UsunWiersz.Enabled = False
      Else
        UsunWiersz.Enabled = True
      End If
      ' NowyNaklad is taken from column 2 of the clicked row and later preloads the circulation
      ' dialog. It falls back to 1 if the value is missing or the read fails.
      Try
        NowyNaklad = DGWX.Item(2, yyy).Value.ToString()
      Catch ex As Exception
        NowyNaklad = 1
      End Try
    Catch ex As Exception
    End Try
  End Sub
  Private Sub RemoveRowAndRecalculate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsunWiersz.Click
    Me.Cursor = Cursors.WaitCursor
    ' After removal maxwierszy counts the data rows, and the summary rows sit at maxwierszy to
    ' maxwierszy+4. Those indices have shifted, so they are restyled and refilled below.
    DGWX.Rows.RemoveAt(DGWX.CurrentCell.RowIndex)
    maxwierszy -= 1
    ' Cutting the grid to three columns drops the computed layout. TLP_PokazujRozklad and the cost
    ' grid are cleared to match.
    DGWX.ColumnCount = 3
    TLP_PokazujRozklad.Enabled = False
    CostTotal = 0
    DGWKoszt.Rows.Clear()
    ' ReDim discards the old contents, and the loop refills both arrays from the grid.
    ReDim naklady(maxwierszy - 1)
    ReDim NakladyPrac(maxwierszy - 1)
    ' Allowed is held False while the maximum changes and then set True again. Lowering Maximum
    ' below the current value also lowers the value.
    Allowed = False
    NUD_IloscArkuszy.Maximum = maxwierszy
    Allowed = True
    ' For example, with values 100, 200, 300 and 400, removing the second row leaves maxwierszy 3.
    ' The total 800 goes into row 3, which is the RowCount-5 summary row.
    For t As Integer = 0 To (maxwierszy - 1)
      naklady(t) = DGWX.Item(StringTable.StringTable.LookupString(37618), t).Value
      NakladyPrac(t) = DGWX.Item(StringTable.StringTable.LookupString(37618), t).Value
      CostTotal += DGWX.Item(StringTable.StringTable.LookupString(37618), t).Value
    Next
    DGWX.Item(StringTable.StringTable.LookupString(37618), maxwierszy).Value = CostTotal
    DGWX.Rows(maxwierszy).DefaultCellStyle.BackColor() = Color.DimGray
    DGWX.Rows(maxwierszy).ReadOnly = True
    DGWX.Rows(maxwierszy).DefaultCellStyle.ForeColor() = Color.White
    DGWX.Rows(maxwierszy + 1).DefaultCellStyle.BackColor() = Color.LightGray
    DGWX.Rows(maxwierszy + 1).DefaultCellStyle.ForeColor() = Color.Black
    DGWX.Rows(maxwierszy + 1).ReadOnly = True
    DGWX.Rows(maxwierszy + 2).DefaultCellStyle.BackColor() = Color.DimGray
    DGWX.Rows(maxwierszy + 2).DefaultCellStyle.ForeColor() = Color.White
    DGWX.Rows(maxwierszy + 2).ReadOnly = True
    DGWX.Rows(maxwierszy + 3).DefaultCellStyle.BackColor() = Color.DimGray
    DGWX.Rows(maxwierszy + 3).DefaultCellStyle.ForeColor() = Color.White
    DGWX.Rows(maxwierszy + 3).ReadOnly = True
    DGWX.Rows(maxwierszy + 4).DefaultCellStyle.BackColor() = Color.DimGray
    DGWX.Rows(maxwierszy + 4).DefaultCellStyle.ForeColor() = Color.White
    DGWX.Rows(maxwierszy + 4).ReadOnly = True
    DGWX.Item(StringTable.StringTable.LookupString(37618), (maxwierszy + 1)).Value = 0
    DGWX.Item(StringTable.StringTable.LookupString(37618), (maxwierszy + 2)).Value = 0
    DGWX.Item(StringTable.StringTable.LookupString(37618), (maxwierszy + 3)).Value = 0
    DGWX.Item(StringTable.StringTable.LookupString(37618), (maxwierszy + 4)).Value = 0
    ' The new data-row count is written into the first summary row under a second column.
    DGWX.Item(StringTable.StringTable.LookupString(37592), DGWX.RowCount - 5).Value = maxwierszy
    Me.Cursor = Cursors.Default
  End Sub
  Private Sub LoadFormSettings(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Allowed = False
    lblDiag2.Text = ""
    lblDiag1.Text = ""
    LabelStatus.Text = ""
    ' Each stored price is read as text, one string-table string in it is replaced by another, and
    ' the result is parsed with the invariant culture.
    NUD_CenaArkusza.Value = Single.Parse(My.Settings.CenaArkusza.ToString.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
    NUD_CenaNarzadu.Value = Single.Parse(My.Settings.CenaNarzadu.ToString.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
    Btn_Wypelnij.Enabled = False
  End Sub
  Private Sub HandleKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    If (e.KeyCode = Keys.F6) Then Kalkulacja()
  End Sub
  Private Sub EditCirculationClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WstawWiersz.Click
    ' The dialog opens with the value from the last grid mouse-down. On OK the value is written to
    ' column 2 of the current row and to naklady at the same index.
    Form_Naklady.nud_Naklad.Value = NowyNaklad
    Form_Naklady.ShowDialog()
    If Form_Naklady.DialogResult = Windows.Forms.DialogResult.OK Then
      Me.Cursor = Cursors.WaitCursor
      DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value = Form_Naklady.nud_Naklad.Value
      naklady(DGWX.CurrentCell.RowIndex) = DGWX.Item(2, DGWX.CurrentCell.RowIndex).Value
      ' When Allowed is True, the shown layout is dropped the same way a row removal drops it,
      ' because the change makes the layout stale.
      If Allowed = True Then
        DGWX.ColumnCount = 3
        TLP_PokazujRozklad.Enabled = False
        CostTotal = 0
        DGWKoszt.Rows.Clear()
      End If
      Me.Cursor = Cursors.Default
    End If
  End Sub
  Private Sub SaveSheetPriceChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCenaArkusza.Click
    My.Settings.CenaArkusza = NUD_CenaArkusza.Value
    My.Settings.Save()
  End Sub
  Private Sub SaveToolPriceChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCenaNarzadu.Click
    My.Settings.CenaNarzadu = NUD_CenaNarzadu.Value
    My.Settings.Save()
  End Sub
  Private Sub ConfirmSaveOnClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
    ' The prompt appears only when no PDF has been generated and a layout is shown (more than
    ' three columns), and only for user or owner closing.
    If PlikPDFWygenerowany = False And Not DGWX.ColumnCount = 3 Then
      Try
        If e.CloseReason = CloseReason.FormOwnerClosing OrElse e.CloseReason = CloseReason.UserClosing Then
          ' Result 1 saves a PDF before closing, 2 closes without saving, and 3 cancels the close.
          Select Case SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtCzyZapisacRozklad, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, StringTable.StringTable.LookupString(40502), "?"c, False)
            Case 1
              If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Do While Not App.Geometry.ImpositionState.TryPrepareOutputFile(SaveFileDialog1.FileName)
                  If App.Geometry.ImpositionState.IsOutputFileLocked Then Exit Do
                Loop
                ' If the file is locked, the method returns before StopRequested is reset.
                If App.Geometry.ImpositionState.IsOutputFileLocked = True Then Exit Sub
                GenerujRozkladPDF(SaveFileDialog1.FileName)
              End If
            Case 2
            Case 3
              e.Cancel = True
          End Select
        End If
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
    End If
    ' StopRequested is cleared on every other path, including a cancelled close.
    StopRequested = False
  End Sub
End Class
End Namespace
