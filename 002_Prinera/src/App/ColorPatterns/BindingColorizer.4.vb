Imports Ui
Imports App.Geometry.ImpositionState
Imports StringTable.StringTable
Imports Imposition.LayoutCalculator
Namespace App.ColorPatterns
Partial Module BindingColorizer
    ''' <summary>
    ''' Appends two rows to DataGridView_Skladka_M, one per side, and one matching row each to
    ''' DataGridView_Obroty_M. d is the 1-based position used for LastRowIndex and both highlight
    ''' calls.
    ''' </summary>
    Public Sub AddSignatureRow(ByVal d As Integer, ByVal e As Integer, ByVal i As String, ByVal k As String, ByVal o As String)
        Dim r As Integer = 0

        LastRowIndex = d - 1

        If AppServices.Forms.Form_Glowna.BI_KlejonaANA.Checked = True Or AppServices.Forms.Form_Glowna.BI_ZeszytowaANA.Checked = True Then
            ' Example: PageCount 16 and d 3 give LastRowIndex 2, PageWidth 10 and PageHeight 11.
            ' PageHeight always stays one above PageWidth.
            PageWidth = (PageCount / 2) + LastRowIndex : PageHeight = (PageCount / 2) + 1 + LastRowIndex
        End If
        ' This runs after the check above, so if both options are checked, these values win.
        If AppServices.Forms.Form_Glowna.BI_KlejonaAOA.Checked = True Then
            PageWidth = 1 + LastRowIndex : PageHeight = 2 + LastRowIndex
        End If

        ' Both grids grow together so that their row indexes stay aligned.
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        AppServices.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = AppServices.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1
        ' The number column holds the new row's 1-based position, so the two rows of a pair get
        ' consecutive numbers.
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(103346), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(101676), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(77348), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(49008)
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(81086), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k

        ' The brand label is set only for brand B or C. For any other brand the cell is left
        ' unset.
        If AppServices.Forms.Form_Glowna.rm_Marki.Symbol = AppServices.Forms.Form_Glowna.BrandB.Symbol Then
            AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(79150) + My.Resources.ResourceStrings.skrotMB
        End If
        If AppServices.Forms.Form_Glowna.rm_Marki.Symbol = AppServices.Forms.Form_Glowna.BrandC.Symbol Then
            AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(79150) + My.Resources.ResourceStrings.skrotMC
        End If
        ' In these binding modes the name passed in as i is overwritten with a running signature
        ' number.
        If AppServices.Forms.Form_Glowna.BI_KlejonaANA.Checked = True Or AppServices.Forms.Form_Glowna.BI_ZeszytowaANA.Checked = True Then
            If AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1 & LookupString(110040)
            Else
                ' Val reads only the leading number of the previous row's text. For example, 3
                ' followed by the suffix becomes 4 followed by the suffix.
                AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CInt(Val(AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1) & LookupString(110040)
            End If
        End If

        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Violet
        For PlatePageCount = 1 To 4
            AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(PlatePageCount, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
        Next

        ' This is called after the base colours, so any colour it sets on these cells takes
        ' precedence.
        ApplyPrimaryHighlight(d)

        ' Columns are addressed by the names "1", "2" and so on, so those columns must exist. The
        ' bound is converted to Integer, so GroupSize 16 covers "1" to "8".
        For r = 1 To GroupSize / 2
            ' Copying BackColor into SelectionBackColor keeps the highlight visible when the cell
            ' is selected. This must stay after the highlight call, or selection would show the
            ' earlier colours.
            AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(r & String.Empty, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(r & String.Empty, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(r & String.Empty, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
        Next
        ' Column 0 is set by index rather than by name, so it gets its selection colours here.
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Violet
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black

        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        AppServices.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount = AppServices.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount + 1
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(103346), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(101676), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = My.Resources.ResourceStrings.txtTak
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = i
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(81086), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = k
        ' The second row differs from the first only in this status text and in the highlight
        ' call.
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(77348), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.StringTable.LookupString(49028)
        If AppServices.Forms.Form_Glowna.rm_Marki.Symbol = AppServices.Forms.Form_Glowna.BrandB.Symbol Then
            AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(79150) + My.Resources.ResourceStrings.skrotMB
        End If
        If AppServices.Forms.Form_Glowna.rm_Marki.Symbol = AppServices.Forms.Form_Glowna.BrandC.Symbol Then
            AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(76618), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = LookupString(79150) + My.Resources.ResourceStrings.skrotMC
        End If
        If AppServices.Forms.Form_Glowna.BI_KlejonaANA.Checked = True Or AppServices.Forms.Form_Glowna.BI_ZeszytowaANA.Checked = True Then
            If AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1 & LookupString(110040)
            Else
                ' There is no +1 here, so the second row repeats the first row's number and the
                ' pair shares one signature number.
                AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CInt(Val(AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(LookupString(39390), AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) & LookupString(110040)
            End If
        End If

        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Violet
        For PlatePageCount = 1 To 4
            AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(PlatePageCount, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
        Next

        ' The second side uses the marker highlight instead of the primary one. The selection copy
        ' below must still follow it.
        ApplyMarkerHighlight(d)

        For r = 1 To GroupSize / 2
            AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(r & String.Empty, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(r & String.Empty, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(r & String.Empty, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
        Next
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Violet
        AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.Item(0, AppServices.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
    End Sub

End Module
End Namespace
