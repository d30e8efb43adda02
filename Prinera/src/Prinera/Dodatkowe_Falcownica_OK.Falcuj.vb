' Builds a new PDF from the current source file, one output page per source page: each page is
' copied onto a sheet sized to its crop box, and its trim box is moved inward by the
' ImpositionState page gaps. For the scheme picked in ListaSchematow, configured vertical and
' horizontal marks are drawn in those gap areas on all, odd or even pages. The loop reads
' SettingsExporter.CurrentPage right after TryMeasureDocumentPage sets it, so those two calls must
' stay in that order. When the loop finishes, the document is saved next to the source and opened.
Imports System.Globalization
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Cancelling the event stops the viewer from showing its context menu.
    ''' </summary>
    Private Sub CancelContextMenuShowing(sender As Object, e As ceTe.DynamicPDF.Viewer.ContextMenuShowingEventArgs) Handles Viewer.ContextMenuShowing
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Runs the whole job on the UI thread, one source page at a time, and updates the CP progress
    ''' bar after each page.
    ''' </summary>
    Public Sub Falcuj() Handles Button_Falcuj.Click

        _cancelRequested = False

        CP.Visible = True
        CP.Value = 1
        CP.Maximum = CInt(ImpositionState.SourcePageCountText)

        Dim outputDocument As New ceTe.DynamicPDF.Document

        Dim file As String
        Dim pic As Integer

        CP.Maximum = CInt(ImpositionState.SourcePageCountText)
        For n As Integer = 1 To CInt(ImpositionState.SourcePageCountText)
            ' Pumping messages keeps the form responsive, and lets a handler set _cancelRequested
            ' between pages.
            System.Windows.Forms.Application.DoEvents()

            If _cancelRequested = True Then

                ' Confirming returns at once, so nothing is saved. Declining clears the flag and
                ' the loop carries on.
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                    CP.Value = 0
                    CP.Visible = False
                    Exit Sub
                Else
                    _cancelRequested = False
                End If

            End If

            file = _currentFilePath
            pic = n


            'create a new page
            SettingsExporter.TryMeasureDocumentPage(New ceTe.DynamicPDF.Merger.PdfDocument(_currentFilePath), pic, True)

            ' The output sheet takes the crop box size of the page that TryMeasureDocumentPage has
            ' just measured.
            Dim W As Single = SettingsExporter.CurrentPage.CropBox.Width
            Dim H As Single = SettingsExporter.CurrentPage.CropBox.Height

            _currentPage = New ceTe.DynamicPDF.Page(W, H, 0)

            'import the page from the PDF file to the page
            Dim importedpage As New ceTe.DynamicPDF.Merger.ImportedPageArea(file, pic, 0, 0, 1)

            ' The new dimensions copy the sheet's edge and body, and all four margins are set to
            ' zero, so that the trim box values below apply from the sheet edge.
            Dim PD As ceTe.DynamicPDF.PageDimensions = _currentPage.Dimensions
            Dim EP As New ExtendedPageDimensions(DirectCast(PD, AreaDimensions).Edge, DirectCast(PD, AreaDimensions).Body)
            DirectCast(EP, AreaDimensions).TopMargin = 0
            DirectCast(EP, AreaDimensions).BottomMargin = 0
            DirectCast(EP, AreaDimensions).LeftMargin = 0
            DirectCast(EP, AreaDimensions).RightMargin = 0


            With EP
                'Trimbox - Wymiary po obcięciu zadruku
                .TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                .TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                ' The trim box is shifted by the mark areas. For example, a trim width of 210 with
                ' PageGapLeft 10 gives Left 10 and Right 220.
                .TrimBox.Top = ImpositionState.PageGapTop
                .TrimBox.Bottom = .TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height

                .TrimBox.Left = ImpositionState.PageGapLeft
                .TrimBox.Right = .TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width
            End With

            _currentPage.Dimensions = EP

            importedpage.Angle = 0

            _currentPage.Elements.Add(importedpage)

            ' The scheme's setting, read at the selected index, decides whether this page gets
            ' marks: one value marks every page, one marks odd pages and one marks even pages. For
            ' example, n = 3 gives 3 Mod 2 = 1, so it matches the odd case only.
            Dim OkWstawiac As Boolean = False
            If ConfigXml.GetElementsByTagName(StringTable.StringTable.LookupString(69546))(ListaSchematow.SelectedIndex).InnerText = StringTable.StringTable.LookupString(45980) Then OkWstawiac = True
            If ConfigXml.GetElementsByTagName(StringTable.StringTable.LookupString(69546))(ListaSchematow.SelectedIndex).InnerText = StringTable.StringTable.LookupString(69590) And n Mod 2 = 1 Then OkWstawiac = True
            If ConfigXml.GetElementsByTagName(StringTable.StringTable.LookupString(69546))(ListaSchematow.SelectedIndex).InnerText = StringTable.StringTable.LookupString(69604) And n Mod 2 = 0 Then OkWstawiac = True

            If OkWstawiac = True Then


                ' Six numbered position slots are read for vertical marks. A position of zero or
                ' less leaves its slot unused. ZX is passed as the line width and ZY as the extra
                ' length past the gap.
                For i As Integer = 0 To 5

                    Dim POZ As Single = Single.Parse(ConfigXml.GetElementsByTagName(StringTable.StringTable.LookupString(69618) & (i + 1))(ListaSchematow.SelectedIndex).InnerText.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                    Dim ZX As Single = Single.Parse(ConfigXml.GetElementsByTagName(StringTable.StringTable.LookupString(68884))(ListaSchematow.SelectedIndex).InnerText.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                    Dim ZY As Single = Single.Parse(ConfigXml.GetElementsByTagName(StringTable.StringTable.LookupString(68836))(ListaSchematow.SelectedIndex).InnerText.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                    ' The top mark runs from y = 0 to PageGapTop + ZY, so with a gap of 20 and ZY
                    ' of 5 it ends at 25.
                    If POZ > 0 Then
                        ' Adding PageGapLeft measures POZ from the trim box left edge.
                        ' For example, POZ 100 with offset 10 gives x = 110.
                        _currentPage.Elements.Add(New Line(POZ + ImpositionState.PageGapLeft, 0, POZ + ImpositionState.PageGapLeft, ImpositionState.PageGapTop + ZY, ZX, _lineColor))
                        ' The bottom mark mirrors the top one, starting at the sheet's bottom edge
                        ' and running up past PageGapBottom by ZY.
                        _currentPage.Elements.Add(New Line(POZ + ImpositionState.PageGapLeft, PD.Edge.Height, POZ + ImpositionState.PageGapLeft, PD.Edge.Height - ImpositionState.PageGapBottom - ZY, ZX, _lineColor))
                    End If
                Next


                ' The same six-slot pattern is used for horizontal marks, read from a second
                ' numbered setting.
                For i As Integer = 0 To 5

                    Dim POZ As Single = Single.Parse(ConfigXml.GetElementsByTagName(StringTable.StringTable.LookupString(69626) & (i + 1))(ListaSchematow.SelectedIndex).InnerText.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                    Dim ZX As Single = Single.Parse(ConfigXml.GetElementsByTagName(StringTable.StringTable.LookupString(68884))(ListaSchematow.SelectedIndex).InnerText.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                    Dim ZY As Single = Single.Parse(ConfigXml.GetElementsByTagName(StringTable.StringTable.LookupString(68836))(ListaSchematow.SelectedIndex).InnerText.Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), CultureInfo.InvariantCulture)
                    If POZ > 0 Then
                        ' Horizontal marks run inward from the left and right sheet edges at y =
                        ' POZ + PageGapTop.
                        _currentPage.Elements.Add(New Line(0, POZ + ImpositionState.PageGapTop, ImpositionState.PageGapLeft + ZY, POZ + ImpositionState.PageGapTop, ZX, _lineColor))
                        ' The right mark ends at the sheet edge. With a width of 600, PageGapRight
                        ' of 20 and ZY of 5, it runs from 575 to 600.
                        _currentPage.Elements.Add(New Line(PD.Edge.Width - ImpositionState.PageGapRight - ZY, POZ + ImpositionState.PageGapTop, PD.Edge.Width, POZ + ImpositionState.PageGapTop, ZX, _lineColor))
                    End If
                Next


            End If

            ' The secondary area is added before the page joins the document, so it is part of the
            ' saved page.
            If SettingsExporter.IsMergeEnabled Then
                SettingsExporter.DecorateWithSecondaryArea(_currentPage)
            End If
            'add the page to the document
            outputDocument.Pages.Add(_currentPage)
            CP.Value = CP.Value + 1
        Next

        Me.Refresh()

        ' The output path is the source directory, followed by a string-table part, the source
        ' name, OutputFileSuffix and another string-table part. The optimisation checkbox value is
        ' passed through to the save.
        SettingsExporter.SaveDocument(outputDocument, System.IO.Path.GetDirectoryName(_currentFilePath) + StringTable.StringTable.LookupString(43462) + System.IO.Path.GetFileNameWithoutExtension(_currentFilePath) + SettingsExporter.OutputFileSuffix + StringTable.StringTable.LookupString(43468), ChB_Optymalizacja.Value)

        System.Windows.Forms.Cursor.Current = Cursors.Default
        CP.Visible = False
        CP.Value = 0

        System.Windows.Forms.Cursor.Current = Cursors.Default

        Try
            ' This is the same path that was just saved. Any error while launching it is caught
            ' and ignored.
            Process.Start(System.IO.Path.GetDirectoryName(_currentFilePath) + StringTable.StringTable.LookupString(43462) + System.IO.Path.GetFileNameWithoutExtension(_currentFilePath) + SettingsExporter.OutputFileSuffix + StringTable.StringTable.LookupString(43468))
        Catch ex As Exception

        End Try

        Me.Refresh()

    End Sub

End Class
End Namespace
