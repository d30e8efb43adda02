' Loads the PDF paths chosen in the open dialog into the main form's file list and rebuilds a file
' grid from them. OpenPdfFiles fills ListaPlikow from the dialog and, depending on
' ActiveSourceTab, either runs UpdatePdfFileList followed by the layout recalculation steps or
' hands off to RefreshPdfList. UpdatePdfFileList swaps the grid for two progress bars and inserts
' each file through WstawPilkPO. It then takes the net page size from the first row with a
' positive width and uses it to pick the horizontal or vertical blank label. Shared flags such as
' IsLoading and wczytywanie_dragdrop, along with ImpositionState values, carry state between these
' steps and the form.
Imports App.Geometry
Imports Imposition
Imports KeyHandling

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Expects ListaPlikow to already hold the paths; the grid rows it produces drive the size
    ''' fields, the blank orientation and the fold-scheme selection.
    ''' </summary>
    Public Sub UpdatePdfFileList()
        ' The current fold-scheme index is saved first so it can be reselected at the end, after
        ' FillSchemaList may have rebuilt the combo's items.
        LayoutCalculator.StripSpacing = My.Forms.Form_Glowna.CBox_SchematFalcowania.SelectedIndex

        IsLoading = True

        ImpositionState.IsRotated = False
        My.Forms.Form_Glowna.CP_FilePDF_m.Maximum = My.Forms.Form_Glowna.ListaPlikow.Items.Count
        My.Forms.Form_Glowna.CP_FilePDF_m.Value = 0
        My.Forms.Form_Glowna.CP_PagePDF_m.Value = 0
        My.Forms.Form_Glowna.CP_FilePDF_m.Visible = True
        My.Forms.Form_Glowna.CP_PagePDF_m.Visible = True
        My.Forms.Form_Glowna.DGW_ListaPlikowM.Visible = False
        ' Row 0 holds the grid and row 1 the progress bars; these heights are swapped back at the
        ' end of the method.
        My.Forms.Form_Glowna.TLP_OpenPDF_m.RowStyles.Item(0).Height = 0%
        My.Forms.Form_Glowna.TLP_OpenPDF_m.RowStyles.Item(1).Height = 100%
        IsRightToLeft = False
        For plik As Integer = 0 To My.Forms.Form_Glowna.ListaPlikow.Items.Count - 1
            My.Forms.Form_Glowna.CP_FilePDF_m.Value += 1
            ' Refresh forces the bar to repaint on each pass while the loop keeps running.
            My.Forms.Form_Glowna.CP_FilePDF_m.Text = StringTable.StringTable.LookupString(147720) & My.Forms.Form_Glowna.CP_FilePDF_m.Value & StringTable.StringTable.LookupString(51040) & My.Forms.Form_Glowna.CP_FilePDF_m.Maximum

            My.Forms.Form_Glowna.CP_FilePDF_m.Refresh()

            ' Rows are cleared only once, before the first file, and not when loading from
            ' drag-and-drop or when SheetData.IsAppending asks to keep existing rows.
            If plik = 0 And Not My.Forms.Form_Glowna.wczytywanie_dragdrop Then
                If Not SheetData.IsAppending Then
                    My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount = 0
                End If
            End If

            ' The drag-drop flag is cleared here, so it only affects the first pass.
            My.Forms.Form_Glowna.wczytywanie_dragdrop = False

            If plik >= 0 Then
                ' RowCount - 1 passes the index of the current last row; plik is never negative,
                ' so this test always passes.
                My.Forms.Form_Glowna.WstawPilkPO(My.Forms.Form_Glowna.ListaPlikow.Items.Item(plik), My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount - 1, True, True)
            End If
            ' With crop marks or bleed enabled, only the first file is inserted, and it is never
            ' added to the recent-files list.
            If ImpositionState.IsCropMarksEnabled Then
                Exit For
            End If
            If Not ImpositionState.IsBleedEnabled Then
                My.Forms.Form_Glowna.Aktualizuj_liste_ostatnich_pdf(My.Forms.Form_Glowna.ListaPlikow.Items.Item(plik) & StringTable.StringTable.LookupString(113444))
            End If
            If ImpositionState.IsBleedEnabled Then
                Exit For
            End If
        Next
        If My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count > 0 Then
            For i As Integer = 0 To My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count - 1
                ' The first row whose column 3 is positive supplies both dimensions; rows with
                ' zero width are skipped.
                If My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(3, i).Value > 0 Then
                    IsLoading = True

                    My.Forms.Form_Glowna.NUD_HNetto_m.Value = My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(3, i).Value
                    My.Forms.Form_Glowna.NUD_VNetto_m.Value = My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(4, i).Value
                    IsLoading = False
                    Exit For
                End If
            Next


            ImpositionState.GuideOffsetE = CSng(My.Forms.Form_Glowna.NUD_HNetto_m.Value)
            ImpositionState.GuideOffsetF = CSng(My.Forms.Form_Glowna.NUD_VNetto_m.Value)
            Dim oldUzytek As String = ImpositionState.BlankCellText

            ' Equal sides count as vertical: 210 by 297 or 200 by 200 take the Else branch, while
            ' 297 by 210 is horizontal.
            If ImpositionState.GuideOffsetE > ImpositionState.GuideOffsetF Then
                My.Forms.Form_Glowna.RibbonBar_Uzytek_m.Text = My.Resources.ResourceStrings.txt_Uzytek_poziomy

                ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296)
            Else
                My.Forms.Form_Glowna.RibbonBar_Uzytek_m.Text = My.Resources.ResourceStrings.txt_Uzytek_pionowy
                ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392)
            End If

            ' The schema list is rebuilt only when the orientation text actually changed, so
            ' reopening files of the same orientation keeps the current list.
            If oldUzytek <> ImpositionState.BlankCellText Then

                LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            End If
            If My.Forms.Form_Glowna.ListaPlikow.Items.Count > 0 Then
                My.Forms.Form_Glowna.DGW_ListaPlikowM.CurrentCell = My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(2, 0)
                My.Forms.Form_Glowna.DGW_ListaPlikowM.Focus()
            End If
            If My.Forms.Form_Glowna.DGW_ListaPlikowM.SelectedRows.Count = 1 Then My.Forms.Form_Glowna.Label_nazwa.Text = My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(6, My.Forms.Form_Glowna.DGW_ListaPlikowM.CurrentRow.Index).Value
            Try
                ' An index equal to the item count passes this test but is out of range, so the
                ' Catch falls back to 0, as it does for any other failed assignment. For example,
                ' with 3 items a saved index of 3 ends up as 0.
                If My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Count < LayoutCalculator.StripSpacing Then
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.SelectedIndex = 0
                Else
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.SelectedIndex = LayoutCalculator.StripSpacing
                End If
            Catch ex As Exception
                My.Forms.Form_Glowna.CBox_SchematFalcowania.SelectedIndex = 0
            End Try
        End If

        ' Restores the grid view whether or not any rows were loaded.
        My.Forms.Form_Glowna.CP_FilePDF_m.Value = 0
        My.Forms.Form_Glowna.CP_PagePDF_m.Value = 0
        My.Forms.Form_Glowna.CP_FilePDF_m.Visible = False
        My.Forms.Form_Glowna.CP_PagePDF_m.Visible = False
        My.Forms.Form_Glowna.DGW_ListaPlikowM.Visible = True
        My.Forms.Form_Glowna.TLP_OpenPDF_m.RowStyles.Item(0).Height = 100%
        My.Forms.Form_Glowna.TLP_OpenPDF_m.RowStyles.Item(1).Height = 0%
    End Sub
    Public Sub OpenPdfFiles()


        ' Nothing changes if the dialog is cancelled.
        If My.Forms.Form_Glowna.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            IsPrinterReady = False
            My.Forms.Form_Glowna.RibbonControl1.Enabled = False
            ' Both tabs fill ListaPlikow the same way, in the dialog's order because Sorted is
            ' turned off, but each rebuilds a different grid.
            If ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                SavedScrollIndex = My.Forms.Form_Glowna.DGW_ListaPlikowM.FirstDisplayedScrollingRowIndex
                My.Forms.Form_Glowna.ListaPlikow.Items.Clear()


                For Each Path As String In My.Forms.Form_Glowna.OpenFileDialog1.FileNames

                    My.Forms.Form_Glowna.ListaPlikow.Items.Add(Path)
                Next
                My.Forms.Form_Glowna.ListaPlikow.Sorted = False
                My.Forms.Form_Glowna.wczytywanie_dragdrop = False
                IsLoading = False
                ImpositionState.IsDoubleSidedOutput = True

                ' The panel stays undocked while the list is rebuilt and is docked back only if
                ' ValidatePageCount succeeds.
                My.Forms.Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.None

                UpdatePdfFileList()

                RecalculatePrintArea()
                ' Only after the page count is accepted do the steps below run, in this order:
                ' scheme change, marking used files, renumbering, then the layout buttons.
                If LayoutCalculator.ValidatePageCount() Then
                    My.Forms.Form_Glowna.Zmien_skladke_M()
                    MarkUsedFiles()
                    My.Forms.Form_Glowna.PrzenumerujM()
                    LayoutCalculator.RefreshLayoutButtons(False)
                    My.Forms.Form_Glowna.TableLayoutPanelFortyEight.Dock = DockStyle.Fill
                End If

                ' Values from columns 6 to 8 of the first row of tabela become the watermark text
                ' and sheet margins, and booklet mode is switched on.
                If My.Forms.Form_Glowna.tabela.RowCount > 0 Then
                    ImpositionState.WatermarkText = My.Forms.Form_Glowna.tabela.Item(6, 0).Value
                    ImpositionState.SheetMarginTop = My.Forms.Form_Glowna.tabela.Item(7, 0).Value
                    ImpositionState.SheetMarginBottom = My.Forms.Form_Glowna.tabela.Item(8, 0).Value
                    ImpositionState.IsBookletMode = True
                End If

                My.Forms.Form_Glowna.ZmienMenu_DGW_ListaPlikow()

                DockGridAndRestoreScroll(My.Forms.Form_Glowna.DGW_ListaPlikowM, 0)
                My.Forms.Form_Glowna.DGW_ListaPlikowM.Focus()
            End If
            If ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                SavedScrollIndex = My.Forms.Form_Glowna.DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
                My.Forms.Form_Glowna.ListaPlikow.Items.Clear()


                For Each Path As String In My.Forms.Form_Glowna.OpenFileDialog1.FileNames

                    My.Forms.Form_Glowna.ListaPlikow.Items.Add(Path)
                Next

                My.Forms.Form_Glowna.ListaPlikow.Sorted = False
                My.Forms.Form_Glowna.wczytywanie_dragdrop = False
                ' This tab uses RefreshPdfList instead of UpdatePdfFileList and skips the
                ' page-count validation and layout steps.
                RefreshPdfList()

                IsLoading = False
                ImpositionState.IsDoubleSidedOutput = True


                My.Forms.Form_Glowna.ZmienMenu_DGW_ListaPlikow()
                IsLoading = False

                DockGridAndRestoreScroll(My.Forms.Form_Glowna.DGW_ListaPlikowI, 0)
                My.Forms.Form_Glowna.DGW_ListaPlikowI.Focus()

            End If

        End If



    End Sub
End Module
End Namespace
