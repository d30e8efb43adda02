' Exports the pages of up to ten stacked source PDFs as one PDF file per output page, with an
' option to merge those files into a single file. Ten file slots are used: FilePaths(n) holds the
' source path, and PageMatrix(n, j) holds the source page number for output page j, where 0 means
' the slot adds nothing to that page. Each output page either takes its size from the active
' file's page or uses a fixed size from the form. The pages of the other files are then placed on
' it using each slot's offset and alignment. The page files are saved one by one as base_NNN.pdf.
' When merging is on, they are appended into base_.pdf and then deleted. Progress is shown while
' the loops run, and the user can cancel between pages through CancelPending.
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Runs when the execute button is clicked. Nothing is written unless the user confirms the
    ''' save dialog.
    ''' </summary>
    Private Sub ExportPagesToPdf(ByVal d As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Wykonaj.Click
        Form_Glowna.SaveFileDialog1.FileName = ""

        ' Pre-fills the save dialog with the name and folder of the first non-empty slot from 0 to
        ' 9. If all ten slots are empty, the file name stays blank.
        Dim i As Integer = 0
        Do
            If FilePaths(i) <> vbNullString Then
                Form_Glowna.SaveFileDialog1.FileName = Path.GetFileName(FilePaths(i))
                Form_Glowna.SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(FilePaths(i))
                Form_Glowna.SaveFileDialog1.OverwritePrompt = False
                Exit Do
            End If
            i = i + 1
        Loop While i < 10


        If Form_Glowna.SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor

            Dim nnazwapliku As String
            nnazwapliku = Form_Glowna.SaveFileDialog1.FileName
            ' The page count is parsed from a label, so the label must hold an integer. This array
            ' collects the path of each written page file for the later merge and delete steps.
            Dim nazwyplikow(CInt(lblIloscStron.Text) - 1) As String

            ProgressBar_Postep.Visible = True
            ProgressBar_Postep.Maximum = CInt(lblIloscStron.Text)

            ' These hold the last measured crop-box size of each slot. They act as a cache across
            ' iterations of j, so a slot is measured again only when its page number changes.
            Dim DocuWidth(9) As Single
            Dim DocuHeight(9) As Single

            ' The flag is cleared before the loop so that an earlier cancel request does not stop
            ' this run at once.
            CancelPending = False
            Cursor.Current = Cursors.WaitCursor
            Refresh()
            ' Called before the loop, presumably to fill PageMatrix, which the loop reads for
            ' every page.
            Wypelnij_tablice_stron()

            For j As Integer = 0 To CInt(lblIloscStron.Text) - 1

                ' DoEvents lets the UI handle keystrokes, such as ESC, which can set CancelPending
                ' between pages.
                System.Windows.Forms.Application.DoEvents()
                If CancelPending = True Then
                    ' On OK the export stops, and the files already written for earlier pages stay
                    ' on disk. On any other answer the flag is cleared and the current page is
                    ' processed as normal.
                    If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                        ProgressBar_Postep.Visible = False
                        ProgressBar_Postep.Value = 0
                        ProgressBar_Postep.Text = ""
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Else
                        CancelPending = False
                        GoTo nastepny2
                    End If
                End If

nastepny2:
                ' A new single-page document is built for each output page. CurrentPage is a
                ' shared field that is replaced on every iteration.
                Dim doc2 As New Document()
                ProgressBar_Postep.Value = j + 1
                ProgressBar_Postep.Text = My.Resources.ResourceStrings.txtCzekaj_zapisywanie_pliku & " " & My.Resources.ResourceStrings.txtNr & " " & j + 1 & ": " & My.Resources.ResourceStrings.txtESC
                Refresh()
                ' In automatic mode the page copies the crop box of the active file's page j. The
                ' code reads that size from SettingsExporter.CurrentPage after the measuring call.
                If SB_RozmiarStronyDefiniowany.Value = False Then
                    SettingsExporter.TryMeasureFilePage(FilePaths(ActiveFileIndex), PageMatrix(ActiveFileIndex, j), True)
                    CurrentPage = New Page(SettingsExporter.CurrentPage.CropBox.Width, SettingsExporter.CurrentPage.CropBox.Height, 0)
                    Dim af As PageDimensions = CurrentPage.Dimensions
                    Dim wymiary As New ExtendedPageDimensions(af.Edge, af.Body)
                    ' All margins are set to zero, and the trim box is shifted by the page gaps.
                    ' For example, with PageGapLeft 10 and a trim width 200, the trim box spans
                    ' from 10 to 210.
                    wymiary.TopMargin = 0
                    wymiary.BottomMargin = 0
                    wymiary.LeftMargin = 0
                    wymiary.RightMargin = 0
                    wymiary.TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                    wymiary.TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                    wymiary.TrimBox.Top = ImpositionState.PageGapTop
                    wymiary.TrimBox.Bottom = wymiary.TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
                    wymiary.TrimBox.Left = ImpositionState.PageGapLeft
                    wymiary.TrimBox.Right = wymiary.TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width
                    CurrentPage.Dimensions = wymiary
                    ' The active file's page is imported at the origin at full crop-box size. It
                    ' forms the base layer, and the other slots are drawn over it.
                    ImportedPage1 = New ImportedPageArea(FilePaths(ActiveFileIndex), PageMatrix(ActiveFileIndex, j), 0, 0, 1)
                    ImportedPage1.Width = SettingsExporter.CurrentPage.CropBox.Width
                    ImportedPage1.Height = SettingsExporter.CurrentPage.CropBox.Height
                    CurrentPage.Elements.Add(ImportedPage1)
                End If

                If SB_RozmiarStronyDefiniowany.Value = True Then
                    ' In fixed-size mode the form values are multiplied by UnitScale to convert
                    ' them to page units. No base page is imported in this mode.
                    CurrentPage = New Page(NUD_szerokosc_strony_NK.Value * SettingsExporter.UnitScale, NUD_wysokosc_strony_NK.Value * SettingsExporter.UnitScale, 0.0)
                End If

                ' In automatic mode only slots after the active one are overlaid, so slots with a
                ' lower index are skipped. In fixed-size mode all ten slots are overlaid.
                Dim m As Integer
                If SB_RozmiarStronyDefiniowany.Value = False Then
                    m = ActiveFileIndex + 1
                Else
                    m = 0
                End If
                For n As Integer = m To 9
                    If FilePaths(n) <> vbNullString Then
                        ' On the first page every slot that has a page is measured.
                        If j = 0 AndAlso PageMatrix(n, j) <> 0 Then
                            SettingsExporter.TryMeasureFilePage(FilePaths(n), PageMatrix(n, j), True)
                            DocuWidth(n) = SettingsExporter.CurrentPage.CropBox.Width
                            DocuHeight(n) = SettingsExporter.CurrentPage.CropBox.Height
                        End If
                        ' On later pages a slot is measured again only when its page number
                        ' differs from the previous output page. Otherwise the cached DocuWidth
                        ' and DocuHeight are reused.
                        If j > 0 AndAlso PageMatrix(n, j) <> 0 AndAlso PageMatrix(n, j) <> PageMatrix(n, j - 1) Then
                            SettingsExporter.TryMeasureFilePage(FilePaths(n), PageMatrix(n, j), True)
                            DocuWidth(n) = SettingsExporter.CurrentPage.CropBox.Width
                            DocuHeight(n) = SettingsExporter.CurrentPage.CropBox.Height
                        End If
                        If PageMatrix(n, j) <> 0 Then
                            ' The offset is converted by UnitScale and then shifted by the
                            ' alignment. For example, with a scaled X of 300 and a width of 200:
                            ' left gives x1 = 300, centre gives 200, and right gives 100. The
                            ' vertical position works the same way with the height. If no label
                            ' matches, the value stays at 0.
                            Dim x1 As Single = 0
                            Dim y1 As Single = 0
                            If _horizontalAlignBoxes(n).Text = My.Resources.ResourceStrings.LocalizedTextL Then
                                x1 = XOffsetInputs(n).Value * SettingsExporter.UnitScale
                            End If
                            If _horizontalAlignBoxes(n).Text = My.Resources.ResourceStrings.LocalizedTextC Then
                                x1 = XOffsetInputs(n).Value * SettingsExporter.UnitScale - DocuWidth(n) / 2
                            End If
                            If _horizontalAlignBoxes(n).Text = My.Resources.ResourceStrings.LocalizedTextP Then
                                x1 = XOffsetInputs(n).Value * SettingsExporter.UnitScale - DocuWidth(n)
                            End If
                            If _verticalAlignBoxes(n).Text = My.Resources.ResourceStrings.LocalizedTextG Then
                                y1 = YOffsetInputs(n).Value * SettingsExporter.UnitScale
                            End If
                            If _verticalAlignBoxes(n).Text = My.Resources.ResourceStrings.LocalizedTextC Then
                                y1 = YOffsetInputs(n).Value * SettingsExporter.UnitScale - DocuHeight(n) / 2
                            End If
                            If _verticalAlignBoxes(n).Text = My.Resources.ResourceStrings.LocalizedTextD Then
                                y1 = YOffsetInputs(n).Value * SettingsExporter.UnitScale - DocuHeight(n)
                            End If
                            ' The page is placed at its measured size. Later slots are added after
                            ' earlier ones, so they are drawn on top.
                            ImportedPage1 = New ImportedPageArea(FilePaths(n), PageMatrix(n, j), x1, y1, 1)
                            ImportedPage1.Width = DocuWidth(n)
                            ImportedPage1.Height = DocuHeight(n)
                            CurrentPage.Elements.Add(ImportedPage1)
                        End If
                    End If
                Next
                ' The optional grid is drawn after all imported pages, so it sits on top of them.
                If SB_SiatkaMM.Value = True Then
                    Rysuj_Siatke_mm(CurrentPage, CurrentPage.Dimensions.Width, CurrentPage.Dimensions.Height)
                End If

                If SettingsExporter.IsMergeEnabled = True Then
                    SettingsExporter.DecorateWithSecondaryArea(CurrentPage)
                End If

                ' The page is added only after all decoration, because the document is saved right
                ' after this.
                doc2.Pages.Add(CurrentPage)

                ' The page number is zero-padded to the number of digits in the total count. For
                ' example, with 120 pages, page 5 becomes "005", so the file names sort in page
                ' order.
                Dim s2 As String = (j + 1)
                If Len(CStr(Val(s2))) < Len(CStr(Val(lblIloscStron.Text))) Then
                    Dim ps As String = ""
                    For js As Integer = 1 To Len(CStr(Val(lblIloscStron.Text))) - Len(CStr(Val(s2)))
                        ps = ps & "0"
                    Next
                    s2 = ps & s2
                End If
                ' The suffix is set on every page. The merge step relies on it when it builds
                ' base_.pdf.
                SettingsExporter.OutputFileSuffix = "_"
                doc2.Producer = SettingsExporter.ProducerName
                doc2.Creator = SettingsExporter.CreatorName
                If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                    doc2.Author = Form_Opcje.TextBoxX_Autor.Text
                Else
                    ' An empty option field falls back to the output file name without its
                    ' extension. For example, out.pdf and page 5 of 12 give "out_05". The same
                    ' rule applies to the title, subject and keywords.
                    doc2.Author = Path.GetFileNameWithoutExtension(Path.GetFileNameWithoutExtension(nnazwapliku) & SettingsExporter.OutputFileSuffix & s2 & ".pdf")
                End If
                If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                    doc2.Title = Form_Opcje.TextBoxX_Tytul.Text
                Else
                    doc2.Title = Path.GetFileNameWithoutExtension(Path.GetFileNameWithoutExtension(nnazwapliku) & SettingsExporter.OutputFileSuffix & s2 & ".pdf")
                End If
                If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                    doc2.Subject = Form_Opcje.TextBoxX_Temat.Text
                Else
                    doc2.Subject = Path.GetFileNameWithoutExtension(Path.GetFileNameWithoutExtension(nnazwapliku) & SettingsExporter.OutputFileSuffix & s2 & ".pdf")
                End If
                If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                    doc2.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                Else
                    doc2.Keywords = Path.GetFileNameWithoutExtension(Path.GetFileNameWithoutExtension(nnazwapliku) & SettingsExporter.OutputFileSuffix & s2 & ".pdf")
                End If

                ' The loop keeps retrying until the output path can be prepared. It stops the
                ' whole export if the target is reported as locked.
                Do While ImpositionState.TryPrepareOutputFile(Path.GetDirectoryName(nnazwapliku) & "\" & Path.GetFileNameWithoutExtension(nnazwapliku) & SettingsExporter.OutputFileSuffix & s2 & ".pdf") = False
                    If ImpositionState.IsOutputFileLocked = True Then
                        ProgressBar_Postep.Visible = False
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Value = 0
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Loop
                ' This check repeats the lock test after a successful prepare, so a locked flag
                ' still stops the export before anything is saved.
                If ImpositionState.IsOutputFileLocked = True Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                ' The optimisation checkbox value is passed to SaveDocument. The same value later
                ' decides whether the form closes.
                SaveDocument(doc2, Path.GetDirectoryName(nnazwapliku) & "\" & Path.GetFileNameWithoutExtension(nnazwapliku) & SettingsExporter.OutputFileSuffix & s2 & ".pdf", ChB_Optymalizacja.Value)

                ' The path is stored only after a successful save. This array drives both the
                ' merge and the cleanup.
                nazwyplikow(j) = Path.GetDirectoryName(nnazwapliku) & "\" & Path.GetFileNameWithoutExtension(nnazwapliku) & SettingsExporter.OutputFileSuffix & s2 & ".pdf"

            Next

            ' Both Enabled and Value must be true for the merge to run. Otherwise the single-page
            ' files are kept.
            If SB_Polacz.Enabled = True And SB_Polacz.Value = True Then
                ProgressBar_Postep.Text = My.Resources.ResourceStrings.txtCzekaj_trwa_laczenie_plikow & " " & My.Resources.ResourceStrings.txtESC
                Dim k As Integer
                Dim nap As New MergeDocument()

                ' The merged file path has the suffix but no page number. For example, out.pdf
                ' gives out_.pdf, so it cannot collide with the numbered page files.
                _sourceFilePath = Path.GetDirectoryName(nnazwapliku) & "\" & Path.GetFileNameWithoutExtension(nnazwapliku) & SettingsExporter.OutputFileSuffix & ".pdf"
                For k = 0 To CInt(lblIloscStron.Text) - 1
                    System.Windows.Forms.Application.DoEvents()
                    If CancelPending = True Then
                        If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                            ProgressBar_Postep.Visible = False
                            ProgressBar_Postep.Value = 0
                            ProgressBar_Postep.Text = ""
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            CancelPending = False
                            GoTo nastepny
                        End If
                    End If
nastepny:
                    ProgressBar_Postep.Value = k + 1
                    Refresh()
                    ' Slots are skipped if they were never filled, which can only happen after an
                    ' earlier abort. Each page file is appended in page order.
                    If nazwyplikow(k) <> vbNullString Then
                        Dim doc1 As New PdfDocument(nazwyplikow(k))
                        nap.Append(doc1)
                    End If
                Next


                ' The lock is checked the same way as for the page files. A locked merged target
                ' stops the export and leaves all page files in place.
                Do While ImpositionState.TryPrepareOutputFile(_sourceFilePath) = False
                    If ImpositionState.IsOutputFileLocked = True Then
                        ProgressBar_Postep.Visible = False
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Value = 0
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Loop
                If ImpositionState.IsOutputFileLocked = True Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If


                ' An empty merge is never saved. If a save fails, the user sees an error and the
                ' page files are kept.
                If nap.Pages.Count > 0 Then

                    ProgressBar_Postep.Text = My.Resources.ResourceStrings.txtCzekaj_zapisywanie_pliku & " " & My.Resources.ResourceStrings.txtTrwa_generowanie_okladek

                    ProgressBar_Postep.Value = 0
                    Try
                        SaveDocument(nap, _sourceFilePath, ChB_Optymalizacja.Value)
                    Catch f As Exception
                        ProgressBar_Postep.Visible = False
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Value = 0
                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtProgram_nie_moze_polaczyc1, My.Resources.ResourceStrings.txtBlad, My.Resources.ResourceStrings.txtProgram_nie_moze_polaczyc2, "", "", "!"c, False)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End Try
                End If

                ' The page files are deleted only after the merged file has been saved. A cancel
                ' here leaves the rest of the files on disk.
                For k = 0 To CInt(lblIloscStron.Text) - 1
                    System.Windows.Forms.Application.DoEvents()
                    If CancelPending = True Then
                        If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                            ProgressBar_Postep.Visible = False
                            ProgressBar_Postep.Text = ""
                            ProgressBar_Postep.Value = 0
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            CancelPending = False
                            GoTo nastepny5
                        End If
                    End If
nastepny5:
                    ProgressBar_Postep.Text = My.Resources.ResourceStrings.txtCzekaj_trwa_usuwanie & " " & My.Resources.ResourceStrings.txtESC
                    If File.Exists(nazwyplikow(k)) Then File.Delete(nazwyplikow(k))
                Next
                ' The output folder and the merged file are opened with their shell associations.
                Process.Start(Path.GetDirectoryName(nnazwapliku))
                Process.Start(_sourceFilePath)
            End If

            ' The folder of each non-empty source slot is opened, so the same folder can open more
            ' than once.
            If FilePaths(0) <> "" Then Process.Start(Path.GetDirectoryName(FilePaths(0)))
            If FilePaths(1) <> "" Then Process.Start(Path.GetDirectoryName(FilePaths(1)))
            If FilePaths(2) <> "" Then Process.Start(Path.GetDirectoryName(FilePaths(2)))
            If FilePaths(3) <> "" Then Process.Start(Path.GetDirectoryName(FilePaths(3)))
            If FilePaths(4) <> "" Then Process.Start(Path.GetDirectoryName(FilePaths(4)))
            If FilePaths(5) <> "" Then Process.Start(Path.GetDirectoryName(FilePaths(5)))
            If FilePaths(6) <> "" Then Process.Start(Path.GetDirectoryName(FilePaths(6)))
            If FilePaths(7) <> "" Then Process.Start(Path.GetDirectoryName(FilePaths(7)))
            If FilePaths(8) <> "" Then Process.Start(Path.GetDirectoryName(FilePaths(8)))
            If FilePaths(9) <> "" Then Process.Start(Path.GetDirectoryName(FilePaths(9)))

            ProgressBar_Postep.Visible = False
            ProgressBar_Postep.Text = ""
            ProgressBar_Postep.Value = 0
            Me.Cursor = Cursors.Default

            ' The form closes only when optimisation was selected. Otherwise it stays open for
            ' another export.
            If ChB_Optymalizacja.Value = True Then
                Me.Close()
            End If

        End If
    End Sub
End Class
End Namespace
