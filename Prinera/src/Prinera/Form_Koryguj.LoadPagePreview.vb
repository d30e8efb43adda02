' Re-reads the page named by the main form's current grid row when Wczytaj_na_nowo is clicked,
' writes its measured sizes, gaps and rotation back into that row, then loads those row values
' into the numeric controls and draws the netto_prev annotation on the preview page. Data moves
' from SettingsExporter and ImpositionState into grid columns 3–18, then from the grid into the
' NUD controls. PDFprev_Wczytany stays False until the annotation is placed, and zamiana is False
' only while the controls are being filled. Any failure shows a message, closes PdfDocumentPrev,
' sets blad and closes the form.
Imports System.IO
Imports O2S.Components.PDFView4NET.Annotations
Imports O2S.Components.PDFView4NET
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Column 6 of the current row holds the file path and column 1 the page number. The same two
    ''' cells are read again for the error message.
    ''' </summary>
    Private Sub LoadPagePreview(ByVal d As Object, ByVal e As System.EventArgs) Handles Wczytaj_na_nowo.Click
        PDFprev_Wczytany = False
        Try
            ' When TryMeasureFilePage returns False, nothing is written to the grid and the Else
            ' branch ends the form.
            If SettingsExporter.TryMeasureFilePage(CStr(Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value), CInt(Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value), True) Then
                Cursor.Current = Cursors.WaitCursor
                ' For rotations 0 and 180 the crop box keeps its orientation. For other rotations
                ' width and height are swapped so the stored values match the page as shown. For
                ' example, a 595×842 crop box at rotation 90 puts 842 in column 7, 595 in column 8
                ' and 842*ScaleFactor in SideStripWidth.
                If SettingsExporter.PageRotation = 0 Or SettingsExporter.PageRotation = 180 Then
                    ' Each strip size is rounded to 5 decimals before it is narrowed to Single.
                    ImpositionState.SideStripWidth = CSng(Math.Round(SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor, 5))
                    ImpositionState.SideStripHeight = CSng(Math.Round(SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor, 5))

                    ' Trim sizes in mm are rounded to one decimal for display in columns 3 and 4.
                    Form_Glowna.tabela.Item(3, Form_Glowna.tabela.CurrentRow.Index).Value = Math.Round(ImpositionState.TrimWidthMm, 1)
                    Form_Glowna.tabela.Item(4, Form_Glowna.tabela.CurrentRow.Index).Value = Math.Round(ImpositionState.TrimHeightMm, 1)
                    Form_Glowna.tabela.Item(7, Form_Glowna.tabela.CurrentRow.Index).Value = SettingsExporter.CurrentPage.CropBox.Width
                    Form_Glowna.tabela.Item(8, Form_Glowna.tabela.CurrentRow.Index).Value = SettingsExporter.CurrentPage.CropBox.Height
                    Form_Glowna.tabela.Item(10, Form_Glowna.tabela.CurrentRow.Index).Value = SettingsExporter.CurrentPage.TrimBox.Width
                    Form_Glowna.tabela.Item(11, Form_Glowna.tabela.CurrentRow.Index).Value = SettingsExporter.CurrentPage.TrimBox.Height
                Else
                    ImpositionState.SideStripHeight = CSng(Math.Round(SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor, 5))
                    ImpositionState.SideStripWidth = CSng(Math.Round(SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor, 5))
                    Form_Glowna.tabela.Item(3, Form_Glowna.tabela.CurrentRow.Index).Value = Math.Round(ImpositionState.TrimHeightMm, 1)
                    Form_Glowna.tabela.Item(4, Form_Glowna.tabela.CurrentRow.Index).Value = Math.Round(ImpositionState.TrimWidthMm, 1)
                    Form_Glowna.tabela.Item(7, Form_Glowna.tabela.CurrentRow.Index).Value = SettingsExporter.CurrentPage.CropBox.Height
                    Form_Glowna.tabela.Item(8, Form_Glowna.tabela.CurrentRow.Index).Value = SettingsExporter.CurrentPage.CropBox.Width
                    Form_Glowna.tabela.Item(10, Form_Glowna.tabela.CurrentRow.Index).Value = SettingsExporter.CurrentPage.TrimBox.Height
                    Form_Glowna.tabela.Item(11, Form_Glowna.tabela.CurrentRow.Index).Value = SettingsExporter.CurrentPage.TrimBox.Width
                End If
                ' These four separate checks map the four page gaps onto columns 12–15 so they
                ' follow the rotated page. For example, at 180 column 12 takes the right gap. A
                ' rotation other than 0, 90, 180 or 270 leaves columns 12–15 unchanged.
                If SettingsExporter.PageRotation = 0 Then
                    Form_Glowna.tabela.Item(12, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapLeftMm
                    Form_Glowna.tabela.Item(13, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapRightMm
                    Form_Glowna.tabela.Item(14, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapBottomMm
                    Form_Glowna.tabela.Item(15, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapTopMm
                End If
                If SettingsExporter.PageRotation = 180 Then
                    Form_Glowna.tabela.Item(12, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapRightMm
                    Form_Glowna.tabela.Item(13, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapLeftMm
                    Form_Glowna.tabela.Item(14, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapTopMm
                    Form_Glowna.tabela.Item(15, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapBottomMm
                End If
                If SettingsExporter.PageRotation = 90 Then
                    Form_Glowna.tabela.Item(12, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapTopMm
                    Form_Glowna.tabela.Item(13, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapBottomMm
                    Form_Glowna.tabela.Item(14, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapLeftMm
                    Form_Glowna.tabela.Item(15, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapRightMm
                End If
                If SettingsExporter.PageRotation = 270 Then
                    Form_Glowna.tabela.Item(12, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapBottomMm
                    Form_Glowna.tabela.Item(13, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapTopMm
                    Form_Glowna.tabela.Item(14, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapRightMm
                    Form_Glowna.tabela.Item(15, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionState.PageGapLeftMm
                End If
                ' Marks column 16 for this row and stores the rotation as text in column 18.
                Form_Glowna.tabela.Item(16, Form_Glowna.tabela.CurrentRow.Index).Value = ChrW(10004)
                Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value = SettingsExporter.PageRotation.ToString
            Else
                ' Builds the message from resource strings, the page number (via Val) and the file
                ' name only, joined with ChrW(160) separators.
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtProgram_nie_moze_wyswietlic_strony + ChrW(160) + CStr(Val(Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value)) + ChrW(160) + My.Resources.ResourceStrings.txtStrony_z_pliku + ChrW(160) + Path.GetFileName(CStr(Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value)) + ChrW(160) + My.Resources.ResourceStrings.txtSprawdz_plik, My.Resources.ResourceStrings.txtBlad, ChrW(160), "", "", "!"c, False)
                ' Closes the preview document, sets blad and closes the form. Exit Sub then skips
                ' every later step.
                PdfDocumentPrev.Close()
                blad = True
                Me.Close()
                Exit Sub
            End If
            ' Clears the current page's annotations before netto_prev is added again below, so
            ' repeated clicks do not stack copies.
            PdfDocumentPrev.Pages(Viewer.PageNumber).Annotations.Clear()
            Viewer.Visible = True
        Catch ex As Exception
            ' An exception anywhere in measuring or writing the grid ends the same way as a failed
            ' measurement.
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtProgram_nie_moze_wyswietlic_strony + ChrW(160) + CStr(Val(Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value)) + ChrW(160) + My.Resources.ResourceStrings.txtStrony_z_pliku + ChrW(160) + Path.GetFileName(CStr(Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value)) + ChrW(160) + My.Resources.ResourceStrings.txtSprawdz_plik, My.Resources.ResourceStrings.txtBlad, ChrW(160), "", "", "!"c, False)
            PdfDocumentPrev.Close()
            blad = True
            Me.Close()
            Exit Sub
        End Try
        ' This line is reached only on success, because both failure paths exit above.
        Cursor.Current = Cursors.Default
        ' blad is a form field, so a value set before this call also hides the form here.
        If blad = True Then Me.Hide() : Exit Sub
        btn_Szer.Checked = True
        ' zamiana stays False while the controls below are assigned and is set back to True once
        ' all six hold the row's values.
        PDFprev_Wczytany = False : zamiana = False
        ' The mapping is not in column order. Column 14 goes to NUD_Crop_Vng and column 15 to
        ' NUD_Crop_Vnd.
        NUD_Crop_Hnl.Value = CSng(Form_Glowna.tabela.Item(12, Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_Crop_Hnp.Value = CSng(Form_Glowna.tabela.Item(13, Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_Crop_Vnd.Value = CSng(Form_Glowna.tabela.Item(15, Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_Crop_Vng.Value = CSng(Form_Glowna.tabela.Item(14, Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_HNetto.Value = CSng(Form_Glowna.tabela.Item(3, Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_VNetto.Value = CSng(Form_Glowna.tabela.Item(4, Form_Glowna.tabela.CurrentRow.Index).Value)
        zamiana = True

        ' Page size is read from the viewer's current page of PdfDocumentPrev, not from
        ' SettingsExporter.
        _pageHeight = PdfDocumentPrev.Pages(Viewer.PageNumber).Height : _pageWidth = PdfDocumentPrev.Pages(Viewer.PageNumber).Width

        PdfDocumentPrev.Pages(Viewer.PageNumber).Annotations.Add(netto_prev)
        Dim AnnotationsView As New PDFAnnotationsView
        AnnotationsView.SelectedAnnotation = netto_prev
        Viewer.WorkMode = CType(3, UserInteractiveWorkMode)
        ' The loaded flag is set only after netto_prev is on the page, just before RysujCropPDF
        ' draws the crop.
        PDFprev_Wczytany = True
        RysujCropPDF()
    End Sub

End Class
End Namespace
