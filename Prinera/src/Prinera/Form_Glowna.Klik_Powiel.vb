' Hit-tests clicks on the imposition preview and handles several ribbon actions of the main form.
' Two hit-test methods turn a click position into a row (single layout) or a column and row (multi
' layout). They use offsets and sizes kept in ImpositionState, SettingsExporter and
' LayoutCalculator for the side held in wybrana_strona. The duplication handler inserts copies of
' the selected rows into the active file grid while a progress control takes the grid's place; the
' count is either fixed by the repeat dialog or parsed from each file name by NakladZnazwy. The
' other handlers save every settings group of the current set, switch the PDF viewers between pan
' and idle modes, keep sheet columns evenly wide and redraw the plate preview when its sizes
' change.
Imports System.IO
Imports System.Text.RegularExpressions
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Returns the 1-based row whose vertical band contains yKLIK, or 0 when none does; the first
    ''' match wins. ImpositionState.PositionYMm is left holding the top of the last row examined.
    ''' The local wybrany_wiersz hides the form field of the same name, so this function leaves that
    ''' field unchanged.
    ''' </summary>
    Public Function SprawdzKliknietyUzytekNormalWiersz(xKLIK As Integer, yKLIK As Integer) As Integer
        Dim wybrany_wiersz As Integer = 0
        Dim ZmianaPolozeniaWstęg As Single = 0.0
        For y As Integer = 1 To ImpositionState.PlateRowCount
            ' When a strip height limit is set, rows past half of RemainingPageCount are shifted
            ' down by that limit. The / operator divides as floating point, so with 5 remaining
            ' pages the half is 2.5: rows 1 and 2 get no shift and rows 3 onward get the limit.
            If SettingsExporter.StripHeightLimit > 0 Then
                If y <= ImpositionState.RemainingPageCount / 2 Then
                    ZmianaPolozeniaWstęg = 0
                End If
                If y > ImpositionState.RemainingPageCount / 2 Then
                    ZmianaPolozeniaWstęg = SettingsExporter.StripHeightLimit
                End If
            Else
                ZmianaPolozeniaWstęg = 0
            End If

            ' In offset mode the top margin is used whatever side is shown and whatever layout
            ' button is checked.
            If RB_TrybOffsetowy.Value = True Then
                ImpositionState.PositionYMm = ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(y, wybrana_strona) + ZmianaPolozeniaWstęg + My.Settings.MarginesGorny
            Else
                ' On side 0 the checked layout button picks the margin, and only DwustronnyPelnyC
                ' uses the bottom margin. If no button is checked, PositionYMm keeps its value
                ' from the previous row or call. If several are checked, the last matching check
                ' wins.
                If wybrana_strona = 0 Then
                    If ButtonX_DwustronnyPelnyB.Checked = True Then
                        ImpositionState.PositionYMm = ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(y, wybrana_strona) + ZmianaPolozeniaWstęg + My.Settings.MarginesGorny
                    End If
                    If ButtonX_DwustronnyPelnyC.Checked = True Then
                        ImpositionState.PositionYMm = ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(y, wybrana_strona) + ZmianaPolozeniaWstęg + My.Settings.MarginesDolny
                    End If
                    If ButtonX_Jednostronny.Checked = True Then
                        ImpositionState.PositionYMm = ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(y, wybrana_strona) + ZmianaPolozeniaWstęg + My.Settings.MarginesGorny
                    End If
                    If ButtonX_DwustronnyNiepelnyB.Checked = True Then
                        ImpositionState.PositionYMm = ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(y, wybrana_strona) + ZmianaPolozeniaWstęg + My.Settings.MarginesGorny
                    End If
                    If ButtonX_DwustronnyNiepelnyC.Checked = True Then
                        ImpositionState.PositionYMm = ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(y, wybrana_strona) + ZmianaPolozeniaWstęg + My.Settings.MarginesGorny
                    End If
                Else
                    ' On any side other than 0 the top margin applies regardless of the layout
                    ' buttons.
                    ImpositionState.PositionYMm = ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(y, wybrana_strona) + ZmianaPolozeniaWstęg + My.Settings.MarginesGorny
                End If
            End If

            ' Both bounds are strict, so a click exactly on a row edge does not select that row.
            ' Example: ExtraOffsetTop 5, RowOffsets 10, no strip shift and top margin 3 give a top
            ' of 18; with a row height of 50 the band runs from 18 to 68, and yKLIK 19 through 67
            ' selects the row.
            If yKLIK > ImpositionState.PositionYMm And yKLIK < ImpositionState.PositionYMm + SettingsExporter.RowHeights(y, wybrana_strona) Then
                wybrany_wiersz = y
                Exit For
            Else
                wybrany_wiersz = 0
            End If
        Next y
        Return wybrany_wiersz
    End Function

    ''' <summary>
    ''' Sets the form fields wybrana_kolumna and wybrany_wiersz to the 1-based cell of the multi
    ''' layout that contains the point, or leaves both at 0. For the shown side, the point must lie
    ''' strictly between PositionValues and PositionWeights horizontally and strictly between
    ''' PositionDeltas and PositionLimits vertically.
    ''' </summary>
    Public Sub SprawdzKliknietyUzytekMulti(xpoint As Integer, ypoint As Integer)
        wybrana_kolumna = 0
        wybrany_wiersz = 0
        For x As Integer = 1 To LayoutCalculator.CurrentMode
            For y As Integer = 1 To LayoutCalculator.ColumnCount
                If xpoint > LayoutCalculator.PositionValues(x, y, wybrana_strona) And xpoint < LayoutCalculator.PositionWeights(x, y, wybrana_strona) Then
                    ' A cell whose PositionValues or PositionDeltas is 0 or less is never
                    ' selected, even when the point falls inside its range.
                    If LayoutCalculator.PositionValues(x, y, wybrana_strona) > 0.0 Then
                        If ypoint > LayoutCalculator.PositionDeltas(x, y, wybrana_strona) And ypoint < LayoutCalculator.PositionLimits(x, y, wybrana_strona) Then
                            If LayoutCalculator.PositionDeltas(x, y, wybrana_strona) > 0.0 Then
                                wybrana_kolumna = x
                                wybrany_wiersz = y
                                Exit Sub
                            End If
                        End If
                    Else
                        ' Assigning Nothing to an Integer stores 0, so these branches only repeat
                        ' the reset done at the start; once the loops finish without a hit, both
                        ' fields are 0.
                        wybrana_kolumna = Nothing
                        wybrany_wiersz = Nothing
                    End If
                Else
                    wybrana_kolumna = Nothing
                    wybrany_wiersz = Nothing
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Duplicates the selected rows of tabela after the repeat dialog closes with OK. While rows
    ''' are inserted, the progress control of the active tab ("I" or "M") is shown in place of its
    ''' file list. The closing block restores the list on every path, including cancel.
    ''' </summary>
    Private Overloads Sub Klik_Powiel(ByVal sender As Object, ByVal e As System.EventArgs) Handles Item_Powiel.Click
        Form_Powtorzenia.ShowDialog()
        If Form_Powtorzenia.DialogResult = Windows.Forms.DialogResult.OK Then
            Cursor = Cursors.WaitCursor
            RibbonControl1.Enabled = False
            If SettingsExporter.ActiveSourceTab = "I" Then
                ' Maximum equals the number of selected rows because the progress value goes up
                ' once per selected row in either repeat mode. The row style swap then gives the
                ' progress control the panel's full height.
                CP_PagePDF_i.Maximum = DGW_ListaPlikowI.SelectedRows.Count
                CP_PagePDF_i.Value = 0
                CP_PagePDF_i.Visible = True
                DGW_ListaPlikowI.Visible = False
                TLP_OpenPDF_i.RowStyles(0).Height = 0
                TLP_OpenPDF_i.RowStyles(1).Height = 100
            End If

            If SettingsExporter.ActiveSourceTab = "M" Then
                CP_PagePDF_m.Maximum = DGW_ListaPlikowM.SelectedRows.Count
                CP_PagePDF_m.Value = 0
                CP_PagePDF_m.Visible = True
                DGW_ListaPlikowM.Visible = False
                TLP_OpenPDF_m.RowStyles(0).Height = 0
                TLP_OpenPDF_m.RowStyles(1).Height = 100
            End If

            ' The first displayed row is saved into SettingsExporter before any insertion, since
            ' inserting rows can change which row is displayed first.
            If SettingsExporter.ActiveSourceTab = "I" Then
                SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
            Else
                SettingsExporter.SavedScrollIndex = DGW_ListaPlikowM.FirstDisplayedScrollingRowIndex
            End If

            ' Mode 0 inserts the count from the dialog's numeric field after every selected row.
            If Form_Powtorzenia.trybpowtorzen = 0 Then
                For Each row As DataGridViewRow In tabela.SelectedRows
                    If SettingsExporter.ActiveSourceTab = "I" Then
                        CP_PagePDF_i.Value = CP_PagePDF_i.Value + 1
                    End If
                    If SettingsExporter.ActiveSourceTab = "M" Then
                        CP_PagePDF_m.Value = CP_PagePDF_m.Value + 1
                    End If

                    Dim index As Int32
                    Dim oldindex As Int32
                    oldindex = row.Index
                    index = row.Index
                    ' Each copy is inserted directly below the original and filled cell by cell
                    ' from it, so the original keeps its index and all copies follow it. With a
                    ' count of 2, a row A at index 4 ends up at indexes 4, 5 and 6.
                    For copy As Integer = 1 To CInt(Form_Powtorzenia.nud_IloscPowtorzen.Value)
                        tabela.Rows.Insert(index + 1, 1)
                        For kom As Integer = 0 To tabela.ColumnCount - 1
                            tabela.Item(kom, index + 1).Value = tabela.Item(kom, oldindex).Value
                        Next
                    Next
                Next
            End If

            ' Mode 1 takes the count from the file name in column 2, so each row ends up appearing
            ' as many times as its name states.
            If Form_Powtorzenia.trybpowtorzen = 1 Then
                For Each row As DataGridViewRow In tabela.SelectedRows
                    If SettingsExporter.ActiveSourceTab = "I" Then
                        CP_PagePDF_i.Value = CP_PagePDF_i.Value + 1
                    End If
                    If SettingsExporter.ActiveSourceTab = "M" Then
                        CP_PagePDF_m.Value = CP_PagePDF_m.Value + 1
                    End If

                    Dim index As Int32
                    Dim oldindex As Int32
                    oldindex = row.Index
                    index = row.Index
                    ' One is subtracted because the original row already counts as one copy. For a
                    ' name such as "ulotka_500szt", the part "500szt" loses its lowercase letters,
                    ' giving 500 and so 499 inserted copies. When parsing fails NakladZnazwy
                    ' returns 1, so nothing is inserted.
                    Dim IloscLayerow As Integer = NakladZnazwy(Path.GetFileNameWithoutExtension(tabela.Item(2, index).Value)) - 1
                    For copy As Integer = 1 To IloscLayerow
                        tabela.Rows.Insert(index + 1, 1)
                        For kom As Integer = 0 To tabela.ColumnCount - 1
                            tabela.Item(kom, index + 1).Value = tabela.Item(kom, oldindex).Value
                        Next
                    Next
                Next
            End If

            If SettingsExporter.ActiveSourceTab = "I" Then
                SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, 0)
            Else
                SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowM, 0)
            End If
            Aktualizuj_po_zmianie_TSDI(False)

        End If
        ' This cleanup runs whether or not the dialog returned OK. It resets both progress
        ' controls of the active tab, shows the list again and gives the list row its full height.
        If SettingsExporter.ActiveSourceTab = "I" Then
            CP_FilePDF_i.Value = 0
            CP_PagePDF_i.Value = 0
            CP_FilePDF_i.Visible = False
            CP_PagePDF_i.Visible = False
            DGW_ListaPlikowI.Visible = True
            TLP_OpenPDF_i.RowStyles(0).Height = 100
            TLP_OpenPDF_i.RowStyles(1).Height = 0
        End If
        If SettingsExporter.ActiveSourceTab = "M" Then
            CP_FilePDF_m.Value = 0
            CP_PagePDF_m.Value = 0
            CP_FilePDF_m.Visible = False
            CP_PagePDF_m.Visible = False
            DGW_ListaPlikowM.Visible = True
            TLP_OpenPDF_m.RowStyles(0).Height = 100
            TLP_OpenPDF_m.RowStyles(1).Height = 0
        End If
        RibbonControl1.Enabled = True

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns the number at the end of a file name: the part after the last underscore, with
    ''' lowercase a to z removed, converted implicitly to Integer. A name with no underscore is
    ''' taken whole. If the remainder cannot be converted, the catch returns 1; for "plakat_A3" the
    ''' remainder "A3" keeps its uppercase letter, so the result is 1.
    ''' </summary>
    Public Function NakladZnazwy(NazwaPliku As String) As Integer
        Try
            Dim bits = NazwaPliku.Split({"_"c})
            Return Regex.Replace(bits(bits.Length - 1), "[a-z]", "")
        Catch ex As Exception
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Writes every settings group of the set named by My.Settings.Zestaw. Each saver is called
    ''' once with True and then once with False.
    ''' </summary>
    Private Overloads Sub ApplyZestawSettings(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Zapisz.Click
        SettingsExporter.SaveBruttoSettingsFile(My.Settings.Zestaw, True)
        SettingsExporter.SaveBruttoSettingsFile(My.Settings.Zestaw, False)

        SettingsExporter.SaveCropSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveCropSettings(My.Settings.Zestaw, False)

        SettingsExporter.SaveFoldingSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveFoldingSettings(My.Settings.Zestaw, False)

        SettingsExporter.SaveMarginSettingsFile(My.Settings.Zestaw, True)
        SettingsExporter.SaveMarginSettingsFile(My.Settings.Zestaw, False)

        SettingsExporter.SaveNettoSettingsFile(My.Settings.Zestaw, True)
        SettingsExporter.SaveNettoSettingsFile(My.Settings.Zestaw, False)

        SettingsExporter.SaveSettings3(My.Settings.Zestaw, True)
        SettingsExporter.SaveSettings3(My.Settings.Zestaw, False)

        SettingsExporter.SavePaserSettings(My.Settings.Zestaw, True)
        SettingsExporter.SavePaserSettings(My.Settings.Zestaw, False)

        SettingsExporter.SaveStripeSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveStripeSettings(My.Settings.Zestaw, False)

        SettingsExporter.SaveReductionSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveReductionSettings(My.Settings.Zestaw, False)

        SettingsExporter.SaveSignatureSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveSignatureSettings(My.Settings.Zestaw, False)

        SettingsExporter.SaveSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveSettings(My.Settings.Zestaw, False)

        SettingsExporter.SaveCutMarkSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveCutMarkSettings(My.Settings.Zestaw, False)

        SettingsExporter.SaveMarkSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveMarkSettings(My.Settings.Zestaw, False)

        SettingsExporter.SaveSettings2(My.Settings.Zestaw, True)
        SettingsExporter.SaveSettings2(My.Settings.Zestaw, False)

        SettingsExporter.SaveSettingsFile(My.Settings.Zestaw, True)
        SettingsExporter.SaveSettingsFile(My.Settings.Zestaw, False)

        ' Puts the current cursor back to the default after all saves have returned.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Overloads Sub ShowExtraSeparatorDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        Dodatkowe_Wydzielacz2_OK.ShowDialog()
    End Sub
    ''' <summary>
    ''' Changing the selected template redraws the plate preview.
    ''' </summary>
    Private Overloads Sub OnRedrawCtpRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_template_I.SelectedIndexChanged
        Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Hiding and then showing the panel makes it lay out and paint its children again.
    ''' </summary>
    Private Overloads Sub RefreshTableLayout(sender As Object, e As EventArgs)
        TableLayoutPanel14.Visible = False
        TableLayoutPanel14.Visible = True
    End Sub
    ''' <summary>
    ''' Sizes every column of the sheet grid to an equal share of its width, never below 42 pixels,
    ''' and fixes the first row at 22 pixels; Rows(0) requires the grid to have at least one row.
    ''' </summary>
    Private Overloads Sub ResizeSheetColumns(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGW_Arkusze.SizeChanged
        If DGW_Arkusze.ColumnCount > 0 Then
            ' The loop variable is the shared ImpositionState.ActiveSheetIndex, so its value is
            ' saved here and restored after the loop. Without that restore the active sheet would
            ' be left at ColumnCount + 1, the value a For loop leaves behind.
            Dim poprzedniArkusz As Integer = ImpositionState.ActiveSheetIndex
            For ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).MinimumWidth = 42
                DGW_Arkusze.Rows(0).Height = 22
                ' Integer division of Width + ColumnCount equals Width \ ColumnCount + 1; for a
                ' width of 400 and 5 columns each column gets 405 \ 5 = 81.
                DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).Width = Math.Max(42, (DGW_Arkusze.Width + DGW_Arkusze.ColumnCount) \ DGW_Arkusze.ColumnCount)
            Next
            ImpositionState.ActiveSheetIndex = poprzedniArkusz
        End If
    End Sub

    Private Sub CallPrimaryAction(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZapiszWstegaImpo.Click
        SettingsExporter.SaveImpositionSettings()
    End Sub
    Private Sub CallSecondaryAction(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZapiszWstegaMulti.Click
        SettingsExporter.SaveSettings()
    End Sub

    Private Sub ToggleViewerWorkMode2(sender As Object, e As EventArgs) Handles btn_WorkMode_I.Click, btn_WorkMode_M.Click
        If CallByName(sender, StringTable.StringTable.LookupString(44474), CallType.Get) = StringTable.StringTable.LookupString(114196) Then
            If btn_WorkMode_I.Checked = True Then
                btn_Lupka_I.Checked = False
                Viewer1I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.PanAndScan
                Viewer2I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.PanAndScan
                Viewer1I.Cursor = Cursors.Hand
                Viewer2I.Cursor = Cursors.Hand
                DGW_ListaPlikowI.Enabled = False
            Else
                Viewer1I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
                Viewer2I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
                Viewer1I.Cursor = Cursors.Default
                Viewer2I.Cursor = Cursors.Default
                DGW_ListaPlikowI.Enabled = True
            End If
        End If
        If CallByName(sender, StringTable.StringTable.LookupString(44474), CallType.Get) = StringTable.StringTable.LookupString(119008) Then
            If btn_WorkMode_M.Checked = True Then
                btn_Lupka_M.Checked = False
                Viewer1M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.PanAndScan
                Viewer2M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.PanAndScan
                Viewer1M.Cursor = Cursors.Hand
                Viewer2M.Cursor = Cursors.Hand
            Else
                Viewer1M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
                Viewer2M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
                Viewer1M.Cursor = Cursors.Default
                Viewer2M.Cursor = Cursors.Default
            End If
        End If

    End Sub

    ''' <summary>
    ''' A change to any of the six size controls redraws the plate preview.
    ''' </summary>
    Private Sub OnRefreshCtpRequested(sender As Object, e As EventArgs) Handles sb_PoleZadruku_ZMB.ValueChanged, sb_RozmiarPlyty_ZMB.ValueChanged, sb_RozmiarPapieru_ZMB.ValueChanged, sb_PoleZadrukuChwyt_ZMB.ValueChanged, sb_RozmiarMakiety_ZMB.ValueChanged, sb_RozmiarPapieruChwyt_ZMB.ValueChanged
        Rysuj_ctp(False)
    End Sub
End Class
End Namespace
