' Lets the user lay pages from up to five extra files over a page of a base file and save the
' result as a new PDF. RefreshFileEntry runs when a page spinner for slot 1 to 5 changes: it loads
' that page, stores its size (swapped for quarter turns) and redraws a coloured highlight
' annotation for the slot on the viewer's current page. MergeAndOpenPdf then builds one DynamicPDF
' page sized from slot 0, imports slot 0's page at the origin and places each filled slot's page
' at its annotation's display rectangle with its stored rotation. The per-slot arrays indexed 0 to
' 5 are the state both methods share, so the merge relies on RefreshFileEntry having created an
' annotation for every filled slot.
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Dodatkowe_Wypelniacz
    Inherits DevComponents.DotNetBar.Office2007Form




    Private Sub RefreshFileEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_Filepage5.ValueChanged, nud_Filepage1.ValueChanged, nud_Filepage2.ValueChanged, nud_Filepage3.ValueChanged, nud_Filepage4.ValueChanged

        Dim x As Integer
        ' The slot index is the last character of the sender's name, so nud_Filepage3 gives 3.
        x = Val(Strings.Right(sender.name, 1))

        If Nazwa_plikow(x) <> "" Then
            ' Work continues only when the conversion returns a non-empty string.
            If ImpositionState.ConvertSourceToPdf(Nazwa_plikow(x), CInt(_filePageSpinners(x).Value)) <> "" Then

                _fileNameLabels(x).Text = SettingsExporter.Abbreviate(IO.Path.GetFileName(Nazwa_plikow(x)), 28)

                ' For 90 or 270 degrees width and height are swapped: a 595 by 842 crop box gives
                ' width 842 and height 595.
                If SettingsExporter.PageRotation = 0 Or SettingsExporter.PageRotation = 180 Then
                    _pageWidths(x) = (SettingsExporter.CurrentPage.CropBox.Width)
                    _pageHeights(x) = (SettingsExporter.CurrentPage.CropBox.Height)
                Else
                    _pageWidths(x) = (SettingsExporter.CurrentPage.CropBox.Height)
                    _pageHeights(x) = (SettingsExporter.CurrentPage.CropBox.Width)
                End If
                If x > 0 Then
                    _pageRotations(x) = SettingsExporter.PageRotation
                    RadialMenu1.Symbol = SettingsExporter.PageRotation
                    ' Removes the slot's previous highlight before a new one is made; any failure
                    ' here is ignored so the first pass for a slot can proceed.
                    Try
                        PdfDocument1.Pages(Viewer.PageNumber).Annotations.Remove(_highlightAnnotations(x))
                    Catch ex As Exception
                    End Try
                    _highlightAnnotations(x) = New O2S.Components.PDFView4NET.Annotations.PDFHighlightAnnotation With {.Color = New O2S.Components.PDFView4NET.Graphics.PDFRgbColor(_highlightColors(x))}
                    ' The rectangle starts at the slot's stored lower-left point and spans the
                    ' page size, for example a point of 50,60 with a size of 200 by 300 gives
                    ' 50,60 to 250,360.
                    _highlightAnnotations(x).PDFRectangle = New O2S.Components.PDFView4NET.PDFRectangle(_annotationX(x), _annotationY(x), _annotationX(x) + _pageWidths(x), _annotationY(x) + _pageHeights(x))
                    ' Size and position are read back from the rectangle so the stored values
                    ' match what the annotation reports.
                    _pageWidths(x) = _highlightAnnotations(x).PDFRectangle.Width()
                    _pageHeights(x) = _highlightAnnotations(x).PDFRectangle.Height()
                    _annotationX(x) = _highlightAnnotations(x).PDFRectangle.LLX()
                    _annotationY(x) = _highlightAnnotations(x).PDFRectangle.LLY()
                    ' These are the sizes the merge later gives each imported page.
                    _widthTexts(x) = (_pageWidths(x))
                    _heightTexts(x) = (_pageHeights(x))
                    CType(_highlightAnnotations(x), O2S.Components.PDFView4NET.Annotations.PDFAnnotation).Color = New O2S.Components.PDFView4NET.Graphics.PDFRgbColor(_highlightColors(x))
                    PdfDocument1.Pages(Viewer.PageNumber).Annotations.Add(_highlightAnnotations(x))
                End If
            End If
        End If

    End Sub

    Private Sub MergeAndOpenPdf(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Wykonaj.Click

        Dim Markup As New ceTe.DynamicPDF.Document


        ' The output page takes slot 0's stored size.
        Dim oPage As New ceTe.DynamicPDF.Page(_pageWidths(0), _pageHeights(0), 0)


        ' Lets pending UI events run before the abort flag is checked.
        Application.DoEvents()

        If _abortWarningPending = True Then
            ' OK abandons the merge; any other answer clears the flag and continues.
            If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                Exit Sub
            Else
                _abortWarningPending = False
            End If
        End If

        ' Runs before the trim box is read from SettingsExporter.CurrentPage below.
        SettingsExporter.TryMeasureFilePage(Nazwa_plikow(0), CInt(nud_Filepage0.Value), False)

        Dim importedPage0 As New ceTe.DynamicPDF.Merger.ImportedPageArea(Me.Nazwa_plikow(0), CInt(Me.nud_Filepage0.Value), 0, 0, 1)

        ' Margins are zeroed so nothing is inset from the page edge.
        Dim offsetToNextPage As New ceTe.DynamicPDF.ExtendedPageDimensions(oPage.Dimensions.Edge, oPage.Dimensions.Body)
        offsetToNextPage.TopMargin = 0
        offsetToNextPage.BottomMargin = 0
        offsetToNextPage.LeftMargin = 0
        offsetToNextPage.RightMargin = 0

        With offsetToNextPage
            ' operacje na wszystkich jednoczesnie
            offsetToNextPage.TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
            offsetToNextPage.TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height

            ' -----
            offsetToNextPage.TrimBox.Top = ImpositionState.PageGapTop
            offsetToNextPage.TrimBox.Bottom = offsetToNextPage.TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height

            offsetToNextPage.TrimBox.Left = ImpositionState.PageGapLeft
            offsetToNextPage.TrimBox.Right = offsetToNextPage.TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width
            ' -----
        End With

        oPage.Dimensions = offsetToNextPage


        oPage.Elements.Add(importedPage0)

        oPage.Rotate = 0

        Dim gh1 As Integer = 0

        ' Empty slots are skipped, and a slot whose rotation is not 0, 90, 180 or 270 is never
        ' added to the page.
        For gh1 = 1 To 5
            If Me.Nazwa_plikow(gh1) <> "" Then

                ' Each page starts at the left and top of its annotation's display rectangle, at
                ' scale 1.
                Dim importedPageB As New ceTe.DynamicPDF.Merger.ImportedPageArea(Me.Nazwa_plikow(gh1), CInt(Me._filePageSpinners(gh1).Value), CSng(Me._highlightAnnotations(gh1).DisplayRectangle.Left), CSng(Me._highlightAnnotations(gh1).DisplayRectangle.Top), 1)

                If (Me._pageRotations(gh1)) = 0 Then
                    importedPageB.Width = CSng(_widthTexts(gh1))
                    importedPageB.Height = CSng(_heightTexts(gh1))
                    oPage.Elements.Add(importedPageB)
                    importedPageB.Angle = _pageRotations(gh1)


                End If

                If (Me._pageRotations(gh1)) = 180 Then
                    importedPageB.Width = CSng(Me._widthTexts(gh1))
                    importedPageB.Height = CSng(Me._heightTexts(gh1))
                    oPage.Elements.Add(importedPageB)
                    importedPageB.Angle = _pageRotations(gh1)
                    ' At 180 degrees the anchor moves by the full size: left 100 with width 200
                    ' gives X 300.
                    importedPageB.X = _highlightAnnotations(gh1).DisplayRectangle.Left + importedPageB.Width
                    importedPageB.Y = _highlightAnnotations(gh1).DisplayRectangle.Top + importedPageB.Height


                End If

                If (Me._pageRotations(gh1)) = 90 Then
                    ' At 90 degrees width and height swap, and X moves by the new height, which is
                    ' the slot's original width.
                    importedPageB.Width = Me._heightTexts(gh1)
                    importedPageB.Height = CSng(Me._widthTexts(gh1))

                    oPage.Elements.Add(importedPageB)
                    importedPageB.Angle = _pageRotations(gh1)
                    importedPageB.X = _highlightAnnotations(gh1).DisplayRectangle.Left + importedPageB.Height

                End If

                If (Me._pageRotations(gh1)) = 270 Then
                    importedPageB.Width = _heightTexts(gh1)
                    importedPageB.Height = _widthTexts(gh1)
                    oPage.Elements.Add(importedPageB)
                    importedPageB.Angle = _pageRotations(gh1)
                    ' At 270 degrees only Y moves, by the new width, which is the slot's original
                    ' height.
                    importedPageB.Y = _highlightAnnotations(gh1).DisplayRectangle.Top + importedPageB.Width

                End If


            End If


        Next gh1


        If SettingsExporter.IsMergeEnabled = True Then
            SettingsExporter.DecorateWithSecondaryArea(oPage)
        End If

        Markup.Pages.Add(oPage)

        Markup.Producer = SettingsExporter.ProducerName
        Markup.Creator = SettingsExporter.CreatorName

        ' The output sits beside the base file with this suffix, so plan.pdf becomes
        ' planMarkup.pdf.
        SettingsExporter.OutputFileSuffix = "Markup"


SprawdzCzyPlikJestZajety:

        ' Keeps retrying while preparation fails and the file is not reported locked.
        If Not ImpositionState.TryPrepareOutputFile(IO.Path.GetDirectoryName(Me.Nazwa_plikow(0)) & "\" & IO.Path.GetFileNameWithoutExtension(Me.Nazwa_plikow(0)) & SettingsExporter.OutputFileSuffix & ".pdf") Then
            If ImpositionState.IsOutputFileLocked = False Then
                GoTo SprawdzCzyPlikJestZajety
            End If
        End If


        ' A locked output file skips saving; otherwise the file is saved and both its folder and
        ' the file itself are opened.
        If ImpositionState.IsOutputFileLocked = False Then

            SettingsExporter.SaveDocument(Markup, IO.Path.GetDirectoryName(Me.Nazwa_plikow(0)) & "\" & IO.Path.GetFileNameWithoutExtension(Me.Nazwa_plikow(0)) & SettingsExporter.OutputFileSuffix & ".pdf", False)
            Process.Start(IO.Path.GetDirectoryName(Me.Nazwa_plikow(0)))
            Process.Start(IO.Path.GetDirectoryName(Me.Nazwa_plikow(0)) & "\" & IO.Path.GetFileNameWithoutExtension(Me.Nazwa_plikow(0)) & SettingsExporter.OutputFileSuffix & ".pdf")

            Me.Refresh()

        End If

    End Sub

End Class
End Namespace
