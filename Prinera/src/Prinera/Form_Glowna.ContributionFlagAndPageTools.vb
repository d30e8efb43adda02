' Holds main-form event handlers, grouped here by behaviour. A button flips a yes/no flag on the
' selected row of DataGridView_Skladka_M. It then copies that state into column 9 of the
' DGW_ListaPlikowM rows that the row points to. Two menu items open a PDF-processing dialog on the
' current tabela row and, on OK, measure the produced file and rewrite that row from
' SettingsExporter and ImpositionState. Both paths finish by calling the form's renumbering and
' drawing routines on the changed data. A closing handler disposes the form's fonts and saves
' My.Settings.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.ReaderWriter
Imports System.IO
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Zmienne globalne"
    'czcionki
#End Region

    ''' <summary>
    ''' Works on the row of the first selected cell, so it throws when no cell is selected. It flips
    ''' the flag, recolours the cell, updates the referenced file rows and ConfirmText, renumbers,
    ''' and finally sets the run button.
    ''' </summary>
    Private Sub ToggleContributionFlag(d As Object, e As EventArgs) Handles btn_OnOff.Click
        Dim r As Integer = 0
        Dim n As Integer = 0
        Dim p As Integer = 0
        r = DataGridView_Skladka_M.SelectedCells(0).RowIndex
        ' Any value other than txtTak, including an empty cell, becomes txtTak, so unknown values
        ' switch to on.
        If DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Value = My.Resources.ResourceStrings.txtTak Then
            DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Value = My.Resources.ResourceStrings.txtNie
        Else
            DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Value = My.Resources.ResourceStrings.txtTak
        End If
        If DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Value = My.Resources.ResourceStrings.txtNie Then
            DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Style.BackColor = System.Drawing.Color.Red
            DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Style.SelectionBackColor = System.Drawing.Color.Red
            ' Assigning the result of / to an Integer rounds half to even. GroupSize 8 gives 4, so
            ' columns 5 to 8 are scanned; GroupSize 5 gives 2.5, rounded to 2.
            Dim max As Integer = LayoutCalculator.GroupSize / 2
            For n = 1 To max
                ' Columns from 5 onward hold 1-based row numbers into DGW_ListaPlikowM, and values
                ' of zero or less are skipped. A value of 3 writes to row index 2.
                If DataGridView_Skladka_M.Item(n + 4, r).Value > 0 Then
                    DGW_ListaPlikowM.Item(9, CInt(DataGridView_Skladka_M.Item(n + 4, r).Value - 1)).Value = StringTable.StringTable.LookupString(3186)
                End If
            Next
            ' ConfirmText receives the new flag text, txtNie in this branch.
            LayoutCalculator.ConfirmText = DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Value
        Else
            DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Style.SelectionForeColor = System.Drawing.Color.White
        End If

        ' When switched on, the cell is white unless the LookupString(39390) column contains
        ' LocalizedTextAN, matched case-insensitively through CompareMethod.Text; then it is light
        ' grey. The selection colour is black either way.
        If DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Value = My.Resources.ResourceStrings.txtTak Then
            If InStr(DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), r).Value, My.Resources.ResourceStrings.LocalizedTextAN, CompareMethod.Text) = 0 Then
                DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Style.BackColor = System.Drawing.Color.White
                DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Style.SelectionBackColor = System.Drawing.Color.Black
            Else
                DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Style.BackColor = System.Drawing.Color.LightGray
                DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Style.SelectionBackColor = System.Drawing.Color.Black
            End If
            Dim max As Integer = LayoutCalculator.GroupSize / 2
            For n = 1 To max
                If DataGridView_Skladka_M.Item(n + 4, r).Value > 0 Then
                    ' Same propagation as the off branch, but it writes LookupString(56924)
                    ' instead of LookupString(3186).
                    DGW_ListaPlikowM.Item(9, CInt(DataGridView_Skladka_M.Item(n + 4, r).Value - 1)).Value = StringTable.StringTable.LookupString(56924)
                End If
            Next
            LayoutCalculator.ConfirmText = DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), r).Value
        End If

        ' Renumbering runs only after the flag and the file list are updated, so it sees the new
        ' state.
        PrzenumerujM()
        If ImpositionState.IsDoubleSidedOutput Then LayoutCalculator.RefreshLayoutButtons(False)


        ' Stops at the first txtTak row with the button enabled; every row before it disables the
        ' button, so it ends disabled only when no row is flagged. With zero rows the loop never
        ' runs and the button keeps its previous state.
        For p = 0 To DataGridView_Skladka_M.RowCount - 1
            If DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), p).Value = My.Resources.ResourceStrings.txtTak Then
                Me.ButtonX3_WykonajImpozycje_M.Enabled = True
                Exit Sub
            End If
            Me.ButtonX3_WykonajImpozycje_M.Enabled = False
        Next
    End Sub

    Private Sub OpenRenumerator(d As Object, e As EventArgs) Handles ButtonItem13.Click
        Dodatkowe_Renumerator.ShowDialog()
    End Sub

    ''' <summary>
    ''' Disposes all six fonts before saving settings; nothing may draw with these fonts after this
    ''' handler runs.
    ''' </summary>
    Private Sub SaveSettingsOnClose(d As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        MyFontNormalH.Dispose()
        MyFontBoldH.Dispose()
        MyFontNormalC.Dispose()
        MyFontBoldC.Dispose()
        MyFontB.Dispose()
        MyFontN.Dispose()
        My.Settings.Save()
    End Sub

    Private Sub RunPageRotation(d As Object, e As EventArgs) Handles ItemObroc.Click
        ' IsBorderVisible stays True while the dialog is open and is reset at the end whether or
        ' not OK was pressed.
        SettingsExporter.IsBorderVisible = True
        ' The dialog is seeded from the current row: column 6 gives the full path and column 1 the
        ' range text. The open button shows Abbreviate of the path with 48 and is disabled.
        Dodatkowe_Obracacz_OK.NazwaPDFprzetwarzany = tabela.Item(6, tabela.CurrentRow.Index).Value
        Dodatkowe_Obracacz_OK.Button_Otworz.Text = SettingsExporter.Abbreviate(Dodatkowe_Obracacz_OK.NazwaPDFprzetwarzany, 48)
        Dodatkowe_Obracacz_OK.TextBox_Zakres.Text = tabela.Item(1, tabela.CurrentRow.Index).Value
        Dodatkowe_Obracacz_OK.Button_Otworz.Enabled = False
        Dodatkowe_Obracacz_OK.SB_ZakresStron.Value = True
        If Dodatkowe_Obracacz_OK.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Measures page 1 of the file named by SettingsExporter.LastError; the refresh below
            ' reads ImpositionState and SettingsExporter.CurrentPage immediately after this call.
            SettingsExporter.TryMeasureFilePage(SettingsExporter.LastError, 1, True)
            Dim m As Integer = tabela.CurrentRow.Index
            ' The row is overwritten from the measured file: column 1 resets to 1, column 2 takes
            ' only the file name and column 6 the full path. Trim sizes are rounded to one
            ' decimal, so 209.96 becomes 210.0.
            tabela.Item(1, m).Value = 1
            tabela.Item(2, m).Value = System.IO.Path.GetFileName(SettingsExporter.LastError)
            tabela.Item(3, m).Value = Math.Round(CDbl(ImpositionState.TrimWidthMm), 1)
            tabela.Item(4, m).Value = Math.Round(CDbl(ImpositionState.TrimHeightMm), 1)
            tabela.Item(7, m).Value = SettingsExporter.CurrentPage.CropBox.Width
            tabela.Item(8, m).Value = SettingsExporter.CurrentPage.CropBox.Height
            tabela.Item(10, m).Value = SettingsExporter.CurrentPage.TrimBox.Width
            tabela.Item(11, m).Value = SettingsExporter.CurrentPage.TrimBox.Height
            tabela.Item(5, m).Value = ImpositionState.SourcePageCountText
            tabela.Item(6, m).Value = SettingsExporter.LastError
            tabela.Item(12, m).Value = ImpositionState.PageGapLeftMm
            tabela.Item(13, m).Value = ImpositionState.PageGapRightMm
            tabela.Item(14, m).Value = ImpositionState.PageGapBottomMm
            tabela.Item(15, m).Value = ImpositionState.PageGapTopMm
            tabela.Item(17, m).Value = StringTable.StringTable.LookupString(43630)
            tabela.Item(18, m).Value = SettingsExporter.PageRotation.ToString
            tabela.Item(19, m).Value = CStr(ImpositionState.IsPdfXCompliant)
            ' Compares the rounded sizes: width not above height, as in 210 x 297 or a square
            ' page, gives LookupString(6392); otherwise LookupString(6296).
            If tabela.Item(3, m).Value <= tabela.Item(4, m).Value Then
                tabela.Item(16, m).Value = StringTable.StringTable.LookupString(6392)
            Else
                tabela.Item(16, m).Value = StringTable.StringTable.LookupString(6296)
            End If

            ' The summary is rebuilt only when the active source tab matches LookupString(71346).
            ' Redrawing and renumbering always follow, using the updated row.
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then Podsumuj_skladke_I()
            Rysuj_ctp(False)
            Przenumeruj()
            Label_nazwa.Text = tabela.Item(6, tabela.CurrentRow.Index).Value
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        SettingsExporter.IsBorderVisible = False
    End Sub

    ''' <summary>
    ''' Follows the same flow as RunPageRotation with a different dialog. The row refresh after OK
    ''' is identical, so changes to one should be mirrored in the other.
    ''' </summary>
    Private Sub RunAddBleeds(d As Object, e As EventArgs) Handles ItemDodajSpady.Click
        SettingsExporter.IsBorderVisible = True
        Dodatkowe_Spadododawacz_OK.NazwaPDFprzetwarzany = tabela.Item(6, tabela.CurrentRow.Index).Value
        Dodatkowe_Spadododawacz_OK.ButtonX_Otworz.Text = SettingsExporter.Abbreviate(Dodatkowe_Spadododawacz_OK.NazwaPDFprzetwarzany, 48)
        Dodatkowe_Spadododawacz_OK.TextBox_Zakres.Text = tabela.Item(1, tabela.CurrentRow.Index).Value
        ' Maximum is set before Value because NumericUpDown rejects a Value above Maximum; both
        ' come from column 1, so the page spinner starts at its upper limit.
        Dodatkowe_Spadododawacz_OK.nud_Filepage.Maximum = tabela.Item(1, tabela.CurrentRow.Index).Value
        Dodatkowe_Spadododawacz_OK.nud_Filepage.Value = tabela.Item(1, tabela.CurrentRow.Index).Value
        Dodatkowe_Spadododawacz_OK.ButtonX_Otworz.Enabled = False
        Dodatkowe_Spadododawacz_OK.tlp_ZakresStron.Enabled = False
        Dodatkowe_Spadododawacz_OK.SB_ZakresStron.Value = True
        If Dodatkowe_Spadododawacz_OK.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Reads the produced file back exactly as the rotation handler does, so both handlers
            ' leave the row in the same shape.
            SettingsExporter.TryMeasureFilePage(SettingsExporter.LastError, 1, True)
            Dim m As Integer = tabela.CurrentRow.Index
            tabela.Item(1, m).Value = 1
            tabela.Item(2, m).Value = System.IO.Path.GetFileName(SettingsExporter.LastError)
            tabela.Item(3, m).Value = Math.Round(CDbl(ImpositionState.TrimWidthMm), 1)
            tabela.Item(4, m).Value = Math.Round(CDbl(ImpositionState.TrimHeightMm), 1)
            tabela.Item(7, m).Value = SettingsExporter.CurrentPage.CropBox.Width
            tabela.Item(8, m).Value = SettingsExporter.CurrentPage.CropBox.Height
            tabela.Item(10, m).Value = SettingsExporter.CurrentPage.TrimBox.Width
            tabela.Item(11, m).Value = SettingsExporter.CurrentPage.TrimBox.Height
            tabela.Item(5, m).Value = ImpositionState.SourcePageCountText
            tabela.Item(6, m).Value = SettingsExporter.LastError
            tabela.Item(12, m).Value = ImpositionState.PageGapLeftMm
            tabela.Item(13, m).Value = ImpositionState.PageGapRightMm
            tabela.Item(14, m).Value = ImpositionState.PageGapBottomMm
            tabela.Item(15, m).Value = ImpositionState.PageGapTopMm
            tabela.Item(17, m).Value = StringTable.StringTable.LookupString(43630)
            tabela.Item(18, m).Value = SettingsExporter.PageRotation.ToString
            tabela.Item(19, m).Value = CStr(ImpositionState.IsPdfXCompliant)
            If tabela.Item(3, m).Value <= tabela.Item(4, m).Value Then
                tabela.Item(16, m).Value = StringTable.StringTable.LookupString(6392)
            Else
                tabela.Item(16, m).Value = StringTable.StringTable.LookupString(6296)
            End If

            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then Podsumuj_skladke_I()
            Rysuj_ctp(False)
            Przenumeruj()
            Label_nazwa.Text = tabela.Item(6, tabela.CurrentRow.Index).Value
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        SettingsExporter.IsBorderVisible = False

    End Sub

End Class

End Namespace
