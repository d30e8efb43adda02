' Builds a new PDF from the selected rows of the tabela grid, with one output page per selected
' row, and opens it once saved. Both button handlers follow the same path. They ask for a target
' file and swap the active tab's file list for its progress controls. They refuse names held in
' ImpositionState's recent or skipped lists and wait until the target can be prepared. Then they
' import each row's source page into a MergeDocument and save it through SettingsExporter. The
' first handler crops each page to its trim box, while the second keeps a margin of 3 times
' UnitScale around the trim box on every side.
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm


#Region "trimowanie wyskocz do zewnątrz"

    ''' <summary>
    ''' eksport do plików pdf który się otwiera w jakiejś tam aplikacji
    ''' </summary>
    Private Sub SaveMergedPdf(d As Object, e As EventArgs) Handles Button_TrimOryginal0Spad.Click 'Rozkładar do PDF z Trimowaniem 

        ' DecorationsEnabled stays false while the pages are built and is set back to true in the
        ' restore block at the end of the method.
        SettingsExporter.DecorationsEnabled = False

        SaveFileDialog1.InitialDirectory = ImpositionState.SourceDirectory


        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then


            ' On the IMP tab the file list is hidden and its table row collapsed, so the row with
            ' the progress controls takes the full height; the file bar is fixed at 1 of 1 because
            ' one file is written.
            If SettingsExporter.ActiveSourceTab = "IMP" Then
                CP_FilePDF_i.Maximum = 1
                CP_FilePDF_i.Value = 1
                CP_PagePDF_i.Value = 0
                CP_FilePDF_i.Visible = True
                CP_PagePDF_i.Visible = True
                DGW_ListaPlikowI.Visible = False
                TLP_OpenPDF_i.RowStyles(0).Height = 0
                TLP_OpenPDF_i.RowStyles(1).Height = 100
            End If
            ' The same swap for the MAG tab; when ActiveSourceTab is neither value, no progress
            ' controls are shown.
            If SettingsExporter.ActiveSourceTab = "MAG" Then
                CP_FilePDF_m.Maximum = 1
                CP_FilePDF_m.Value = 1
                CP_PagePDF_m.Value = 0
                CP_FilePDF_m.Visible = True
                CP_PagePDF_m.Visible = True
                DGW_ListaPlikowM.Visible = False
                TLP_OpenPDF_m.RowStyles(0).Height = 0
                TLP_OpenPDF_m.RowStyles(1).Height = 100
            End If

            Dim FileOut As String = SaveFileDialog1.FileName
            Dim Allert As Boolean = True
            ' A name already in RecentFilesList or SkippedFilesList turns Allert off, so nothing
            ' is written and the warning dialog in the Else branch is shown instead.
            If ImpositionState.RecentFilesList.Contains(FileOut) Then
                Allert = False
            End If
            If ImpositionState.SkippedFilesList.Contains(FileOut) Then
                Allert = False
            End If

            If Allert Then
                ' Retries TryPrepareOutputFile until it returns true; the only other way out of
                ' the loop is IsOutputFileLocked becoming true.
                While ImpositionState.TryPrepareOutputFile(FileOut) = False
                    If ImpositionState.IsOutputFileLocked Then Exit While
                End While
                ' When the target stays locked, its folder is opened in the shell and the handler
                ' returns at once, so the restore steps after the outer End If do not run on this
                ' path.
                If ImpositionState.IsOutputFileLocked Then
                    Process.Start(Path.GetDirectoryName(FileOut))
                    Exit Sub
                End If



                ' Both bars get the full row count because the loop visits every row, selected or
                ' not.
                CP_PagePDF_m.Maximum = tabela.RowCount
                CP_PagePDF_i.Maximum = tabela.RowCount


                Dim doc1 As MergeDocument = New MergeDocument()


                ' Unselected rows add no page, and each selected row adds exactly one page in grid
                ' order. Column 6 holds the source PDF path and column 1 the page number; the page
                ' number is read with Val, so a non-numeric cell gives 0.
                For i As Integer = 0 To tabela.RowCount - 1
                    ' The bar value comes from PlatePageCount + 1, not from the loop index i.
                    If SettingsExporter.ActiveSourceTab = "IMP" Then CP_PagePDF_i.Value = ImpositionState.PlatePageCount + 1
                    If SettingsExporter.ActiveSourceTab = "MAG" Then CP_PagePDF_m.Value = ImpositionState.PlatePageCount + 1
                    If tabela.Rows.Item(i).Selected = True Then
                        ' The status text is built from the row's position i + 1 and the number of
                        ' selected rows.
                        Label_nazwa.Text = My.Resources.ResourceStrings.txtZapisuje_strone & " " & i + 1 & " " & My.Resources.ResourceStrings.txtz & " " & tabela.SelectedRows.Count

                        ' A row with an empty path gets a blank page from the Else branch instead
                        ' of an imported one.
                        If tabela.Item(6, i).Value <> "" Then

                            ' The page size and trim box below are read from
                            ' SettingsExporter.CurrentPage right after this call, so the call must
                            ' come before them.
                            SettingsExporter.TryMeasureFilePage(CStr(tabela.Item(6, i).Value), CInt(Val(tabela.Item(1, i).Value)), True)

                            Dim myDoc As PdfDocument = New PdfDocument(CStr(tabela.Item(6, i).Value))
                            Dim myPage As PdfPage = myDoc.GetPage(CInt(Val(tabela.Item(1, i).Value)))

                            ' The output page is exactly trim size; for example, a 500 by 700 trim
                            ' box gives a 500 by 700 page.
                            ImpositionState.SourcePage = New Page(SettingsExporter.CurrentPage.TrimBox.Width, SettingsExporter.CurrentPage.TrimBox.Height, 0)

                            ' The source page is placed at scale 1 and shifted left by PageGapLeft
                            ' and up by PageGapTop. With gaps of 10 and 20, source point (10, 20)
                            ' lands on the new page's origin, and anything beyond the page edges
                            ' is cut off.
                            Dim pageAreaOutPutPage As ImportedPageArea = New ImportedPageArea(myPage, (-ImpositionState.PageGapLeft), (-ImpositionState.PageGapTop), 1)

                            Dim PageDimensions As PageDimensions = ImpositionState.SourcePage.Dimensions

                            ' The page's own edge and body are rebuilt as ExtendedPageDimensions
                            ' so that a TrimBox can be set, and all margins are zeroed.
                            Dim NewPageDimensions As ExtendedPageDimensions = New ExtendedPageDimensions(PageDimensions.Edge, PageDimensions.Body)
                            NewPageDimensions.TopMargin = 0
                            NewPageDimensions.BottomMargin = 0
                            NewPageDimensions.LeftMargin = 0
                            NewPageDimensions.RightMargin = 0

                            ' The trim box covers the whole page, from (0, 0) to the trim width
                            ' and height.
                            With NewPageDimensions.TrimBox
                                .Width = SettingsExporter.CurrentPage.TrimBox.Width
                                .Height = SettingsExporter.CurrentPage.TrimBox.Height
                                .Top = 0
                                .Bottom = .Top + SettingsExporter.CurrentPage.TrimBox.Height
                                .Left = 0
                                .Right = .Left + SettingsExporter.CurrentPage.TrimBox.Width
                            End With
                            ImpositionState.SourcePage.Dimensions = NewPageDimensions


                            ImpositionState.SourcePage.Elements.Add(pageAreaOutPutPage)

                            ' The secondary area is added after the imported area, so it follows
                            ' it in the page's element list.
                            If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)

                            ' Rotation is set only on imported pages; blank pages from the Else
                            ' branch keep the default.
                            ImpositionState.SourcePage.Rotate = SettingsExporter.PageRotation
                            doc1.Pages.Add(ImpositionState.SourcePage)

                        Else

                            ' The blank page is sized ScaleFactorX by ScaleFactorY and gets no
                            ' trim box and no rotation.
                            ImpositionState.SourcePage = New Page(ImpositionState.ScaleFactorX, ImpositionState.ScaleFactorY, 0)

                            If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)

                            doc1.Pages.Add(ImpositionState.SourcePage)

                        End If

                    End If
                Next
                SettingsExporter.SaveDocument(doc1, FileOut, False)

                ' The saved file is opened with the application the shell associates with it.
                Process.Start(Path.GetFullPath(FileOut))


            Else
                ' This is reached only when FileOut appears in RecentFilesList or
                ' SkippedFilesList.
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNazwa_zajeta & " " & My.Resources.ResourceStrings.txtPodaj_inna_nazwa_pliku, My.Resources.ResourceStrings.txtOstrzezenie, "0", "", "", "?"c, False)
            End If
        End If

        ' The restore block runs after a cancelled dialog as well as after a save or a refused
        ' name. It clears the status text, turns decorations back on, resets and hides the bars,
        ' and shows the file list again.
        Label_nazwa.Text = ""
        SettingsExporter.DecorationsEnabled = True
        If SettingsExporter.ActiveSourceTab = "IMP" Then
            CP_FilePDF_i.Value = 0
            CP_PagePDF_i.Value = 0
            CP_FilePDF_i.Visible = False
            CP_PagePDF_i.Visible = False
            DGW_ListaPlikowI.Visible = True
            TLP_OpenPDF_i.RowStyles(0).Height = 100
            TLP_OpenPDF_i.RowStyles(1).Height = 0
        End If
        If SettingsExporter.ActiveSourceTab = "MAG" Then
            CP_FilePDF_m.Value = 0
            CP_PagePDF_m.Value = 0
            CP_FilePDF_m.Visible = False
            CP_PagePDF_m.Visible = False
            DGW_ListaPlikowM.Visible = True
            TLP_OpenPDF_m.RowStyles(0).Height = 100
            TLP_OpenPDF_m.RowStyles(1).Height = 0
        End If
        Me.Refresh()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same flow as SaveMergedPdf, but each imported page keeps a margin of 3 times
    ''' UnitScale on every side of the trim box.
    ''' </summary>
    Private Sub SaveMergedPdfWithBleed(d As Object, e As EventArgs) Handles Button_TrimOryginal3Spad.Click 'Rozkładar do PDF z Trimowaniem 3 spady

        SettingsExporter.DecorationsEnabled = False

        SaveFileDialog1.InitialDirectory = ImpositionState.SourceDirectory

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            If SettingsExporter.ActiveSourceTab = "IMP" Then
                CP_FilePDF_i.Maximum = 1
                CP_FilePDF_i.Value = 1
                CP_PagePDF_i.Value = 0
                CP_FilePDF_i.Visible = True
                CP_PagePDF_i.Visible = True
                DGW_ListaPlikowI.Visible = False
                TLP_OpenPDF_i.RowStyles(0).Height = 0
                TLP_OpenPDF_i.RowStyles(1).Height = 100
            End If
            If SettingsExporter.ActiveSourceTab = "MAG" Then
                CP_FilePDF_m.Maximum = 1
                CP_FilePDF_m.Value = 1
                CP_PagePDF_m.Value = 0
                CP_FilePDF_m.Visible = True
                CP_PagePDF_m.Visible = True
                DGW_ListaPlikowM.Visible = False
                TLP_OpenPDF_m.RowStyles(0).Height = 0
                TLP_OpenPDF_m.RowStyles(1).Height = 100
            End If

            Dim FileOut As String = SaveFileDialog1.FileName
            Dim Allert As Boolean = True
            If ImpositionState.RecentFilesList.Contains(FileOut) Then
                Allert = False
            End If
            If ImpositionState.SkippedFilesList.Contains(FileOut) Then
                Allert = False
            End If


            If Allert Then
                While ImpositionState.TryPrepareOutputFile(FileOut) = False
                    If ImpositionState.IsOutputFileLocked Then Exit While
                End While
                If ImpositionState.IsOutputFileLocked Then
                    Process.Start(Path.GetDirectoryName(FileOut))
                    Exit Sub
                End If

                CP_PagePDF_m.Maximum = tabela.RowCount
                CP_PagePDF_i.Maximum = tabela.RowCount

                Dim doc1 As MergeDocument = New MergeDocument()

                For i As Integer = 0 To tabela.RowCount - 1
                    If SettingsExporter.ActiveSourceTab = "IMP" Then CP_PagePDF_i.Value = ImpositionState.PlatePageCount + 1
                    If SettingsExporter.ActiveSourceTab = "MAG" Then CP_PagePDF_m.Value = ImpositionState.PlatePageCount + 1
                    If tabela.Rows.Item(i).Selected = True Then
                        Label_nazwa.Text = My.Resources.ResourceStrings.txtZapisuje_strone & " " & i + 1 & " " & My.Resources.ResourceStrings.txtz & " " & tabela.SelectedRows.Count

                        If tabela.Item(6, i).Value <> "" Then

                            SettingsExporter.TryMeasureFilePage(CStr(tabela.Item(6, i).Value), CInt(Val(tabela.Item(1, i).Value)), True)

                            ' Each dimension grows by 6 times UnitScale, which is 3 per side. With
                            ' UnitScale 2 and a 500 by 700 trim box, the page is 512 by 712.
                            ImpositionState.SourcePage = New Page(SettingsExporter.CurrentPage.TrimBox.Width + (6 * SettingsExporter.UnitScale), SettingsExporter.CurrentPage.TrimBox.Height + (6 * SettingsExporter.UnitScale), 0)

                            ' The source is opened from its path and page number directly, and the
                            ' crop offset is moved right and down by the margin. With gaps of 10
                            ' and 20 and UnitScale 2, the area sits at (-4, -14), so source point
                            ' (10, 20) lands at (6, 6).
                            Dim pageAreaOutPutPage As ImportedPageArea = New ImportedPageArea(CStr(tabela.Item(6, i).Value), CInt(Val(tabela.Item(1, i).Value)), -ImpositionState.PageGapLeft + (3 * SettingsExporter.UnitScale), -ImpositionState.PageGapTop + (3 * SettingsExporter.UnitScale), 1)

                            Dim PageDimensions As PageDimensions = ImpositionState.SourcePage.Dimensions

                            Dim NewPageDimensions As ExtendedPageDimensions = New ExtendedPageDimensions(PageDimensions.Edge, PageDimensions.Body)
                            NewPageDimensions.TopMargin = 0
                            NewPageDimensions.BottomMargin = 0
                            NewPageDimensions.LeftMargin = 0
                            NewPageDimensions.RightMargin = 0

                            With NewPageDimensions.TrimBox 'ustawiam obszar trimbox do wydruku
                                .Width = SettingsExporter.CurrentPage.TrimBox.Width
                                .Height = SettingsExporter.CurrentPage.TrimBox.Height

                                ' The trim box is inset by the margin: in the example above it
                                ' runs from (6, 6) to (506, 706) on the 512 by 712 page.
                                .Top = 3 * SettingsExporter.UnitScale
                                .Bottom = .Top + SettingsExporter.CurrentPage.TrimBox.Height
                                .Left = 3 * SettingsExporter.UnitScale
                                .Right = .Left + SettingsExporter.CurrentPage.TrimBox.Width
                            End With

                            ImpositionState.SourcePage.Dimensions = NewPageDimensions
                            ImpositionState.SourcePage.Elements.Add(pageAreaOutPutPage)

                            If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)

                            ImpositionState.SourcePage.Rotate = SettingsExporter.PageRotation
                            doc1.Pages.Add(ImpositionState.SourcePage)

                        Else
                            ImpositionState.SourcePage = New Page(ImpositionState.ScaleFactorX, ImpositionState.ScaleFactorY, 0)

                            If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)

                            doc1.Pages.Add(ImpositionState.SourcePage)
                        End If

                    End If
                Next

                ' Saved and opened the same way as in SaveMergedPdf.
                SettingsExporter.SaveDocument(doc1, FileOut, False)

                Process.Start(Path.GetFullPath(FileOut))


            Else
                ' Shown when the name is already in one of the two lists; nothing is written, but
                ' the restore block below still runs.
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNazwa_zajeta & " " & My.Resources.ResourceStrings.txtPodaj_inna_nazwa_pliku, My.Resources.ResourceStrings.txtOstrzezenie, "0", "", "", "?"c, False)
            End If
        End If

        ' The same restore steps as in SaveMergedPdf.
        Label_nazwa.Text = ""
        SettingsExporter.DecorationsEnabled = True
        If SettingsExporter.ActiveSourceTab = "IMP" Then
            CP_FilePDF_i.Value = 0
            CP_PagePDF_i.Value = 0
            CP_FilePDF_i.Visible = False
            CP_PagePDF_i.Visible = False
            DGW_ListaPlikowI.Visible = True
            TLP_OpenPDF_i.RowStyles(0).Height = 100
            TLP_OpenPDF_i.RowStyles(1).Height = 0
        End If
        If SettingsExporter.ActiveSourceTab = "MAG" Then
            CP_FilePDF_m.Value = 0
            CP_PagePDF_m.Value = 0
            CP_FilePDF_m.Visible = False
            CP_PagePDF_m.Visible = False
            DGW_ListaPlikowM.Visible = True
            TLP_OpenPDF_m.RowStyles(0).Height = 100
            TLP_OpenPDF_m.RowStyles(1).Height = 0
        End If
        Me.Refresh()
        Cursor.Current = Cursors.Default
    End Sub
#End Region

End Class
End Namespace
