' Builds a one-page PDF preview that shows a page of a base file with up to eight additional files
' placed on it, writes it to a fixed output file and reloads it into Viewer1, and handles zoom,
' panning and click-to-place on that viewer. RebuildPreview is the hub: changes to page size,
' bleed or alignment and clicks on the viewer all lead to it. It reads shared per-item arrays
' indexed by item number, and PageMap also by preview page number. IsInitialized gates rebuilds
' and _isLoading stops a second rebuild from starting while one is running. The mode buttons
' btn_WorkMode and btn_Lupka exclude each other, and the zoom buttons reset both to Normal mode.
Imports ceTe.DynamicPDF
Imports My.Resources

Namespace Prinera
Partial Public Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Zmiene Private"

#Region "Strony dodatkowe"

#Region "Strony dodatkowe parametry"

#End Region


#End Region
#End Region
#Region "Podglad zmian"
    ''' <summary>
    ''' Regenerates the preview PDF for the page chosen in II_PokazStrone. It sizes the page from
    ''' the base file or from the page-size and bleed spinners, adds any overlays, saves the
    ''' document and loads it into the viewer.
    ''' </summary>
    Private Sub RebuildPreview()
        If Not IsInitialized Then Exit Sub
        ' Scroll position is captured before the viewer's document is closed and reloaded, and it
        ' is restored at the end so the user keeps their place.
        Dim pozycja_poziom As Integer = Viewer1.ScrollPosition.X
        Dim pozycja_pion As Integer = Viewer1.ScrollPosition.Y
        Dim Powieksz_Pomniejsz As Single = Viewer1.Zoom
        ' And binds tighter than Or, so this reads (size not defined And base file set) Or size
        ' defined: a preview is only built from file dimensions when a base file exists.
        If SB_RozmiarStronyDefiniowany.Value = False And FilePaths(0) <> "" Or SB_RozmiarStronyDefiniowany.Value = True Then

            Dim nr_strony As Integer = CInt(II_PokazStrone.Value)
            ' Guards against re-entry, since the DoEvents call below can let other events reach
            ' this method while a rebuild is in progress.
            If _isLoading = False Then
                _isLoading = True
                ' Releases the previously loaded preview before the same output file is
                ' overwritten.
                PdfDocument1.Close()
                Dim nazwapliku As String = SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(50078)
                ' Retries preparing the output file until it succeeds. The loop stops early if the
                ' file is reported as locked.
                Do Until App.Geometry.ImpositionState.TryPrepareOutputFile(nazwapliku)
                    If App.Geometry.ImpositionState.IsOutputFileLocked Then Exit Do
                Loop
                ' A locked output file aborts the rebuild and jumps past the scroll restore,
                ' clearing _isLoading first so later rebuilds can still run.
                If App.Geometry.ImpositionState.IsOutputFileLocked Then
                    _isLoading = False
                    GoTo Zabezpieczenie
                End If
                _cancelRequested = False

                Cursor.Current = Cursors.WaitCursor


                Dim Document2 As New ceTe.DynamicPDF.Document
                ' Lets pending UI events run so that a cancel request can set _cancelRequested
                ' before the heavy work starts.
                Application.DoEvents()
                If _cancelRequested = True Then

                    ' If the user confirms the cancel, the progress UI is hidden and the method
                    ' exits with _isLoading cleared. Otherwise the flag is reset and the rebuild
                    ' continues.
                    If SettingsExport.SettingsExporter.ShowMessageDialog(ResourceStrings.txtPrzerwac_dzialanie_modulu, ResourceStrings.txtKomunikat, ResourceStrings.txtTak, ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                        ProgressIndicator.Value = 0
                        ProgressIndicator.Visible = False
                        RootLayoutPanel.Visible = False
                        RootLayoutPanel.Dock = DockStyle.None
                        Cursor.Current = Cursors.Default
                        _isLoading = False
                        Exit Sub
                    Else
                        _cancelRequested = False
                    End If
                End If



                ' Placeholder page. One of the two branches below always replaces it, because they
                ' test opposite values of SB_RozmiarStronyDefiniowany.
                CurrentPage = New ceTe.DynamicPDF.Page(100, 100, 0)
                If SB_RozmiarStronyDefiniowany.Value = False Then


                    ' Measuring the base file's mapped page fills SettingsExporter.CurrentPage,
                    ' whose CropBox and TrimBox the following lines read.
                    SettingsExport.SettingsExporter.TryMeasureFilePage(FilePaths(0), PageMap(0, nr_strony), True)

                    ' File-sized mode: the preview page takes the base page's crop box size, and
                    ' the trim box is then placed at the imposition page gaps.
                    CurrentPage = New ceTe.DynamicPDF.Page(SettingsExport.SettingsExporter.CurrentPage.CropBox.Width, SettingsExport.SettingsExporter.CurrentPage.CropBox.Height, 0.0!)
                    With CurrentPage.Dimensions
                        Dim wymiary As New ceTe.DynamicPDF.ExtendedPageDimensions(.Edge, .Body)
                        With wymiary
                            .TopMargin = 0
                            .BottomMargin = 0
                            .LeftMargin = 0
                            .RightMargin = 0
                            With .TrimBox
                                .Width = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width
                                .Height = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                                .Top = App.Geometry.ImpositionState.PageGapTop
                                .Bottom = .Top + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                                .Left = App.Geometry.ImpositionState.PageGapLeft
                                .Right = .Left + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width

                            End With
                            CurrentPage.Dimensions = wymiary

                        End With
                    End With


                    ' The base page is drawn at the origin at scale 1, so the preview shows it at
                    ' its real size.
                    _importedPageArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(FilePaths(0), PageMap(0, nr_strony), 0, 0, 1) With {.Width = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width, .Height = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height}
                    CurrentPage.Elements.Add(_importedPageArea)
                    ' Optional light-green outline of the trim box, drawn at the same gap offsets
                    ' as the trim box.
                    If btn_TB.Checked Then
                        CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(App.Geometry.ImpositionState.PageGapLeft, App.Geometry.ImpositionState.PageGapTop, SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width, SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height, RgbColor.LightGreen, Nothing, 1.0!))
                    End If
                End If
                If SB_RozmiarStronyDefiniowany.Value = True Then
                    ' Defined-size mode converts millimetres to points with 72/25.4. For example,
                    ' a 210 mm width with 3 mm bleed gives (210+3+3)*2.8346 ≈ 612.3 pt. No base
                    ' file is imported in this branch.
                    CurrentPage = New ceTe.DynamicPDF.Page((CSng((CDbl(NUD_szerokosc_strony_NK.Value + nud_Spad.Value + nud_Spad.Value) * 2.8346456692913386))), CSng(((CDbl(NUD_wysokosc_strony_NK.Value + nud_Spad.Value + nud_Spad.Value)) * 2.8346456692913386)), 0)


                    With CurrentPage.Dimensions

                        Dim wymiary As New ceTe.DynamicPDF.ExtendedPageDimensions(.Edge, .Body)
                        With wymiary
                            .TopMargin = 0
                            .BottomMargin = 0
                            .LeftMargin = 0
                            .RightMargin = 0
                            With .TrimBox
                                .Width = CSng((CDbl(NUD_szerokosc_strony_NK.Value) * 2.8346456692913386))
                                .Height = CSng(((CDbl(NUD_wysokosc_strony_NK.Value) * 2.8346456692913386)))
                                ' The trim box is inset by one bleed on the top and left and keeps
                                ' the net page size. With 3 mm bleed it starts at about 8.5 pt.
                                .Top = CSng(((CDbl(nud_Spad.Value) * 2.8346456692913386)))
                                .Bottom = CSng((((CDbl(nud_Spad.Value) * 2.8346456692913386)) + ((CDbl(NUD_wysokosc_strony_NK.Value) * 2.8346456692913386))))
                                .Left = CSng(((CDbl(nud_Spad.Value) * 2.8346456692913386)))
                                .Right = CSng((((CDbl(nud_Spad.Value) * 2.8346456692913386)) + ((CDbl(NUD_szerokosc_strony_NK.Value) * 2.8346456692913386))))
                            End With
                            CurrentPage.Dimensions = wymiary
                            If btn_TB.Checked Then
                                CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(.TrimBox.Left, .TrimBox.Top, .TrimBox.Width, .TrimBox.Height, RgbColor.LightGreen, Nothing, 1.0!))

                            End If
                        End With
                    End With


                End If


                ' Shows the page size in mm using 25.4/72 ≈ 0.35278, so 612.3 pt is labelled 216
                ' mm.
                Me.gp_Podglad.Text = ResourceStrings.txtPodglad & " : " & Math.Round(Math.Abs(CurrentPage.Dimensions.Width * (0.35278)), 1) & " mm x " & Math.Round(Math.Abs(CurrentPage.Dimensions.Height * (0.35278)), 1) & " mm"

                If btn_SIATKA.Checked Then

                    Rysuj_Siatke_mm(CurrentPage, CurrentPage.Dimensions.Width, CurrentPage.Dimensions.Height)

                End If
                Document2.Pages.Add(CurrentPage)

                Dim i_pom As Integer = 0
                ' Items 1 to 8 are the additional files. Item 0 is the base file handled above.
                For i_pom = 1 To 8 Step 1
                    ' A zero PageMap entry means this item places nothing on the current preview
                    ' page.
                    If _fileNames(i_pom) <> "" AndAlso PageMap(i_pom, nr_strony) <> 0 Then

                        Dim X_I_pom As Single = 0!
                        Dim Y_I_pom As Single = 0!
                        SettingsExport.SettingsExporter.TryMeasureFilePage(FilePaths(i_pom), PageMap(i_pom, nr_strony), True)
                        ' Cell size is the item's crop box, cached per item for the alignment
                        ' maths below.
                        _cellWidths(i_pom) = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width
                        _cellHeights(i_pom) = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height
                        ' Alignment turns the anchor (offset in mm) into the cell's top-left
                        ' corner. For example, an offset of 50 mm is 141.7 pt; with a 100 pt wide
                        ' cell, L gives 141.7, C gives 91.7 and P gives 41.7.
                        If _horizontalAlignments(i_pom) = ResourceStrings.LocalizedTextL Then X_I_pom = Convert.ToSingle((_horizontalOffsets(i_pom) * 2.8346456692913386))
                        If _horizontalAlignments(i_pom) = ResourceStrings.LocalizedTextC Then X_I_pom = Convert.ToSingle(((_horizontalOffsets(i_pom) * 2.8346456692913386) - (_cellWidths(i_pom) / 2.0!)))
                        If _horizontalAlignments(i_pom) = ResourceStrings.LocalizedTextP Then X_I_pom = Convert.ToSingle(((_horizontalOffsets(i_pom) * 2.8346456692913386) - _cellWidths(i_pom)))
                        If _verticalAlignments(i_pom) = ResourceStrings.LocalizedTextG Then Y_I_pom = Convert.ToSingle(((_verticalOffsets(i_pom) * 2.8346456692913386)))
                        If _verticalAlignments(i_pom) = ResourceStrings.LocalizedTextC Then Y_I_pom = Convert.ToSingle(((_verticalOffsets(i_pom) * 2.8346456692913386) - (_cellHeights(i_pom) / 2.0!)))
                        If _verticalAlignments(i_pom) = ResourceStrings.LocalizedTextD Then Y_I_pom = Convert.ToSingle(((_verticalOffsets(i_pom) * 2.8346456692913386) - _cellHeights(i_pom)))
                        ' Outline mode: draws a frame in the item's colour plus guides through the
                        ' anchor point instead of the real page content.
                        If btn_PreviewTrue.Checked = False Then
                            CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(X_I_pom, Y_I_pom, _cellWidths(i_pom), _cellHeights(i_pom), 0, _frameColors(i_pom)))
                            ' Vertical and horizontal hairlines run the full page length through
                            ' the anchor so it can be lined up with the page.
                            CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng((_horizontalOffsets(i_pom) * 2.8346456692913386)), CSng(0), CSng((_horizontalOffsets(i_pom) * 2.8346456692913386)), CurrentPage.Dimensions.Height, 0.1!, _frameColors(i_pom)))

                            CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng(0), CSng((_verticalOffsets(i_pom) * 2.8346456692913386)), CurrentPage.Dimensions.Width, CSng((_verticalOffsets(i_pom) * 2.8346456692913386)), 0.1!, _frameColors(i_pom)))

                            ' A short black cross of ±1 mm marks the anchor itself, with a small
                            ' white circle at its centre.
                            CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng((_horizontalOffsets(i_pom) * 2.8346456692913386)), CSng(((_verticalOffsets(i_pom) - 1.0!) * 2.8346456692913386)), CSng((_horizontalOffsets(i_pom) * 2.8346456692913386)), CSng(((_verticalOffsets(i_pom) + 1.0!) * 2.8346456692913386)), 0.5!, RgbColor.Black))
                            CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng(((_horizontalOffsets(i_pom) - 1) * 2.8346456692913386)), CSng((_verticalOffsets(i_pom) * 2.8346456692913386)), CSng(((_horizontalOffsets(i_pom) + 1.0!) * 2.8346456692913386)), CSng((_verticalOffsets(i_pom) * 2.8346456692913386)), 0.5!, RgbColor.Black))
                            CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(CSng((_horizontalOffsets(i_pom) * 2.8346456692913386)), CSng((_verticalOffsets(i_pom) * 2.8346456692913386)), 0.25!, RgbColor.White))

                        End If


                        ' Content mode: imports the item's actual page at the computed corner at
                        ' scale 1.
                        If btn_PreviewTrue.Checked Then

                            _importedPageArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(FilePaths(i_pom), PageMap(i_pom, nr_strony), X_I_pom, Y_I_pom, 1.0!) With {.Width = _cellWidths(i_pom), .Height = _cellHeights(i_pom)}
                            CurrentPage.Elements.Add(_importedPageArea)

                        End If

                    End If

                Next

                ' Writes the preview to the output file and reloads it into the viewer, which was
                ' closed earlier in this method.
                SettingsExport.SettingsExporter.SaveDocument(Document2, nazwapliku, False)
                PdfDocument1.Load(nazwapliku)

                Me.Cursor = Cursors.Default
                _isLoading = False
            End If
        End If
        ' Absolute values keep the restored scroll position non-negative.
        Viewer1.ScrollPosition = New Point(Math.Abs(pozycja_poziom), Math.Abs(pozycja_pion))
Zabezpieczenie:
    End Sub

    Private Sub SyncViewerVisibility(sender As Object, e As EventArgs) Handles ButtonX_Wykonaj.EnabledChanged
        ' The viewer is only visible while the execute button is enabled.
        Viewer1.Visible = ButtonX_Wykonaj.Enabled
    End Sub

    Private Sub FitPageClick(sender As Object, e As EventArgs) Handles btn_ViewerFit.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Normal
        Viewer1.Cursor = Cursors.Default

        Viewer1.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitPage
        ' After fitting the page, the zoom is reduced by 2 to leave a small margin around it.
        Viewer1.Zoom = Viewer1.Zoom - 2
    End Sub

    Private Sub FitWidthClick(sender As Object, e As EventArgs) Handles btn_ViewerSzerokosc.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False

        Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Normal
        Viewer1.Cursor = Cursors.Default
        Viewer1.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitWidth
    End Sub

    Private Sub FitHeightClick(sender As Object, e As EventArgs) Handles btn_ViewerWysokosc.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Normal
        Viewer1.Cursor = Cursors.Default
        Viewer1.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitHeight
    End Sub

    Private Sub ActualSizeClick(sender As Object, e As EventArgs) Handles btn_Zoom100.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False

        Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Normal
        Viewer1.Cursor = Cursors.Default
        Viewer1.Zoom = 100

    End Sub

    Private Sub ZoomInClick(sender As Object, e As EventArgs) Handles btn_Zoom200.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Normal
        Viewer1.Cursor = Cursors.Default
        ' Each press adds 30 to the zoom. There is no upper limit here.
        Viewer1.Zoom = Viewer1.Zoom + 30
    End Sub

    Private Sub RefreshPreviewClick(sender As Object, e As EventArgs) Handles btn_PreviewTrue.Click
        ' btn_PreviewTrue switches between outline mode and content mode, so the preview is
        ' rebuilt to match.
        RebuildPreview()

    End Sub

    Private Sub ZoomOutClick(sender As Object, e As EventArgs) Handles btn_Zoom500.Click

        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Normal
        Viewer1.Cursor = Cursors.Default
        ' Zoom is only reduced while it is above 30, so it stays positive. For example, 45 becomes
        ' 15, and a zoom of 15 is left as is.
        If Viewer1.Zoom > 30 Then Viewer1.Zoom = Viewer1.Zoom - 30
    End Sub

#End Region


#Region "Przemieszczanie Pliki Dodatkowe"
    ''' <summary>
    ''' In Normal mode only, a click sets the active item's anchor to the clicked point, provided
    ''' Label_S0 is not empty.
    ''' </summary>
    Private Sub ViewerClickSetPosition(sender As Object, e As MouseEventArgs) Handles Viewer1.MouseDown
        If Me.btn_WorkMode.Checked = False And Me.btn_Lupka.Checked = False Then
            If Label_S0.Text <> "" Then
                ' Converts the clicked PDF X coordinate from points to millimetres.
                Dim pozpion As Single = (Viewer1.ConvertScreenPointToPDFPoint(e.Location).X) * (0.35278)
                ' Subtracts the PDF Y from the page height, so the vertical offset counts down
                ' from the top edge. This matches how RebuildPreview places elements.
                Dim pozpozi As Single = ((CurrentPage.Dimensions.Height) * (0.35278)) - ((Viewer1.ConvertScreenPointToPDFPoint(e.Location).Y) * (0.35278))
                ' IsInitialized is cleared while the spinners are set, so handlers gated on it do
                ' not rebuild. A single rebuild follows at the end.
                IsInitialized = False
                ' A click left of or above the page would give a negative value, so that spinner
                ' keeps its previous value.
                If pozpion >= 0 Then
                    Me.DI_poziom_0.Value = CDec(pozpion)

                End If
                If pozpozi >= 0 Then
                    Me.DI_pion_0.Value = CDec(pozpozi)

                End If

                ' Offsets are read back from the spinners rather than the raw click values, so the
                ' stored values always match what the spinners show.
                _horizontalOffsets(ActiveItemIndex) = CSng(Me.DI_poziom_0.Value)
                _verticalOffsets(ActiveItemIndex) = CSng(Me.DI_pion_0.Value)
                IsInitialized = True
                Call RebuildPreview()
            End If
        End If
    End Sub

    Private Sub AlignmentChanged(sender As Object, e As EventArgs) Handles HorizontalAlignCombo.SelectedIndexChanged
        If IsInitialized = True Then
            ' Stores the selected localized alignment text. RebuildPreview compares it against the
            ' L, C and P texts.
            _horizontalAlignments(ActiveItemIndex) = HorizontalAlignCombo.SelectedItem.ToString
            Call RebuildPreview()

        End If
    End Sub

    Private Sub PageWidthValueChanged(sender As Object, e As EventArgs) Handles NUD_szerokosc_strony_NK.ValueChanged
        If IsInitialized = True Then
            ' Page width, height and bleed feed the defined-size branch of RebuildPreview, so each
            ' change triggers a rebuild once the form is initialized.
            Call RebuildPreview()
        End If

    End Sub

    Private Sub PageHeightValueChanged(sender As Object, e As EventArgs) Handles NUD_wysokosc_strony_NK.ValueChanged
        If IsInitialized = True Then
            Call RebuildPreview()
        End If

    End Sub

    Private Sub BleedValueChanged(sender As Object, e As EventArgs) Handles nud_Spad.ValueChanged
        If IsInitialized = True Then
            Call RebuildPreview()
        End If

    End Sub

#End Region

    Private Sub WorkModeButtonClick(sender As Object, e As EventArgs) Handles btn_WorkMode.Click
        ' Panning and the magnifier exclude each other. Turning one on unchecks the other, and
        ' turning it off returns the viewer to Normal mode with the default cursor.
        If Me.btn_WorkMode.Checked Then
            Me.btn_Lupka.Checked = False
            Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Panning
            Viewer1.Cursor = Cursors.Hand
        Else
            Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Normal
            Viewer1.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub MagnifierButtonClick(sender As Object, e As EventArgs) Handles btn_Lupka.Click
        ' The magnifier puts the viewer in ZoomInOut mode with a cross cursor. Clicks in this mode
        ' do not move items, because ViewerClickSetPosition checks btn_Lupka.
        If Me.btn_Lupka.Checked Then
            Me.btn_WorkMode.Checked = False
            Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.ZoomInOut
            Viewer1.Cursor = Cursors.Cross
        Else
            Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Normal
            Viewer1.Cursor = Cursors.Default
        End If
    End Sub
End Class
End Namespace
