' Reloads the PDF file list into the main form's grid and then rebuilds the sheet size and layout
' from the loaded files. RefreshPdfList swaps the grid for two progress bars and inserts each
' listed file through the form's insertion routine. Two ImpositionState flags, which that routine
' can raise, stop the loop early. It then copies the first nonzero file size into the net-size
' fields, recalculates, and either redraws or re-clicks the rotation button depending on preview
' mode. HasMismatchedCells compares each sheet's label grid with the first sheet's, and its answer
' decides whether the user is asked before redrawing.
Imports App.Geometry
Imports KeyHandling

Namespace SettingsExport
    Partial Module SettingsExporter
        Public Sub RefreshPdfList()
            IsLoading = True
            ImpositionState.IsRotated = False
            ' Both flags are reset before the loop because any flag raised while a file is
            ' inserted stops the loop after that file. A skip chosen in an earlier load does not
            ' carry over to this one.
            ImpositionState.IsCropMarksEnabled = False  'przerwij
            ImpositionState.IsBleedEnabled = False  'czy wyjscie
            IsPrinterReady = False
            ' The maximum equals the file count, so the bar ends full only when every file is
            ' inserted; an early exit leaves it partly filled.
            My.Forms.Form_Glowna.CP_FilePDF_i.Maximum = My.Forms.Form_Glowna.ListaPlikow.Items.Count
            My.Forms.Form_Glowna.CP_FilePDF_i.Value = 0
            My.Forms.Form_Glowna.CP_PagePDF_i.Value = 0
            My.Forms.Form_Glowna.CP_FilePDF_i.Visible = True
            My.Forms.Form_Glowna.CP_PagePDF_i.Visible = True
            My.Forms.Form_Glowna.DGW_ListaPlikowI.Visible = False
            ' Row 0 collapses and row 1 takes the full height while loading. The same two heights
            ' are swapped back at the end, so the two blocks must stay paired.
            My.Forms.Form_Glowna.TLP_OpenPDF_i.RowStyles.Item(0).Height = 0
            My.Forms.Form_Glowna.TLP_OpenPDF_i.RowStyles.Item(1).Height = 100
            ' Keeps the row that was current before loading so selection can be restored
            ' afterwards; it stays 0 when the grid starts empty.
            Dim a_index As Integer = 0
            If My.Forms.Form_Glowna.DGW_ListaPlikowI.RowCount > 0 Then
                a_index = My.Forms.Form_Glowna.DGW_ListaPlikowI.CurrentRow.Index
            End If
            For i As Integer = 0 To My.Forms.Form_Glowna.ListaPlikow.Items.Count - 1  'Odczytujemy parametry plikow PDF (ListaPlikow)
                My.Forms.Form_Glowna.CP_FilePDF_i.Value = My.Forms.Form_Glowna.CP_FilePDF_i.Value + 1
                My.Forms.Form_Glowna.CP_FilePDF_i.Text = StringTable.StringTable.LookupString(147720) & My.Forms.Form_Glowna.CP_FilePDF_i.Value & StringTable.StringTable.LookupString(51040) & My.Forms.Form_Glowna.CP_FilePDF_i.Maximum
                My.Forms.Form_Glowna.CP_FilePDF_i.Refresh()
                ' Reset on every pass so that only a flag raised while inserting this file decides
                ' whether it reaches the recent-files list.
                ImpositionState.IsBleedEnabled = False  'czy wyjscie
                ' Existing rows are cleared only on the first pass and only for a plain load,
                ' neither drag-drop nor appending. Otherwise new files are added after the rows
                ' already present.
                If i = 0 And Not (My.Forms.Form_Glowna.wczytywanie_dragdrop) AndAlso Not (SheetData.IsAppending) Then
                    My.Forms.Form_Glowna.DGW_ListaPlikowI.RowCount = 0
                End If
                ' After this, a later call treats its load as a plain one unless the drag-drop
                ' flag is set again.
                My.Forms.Form_Glowna.wczytywanie_dragdrop = False 'po dodaniu pliku PDF resetujemy zmienna dla dragdrop
                If i >= 0 Then
                    ' RowCount - 1 passes the last existing row index, which is -1 when the grid
                    ' is empty.
                    My.Forms.Form_Glowna.WstawPilkPO(My.Forms.Form_Glowna.ListaPlikow.Items.Item(i), My.Forms.Form_Glowna.DGW_ListaPlikowI.RowCount - 1, True, True)
                End If
                ' Either flag raised by the insertion ends the loop, and in both cases the current
                ' file is not added to the recent-files list.
                If ImpositionState.IsCropMarksEnabled = True Then
                    Exit For
                End If
                If ImpositionState.IsBleedEnabled = False Then
                    My.Forms.Form_Glowna.Aktualizuj_liste_ostatnich_pdf(My.Forms.Form_Glowna.ListaPlikow.Items(i) & StringTable.StringTable.LookupString(113436))
                End If
                If ImpositionState.IsBleedEnabled = True Then
                    Exit For
                End If
            Next
            ImpositionState.IsWatermarkEnabled = True  'pokazuj zmiane wymiaru arkusza
            My.Forms.Form_Glowna.zmiana_kolorow = False

            If My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count > 0 Then
                If ImpositionState.IsGripperSingleMode = False Then
                    Dim ZapamietajWymiar_Arkusza As String = ImpositionState.DefaultCellText
                    ' Takes sizes from the first row whose column 3 is positive. Column 4 is
                    ' copied from that same row without its own check. If no row qualifies, the
                    ' fields keep their previous values.
                    If My.Forms.Form_Opcje.SB_zmiana_rozmiaru.Value = True Then
                        For w As Integer = 0 To My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count - 1
                            If My.Forms.Form_Glowna.DGW_ListaPlikowI(3, w).Value > 0 Then
                                My.Forms.Form_Glowna.NUD_HNetto_i.Value = My.Forms.Form_Glowna.DGW_ListaPlikowI(3, w).Value
                                My.Forms.Form_Glowna.NUD_VNetto_i.Value = My.Forms.Form_Glowna.DGW_ListaPlikowI(4, w).Value
                                Exit For
                            End If
                        Next
                        ImpositionState.GuideOffsetC = Convert.ToSingle(My.Forms.Form_Glowna.NUD_HNetto_i.Value)
                        ImpositionState.GuideOffsetD = Convert.ToSingle(My.Forms.Form_Glowna.NUD_VNetto_i.Value)
                        ' Equal sides count as the first case. For example, 210 by 297 and 250 by
                        ' 250 both pick string 6392, while 297 by 210 picks 6296.
                        If My.Forms.Form_Glowna.NUD_HNetto_i.Value <= My.Forms.Form_Glowna.NUD_VNetto_i.Value Then ImpositionState.DefaultCellText = StringTable.StringTable.LookupString(6392)
                        If My.Forms.Form_Glowna.NUD_HNetto_i.Value > My.Forms.Form_Glowna.NUD_VNetto_i.Value Then ImpositionState.DefaultCellText = StringTable.StringTable.LookupString(6296)
                        My.Forms.Form_Glowna.AktualizujRozmiaryUzytka_I()
                    End If
                    RecalculatePrintArea()
                    My.Forms.Form_Glowna.ZmienMenu_DGW_ListaPlikow()
                    ' IsLoading stays True during the update call and is cleared only here. On
                    ' paths that skip this branch it is still True when the method returns.
                    IsLoading = True
                    My.Forms.Form_Glowna.Aktualizuj_po_zmianie_TSDI(True)
                    IsLoading = False
                    My.Forms.Form_Glowna.RibbonControl1.Enabled = True
                    ' A changed orientation string goes straight to the redraw (or, in preview
                    ' mode, the rotation click). An unchanged one first checks the sheets for
                    ' differing labels.
                    If Not ZapamietajWymiar_Arkusza = ImpositionState.DefaultCellText Then
                        If IsPreviewMode = False Then
                            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
                            My.Forms.Form_Glowna.Rysuj_ctp(False)
                        End If
                        If IsPreviewMode = True Then
                            My.Forms.Form_Glowna.Btn_Obrot_Uzytka90.Checked = False
                            My.Forms.Form_Glowna.Btn_Obrot_Uzytka90.PerformClick()
                        End If
                    ElseIf HasMismatchedCells(ImpositionState.DefaultCellText) = True Then
                        ' Cancel takes the same route as a changed orientation. Any other answer
                        ' redraws even in preview mode and skips the rotation click.
                        If ShowMessageDialog(My.Resources.ResourceStrings.txtZerowanieObrotowWyrownan, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.Cancel Then
                            If IsPreviewMode = False Then
                                My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
                                My.Forms.Form_Glowna.Rysuj_ctp(False)
                            End If
                            If IsPreviewMode = True Then
                                My.Forms.Form_Glowna.Btn_Obrot_Uzytka90.Checked = False
                                My.Forms.Form_Glowna.Btn_Obrot_Uzytka90.PerformClick()
                            End If
                        Else
                            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
                            My.Forms.Form_Glowna.Rysuj_ctp(False)
                        End If
                    Else
                        If IsPreviewMode = False Then
                            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
                            My.Forms.Form_Glowna.Rysuj_ctp(False)
                        End If
                        If IsPreviewMode = True Then
                            My.Forms.Form_Glowna.Btn_Obrot_Uzytka90.Checked = False
                            My.Forms.Form_Glowna.Btn_Obrot_Uzytka90.PerformClick()
                        End If
                    End If
                End If

                ImpositionState.IsWatermarkEnabled = True  'pokazuj zmiane wymiaru arkusza
                My.Forms.Form_Glowna.zmiana_kolorow = False 'nie zmieniaj koloru gdy red ln
                If My.Forms.Form_Glowna.ListaPlikow.Items.Count > 0 Then
                    Try
                        ' The test allows a_index equal to RowCount. For example, with 3 rows and
                        ' a_index 3, the indexer throws and the catch selects row 0. The grid has
                        ' at least one row here, so the fallback cell exists.
                        If My.Forms.Form_Glowna.DGW_ListaPlikowI.RowCount >= a_index Then
                            My.Forms.Form_Glowna.DGW_ListaPlikowI.CurrentCell = My.Forms.Form_Glowna.DGW_ListaPlikowI(2, a_index)
                        Else
                            My.Forms.Form_Glowna.DGW_ListaPlikowI.CurrentCell = My.Forms.Form_Glowna.DGW_ListaPlikowI(2, 0)
                        End If
                    Catch ex As Exception
                        My.Forms.Form_Glowna.DGW_ListaPlikowI.CurrentCell = My.Forms.Form_Glowna.DGW_ListaPlikowI(2, 0)
                    End Try
                    My.Forms.Form_Glowna.DGW_ListaPlikowI.Focus()
                End If
                ' The name label is filled from column 6 of the current row only when exactly one
                ' row is selected.
                If My.Forms.Form_Glowna.DGW_ListaPlikowI.SelectedRows.Count = 1 Then
                    My.Forms.Form_Glowna.Label_nazwa.Text = My.Forms.Form_Glowna.DGW_ListaPlikowI(6, My.Forms.Form_Glowna.DGW_ListaPlikowI.CurrentRow.Index).Value
                End If
            End If '<--> 0

            ' Restores the layout set before the loop and hides the progress bars on every path,
            ' whether or not any rows were loaded.
            My.Forms.Form_Glowna.CP_FilePDF_i.Value = 0
            My.Forms.Form_Glowna.CP_PagePDF_i.Value = 0
            My.Forms.Form_Glowna.CP_FilePDF_i.Visible = False
            My.Forms.Form_Glowna.CP_PagePDF_i.Visible = False
            My.Forms.Form_Glowna.DGW_ListaPlikowI.Visible = True
            My.Forms.Form_Glowna.TLP_OpenPDF_i.RowStyles.Item(0).Height = 100
            My.Forms.Form_Glowna.TLP_OpenPDF_i.RowStyles.Item(1).Height = 0
        End Sub
        ''' <summary>
        ''' Returns True as soon as any side label on the first sheet differs from the mark label at
        ''' the same position on any sheet, for either of the two sides C. Returns False when no
        ''' difference is found, or when any of the loop counts is zero.
        ''' </summary>
        Public Function HasMismatchedCells(d As String) As Boolean
            Dim T As Boolean = False
            For C As Integer = 0 To 1
                For j As Integer = 1 To My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
                    For a As Integer = 1 To ImpositionState.PlateRowCount
                        For jk As Integer = 1 To ImpositionState.PlateColumnsCount
                            ' Both tests are identical, so either orientation string gives the
                            ' same answer. Any other value of d never sets T, and the function
                            ' returns False.
                            If d = StringTable.StringTable.LookupString(6392) Then If ImpositionState.SideLabelGrid(jk, a, 1, C) <> ImpositionState.MarkLabelGrid(jk, a, j, C) Then T = True
                            If d = StringTable.StringTable.LookupString(6296) Then If ImpositionState.SideLabelGrid(jk, a, 1, C) <> ImpositionState.MarkLabelGrid(jk, a, j, C) Then T = True
                            ' The GoTo leaves all four loops at once on the first mismatch, so
                            ' later positions are never examined.
                            If T = True Then
                                GoTo Finished
                            End If
                        Next
                    Next
                Next
            Next
Finished:
            Return T
        End Function
    End Module
End Namespace
