' Refreshes the multi-file page list grid: renumbers its rows, colours cells to flag mismatched
' sizes, parity and per-row markers, then works out sheet and group counts for the selected
' binding mode and writes a summary into the group panel caption. The grid is walked once, using
' the shared ImpositionState.OutputPageCount as the row index. Counters on SettingsExporter,
' LayoutCalculator and ImpositionState are set here for other code to read. LayoutCalculator's
' page and fold values are only read, so they must already be current when this runs.
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.SuperGrid
Imports O2S.Components.PDFRender4NET
Imports O2S.Components.PDFView4NET
Imports Imposition
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Public Sub PrzenumerujM()

        ' The highlight colour follows the colour set in settings. For any Zestaw other than 1 or
        ' 2 it stays the default empty Color.
        Dim KolorTloWiersza1 As Color

        If My.Settings.Zestaw = 1 Then KolorTloWiersza1 = ColorBlue
        If My.Settings.Zestaw = 2 Then KolorTloWiersza1 = ColorOrange
        ' Reset here, then counts rows whose column 9 holds "1", so it reflects only the current
        ' grid.
        SettingsExporter.WarningCount = 0
        Dim ile_rowm As Integer

        ' An empty grid gives -1, so the loop body never runs.
        ile_rowm = DGW_ListaPlikowM.Rows.Count - 1

        ' Because a shared field is the loop counter, it ends equal to the row count (0 for an
        ' empty grid), and later readers see that value.
        For ImpositionState.OutputPageCount = 0 To ile_rowm

            ' Column 0 gets the 1-based position, e.g. the fourth row gets 4. The parity test
            ' below uses this new number.
            DGW_ListaPlikowM.Item(0, ImpositionState.OutputPageCount).Value = ImpositionState.OutputPageCount + 1

            ' Column 20 turns green only for an exact "B" in column 19. Anything else, including
            ' an empty cell, turns it red.
            If DGW_ListaPlikowM.Item(19, ImpositionState.OutputPageCount).Value = "B" Then
                DGW_ListaPlikowM.Item(20, ImpositionState.OutputPageCount).Style.BackColor = Color.Green
                DGW_ListaPlikowM.Item(20, ImpositionState.OutputPageCount).Style.SelectionBackColor = Color.Green
            Else
                DGW_ListaPlikowM.Item(20, ImpositionState.OutputPageCount).Style.BackColor = Color.Red
                DGW_ListaPlikowM.Item(20, ImpositionState.OutputPageCount).Style.SelectionBackColor = Color.Red
            End If

            ' An empty column 17 becomes 0, so the test that colours column 2 treats it as zero.
            If DGW_ListaPlikowM.Item(17, ImpositionState.OutputPageCount).Value = Nothing Then DGW_ListaPlikowM.Item(17, ImpositionState.OutputPageCount).Value = 0
            ' Only "1" and "0" in column 9 restyle column 0. Other values keep the cell's previous
            ' style.
            If CStr(DGW_ListaPlikowM.Item(9, ImpositionState.OutputPageCount).Value) = "1" Then
                DGW_ListaPlikowM.Item(0, ImpositionState.OutputPageCount).Style.BackColor = KolorTloWiersza1
                DGW_ListaPlikowM.Item(0, ImpositionState.OutputPageCount).Style.SelectionBackColor = KolorTloWiersza1
                SettingsExporter.WarningCount += 1
            End If

            If CStr(DGW_ListaPlikowM.Item(9, ImpositionState.OutputPageCount).Value) = "0" Then
                DGW_ListaPlikowM.Item(0, ImpositionState.OutputPageCount).Style.BackColor = Color.White
                DGW_ListaPlikowM.Item(0, ImpositionState.OutputPageCount).Style.SelectionBackColor = Color.Black
            End If

            ' The cell is compared with NUD_HNetto_m rounded to one decimal. With the control at
            ' 210.04 (rounds to 210.0), a cell holding 210 turns black and 209.5 gets the
            ' highlight colour.
            If DGW_ListaPlikowM.Item(3, ImpositionState.OutputPageCount).Value <> Nothing Then
                If (DGW_ListaPlikowM.Item(3, ImpositionState.OutputPageCount).Value <> Math.Round(NUD_HNetto_m.Value, 1)) Then
                    DGW_ListaPlikowM.Item(3, ImpositionState.OutputPageCount).Style.ForeColor = KolorTloWiersza1
                    DGW_ListaPlikowM.Item(3, ImpositionState.OutputPageCount).Style.SelectionForeColor = KolorTloWiersza1
                Else
                    DGW_ListaPlikowM.Item(3, ImpositionState.OutputPageCount).Style.ForeColor = Color.Black
                    ' The selection colour is taken from the same row's column 1 cell.
                    DGW_ListaPlikowM.Item(3, ImpositionState.OutputPageCount).Style.SelectionForeColor = DGW_ListaPlikowM.Item(1, ImpositionState.OutputPageCount).Style.SelectionForeColor
                End If
            End If

            ' The same check is applied to column 4 against NUD_VNetto_m.
            If DGW_ListaPlikowM.Item(4, ImpositionState.OutputPageCount).Value <> Nothing Then
                If (DGW_ListaPlikowM.Item(4, ImpositionState.OutputPageCount).Value <> Math.Round(NUD_VNetto_m.Value, 1)) Then
                    DGW_ListaPlikowM.Item(4, ImpositionState.OutputPageCount).Style.ForeColor = KolorTloWiersza1
                    DGW_ListaPlikowM.Item(4, ImpositionState.OutputPageCount).Style.SelectionForeColor = KolorTloWiersza1
                Else
                    DGW_ListaPlikowM.Item(4, ImpositionState.OutputPageCount).Style.ForeColor = Color.Black
                    DGW_ListaPlikowM.Item(4, ImpositionState.OutputPageCount).Style.SelectionForeColor = DGW_ListaPlikowM.Item(1, ImpositionState.OutputPageCount).Style.SelectionForeColor
                End If
            End If

            ' Column 2 turns red whenever column 17 is non-zero.
            If DGW_ListaPlikowM.Item(17, ImpositionState.OutputPageCount).Value = 0 Then
                DGW_ListaPlikowM.Item(2, ImpositionState.OutputPageCount).Style.ForeColor = Color.Black
                DGW_ListaPlikowM.Item(2, ImpositionState.OutputPageCount).Style.SelectionForeColor = Color.White
            Else
                DGW_ListaPlikowM.Item(2, ImpositionState.OutputPageCount).Style.ForeColor = Color.Red
                DGW_ListaPlikowM.Item(2, ImpositionState.OutputPageCount).Style.SelectionForeColor = Color.Red
            End If

            ' Compares the parity of the new row number with the number in column 1, where Val
            ' turns text into 0. Row 3 holding 4 mismatches and is right-aligned in the highlight
            ' colour. Row 4 holding 4 is reset to left and black. A mismatch where column 1 is 0
            ' leaves the style untouched.
            If CInt(Val(DGW_ListaPlikowM.Item(0, ImpositionState.OutputPageCount).Value)) Mod 2 <> CInt(Val(DGW_ListaPlikowM.Item(1, ImpositionState.OutputPageCount).Value)) Mod 2 Then
                If (CInt(Val(DGW_ListaPlikowM.Item(1, ImpositionState.OutputPageCount).Value)) <> 0) Then
                    DGW_ListaPlikowM.Item(1, ImpositionState.OutputPageCount).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    DGW_ListaPlikowM.Item(1, ImpositionState.OutputPageCount).Style.ForeColor = KolorTloWiersza1
                End If

            Else
                DGW_ListaPlikowM.Item(1, ImpositionState.OutputPageCount).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DGW_ListaPlikowM.Item(1, ImpositionState.OutputPageCount).Style.ForeColor = Color.Black
            End If

        Next

        ' The mode blocks run in order, and each later checked block overwrites the label and
        ' FullGroupCount from earlier ones, so the last checked mode wins.
        If (BI_SzytoKlejona.Checked = True) Then
            Label4m_Text = My.Resources.ResourceStrings.txtIlosc_skladek & " (" & My.Resources.ResourceStrings.txtK_N & ")"
            Label_IloscPelnychArkuszy_M_Text = LayoutCalculator.FoldCount & " (" & LayoutCalculator.BaseOffset & My.Resources.ResourceStrings.txtID & LayoutCalculator.CursorIndex & ")"
            ' In this mode the group count is the row count of DataGridView_Skladka_M, with no
            ' extra sheets.
            LayoutCalculator.FullGroupCount = DataGridView_Skladka_M.RowCount : LayoutCalculator.ExtraSheets = 0
        Else
            Label4m_Text = My.Resources.ResourceStrings.txtIlosc_arkuszy & " (" & My.Resources.ResourceStrings.txtP_N & ")"
            Label_IloscPelnychArkuszy_M_Text = LayoutCalculator.FullGroupCount & " (" & LayoutCalculator.ExtraSheets
        End If

        If (BI_StronyPowielone.Checked = True) Then
            ' "/" is real division, so 15 pages show 7.5 in the label, while CInt rounds
            ' FullGroupCount to 8 (VB rounds halves to even).
            Label_IloscPelnychArkuszy_M_Text = LayoutCalculator.PageCount / 2 & My.Resources.ResourceStrings.txtID
            LayoutCalculator.PageIndex = 0
            LayoutCalculator.SelectedRowCount = LayoutCalculator.PageCount
            LayoutCalculator.FullGroupCount = CInt(LayoutCalculator.PageCount / 2)
            LayoutCalculator.ByeCount = 0
            LayoutCalculator.FoldCount2 = CInt(LayoutCalculator.GroupSize / 2)
            LayoutCalculator.ItemCount = LayoutCalculator.FullGroupCount
        End If

        If (BI_4Powielone.Checked = True) Then
            ' The label uses integer division but the count uses CInt of real division. For 22
            ' pages the label shows 5 while FullGroupCount becomes CInt(5.5) = 6.
            Label_IloscPelnychArkuszy_M_Text = LayoutCalculator.PageCount \ 4 & My.Resources.ResourceStrings.txtID
            LayoutCalculator.FullGroupCount = CInt(LayoutCalculator.PageCount / 4)
            LayoutCalculator.ExtraSheets = 0
        End If

        If (BI_SzytoKlejona4.Checked = True) Then
            LayoutCalculator.FullGroupCount = CInt(LayoutCalculator.PageCount / 4)
            ' The label divides by four times SettingsExporter.RowCount, while FullGroupCount
            ' divides by 4 alone. A RowCount of 0 makes the integer division throw
            ' DivideByZeroException.
            Label_IloscPelnychArkuszy_M_Text = LayoutCalculator.PageCount \ (4 * SettingsExporter.RowCount) & My.Resources.ResourceStrings.txtID
        End If

        If (BI_KartkiPowieloneK.Checked = True) Then
            Label_IloscPelnychArkuszy_M_Text = LayoutCalculator.PageCount / 2 & My.Resources.ResourceStrings.txtID
            LayoutCalculator.FullGroupCount = CInt(LayoutCalculator.PageCount / 2)
            LayoutCalculator.ExtraSheets = 0
        End If
        ' ErrorCount is one less than the group count, floored at 0, and ExpandedLevel doubles it:
        ' 8 groups give 7 and 14.
        If (LayoutCalculator.FullGroupCount > 1) Then
            LayoutCalculator.ErrorCount = LayoutCalculator.FullGroupCount - 1
        Else
            LayoutCalculator.ErrorCount = 0
        End If
        LayoutCalculator.ExpandedLevel = LayoutCalculator.ErrorCount * 2

        ' ExtraSheets is appended after the mode blocks, so it shows any reset to 0 made above.
        Label_IloscPelnychArkuszy_M_Text = Label_IloscPelnychArkuszy_M_Text & " (" & LayoutCalculator.ExtraSheets

        ' A failed ValidatePageCount replaces the whole label with a resource message.
        If (LayoutCalculator.ValidatePageCount() = False) Then
            Label_IloscPelnychArkuszy_M_Text = My.Resources.ResourceStrings.nie_ma_skladki
        End If

        ' The list is cleared first so repeated calls don't accumulate. It then collects each
        ' distinct file name from column 6, and PageStep becomes their count, e.g. 12 pages from 3
        ' PDFs give 3.
        ImpositionState.SkippedFilesList.Clear()
        For Each row As DataGridViewRow In DGW_ListaPlikowM.Rows
            Dim pdfFileName As String = DGW_ListaPlikowM.Item(6, row.Index).Value
            If (Not ImpositionState.SkippedFilesList.Contains(pdfFileName)) Then
                ImpositionState.SkippedFilesList.Add(pdfFileName)
            End If
        Next

        ImpositionState.PageStep = ImpositionState.SkippedFilesList.Count

        ' The caption combines the total row count, WarningCount, the distinct file count and both
        ' labels built above.
        GP_ListaStronMulti.Text = My.Resources.ResourceStrings.txtStron & ": " & DGW_ListaPlikowM.RowCount & " " & My.Resources.ResourceStrings.txtPageIn & " " & SettingsExporter.WarningCount & " " & My.Resources.ResourceStrings.txtPlikow & ": " & ImpositionState.PageStep & " " & Label4m_Text + " (" + Label_IloscPelnychArkuszy_M_Text

    End Sub

End Class
End Namespace
