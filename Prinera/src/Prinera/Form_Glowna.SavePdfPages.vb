' Exports the rows selected in the tabela grid to a new PDF file, one page per selected row, and
' passes a settings-save request on to another form. The two export handlers share one flow. They
' hide the file list of the active source tab and show its progress bars. They check the chosen
' path against two ImpositionState lists and prepare the output file. Then they build a
' MergeDocument row by row through the shared ImpositionState.SourcePage, save it with
' SettingsExporter and open it, and finally restore decorations and the tab's layout.
' SavePdfWithMargins differs only in adding a 3-unit border around each imported page.
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET
Imports DevComponents.DotNetBar
Imports DevComponents.Editors.DateTimeAdv
Imports App.Geometry
Imports SettingsExport


Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Builds each page exactly as large as the row's columns 10 (width) and 11 (height), with the
    ''' trim box covering the whole page. A selected row whose column 6 is empty still yields a
    ''' page, blank and sized by ImpositionState.ScaleFactorX and ScaleFactorY.
    ''' </summary>
    Private Sub SavePdfPages(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TrimKorekta0Spad.Click

        ' Decorations stay off for the whole export and are switched back on near the end. The
        ' locked-file Exit Sub returns before that line and before the layout restore run.
        SettingsExporter.DecorationsEnabled = False

        SaveFileDialog1.InitialDirectory = ImpositionState.SourceDirectory

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Each source tab has its own progress bars, file grid and layout panel (the _i and _m
            ' controls). The two checks are separate Ifs, so only the controls of the matching tab
            ' change.
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then

                CP_FilePDF_i.Maximum = 1
                CP_FilePDF_i.Value = 1
                CP_PagePDF_i.Value = 0

                CP_FilePDF_i.Visible = True
                CP_PagePDF_i.Visible = True
                DGW_ListaPlikowI.Visible = False
                ' Height 0 on row 0 and 100 on row 1 collapse the list row and give the progress
                ' row the panel. The values are swapped back after the export.
                TLP_OpenPDF_i.RowStyles(0).Height = 0
                TLP_OpenPDF_i.RowStyles(1).Height = 100
            End If
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then

                CP_FilePDF_m.Maximum = 1
                CP_FilePDF_m.Value = 1
                CP_PagePDF_m.Value = 0

                CP_FilePDF_m.Visible = True
                CP_PagePDF_m.Visible = True
                DGW_ListaPlikowM.Visible = False
                TLP_OpenPDF_m.RowStyles(0).Height = 0
                TLP_OpenPDF_m.RowStyles(1).Height = 100
            End If

            Dim file As String = SaveFileDialog1.FileName

            Dim folderZapisuPliku_zajety As Boolean = True

            ' The flag turns False when the path is in RecentFilesList or
            ' SkippedFilesList. A path in neither list goes on to be saved.
            If ImpositionState.RecentFilesList.Contains(file) Then
                folderZapisuPliku_zajety = False
            End If
            If ImpositionState.SkippedFilesList.Contains(file) Then
                folderZapisuPliku_zajety = False
            End If

            If folderZapisuPliku_zajety Then
                ' Calls TryPrepareOutputFile until it returns True. The only other way out is
                ' IsOutputFileLocked turning True, so the loop keeps calling as long as neither
                ' happens.
                Do While Not ImpositionState.TryPrepareOutputFile(file)
                    If ImpositionState.IsOutputFileLocked Then Exit Do
                Loop
                If ImpositionState.IsOutputFileLocked = True Then
                    ' For a locked target, the containing folder is opened in the shell and the
                    ' handler returns without building a document.
                    Process.Start(IO.Path.GetDirectoryName(file))
                    Exit Sub
                End If

                ' Both maxima are set to the full row count, although only selected rows produce
                ' pages.
                CP_PagePDF_m.Maximum = tabela.RowCount
                CP_PagePDF_i.Maximum = tabela.RowCount

                Dim PDFDocument As New ceTe.DynamicPDF.Merger.MergeDocument

                For i As Integer = 0 To tabela.RowCount - 1

                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                        ' The progress value comes from ImpositionState.PlatePageCount plus one,
                        ' not from the loop index i.
                        CP_PagePDF_i.Value = ImpositionState.PlatePageCount + 1
                    End If
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        CP_PagePDF_m.Value = ImpositionState.PlatePageCount + 1
                    End If
                    If tabela.Rows(i).Selected = True Then
                        ' The status shows the 1-based row number and the number of selected rows.
                        ' For example, i = 2 with four rows selected shows 3 and 4 around the
                        ' looked-up separator.
                        Label_nazwa.Text = My.Resources.ResourceStrings.txtZapisuje_strone & StringTable.StringTable.LookupString(40474) & (i + 1).ToString & StringTable.StringTable.LookupString(51040) & tabela.SelectedRows.Count.ToString

                        ' Column 6 supplies the source passed to ImportedPageArea. An empty value
                        ' sends the row to the blank-page branch.
                        If tabela(6, i).Value <> "" Then
                            ' The page takes its width and height from columns 10 and 11, with a
                            ' margin of 0.
                            ImpositionState.SourcePage = New ceTe.DynamicPDF.Page(tabela(10, i).Value, tabela(11, i).Value, 0) 'may be different for each page!
                            'trimbox
                            Dim product As New ceTe.DynamicPDF.Merger.ImportedPageArea(tabela(6, i).Value, Val(tabela(1, i).Value), -CSng(tabela(12, i).Value * SettingsExporter.UnitScale), -CSng(tabela(14, i).Value * SettingsExporter.UnitScale), 1)

                            'Przeróbka z ceTe.DynamicPDF.PageDimensions na ceTe.DynamicPDF.ExtendedPageDimensions - od razu ustawic, wartosc marginesow na zero
                            Dim d_Ext As ceTe.DynamicPDF.PageDimensions = ImpositionState.SourcePage.Dimensions
                            ' The imported area above uses the page number Val(column 1). It is
                            ' placed at the negated column 12 and column 14 values times
                            ' UnitScale, so that much of the source falls off the left and top
                            ' edges. For example, column 12 = 5 with UnitScale 2 places it at x =
                            ' -10. The extended dimensions are rebuilt from the page's edge and
                            ' body so a trim box can be set, and zero margins keep the body equal
                            ' to the page.
                            Dim e_Ext As New ceTe.DynamicPDF.ExtendedPageDimensions(d_Ext.Edge, d_Ext.Body)
                            e_Ext.TopMargin = 0
                            e_Ext.BottomMargin = 0
                            e_Ext.LeftMargin = 0
                            e_Ext.RightMargin = 0
                            Dim x2_Ext As ceTe.DynamicPDF.ExtendedPageDimensions = e_Ext

                            '- Trim ======================================================================
                            x2_Ext.TrimBox.Width = tabela(10, i).Value    'długość
                            x2_Ext.TrimBox.Height = tabela(11, i).Value '- arkusza - szerokość
                            ' The trim box spans the full page. Width 595 and height 842 give Left
                            ' 0, Right 595, Top 0 and Bottom 842.
                            x2_Ext.TrimBox.Top = 0
                            x2_Ext.TrimBox.Bottom = x2_Ext.TrimBox.Top + tabela(11, i).Value
                            x2_Ext.TrimBox.Left = 0
                            x2_Ext.TrimBox.Right = x2_Ext.TrimBox.Left + tabela(10, i).Value

                            ' Dimensions are assigned before the imported area is added, so the
                            ' page carries its trim box when the content goes in.
                            ImpositionState.SourcePage.Dimensions = x2_Ext
                            ImpositionState.SourcePage.Elements.Add(product)

                            ' Secondary-area decoration is added only when merging is enabled.
                            ' Rotation is applied after it, to the whole page.
                            If SettingsExporter.IsMergeEnabled = True Then
                                SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                            End If
                            ImpositionState.SourcePage.Rotate = SettingsExporter.PageRotation
                            PDFDocument.Pages.Add(ImpositionState.SourcePage)
                        Else
                            ' The blank page gets no trim box and no rotation, unlike imported
                            ' pages.
                            ImpositionState.SourcePage = New ceTe.DynamicPDF.Page(ImpositionState.ScaleFactorX, ImpositionState.ScaleFactorY, 0) 'may be different for each page!
                            If SettingsExporter.IsMergeEnabled = True Then
                                SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                            End If
                            PDFDocument.Pages.Add(ImpositionState.SourcePage)
                        End If
                    End If
                Next
                ' The document is written once, after every row is processed, and then opened
                ' through its shell file association.
                SettingsExporter.SaveDocument(PDFDocument, file, False)
                Process.Start(IO.Path.GetFullPath(file))
            Else
                ' Reached only when the chosen path is in either list.
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNazwa_zajeta & StringTable.StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtPodaj_inna_nazwa_pliku, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "?"c, False)
            End If

        End If
        ' Runs whether the dialog was confirmed or cancelled, clearing the per-page status text.
        Label_nazwa.Text = ""

        SettingsExporter.DecorationsEnabled = True

        ' Reverses the layout switch made before the export, for the same tab checks.
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            CP_FilePDF_i.Value = 0
            CP_PagePDF_i.Value = 0
            CP_FilePDF_i.Visible = False
            CP_PagePDF_i.Visible = False
            DGW_ListaPlikowI.Visible = True
            TLP_OpenPDF_i.RowStyles(0).Height = 100
            TLP_OpenPDF_i.RowStyles(1).Height = 0
        End If
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            CP_FilePDF_m.Value = 0
            CP_PagePDF_m.Value = 0
            CP_FilePDF_m.Visible = False
            CP_PagePDF_m.Visible = False
            DGW_ListaPlikowM.Visible = True
            TLP_OpenPDF_m.RowStyles(0).Height = 100
            TLP_OpenPDF_m.RowStyles(1).Height = 0
        End If

        ' Forces a repaint so the restored grid shows at once, then resets the cursor.
        Refresh()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same flow as SavePdfPages, but each imported page grows by 6 × UnitScale in both directions
    ''' and its content and trim box move 3 × UnitScale inward, giving an even border on every side.
    ''' </summary>
    Private Sub SavePdfWithMargins(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TrimKorekta3Spad.Click

        SettingsExporter.DecorationsEnabled = False

        SaveFileDialog1.InitialDirectory = ImpositionState.SourceDirectory

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then

                CP_FilePDF_i.Maximum = 1
                CP_FilePDF_i.Value = 1
                CP_PagePDF_i.Value = 0

                CP_FilePDF_i.Visible = True
                CP_PagePDF_i.Visible = True
                DGW_ListaPlikowI.Visible = False
                TLP_OpenPDF_i.RowStyles(0).Height = 0
                TLP_OpenPDF_i.RowStyles(1).Height = 100
            End If
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then

                CP_FilePDF_m.Maximum = 1
                CP_FilePDF_m.Value = 1
                CP_PagePDF_m.Value = 0

                CP_FilePDF_m.Visible = True
                CP_PagePDF_m.Visible = True
                DGW_ListaPlikowM.Visible = False
                TLP_OpenPDF_m.RowStyles(0).Height = 0
                TLP_OpenPDF_m.RowStyles(1).Height = 100
            End If

            Dim file As String = SaveFileDialog1.FileName

            Dim folderZapisuPliku_zajety As Boolean = True

            If ImpositionState.RecentFilesList.Contains(file) Then
                folderZapisuPliku_zajety = False
            End If
            If ImpositionState.SkippedFilesList.Contains(file) Then
                folderZapisuPliku_zajety = False
            End If

            If folderZapisuPliku_zajety Then
                Do While Not ImpositionState.TryPrepareOutputFile(file)
                    If ImpositionState.IsOutputFileLocked Then Exit Do
                Loop
                If ImpositionState.IsOutputFileLocked = True Then
                    Process.Start(IO.Path.GetDirectoryName(file))
                    Exit Sub
                End If

                CP_PagePDF_m.Maximum = tabela.RowCount
                CP_PagePDF_i.Maximum = tabela.RowCount

                Dim PDFDocument As New ceTe.DynamicPDF.Merger.MergeDocument

                For i As Integer = 0 To tabela.RowCount - 1
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                        CP_PagePDF_i.Value = ImpositionState.PlatePageCount + 1
                    End If
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        CP_PagePDF_m.Value = ImpositionState.PlatePageCount + 1
                    End If

                    If tabela.Rows(i).Selected = True Then
                        Label_nazwa.Text = My.Resources.ResourceStrings.txtZapisuje_strone & StringTable.StringTable.LookupString(40474) & (i + 1).ToString & StringTable.StringTable.LookupString(51040) & tabela.SelectedRows.Count.ToString

                        If tabela(6, i).Value <> "" Then
                            ' Width 100 with UnitScale 2.5 gives 100 + 15 = 115. Each side gains
                            ' 7.5.
                            ImpositionState.SourcePage = New ceTe.DynamicPDF.Page(tabela(10, i).Value + 6 * SettingsExporter.UnitScale, tabela(11, i).Value + 6 * SettingsExporter.UnitScale, 0) 'may be different for each page!
                            'trimbox po montazu
                            Dim product As New ceTe.DynamicPDF.Merger.ImportedPageArea(tabela(6, i).Value, Val(tabela(1, i).Value), -CSng(tabela(12, i).Value * SettingsExporter.UnitScale) + 3 * SettingsExporter.UnitScale, -CSng(tabela(14, i).Value * SettingsExporter.UnitScale) + 3 * SettingsExporter.UnitScale, 1)

                            'Przeróbka z ceTe.DynamicPDF.PageDimensions na ceTe.DynamicPDF.ExtendedPageDimensions - od razu ustawic, wartosc marginesow na zero
                            Dim d_Ext As ceTe.DynamicPDF.PageDimensions = ImpositionState.SourcePage.Dimensions
                            ' The imported area is offset by +3 × UnitScale on both axes, so the
                            ' source's shifted origin starts inside the added border instead of at
                            ' the page edge.
                            Dim e_Ext As New ceTe.DynamicPDF.ExtendedPageDimensions(d_Ext.Edge, d_Ext.Body)
                            e_Ext.TopMargin = 0
                            e_Ext.BottomMargin = 0
                            e_Ext.LeftMargin = 0
                            e_Ext.RightMargin = 0
                            Dim x3_Ext As ceTe.DynamicPDF.ExtendedPageDimensions = e_Ext

                            '- Trim ======================================================================
                            x3_Ext.TrimBox.Width = tabela(10, i).Value + 6 * SettingsExporter.UnitScale      'długość
                            x3_Ext.TrimBox.Height = tabela(11, i).Value + 6 * SettingsExporter.UnitScale '- arkusza - szerokość
                            ' The trim box starts 3 × UnitScale from the top and left. Bottom and
                            ' Right add only the row's own height and width. With column 11 = 200
                            ' and UnitScale 2, Top = 6 and Bottom = 206, while Height above was
                            ' set to 212.
                            x3_Ext.TrimBox.Top = 3 * SettingsExporter.UnitScale
                            x3_Ext.TrimBox.Bottom = x3_Ext.TrimBox.Top + tabela(11, i).Value
                            x3_Ext.TrimBox.Left = 3 * SettingsExporter.UnitScale
                            x3_Ext.TrimBox.Right = x3_Ext.TrimBox.Left + tabela(10, i).Value

                            ImpositionState.SourcePage.Dimensions = x3_Ext
                            ImpositionState.SourcePage.Elements.Add(product)

                            If SettingsExporter.IsMergeEnabled = True Then
                                SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                            End If
                            ImpositionState.SourcePage.Rotate = SettingsExporter.PageRotation
                            PDFDocument.Pages.Add(ImpositionState.SourcePage)
                        Else
                            ' Blank pages get no added border. They keep the ScaleFactorX by
                            ' ScaleFactorY size.
                            ImpositionState.SourcePage = New ceTe.DynamicPDF.Page(ImpositionState.ScaleFactorX, ImpositionState.ScaleFactorY, 0) 'may be different for each page!
                            If SettingsExporter.IsMergeEnabled = True Then
                                SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                            End If
                            PDFDocument.Pages.Add(ImpositionState.SourcePage)
                        End If
                    End If

                Next
                SettingsExporter.SaveDocument(PDFDocument, file, False)
                Process.Start(IO.Path.GetFullPath(file))
            Else
                ' The same name-taken warning as in SavePdfPages, shown when the path is in either
                ' list.
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNazwa_zajeta & StringTable.StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtPodaj_inna_nazwa_pliku, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "?"c, False)
            End If

        End If
        Label_nazwa.Text = ""

        SettingsExporter.DecorationsEnabled = True

        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            CP_FilePDF_i.Value = 0
            CP_PagePDF_i.Value = 0
            CP_FilePDF_i.Visible = False
            CP_PagePDF_i.Visible = False
            DGW_ListaPlikowI.Visible = True
            TLP_OpenPDF_i.RowStyles(0).Height = 100
            TLP_OpenPDF_i.RowStyles(1).Height = 0
        End If
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            CP_FilePDF_m.Value = 0
            CP_PagePDF_m.Value = 0
            CP_FilePDF_m.Visible = False
            CP_PagePDF_m.Visible = False
            DGW_ListaPlikowM.Visible = True
            TLP_OpenPDF_m.RowStyles(0).Height = 100
            TLP_OpenPDF_m.RowStyles(1).Height = 0
        End If

        Refresh()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Two menu items share this handler. It calls ZAPISZ_USTAWIENIA on the default
    ''' Form_PasekWykonaj instance from My.Forms, passing ImpositionState.ExportFileSuffix and True.
    ''' </summary>
    Private Sub SaveSettings(sender As Object, e As EventArgs) Handles ButtonItem_ZapiszUstawienia2.Click, ButtonItem_ZapiszUstawienia3.Click

        My.Forms.Form_PasekWykonaj.ZAPISZ_USTAWIENIA(ImpositionState.ExportFileSuffix, True)

    End Sub
End Class
End Namespace
