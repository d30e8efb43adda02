' Reads the geometry of one PDF page through the DynamicPDF Merger library and stores it in shared
' module state for later imposition work. Both functions take the same path: record the source
' page count and rotation, copy the page's media, bleed, trim and crop box edges into CurrentPage,
' then derive the trimmed size and the four trim-to-crop gaps in ImpositionState, scaled by
' ScaleFactor and rounded to five decimals. TryMeasureDocumentPage measures a document that is
' already open, while TryMeasureFilePage opens the file itself. After a False result, some of that
' shared state may already hold the new page's values.
Imports System.IO
Imports App.Geometry
Imports System.Math
Namespace SettingsExport
Partial Module SettingsExporter

#Region "PDF"
    ''' <summary>
    ''' Measures one page of an open document into CurrentPage, PageRotation and ImpositionState. It
    ''' returns True only when every step succeeds and the crop box has positive width and height.
    ''' </summary>
    Public Function TryMeasureDocumentPage(ByVal document As ceTe.DynamicPDF.Merger.PdfDocument, ByVal pageNumber As Integer, ByVal showErrorMessage As Boolean) As Boolean
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            ' Set before any box is read, so the page count is already updated even when both
            ' measuring attempts fail.
            ImpositionState.SourcePageCountText = document.Pages.Count
            Dim importedPage As New ceTe.DynamicPDF.Merger.ImportedPage(document.GetPage(pageNumber))
            PageRotation = (New ceTe.DynamicPDF.Merger.ImportedPage(document.GetPage(pageNumber))).Rotate
            Dim bounds As ceTe.DynamicPDF.AutoPageDimensions = importedPage.Dimensions
            ' Rebuilds the page dimensions from the imported page's five boxes. The margins are
            ' then zeroed so that only the box edges shape the stored page.
            Dim dimensions As New ceTe.DynamicPDF.ExtendedPageDimensions(bounds.MediaBox, bounds.CropBox, bounds.BleedBox, bounds.TrimBox, bounds.ArtBox)
            dimensions.TopMargin = 0
            dimensions.BottomMargin = 0
            dimensions.LeftMargin = 0
            dimensions.RightMargin = 0
            CurrentPage = dimensions
            ' Each box edge is copied explicitly from the imported page, so CurrentPage keeps the
            ' source's own coordinates for all four boxes.
            CurrentPage.MediaBox.Left = importedPage.Dimensions.MediaBox.Left
            CurrentPage.MediaBox.Right = importedPage.Dimensions.MediaBox.Right
            CurrentPage.MediaBox.Top = importedPage.Dimensions.MediaBox.Top
            CurrentPage.MediaBox.Bottom = importedPage.Dimensions.MediaBox.Bottom

            CurrentPage.BleedBox.Left = importedPage.Dimensions.BleedBox.Left
            CurrentPage.BleedBox.Right = importedPage.Dimensions.BleedBox.Right
            CurrentPage.BleedBox.Top = importedPage.Dimensions.BleedBox.Top
            CurrentPage.BleedBox.Bottom = importedPage.Dimensions.BleedBox.Bottom

            CurrentPage.TrimBox.Left = importedPage.Dimensions.TrimBox.Left
            CurrentPage.TrimBox.Right = importedPage.Dimensions.TrimBox.Right
            CurrentPage.TrimBox.Top = importedPage.Dimensions.TrimBox.Top
            CurrentPage.TrimBox.Bottom = importedPage.Dimensions.TrimBox.Bottom

            CurrentPage.CropBox.Left = importedPage.Dimensions.CropBox.Left
            CurrentPage.CropBox.Right = importedPage.Dimensions.CropBox.Right
            CurrentPage.CropBox.Top = importedPage.Dimensions.CropBox.Top
            CurrentPage.CropBox.Bottom = importedPage.Dimensions.CropBox.Bottom
        Catch ex As Exception
            ' The second attempt builds the dimensions from plain width and height sizes rather
            ' than from the library's box objects.
            Try
                Dim fallbackPage As New ceTe.DynamicPDF.Merger.ImportedPage(document.GetPage(pageNumber))
                PageRotation = fallbackPage.Rotate
                ' These are sizes only, built from the page and box widths and heights. The edge
                ' assignments below then set the actual coordinates of every box.
                CurrentPage = New ceTe.DynamicPDF.ExtendedPageDimensions(New ceTe.DynamicPDF.Dimensions(fallbackPage.Dimensions.Width, fallbackPage.Dimensions.Height), New ceTe.DynamicPDF.Dimensions(fallbackPage.Dimensions.BleedBox.Width + 1, fallbackPage.Dimensions.BleedBox.Height + 1), New ceTe.DynamicPDF.Dimensions(fallbackPage.Dimensions.TrimBox.Width, fallbackPage.Dimensions.TrimBox.Height), New ceTe.DynamicPDF.Dimensions(fallbackPage.Dimensions.Width, fallbackPage.Dimensions.Height))

                CurrentPage.MediaBox.Left = fallbackPage.Dimensions.MediaBox.Left
                CurrentPage.MediaBox.Right = fallbackPage.Dimensions.MediaBox.Right
                CurrentPage.MediaBox.Top = fallbackPage.Dimensions.MediaBox.Top
                CurrentPage.MediaBox.Bottom = fallbackPage.Dimensions.MediaBox.Bottom

                CurrentPage.BleedBox.Left = fallbackPage.Dimensions.BleedBox.Left
                CurrentPage.BleedBox.Right = fallbackPage.Dimensions.BleedBox.Right
                CurrentPage.BleedBox.Top = fallbackPage.Dimensions.BleedBox.Top
                CurrentPage.BleedBox.Bottom = fallbackPage.Dimensions.BleedBox.Bottom

                CurrentPage.TrimBox.Left = fallbackPage.Dimensions.TrimBox.Left
                CurrentPage.TrimBox.Right = fallbackPage.Dimensions.TrimBox.Right
                CurrentPage.TrimBox.Top = fallbackPage.Dimensions.TrimBox.Top
                CurrentPage.TrimBox.Bottom = fallbackPage.Dimensions.TrimBox.Bottom

                CurrentPage.CropBox.Left = fallbackPage.Dimensions.CropBox.Left
                CurrentPage.CropBox.Right = fallbackPage.Dimensions.CropBox.Right
                CurrentPage.CropBox.Top = fallbackPage.Dimensions.CropBox.Top
                CurrentPage.CropBox.Bottom = fallbackPage.Dimensions.CropBox.Bottom
            Catch exx As Exception
                ' The dialog appears only when the caller asks for it and ErrorLevelSetting is not
                ' 2. The method returns False either way.
                If showErrorMessage = True AndAlso ErrorLevelSetting <> 2 Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtStrona & " " & pageNumber & ". " & My.Resources.ResourceStrings.txtProgram_nie_moze_ustalic_rozmiaru, My.Resources.ResourceStrings.txtKomunikat, "!", "", "", "!"c, False)
                End If
                ' Returning here skips the trim and gap calculation, so ImpositionState keeps the
                ' previous page's trim and gap values.
                Return False
            End Try
        End Try
        ' The trim size is stored in the library's units multiplied by ScaleFactor. Math.Round
        ' keeps five decimals.
        ImpositionState.TrimWidthMm = Round(CurrentPage.TrimBox.Width * ScaleFactor, 5)
        ImpositionState.TrimHeightMm = Round(CurrentPage.TrimBox.Height * ScaleFactor, 5)

        ' The left gap is the trim box's left edge minus the crop box's left edge. For example,
        ' TrimBox.Left 20 and CropBox.Left 0 give 20.
        ImpositionState.PageGapLeft = CurrentPage.TrimBox.Left - CurrentPage.CropBox.Left
        ' The right gap is whatever width remains after the trim width and the left gap. For
        ' example, crop width 600, trim width 560 and left gap 20 give 600 - 560 - 20 = 20.
        ImpositionState.PageGapRight = CurrentPage.CropBox.Width - CurrentPage.TrimBox.Width - ImpositionState.PageGapLeft
        ' The bottom gap is the crop bottom minus the trim bottom. For example, 792 - 780 = 12.
        ' The top gap then takes the remaining height: crop height 792, trim height 760 and bottom
        ' gap 12 give 792 - 760 - 12 = 20.
        ImpositionState.PageGapBottom = CurrentPage.CropBox.Bottom - CurrentPage.TrimBox.Bottom
        ImpositionState.PageGapTop = CurrentPage.CropBox.Height - CurrentPage.TrimBox.Height - ImpositionState.PageGapBottom

        ' The gaps above stay in unscaled units. These four copies are scaled by ScaleFactor and
        ' rounded to five decimals, like the trim size.
        ImpositionState.PageGapLeftMm = Round(ImpositionState.PageGapLeft * ScaleFactor, 5)
        ImpositionState.PageGapRightMm = Round((ImpositionState.PageGapRight * ScaleFactor), 5)
        ImpositionState.PageGapBottomMm = Round((ImpositionState.PageGapBottom * ScaleFactor), 5)
        ImpositionState.PageGapTopMm = Round((ImpositionState.PageGapTop * ScaleFactor), 5)


        ' A crop box with zero or negative width or height makes the call fail, although
        ' CurrentPage and ImpositionState have already been updated by then.
        If CurrentPage.CropBox.Width > 0 And CurrentPage.CropBox.Height > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' This is the same measurement as TryMeasureDocumentPage, but it opens the PDF from a path
    ''' first. The message on failure also names the file.
    ''' </summary>
    Public Function TryMeasureFilePage(ByVal jobFile As String,
                               ByVal jobPage As Integer,
                               ByVal showErrorMSG As Boolean) As Boolean

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim m_mpdf As ceTe.DynamicPDF.Merger.PdfDocument

        Try
            ' If opening the file throws, one more attempt is made with a fixed password. If that
            ' also throws, control goes to the outer Catch.
            Try
                m_mpdf = New ceTe.DynamicPDF.Merger.PdfDocument(jobFile)
            Catch ex As Exception
                m_mpdf = New ceTe.DynamicPDF.Merger.PdfDocument(jobFile, "<pdf-password>")
            End Try

            ' As in the document overload, the page count is stored before the page itself is
            ' read.
            ImpositionState.SourcePageCountText = m_mpdf.Pages.Count

            Dim iPage As New ceTe.DynamicPDF.Merger.ImportedPage(m_mpdf.GetPage(jobPage))
            ' Rotation is read from a second ImportedPage of the same page number, while all box
            ' values come from iPage.
            PageRotation = (New ceTe.DynamicPDF.Merger.ImportedPage(m_mpdf.GetPage(jobPage))).Rotate


            Dim bounds As ceTe.DynamicPDF.AutoPageDimensions = iPage.Dimensions
            Dim dimensions As New ceTe.DynamicPDF.ExtendedPageDimensions(bounds.MediaBox, bounds.CropBox, bounds.BleedBox, bounds.TrimBox, bounds.ArtBox)


            dimensions.TopMargin = 0
            dimensions.BottomMargin = 0
            dimensions.LeftMargin = 0
            dimensions.RightMargin = 0
            CurrentPage = dimensions
            CurrentPage.MediaBox.Left = iPage.Dimensions.MediaBox.Left
            CurrentPage.MediaBox.Right = iPage.Dimensions.MediaBox.Right
            CurrentPage.MediaBox.Top = iPage.Dimensions.MediaBox.Top
            CurrentPage.MediaBox.Bottom = iPage.Dimensions.MediaBox.Bottom

            CurrentPage.BleedBox.Left = iPage.Dimensions.BleedBox.Left
            CurrentPage.BleedBox.Right = iPage.Dimensions.BleedBox.Right
            CurrentPage.BleedBox.Top = iPage.Dimensions.BleedBox.Top
            CurrentPage.BleedBox.Bottom = iPage.Dimensions.BleedBox.Bottom

            CurrentPage.TrimBox.Left = iPage.Dimensions.TrimBox.Left
            CurrentPage.TrimBox.Right = iPage.Dimensions.TrimBox.Right
            CurrentPage.TrimBox.Top = iPage.Dimensions.TrimBox.Top
            CurrentPage.TrimBox.Bottom = iPage.Dimensions.TrimBox.Bottom

            CurrentPage.CropBox.Left = iPage.Dimensions.CropBox.Left
            CurrentPage.CropBox.Right = iPage.Dimensions.CropBox.Right
            CurrentPage.CropBox.Top = iPage.Dimensions.CropBox.Top
            CurrentPage.CropBox.Bottom = iPage.Dimensions.CropBox.Bottom
        Catch ex As Exception
            ' The fallback builds the page straight from the file path and page number, without
            ' the PdfDocument. It is therefore tried even when neither open attempt succeeded.
            Try
                Dim Dim1 As New ceTe.DynamicPDF.Merger.ImportedPage(jobFile, jobPage)
                PageRotation = Dim1.Rotate

                ' The sizes passed to this constructor are overwritten edge by edge just below.
                ' This gives the same box coordinates the primary path would store.
                CurrentPage = New ceTe.DynamicPDF.ExtendedPageDimensions(New ceTe.DynamicPDF.Dimensions(Dim1.Dimensions.Width, Dim1.Dimensions.Height), New ceTe.DynamicPDF.Dimensions(Dim1.Dimensions.BleedBox.Width + 1, Dim1.Dimensions.BleedBox.Height + 1), New ceTe.DynamicPDF.Dimensions(Dim1.Dimensions.TrimBox.Width, Dim1.Dimensions.TrimBox.Height), New ceTe.DynamicPDF.Dimensions(Dim1.Dimensions.Width, Dim1.Dimensions.Height))


                CurrentPage.MediaBox.Left = Dim1.Dimensions.MediaBox.Left
                CurrentPage.MediaBox.Right = Dim1.Dimensions.MediaBox.Right
                CurrentPage.MediaBox.Top = Dim1.Dimensions.MediaBox.Top
                CurrentPage.MediaBox.Bottom = Dim1.Dimensions.MediaBox.Bottom

                CurrentPage.BleedBox.Left = Dim1.Dimensions.BleedBox.Left
                CurrentPage.BleedBox.Right = Dim1.Dimensions.BleedBox.Right
                CurrentPage.BleedBox.Top = Dim1.Dimensions.BleedBox.Top
                CurrentPage.BleedBox.Bottom = Dim1.Dimensions.BleedBox.Bottom

                CurrentPage.TrimBox.Left = Dim1.Dimensions.TrimBox.Left
                CurrentPage.TrimBox.Right = Dim1.Dimensions.TrimBox.Right
                CurrentPage.TrimBox.Top = Dim1.Dimensions.TrimBox.Top
                CurrentPage.TrimBox.Bottom = Dim1.Dimensions.TrimBox.Bottom

                CurrentPage.CropBox.Left = Dim1.Dimensions.CropBox.Left
                CurrentPage.CropBox.Right = Dim1.Dimensions.CropBox.Right
                CurrentPage.CropBox.Top = Dim1.Dimensions.CropBox.Top
                CurrentPage.CropBox.Bottom = Dim1.Dimensions.CropBox.Bottom
            Catch ex2 As Exception
                ' The message joins resource strings, the page number, string 46014 from
                ' StringTable and the file name without its folder.
                If showErrorMSG = True AndAlso ErrorLevelSetting <> 2 Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtStrona & " " & jobPage & StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtPlik & " " & Path.GetFileName(jobFile) & ". " & My.Resources.ResourceStrings.txtProgram_nie_moze_ustalic_rozmiaru,
                          My.Resources.ResourceStrings.txtKomunikat, "!",
                          "", "", "!"c, False)
                End If

                ' On this path the trim and gap fields in ImpositionState are left untouched.
                Return False
            End Try
        End Try


        ' From here on the steps repeat TryMeasureDocumentPage: trim size, unscaled gaps, then
        ' scaled gaps, all in the same order.
        ImpositionState.TrimWidthMm = Round(CurrentPage.TrimBox.Width * ScaleFactor, 5)
        ImpositionState.TrimHeightMm = Round(CurrentPage.TrimBox.Height * ScaleFactor, 5)

        ' Each gap depends on the one before it: right depends on left and top depends on bottom.
        ' Reordering these lines would use stale values.
        ImpositionState.PageGapLeft = CurrentPage.TrimBox.Left - CurrentPage.CropBox.Left
        ImpositionState.PageGapRight = CurrentPage.CropBox.Width - CurrentPage.TrimBox.Width - ImpositionState.PageGapLeft
        ImpositionState.PageGapBottom = CurrentPage.CropBox.Bottom - CurrentPage.TrimBox.Bottom
        ImpositionState.PageGapTop = CurrentPage.CropBox.Height - CurrentPage.TrimBox.Height - ImpositionState.PageGapBottom

        ImpositionState.PageGapLeftMm = Round(ImpositionState.PageGapLeft * ScaleFactor, 5)
        ImpositionState.PageGapRightMm = Round((ImpositionState.PageGapRight * ScaleFactor), 5)
        ImpositionState.PageGapBottomMm = Round((ImpositionState.PageGapBottom * ScaleFactor), 5)
        ImpositionState.PageGapTopMm = Round((ImpositionState.PageGapTop * ScaleFactor), 5)


        ' Success needs a crop box of positive width and height. Only that box is checked here.
        If CurrentPage.CropBox.Width > 0 And CurrentPage.CropBox.Height > 0 Then
            Return True
        Else
            Return False
        End If

    End Function



#End Region

End Module
End Namespace
