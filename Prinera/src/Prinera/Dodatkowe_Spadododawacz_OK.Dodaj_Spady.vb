' Builds a new PDF from the document being processed, in which each selected page is enlarged by a
' bleed on each side and the added margins are filled with bands cut from near that page's own
' edges. Unselected pages are copied at their crop-box size without bleed. All distances come from
' the form's numeric controls, scaled by SettingsExporter.UnitScale. Progress is shown on
' SpinnerProgress, and the user can cancel between pages through _cancelRequested. A completed run
' saves the result next to the source with an SPD_ prefix and opens it; a confirmed cancel or any
' page error leaves without saving.
Imports System.IO
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Class Dodatkowe_Spadododawacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    Sub Dodaj_Spady()
        ' The flag is cleared at the start so a cancel request left over from an earlier run or a
        ' failed page does not stop this run.
        _cancelRequested = False
        ' The bleed added to each side of a selected page. A value of zero on a side skips that
        ' side's strip and both corners that touch it.
        Dim SpL As Single = NUD_SpadL.Value * SettingsExporter.UnitScale
        Dim SpP As Single = NUD_SpadP.Value * SettingsExporter.UnitScale
        Dim SpG As Single = NUD_SpadG.Value * SettingsExporter.UnitScale
        Dim SpD As Single = NUD_SpadD.Value * SettingsExporter.UnitScale

        'Spady poza formatem

        Dim SpWL As Single = NUD_SWL.Value * SettingsExporter.UnitScale
        Dim SpWP As Single = NUD_SWP.Value * SettingsExporter.UnitScale
        Dim SpWG As Single = NUD_SWG.Value * SettingsExporter.UnitScale
        Dim SpWD As Single = NUD_SWD.Value * SettingsExporter.UnitScale

        'Odsunięcie Zdjęć od diuecia formatu w znak lustrzane

        Dim OffL As Single = NUD_OWL.Value * SettingsExporter.UnitScale
        Dim OffP As Single = NUD_OWP.Value * SettingsExporter.UnitScale
        Dim OffG As Single = NUD_OWG.Value * SettingsExporter.UnitScale
        Dim OffD As Single = NUD_OWD.Value * SettingsExporter.UnitScale

        ' CInt throws if the page-count text is not an integer, and this happens before any output
        ' is built.
        Dim MaxCount = CInt(ImpositionState.SourcePageCountText)
        SpinnerProgress.Visible = True
        SpinnerProgress.Value = 1
        SpinnerProgress.Maximum = MaxCount

        Dim NewDoc As New ceTe.DynamicPDF.Document()

        ' All pages are read from this one source document. The output always goes into the
        ' separate NewDoc.
        Dim DocNaSpady As New ceTe.DynamicPDF.Merger.PdfDocument(NazwaPDFprzetwarzany)

        For page = 1 To CInt(ImpositionState.SourcePageCountText)
            ' DoEvents lets a click on the form set _cancelRequested while this loop is running on
            ' the UI thread.
            Application.DoEvents()
            If _cancelRequested = True Then
                Dim rsm = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)
                ' A confirmed cancel leaves without saving and throws away every page built so
                ' far. Declining the dialog clears the flag and processing carries on.
                If rsm = DialogResult.OK Then
                    SpinnerProgress.Value = 0
                    SpinnerProgress.Visible = False
                    Exit Sub
                Else
                    _cancelRequested = False
                End If
            End If

            ' _selectedPages is indexed by the 1-based page number. Only pages flagged here get
            ' bleeds.
            If _selectedPages(page) = True Then 'big if
                Try
                    'Zdjęcie strony dokument zaimportowany jest gotowy do działania
                    SettingsExporter.TryMeasureDocumentPage(DocNaSpady, page, True)

                    ' These lines read SettingsExporter.CurrentPage, so the measuring call above
                    ' must run for this page first. The new page is the crop box plus the bleeds,
                    ' e.g. a crop width of 200 with SpL = 5 and SpP = 5 gives 210.
                    Dim PageWidth As Single = SettingsExporter.CurrentPage.CropBox.Width + (SpL + SpP)
                    Dim PageHeight As Single = SettingsExporter.CurrentPage.CropBox.Height + (SpG + SpD)
                    Dim NameOFDoukument = New ceTe.DynamicPDF.Page(PageWidth, PageHeight, 0.0)

                    If SettingsExporter.IsMergeEnabled = True Then
                        SettingsExporter.DecorateWithPrimaryArea(NameOFDoukument)
                    End If

                    Dim ImportedPage = DocNaSpady.GetPage(page)
                    ' The whole original page is placed offset by the left and top bleed, so it
                    ' sits exactly in the middle of the enlarged page.
                    Dim Art4 = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImportedPage, SpL, SpG, 1)

                    ' Elements are drawn in the order they are added. Adding the original first
                    ' lets the bleed strips paint over its edges; otherwise it is added at the end
                    ' so it covers the strips.
                    If SB_SpadyNad.Value = True Then
                        NameOFDoukument.Elements.Add(Art4)
                    End If

                    ' Line (L)
                    If SpL > 0 Then
                        ' The left strip sits at x = 0. The clips keep a band SpWL wide that
                        ' starts OffL in from the source's left edge. With a crop width of 200,
                        ' OffL = 2, SpWL = 3 and SpL = 5, that gives ClipLeft 2, ClipRight 195 and
                        ' an area width of 10 reaching the new page's edge.
                        Dim Left = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImportedPage, 0.0, SpG, 1)
                        Left.Contents.ClipLeft = OffL
                        Left.Contents.ClipRight = SettingsExporter.CurrentPage.CropBox.Width - (OffL + SpWL)
                        Left.Contents.ClipTop = 0.0
                        Left.Contents.ClipBottom = 0.0
                        Left.Width = OffL + SpWL + SpL

                        Left.Height = SettingsExporter.CurrentPage.CropBox.Height
                        NameOFDoukument.Elements.Add(Left)
                    End If

                    ' Line (R) tnie z prawo
                    If SpP > 0 Then
                        ' The x position is chosen so the strip's right edge meets the new page's
                        ' right edge. With PageWidth 210, OffP = 2, SpWP = 3 and SpP = 5, it
                        ' starts at 200 and is 10 wide. The clips keep a band SpWP wide ending
                        ' OffP in from the source's right edge.
                        Dim Right = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImportedPage, (PageWidth - (OffP + SpWP + SpP)), SpG, 1)

                        Right.Contents.ClipLeft = SettingsExporter.CurrentPage.CropBox.Width - (OffP + SpWP)
                        Right.Contents.ClipRight = OffP
                        Right.Contents.ClipTop = 0.0
                        Right.Contents.ClipBottom = 0.0
                        Right.Width = OffP + SpWP + SpP

                        Right.Height = SettingsExporter.CurrentPage.CropBox.Height
                        NameOFDoukument.Elements.Add(Right)
                    End If

                    If SpG > 0 Then
                        ' The top strip follows the left strip's logic vertically. It sits at y =
                        ' 0 and starts SpL across, so it lines up with the original. The clips
                        ' keep a band SpWG tall starting OffG below the source's top edge.
                        Dim Top = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImportedPage, SpL, 0.0, 1)
                        Top.Contents.ClipLeft = 0.0
                        Top.Contents.ClipRight = 0.0
                        Top.Contents.ClipTop = OffG
                        Top.Contents.ClipBottom = SettingsExporter.CurrentPage.CropBox.Height - (OffG + SpWG)
                        Top.Width = SettingsExporter.CurrentPage.CropBox.Width
                        Top.Height = OffG + SpWG + SpG
                        NameOFDoukument.Elements.Add(Top)
                    End If

                    If SpD > 0 Then
                        ' The y position puts the strip's lower edge on the new page's bottom
                        ' edge, matching the right-strip calculation.
                        Dim Bottom = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImportedPage, SpL, (PageHeight - (OffD + SpWD + SpD)), 1)
                        Bottom.Contents.ClipLeft = 0.0
                        Bottom.Contents.ClipRight = 0.0
                        Bottom.Contents.ClipTop = SettingsExporter.CurrentPage.CropBox.Height - (OffD + SpWD)
                        Bottom.Contents.ClipBottom = OffD
                        Bottom.Width = SettingsExporter.CurrentPage.CropBox.Width
                        Bottom.Height = OffD + SpWD + SpD
                        NameOFDoukument.Elements.Add(Bottom)
                    End If

                    ' Line (L, G)

                    If (SpL > 0) And (SpG > 0) Then
                        ' Each corner is built only when both adjacent bleeds are positive. It
                        ' clips on both axes at once, so it takes the small block at the matching
                        ' corner of the source and fills the square left between two side strips.
                        Dim TopLeft = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImportedPage, 0.0, 0.0, 1)

                        TopLeft.Contents.ClipLeft = OffL
                        TopLeft.Contents.ClipRight = SettingsExporter.CurrentPage.CropBox.Width - (OffL + SpWL)
                        TopLeft.Contents.ClipTop = OffG
                        TopLeft.Contents.ClipBottom = SettingsExporter.CurrentPage.CropBox.Height - (OffG + SpWG)
                        TopLeft.Width = OffL + SpWL + SpL
                        TopLeft.Height = OffG + SpWG + SpG

                        NameOFDoukument.Elements.Add(TopLeft)
                    End If
                    ' Line (R, G)

                    If (SpP > 0) And (SpG > 0) Then
                        ' The position combines the right strip's x with y = 0. The clips pair the
                        ' right strip's horizontal clips with the top strip's vertical ones.
                        Dim TopRight = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImportedPage, PageWidth - (OffP + SpWP + SpP), 0.0, 1)
                        TopRight.Contents.ClipLeft = SettingsExporter.CurrentPage.CropBox.Width - (OffP + SpWP)
                        TopRight.Contents.ClipRight = OffP
                        TopRight.Contents.ClipTop = OffG
                        TopRight.Contents.ClipBottom = SettingsExporter.CurrentPage.CropBox.Height - (OffG + SpWG)

                        TopRight.Width = OffP + SpWP + SpP
                        TopRight.Height = OffG + SpWG + SpG
                        NameOFDoukument.Elements.Add(TopRight)
                    End If
                    ' Line (L, D)
                    If (SpL > 0) And (SpD > 0) Then
                        ' This corner uses the left strip's horizontal clips and the bottom
                        ' strip's vertical clips, and is pinned to the page's bottom-left corner.
                        Dim BottomLeft = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImportedPage, 0.0, PageHeight - (OffD + SpWD + SpD), 1)
                        BottomLeft.Contents.ClipLeft = OffL
                        BottomLeft.Contents.ClipRight = SettingsExporter.CurrentPage.CropBox.Width - (OffL + SpWL)
                        BottomLeft.Contents.ClipTop = SettingsExporter.CurrentPage.CropBox.Height - (OffD + SpWD)
                        BottomLeft.Contents.ClipBottom = OffD
                        BottomLeft.Width = OffL + SpWL + SpL
                        BottomLeft.Height = OffD + SpWD + SpD
                        NameOFDoukument.Elements.Add(BottomLeft)
                    End If
                    ' Line (R, D)
                    If (SpP > 0) And (SpD > 0) Then
                        ' Both coordinates are measured back from the new page's far edges, so
                        ' this block ends exactly at the bottom-right corner.
                        Dim BottomRight = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImportedPage, PageWidth - (OffP + SpWP + SpP), PageHeight - (OffD + SpWD + SpD), 1)
                        BottomRight.Contents.ClipLeft = SettingsExporter.CurrentPage.CropBox.Width - (OffP + SpWP)
                        BottomRight.Contents.ClipRight = OffP
                        BottomRight.Contents.ClipTop = SettingsExporter.CurrentPage.CropBox.Height - (OffD + SpWD)
                        BottomRight.Contents.ClipBottom = OffD
                        BottomRight.Width = OffP + SpWP + SpP
                        BottomRight.Height = OffD + SpWD + SpD
                        NameOFDoukument.Elements.Add(BottomRight)
                    End If

                    ' This is the other half of the SB_SpadyNad choice: here the original is drawn
                    ' last, above every strip.
                    If SB_SpadyNad.Value = False Then
                        NameOFDoukument.Elements.Add(Art4)
                    End If

                    Dim mDim = NameOFDoukument.Dimensions
                    ' A copy of the dimensions is made with all margins zeroed, so the elements'
                    ' coordinates are measured from the page's edge rather than from a margin.
                    Dim NewDim = New ceTe.DynamicPDF.ExtendedPageDimensions(mDim.Edge, mDim.Body) With {.TopMargin = 0.0, .BottomMargin = 0.0, .LeftMargin = 0.0, .RightMargin = 0.0}

                    NewDim.TrimBox.Width = SettingsExporter.CurrentPage.CropBox.Width
                    NewDim.TrimBox.Height = SettingsExporter.CurrentPage.CropBox.Height
                    ' The trim box is shifted by the top and left bleed, so it stays over the
                    ' original content instead of the enlarged page's corner.
                    NewDim.TrimBox.Top = ImpositionState.PageGapTop + SpG
                    NewDim.TrimBox.Bottom = NewDim.TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
                    NewDim.TrimBox.Left = ImpositionState.PageGapLeft + SpL
                    NewDim.TrimBox.Right = NewDim.TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width

                    NameOFDoukument.Dimensions = NewDim
                    ' The rotation is set after the dimensions, so it is applied to the finished
                    ' page size.
                    NameOFDoukument.Rotate = SettingsExporter.PageRotation

                    ' When merging is enabled, the page is decorated both before any elements are
                    ' added and after all of them, wrapping the content on both sides.
                    If SettingsExporter.IsMergeEnabled = True Then
                        SettingsExporter.DecorateWithSecondaryArea(NameOFDoukument)
                    End If

                    ' The progress value is advanced only for pages that were added successfully.
                    NewDoc.Pages.Add(NameOFDoukument)
                    SpinnerProgress.Value = SpinnerProgress.Value + 1


                Catch excOOP As Exception
                    ' Any failure on one page stops the whole run without saving. The message
                    ' names the failing page number, and the flag is left set.
                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtStrona & "[" & page & " ]" & My.Resources.ResourceStrings.txtNie_mozna_dodac_spadow_do_strony1, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                    SpinnerProgress.Visible = False
                    SpinnerProgress.Value = 0
                    _cancelRequested = True
                    Exit Sub
                End Try
            Else
                Try
                    'Zdjęcie strony dokument zaimportowany jest gotowy do działania
                    SettingsExporter.TryMeasureDocumentPage(DocNaSpady, page, True)

                    ' An unselected page is copied at its crop-box size, with no bleed or strips,
                    ' so the page count and order of the output match the source.
                    Dim nowaStrona As New ceTe.DynamicPDF.Page(SettingsExporter.CurrentPage.CropBox.Width, SettingsExporter.CurrentPage.CropBox.Height, 0.0)

                    If SettingsExporter.IsMergeEnabled = True Then
                        SettingsExporter.DecorateWithPrimaryArea(nowaStrona)
                    End If

                    Dim SourceDoc = DocNaSpady.GetPage(page)

                    'Definicja Strony wynikowej

                    Dim ProstyFormat As New ceTe.DynamicPDF.Merger.ImportedPageArea(SourceDoc, 0, 0, 1)
                    ProstyFormat.Width = SettingsExporter.CurrentPage.CropBox.Width
                    ProstyFormat.Height = SettingsExporter.CurrentPage.CropBox.Height

                    Dim mDimStrony = nowaStrona.Dimensions
                    ' The dimensions are rebuilt with zero margins, as for selected pages. Because
                    ' there is no bleed, the trim box is offset only by the ImpositionState page
                    ' gaps.
                    Dim dNewDim = New ceTe.DynamicPDF.ExtendedPageDimensions(mDimStrony.Edge, mDimStrony.Body) With {.TopMargin = 0.0, .BottomMargin = 0.0, .LeftMargin = 0.0, .RightMargin = 0.0}

                    'Ustawienie szerokości dla Trimbox
                    dNewDim.TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                    dNewDim.TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                    dNewDim.TrimBox.Top = ImpositionState.PageGapTop
                    dNewDim.TrimBox.Bottom = dNewDim.TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
                    dNewDim.TrimBox.Left = ImpositionState.PageGapLeft
                    dNewDim.TrimBox.Right = dNewDim.TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width

                    nowaStrona.Dimensions = dNewDim

                    ' Here the single imported area is the only content element, placed at the
                    ' origin.
                    nowaStrona.Elements.Add(ProstyFormat)
                    nowaStrona.Rotate = SettingsExporter.PageRotation

                    If SettingsExporter.IsMergeEnabled = True Then
                        SettingsExporter.DecorateWithSecondaryArea(nowaStrona)
                    End If
                    NewDoc.Pages.Add(nowaStrona)
                    SpinnerProgress.Value = SpinnerProgress.Value + 1

                Catch excOOP As Exception
                    ' The error handling is the same as for selected pages: warn, reset the
                    ' progress display, and leave without writing any output.
                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtStrona & "[" & page & " ]" & My.Resources.ResourceStrings.txtNie_mozna_dodac_spadow_do_strony1, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                    _cancelRequested = True
                    SpinnerProgress.Visible = False
                    SpinnerProgress.Value = 0
                    Exit Sub
                End Try

            End If

        Next

        ' The output goes to the source's folder, named SPD_ plus the source name,
        ' OutputFileSuffix and a looked-up string. ChB_Optymalizacja's value is passed through to
        ' SaveDocument.
        SettingsExporter.SaveDocument(NewDoc, Path.GetDirectoryName(NazwaPDFprzetwarzany) & "\SPD_" & Path.GetFileNameWithoutExtension(NazwaPDFprzetwarzany) & SettingsExporter.OutputFileSuffix & StringTable.StringTable.LookupString(43468), ChB_Optymalizacja.Value)

        Refresh()
        ' The saved file is opened with its associated application. Any failure to start it is
        ' silently ignored.
        Try : Process.Start(Path.GetDirectoryName(NazwaPDFprzetwarzany) & "\SPD_" & Path.GetFileNameWithoutExtension(NazwaPDFprzetwarzany) & SettingsExporter.OutputFileSuffix & StringTable.StringTable.LookupString(43468)) : Catch : End Try
        ' The progress display and cursor are reset only on this completed path. The early exits
        ' above do their own progress reset.
        SpinnerProgress.Visible = False
        SpinnerProgress.Value = 0
        Cursor.Current = Cursors.Default

    End Sub


End Class
End Namespace
