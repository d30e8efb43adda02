Imports System.Reflection
Imports System.IO
Imports Infralution.Licensing.Forms
Imports Imposition
Imports SettingsExport
Imports PageLayout
Imports App.Geometry.ImpositionState

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    '===============================================================================================================================
    'Tabele do wyświetlania Listy zamówień

    Private Sub ExportListFiles(d As Object, e As EventArgs) Handles btn_Zapisz_I.Click, btn_Zapisz_M.Click

        ' When Licencja_Zaladowana is False, saving stops with Dialog_version if PageCountLimit is
        ' 30 or more, or if InstalacjaWykryta is set. When it is True, both checks are skipped.
        If EvaluationMonitor.Licencja_Zaladowana = False Then
            If SettingsExporter.PageCountLimit >= 30 Then
                My.Application.Dialog_version()
                Exit Sub
            End If

            If StartupSetup.InstalacjaWykryta Then
                My.Application.Dialog_version()
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        ' The chosen name is only used as a base. Each output gets a fixed suffix appended to it.
        SaveFileDialog1.FileName = "Impozycja"

        ' d is typed Object, so .name is resolved late, at run time. It tells which button raised
        ' the event. The two If blocks are independent, and at most one of them matches a given
        ' button.
        If d.name = "btn_Zapisz_I" Then
            ' The dialog folder comes from the first row whose column 6 path is non-empty and
            ' whose column 17 is 0. For example, if row 0 has column 17 = 1 and row 1 holds
            ' D:\jobs\a.pdf with 0, the dialog opens in D:\jobs. If no row qualifies,
            ' InitialDirectory keeps its previous value. An empty grid falls back to the desktop.
            If DGW_ListaPlikowI.RowCount > 0 Then
                Dim wiersz As Integer
                wiersz = DGW_ListaPlikowI.RowCount - 1
                For OutputPageCount = 0 To wiersz
                    If DGW_ListaPlikowI(6, OutputPageCount).Value <> "" And DGW_ListaPlikowI(17, OutputPageCount).Value = 0 Then
                        SaveFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(DGW_ListaPlikowI(6, OutputPageCount).Value)
                        Exit For
                    End If
                Next
            Else
                SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            End If
            ' Cancelling the dialog skips all saving, but the cursor is still reset at the end.
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Me.Cursor = Cursors.WaitCursor

                ' Each output path is the chosen folder, plus the chosen name without its
                ' extension, plus a fixed suffix. Picking D:\out\Impozycja.pdf gives
                ' D:\out\Impozycja_Impozycja_I.pdf here and
                ' D:\out\Impozycja_PDFRasterizator_I_verI.pdf below.
                If LayoutCalculator.IsCoverPageActive Then
                    ' Repeats TryPrepareOutputFile until it returns True. The loop leaves early
                    ' only when IsOutputFileLocked is set. So it ends either with the path
                    ' prepared or with the lock flag up.
                    Do Until TryPrepareOutputFile(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                                  Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_Impozycja_I.pdf"))
                        If IsOutputFileLocked Then
                            Exit Do
                        End If

                    Loop
                    ' On a lock, Process.Start opens the folder that should hold the file, and the
                    ' handler returns at once. The second file is not written, nothing is opened,
                    ' and the final Refresh and cursor reset are skipped.
                    If IsOutputFileLocked Then
                        Me.Cursor = Cursors.Default
                        Process.Start(IO.Path.GetDirectoryName(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                                               Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_Impozycja_I.pdf")), TopMost)
                        Exit Sub
                    Else
                        ' The file chosen by IsCoverPageActive is written from
                        ' GetViewer1IDocument. The one chosen by IsMiddlePageActive below is
                        ' written from GetViewer2IDocument.
                        GetViewer1IDocument().Save(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                              Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_Impozycja_I.pdf"))
                    End If
                    Me.Cursor = Cursors.Default
                End If

                Me.Cursor = Cursors.WaitCursor

                If LayoutCalculator.IsMiddlePageActive Then
                    Do Until TryPrepareOutputFile(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                                  Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_PDFRasterizator_I_verI.pdf"))
                        If IsOutputFileLocked Then
                            Exit Do
                        End If

                    Loop
                    If IsOutputFileLocked Then
                        Me.Cursor = Cursors.Default
                        Process.Start(IO.Path.GetDirectoryName(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                                               Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_PDFRasterizator_I_verI.pdf")), TopMost)
                        Exit Sub
                    Else
                        GetViewer2IDocument().Save(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                                       Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_PDFRasterizator_I_verI.pdf"))
                    End If
                    Me.Cursor = Cursors.Default
                End If

                ' Files open in their associated program only after both saves. So a lock on the
                ' second file stops the first from being opened, even though it was already
                ' written.
                If LayoutCalculator.IsCoverPageActive Then
                    Process.Start(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                  Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_Impozycja_I.pdf"))
                End If

                If LayoutCalculator.IsMiddlePageActive Then
                    Process.Start(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                  Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_PDFRasterizator_I_verI.pdf"))
                End If
            End If
        End If
        '=================================================================================================================================
        If d.name = "btn_Zapisz_M" Then
            If DGW_ListaPlikowM.RowCount > 0 Then
                Dim wiersz As Integer
                wiersz = DGW_ListaPlikowM.RowCount - 1
                For OutputPageCount = 0 To wiersz
                    If DGW_ListaPlikowM(6, OutputPageCount).Value <> "" And DGW_ListaPlikowM(17, OutputPageCount).Value = 0 Then
                        SaveFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(DGW_ListaPlikowM(6, OutputPageCount).Value)
                        Exit For
                    End If
                Next
            Else
                SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            End If
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Me.Cursor = Cursors.WaitCursor

                ' In the multi branch, IsLastPageActive decides the _Impozycja_I file and
                ' IsFirstPageActive the _PDFRasterizator_I_verI file. Their content comes from
                ' GetViewer1MDocument and GetViewer2MDocument.
                If LayoutCalculator.IsLastPageActive Then
                    Do Until TryPrepareOutputFile(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                                  Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_Impozycja_I.pdf"))
                        If IsOutputFileLocked Then
                            Exit Do
                        End If

                    Loop
                    If IsOutputFileLocked Then
                        Me.Cursor = Cursors.Default
                        Process.Start(IO.Path.GetDirectoryName(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                                               Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_Impozycja_I.pdf")), TopMost)
                        Exit Sub
                    Else
                        GetViewer1MDocument().Save(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                               Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_Impozycja_I.pdf"))
                    End If
                    Me.Cursor = Cursors.Default
                End If

                Me.Cursor = Cursors.WaitCursor

                If LayoutCalculator.IsFirstPageActive Then
                    Do Until TryPrepareOutputFile(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                                  Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_PDFRasterizator_I_verI.pdf"))
                        If IsOutputFileLocked Then
                            Exit Do
                        End If

                    Loop
                    If IsOutputFileLocked Then
                        Me.Cursor = Cursors.Default
                        Process.Start(IO.Path.GetDirectoryName(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                                               Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_PDFRasterizator_I_verI.pdf")), TopMost)
                        Exit Sub
                    Else
                        GetViewer2MDocument().Save(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                               Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_PDFRasterizator_I_verI.pdf"))
                    End If
                    Me.Cursor = Cursors.Default
                End If

                If LayoutCalculator.IsLastPageActive Then
                    Process.Start(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                  Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_Impozycja_I.pdf"))
                End If

                If LayoutCalculator.IsFirstPageActive Then
                    Process.Start(IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName),
                                                  Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "_PDFRasterizator_I_verI.pdf"))
                End If
            End If
        End If
        ' Reached after either branch or after a cancelled dialog, but not after an early return
        ' on a locked file.
        Me.Refresh()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ShowAdditionalOverlayDialog(d As Object, e As EventArgs) Handles btn_StartNakladacz1.Click
        ' ShowDialog blocks until the form is closed. The default instance from My.Forms is reused
        ' on each click.
        My.Forms.Dodatkowe_Nakladacz.ShowDialog()
    End Sub

    Private Sub MoveSelectedRowsToMulti(d As Object, e As EventArgs) Handles ButtonX_SkopiujDoKsiazek.Click

        SettingsExporter.IsLoading = True 'Ustawia mode na kopiowanie do BINDER

        ' Setting RowCount to 0 empties the M grid first, so each copy replaces its contents
        ' instead of appending.
        DGW_ListaPlikowM.RowCount = 0
        ' zmiana_kolorow stays True during the row copy and the size pickup, and is cleared
        ' afterwards.
        zmiana_kolorow = True
        Dim i As Integer
        For i = DGW_ListaPlikowI.RowCount - 1 To 0 Step -1

            If (DGW_ListaPlikowI.Rows(i).Selected = True) Then
                Dim rowToCopy As DataGridViewRow = Me.DGW_ListaPlikowI.Rows(i)

                ' The DataGridViewRow.Clone method does not copy the DataGridViewRow cell values. 
                ' So you must perform the copy you want.
                Dim newRow As DataGridViewRow = CType(rowToCopy.Clone(), DataGridViewRow)
                ' Copies every cell value by index into the clone, which has the same cell count
                ' as the source row.
                For iCellIndex As Integer = 0 To rowToCopy.Cells.Count - 1
                    newRow.Cells(iCellIndex).Value = rowToCopy.Cells(iCellIndex).Value
                Next iCellIndex

                ' Add the new row to the DataGridView.
                Me.DGW_ListaPlikowM.Rows.Insert(0, newRow)

            End If
        Next

        IsWatermarkEnabled = True

        ' With SB_zmiana_rozmiaru on, the first copied row with positive values in both columns 3
        ' and 4 supplies the net sizes. For example, rows (0, 0) then (210, 297) set NUD_HNetto_m
        ' to 210, NUD_VNetto_m to 297 and the two guide offsets to the same values, then stop. A
        ' value outside a NumericUpDown's Minimum/Maximum raises ArgumentOutOfRangeException.
        If My.Forms.Form_Opcje.SB_zmiana_rozmiaru.Value = True Then
            For i = 0 To DGW_ListaPlikowM.RowCount - 1
                If DGW_ListaPlikowM.Item(3, i).Value > 0 And DGW_ListaPlikowM.Item(4, i).Value > 0 And DGW_ListaPlikowM.Item(3, i).Value <> Nothing And DGW_ListaPlikowM.Item(4, i).Value <> Nothing Then
                    NUD_HNetto_m.Value = DGW_ListaPlikowM.Item(3, i).Value
                    NUD_VNetto_m.Value = DGW_ListaPlikowM.Item(4, i).Value

                    GuideOffsetE = NUD_HNetto_m.Value
                    GuideOffsetF = NUD_VNetto_m.Value
                    Exit For
                End If
            Next

        End If

        IsWatermarkEnabled = True
        zmiana_kolorow = False

        IsDoubleSidedOutput = True
        SettingsExporter.IsLoading = True

        IsWatermarkEnabled = True
        ' IsLoading ends False here, before the layout is recomputed and the tab is switched.
        SettingsExporter.IsLoading = False

        If IsWatermarkEnabled Then
            ' Rebuilds the schema list for GroupSize, then computes the sheet layout for Mode.
            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            LayoutCalculator.ComputeSheetLayout(LayoutCalculator.Mode)
        End If
        ' The name label changes only when exactly one M row is selected. It then shows column 6
        ' of the current row.
        If DGW_ListaPlikowM.SelectedRows.Count = 1 Then
            Label_nazwa.Text = DGW_ListaPlikowM.Item(6, DGW_ListaPlikowM.CurrentRow.Index).Value
        End If

        ' Switches the ribbon to the MULTI tab through its command before the page count is
        ' checked.
        CMD_RibbonTabItem_MULTI_Click.Execute()
        ' If ValidatePageCount passes, Aktualizuj_po_zmianie_TSDI(False) runs. Otherwise the M
        ' list is renumbered. If tabela has rows, columns 6, 7 and 8 of its first row fill
        ' WatermarkText and the top and bottom sheet margins, and booklet mode is switched on.
        If LayoutCalculator.ValidatePageCount() Then
            Aktualizuj_po_zmianie_TSDI(False)
        Else
            PrzenumerujM()
            If tabela.RowCount > 0 Then
                WatermarkText = tabela.Item(6, 0).Value
                SheetMarginTop = tabela.Item(7, 0).Value
                SheetMarginBottom = tabela.Item(8, 0).Value

                IsBookletMode = True
            End If
        End If

        ' Cursor.Current resets the application cursor, not the form's own Cursor property.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' Calls DockGridAndRestoreScroll on the M grid with 0, then gives that grid the focus.
        SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowM, 0)
        DGW_ListaPlikowM.Focus()

    End Sub

End Class
End Namespace
