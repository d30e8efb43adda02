' Builds an on-screen preview of one page of a chosen PDF with bleed added on each side.
' GenerujPodglad reads the bleed (Spad), SW and OW amounts from numeric controls and scales them
' by UnitScale. It then composes a larger page from the original page plus copies of it clipped to
' edge strips and corners, and shows the result in Viewer. The open-file handler converts the
' chosen file to a PDF and stores its path in NazwaPDFprzetwarzany; every preview depends on that
' path being set. Most control handlers regenerate the preview unless _isLoading is True, while
' the rest only adjust viewer tools, zoom, scrollbars and the expandable panels.
Namespace Prinera
Partial Class Dodatkowe_Spadododawacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form


    ''' <summary>
    ''' Renders page numerstrony of NazwaPDFprzetwarzany into a new one-page document and opens it
    ''' in Viewer. It does nothing when no path is stored. The new page is the source CropBox grown
    ''' by the bleeds: for a CropBox width of 500 with left and right bleeds of 10, Pageszer is 520.
    ''' Bleeds that are zero or negative add no strip.
    ''' </summary>
    Public Sub GenerujPodglad(ByVal numerstrony As Integer)
        If NazwaPDFprzetwarzany <> "" Then
            Cursor.Current = Cursors.WaitCursor
            ' Saves the viewer's current view before the viewer is reopened, so that Navigate
            ' below can return the user to the same spot after each regeneration.
            _currentView = Viewer.GetCurrentView
            Try
                ' All twelve control values are multiplied by the same UnitScale, so every offset
                ' and clip below uses one unit system. Spad is the width added on a side, SW is
                ' the width of the band copied from the page, and OW is how far in from the edge
                ' that band starts.
                Dim Spad_Left As Single = NUD_SpadL.Value * SettingsExport.SettingsExporter.UnitScale
                Dim Spad_Right As Single = NUD_SpadP.Value * SettingsExport.SettingsExporter.UnitScale
                Dim Spad_Top As Single = NUD_SpadG.Value * SettingsExport.SettingsExporter.UnitScale
                Dim Spad_Bottom As Single = NUD_SpadD.Value * SettingsExport.SettingsExporter.UnitScale

                Dim Spad_SW_Left As Single = NUD_SWL.Value * SettingsExport.SettingsExporter.UnitScale
                Dim Spad_SW_Right As Single = NUD_SWP.Value * SettingsExport.SettingsExporter.UnitScale
                Dim Spad_SW_Top As Single = NUD_SWG.Value * SettingsExport.SettingsExporter.UnitScale
                Dim Spad_SW_Bottom As Single = NUD_SWD.Value * SettingsExport.SettingsExporter.UnitScale

                Dim Spad_OW_Left As Single = NUD_OWL.Value * SettingsExport.SettingsExporter.UnitScale
                Dim Spad_OW_Right As Single = NUD_OWP.Value * SettingsExport.SettingsExporter.UnitScale
                Dim Spad_OW_Top As Single = NUD_OWG.Value * SettingsExport.SettingsExporter.UnitScale
                Dim Spad_OW_Bottom As Single = NUD_OWD.Value * SettingsExport.SettingsExporter.UnitScale

                Dim doc As New ceTe.DynamicPDF.Document
                Dim sourcedoc As New ceTe.DynamicPDF.Merger.PdfDocument(NazwaPDFprzetwarzany)
                ' Runs before any read of SettingsExporter.CurrentPage; the CropBox and TrimBox
                ' sizes used in the rest of the method are read from there.
                SettingsExport.SettingsExporter.TryMeasureDocumentPage(sourcedoc, numerstrony, True)

                Dim Pageszer As Single = (SettingsExport.SettingsExporter.CurrentPage.CropBox.Width + (Spad_Left + Spad_Right))
                Dim Wysokosc As Single = (SettingsExport.SettingsExporter.CurrentPage.CropBox.Height + (Spad_Top + Spad_Bottom))

                Dim p As ceTe.DynamicPDF.Page = New ceTe.DynamicPDF.Page(Pageszer, Wysokosc, 0)
                Dim oryginal As ceTe.DynamicPDF.Merger.PdfPage = sourcedoc.GetPage(numerstrony)

                ' Places the whole original at (Spad_Left, Spad_Top) at scale 1, so it sits inside
                ' the added margins. Each side and corner element below is positioned relative to
                ' that placement.
                Dim ImportedPageArea_Pryginal As ceTe.DynamicPDF.Merger.ImportedPageArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(oryginal, Spad_Left, Spad_Top, 1)

                ' Elements are drawn in the order they are added. With SB_SpadyNad on, the
                ' original goes first and the strips paint over its edges. Otherwise it is added
                ' after all strips (further down) and covers them.
                If SB_SpadyNad.Value = True Then
                    p.Elements.Add(ImportedPageArea_Pryginal)
                End If

                ' Lewa ramka
                If Spad_Left > 0 Then
                    ' The left strip starts at x=0 and at the same Spad_Top offset as the
                    ' original, so it lines up vertically with the page content.
                    Dim ImportedPageArea_Spad_Left As ceTe.DynamicPDF.Merger.ImportedPageArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(oryginal, 0, Spad_Top, 1)

                    ' The clips keep only the band from OW to OW+SW across the source width.
                    ' Example: width 500, OW 2, SW 5 gives ClipLeft 2 and ClipRight 493, leaving a
                    ' 5-unit band.
                    ImportedPageArea_Spad_Left.Contents.ClipLeft = Spad_OW_Left
                    ImportedPageArea_Spad_Left.Contents.ClipRight = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width - (Spad_OW_Left + Spad_SW_Left)
                    ImportedPageArea_Spad_Left.Contents.ClipTop = 0
                    ImportedPageArea_Spad_Left.Contents.ClipBottom = 0

                    ' The width spans OW+SW+Spad (2+5+10=17 in the example), while the height is
                    ' only the CropBox height. The corners above and below are therefore left to
                    ' the separate corner elements.
                    ImportedPageArea_Spad_Left.Width = (Spad_OW_Left + Spad_SW_Left + Spad_Left)
                    ImportedPageArea_Spad_Left.Height = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height

                    p.Elements.Add(ImportedPageArea_Spad_Left)
                End If

                ' Prawa ramka
                If Spad_Right > 0 Then
                    ' The right strip ends at the right page edge. With Pageszer 520, OW 2, SW 5
                    ' and Spad 10, x is 520-17=503.
                    Dim ImportedPageArea_Spad_Right As ceTe.DynamicPDF.Merger.ImportedPageArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(oryginal, (Pageszer - (Spad_OW_Right + Spad_SW_Right + Spad_Right)), Spad_Top, 1)

                    ' Mirrors the left clip. ClipLeft 500-7=493 and ClipRight 2 keep the 5-unit
                    ' band that lies 2 units inside the right edge of the source.
                    ImportedPageArea_Spad_Right.Contents.ClipLeft = (SettingsExport.SettingsExporter.CurrentPage.CropBox.Width - (Spad_OW_Right + Spad_SW_Right))
                    ImportedPageArea_Spad_Right.Contents.ClipRight = Spad_OW_Right
                    ImportedPageArea_Spad_Right.Contents.ClipTop = 0
                    ImportedPageArea_Spad_Right.Contents.ClipBottom = 0

                    ImportedPageArea_Spad_Right.Width = (Spad_OW_Right + Spad_SW_Right + Spad_Right)
                    ImportedPageArea_Spad_Right.Height = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height

                    p.Elements.Add(ImportedPageArea_Spad_Right)
                End If

                ' Gora ramka
                If Spad_Top > 0 Then
                    ' The top strip starts at Spad_Left, so horizontally it aligns with the
                    ' original; y=0 puts it at the top of the enlarged page.
                    Dim ImportedPageArea_Spad_Top As ceTe.DynamicPDF.Merger.ImportedPageArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(oryginal, Spad_Left, 0, 1)

                    ImportedPageArea_Spad_Top.Contents.ClipLeft = 0
                    ImportedPageArea_Spad_Top.Contents.ClipRight = 0
                    ' Vertical counterpart of the left clip: it keeps the band from OW_Top to
                    ' OW_Top+SW_Top down from the top of the source, with no horizontal clipping.
                    ImportedPageArea_Spad_Top.Contents.ClipTop = Spad_OW_Top
                    ImportedPageArea_Spad_Top.Contents.ClipBottom = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height - (Spad_OW_Top + Spad_SW_Top)

                    ImportedPageArea_Spad_Top.Width = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width
                    ImportedPageArea_Spad_Top.Height = Spad_OW_Top + Spad_SW_Top + Spad_Top

                    p.Elements.Add(ImportedPageArea_Spad_Top)
                End If

                ' Dol ramka
                If Spad_Bottom > 0 Then
                    ' Anchored so the strip ends at the bottom edge. With Wysokosc 862, OW 2, SW 5
                    ' and Spad 10, y is 845.
                    Dim ImportedPageArea_Spad_Bottom As ceTe.DynamicPDF.Merger.ImportedPageArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(oryginal, Spad_Left, (Wysokosc - (Spad_OW_Bottom + Spad_SW_Bottom + Spad_Bottom)), 1)

                    ImportedPageArea_Spad_Bottom.Contents.ClipLeft = 0
                    ImportedPageArea_Spad_Bottom.Contents.ClipRight = 0
                    ' ClipTop removes everything above the band that lies OW_Bottom+SW_Bottom
                    ' above the source's bottom edge, and ClipBottom removes the last OW_Bottom
                    ' units, leaving a band SW_Bottom tall.
                    ImportedPageArea_Spad_Bottom.Contents.ClipTop = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height - (Spad_OW_Bottom + Spad_SW_Bottom)
                    ImportedPageArea_Spad_Bottom.Contents.ClipBottom = Spad_OW_Bottom

                    ImportedPageArea_Spad_Bottom.Width = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width
                    ImportedPageArea_Spad_Bottom.Height = (Spad_OW_Bottom + Spad_SW_Bottom + Spad_Bottom)

                    p.Elements.Add(ImportedPageArea_Spad_Bottom)
                End If

                ' L-G
                If Spad_Left > 0 And Spad_Top > 0 Then
                    ' The top-left corner exists only when both adjacent bleeds are positive. It
                    ' combines the left and top clips, so only the SW-by-SW block at the source's
                    ' own top-left corner (offset by OW) is kept, placed at the page origin.
                    Dim ImportedPageArea_Spad_L_G As ceTe.DynamicPDF.Merger.ImportedPageArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(oryginal, 0, 0, 1)

                    ImportedPageArea_Spad_L_G.Contents.ClipLeft = Spad_OW_Left
                    ImportedPageArea_Spad_L_G.Contents.ClipRight = (SettingsExport.SettingsExporter.CurrentPage.CropBox.Width - (Spad_OW_Left + Spad_SW_Left))
                    ImportedPageArea_Spad_L_G.Contents.ClipTop = Spad_OW_Top
                    ImportedPageArea_Spad_L_G.Contents.ClipBottom = (SettingsExport.SettingsExporter.CurrentPage.CropBox.Height - (Spad_OW_Top + Spad_SW_Top))

                    ImportedPageArea_Spad_L_G.Width = (Spad_OW_Left + Spad_SW_Left + Spad_Left)
                    ImportedPageArea_Spad_L_G.Height = (Spad_OW_Top + Spad_SW_Top + Spad_Top)

                    p.Elements.Add(ImportedPageArea_Spad_L_G)
                End If

                ' P-G
                If Spad_Right > 0 And Spad_Top > 0 Then
                    ' Top-right corner: the x position of the right strip, y=0, and the right and
                    ' top clips combined.
                    Dim ImportedPageArea_Spad_R_G As ceTe.DynamicPDF.Merger.ImportedPageArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(oryginal, (Pageszer - (Spad_OW_Right + Spad_SW_Right + Spad_Right)), 0, 1)

                    ImportedPageArea_Spad_R_G.Contents.ClipLeft = (SettingsExport.SettingsExporter.CurrentPage.CropBox.Width - (Spad_OW_Right + Spad_SW_Right))
                    ImportedPageArea_Spad_R_G.Contents.ClipRight = Spad_OW_Right
                    ImportedPageArea_Spad_R_G.Contents.ClipTop = Spad_OW_Top
                    ImportedPageArea_Spad_R_G.Contents.ClipBottom = (SettingsExport.SettingsExporter.CurrentPage.CropBox.Height - (Spad_OW_Top + Spad_SW_Top))

                    ImportedPageArea_Spad_R_G.Width = (Spad_OW_Right + Spad_SW_Right + Spad_Right)
                    ImportedPageArea_Spad_R_G.Height = (Spad_OW_Top + Spad_SW_Top + Spad_Top)

                    p.Elements.Add(ImportedPageArea_Spad_R_G)
                End If

                ' L-D
                If Spad_Left > 0 And Spad_Bottom > 0 Then
                    ' Bottom-left corner: x=0, the y position of the bottom strip, and the left
                    ' and bottom clips combined.
                    Dim ImportedPageArea_Spad_L_D As ceTe.DynamicPDF.Merger.ImportedPageArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(oryginal, 0, (Wysokosc - (Spad_OW_Bottom + Spad_SW_Bottom + Spad_Bottom)), 1)

                    ImportedPageArea_Spad_L_D.Contents.ClipLeft = Spad_OW_Left
                    ImportedPageArea_Spad_L_D.Contents.ClipRight = (SettingsExport.SettingsExporter.CurrentPage.CropBox.Width - (Spad_OW_Left + Spad_SW_Left))
                    ImportedPageArea_Spad_L_D.Contents.ClipTop = (SettingsExport.SettingsExporter.CurrentPage.CropBox.Height - (Spad_OW_Bottom + Spad_SW_Bottom))
                    ImportedPageArea_Spad_L_D.Contents.ClipBottom = Spad_OW_Bottom

                    ImportedPageArea_Spad_L_D.Width = (Spad_OW_Left + Spad_SW_Left + Spad_Left)
                    ImportedPageArea_Spad_L_D.Height = (Spad_OW_Bottom + Spad_SW_Bottom + Spad_Bottom)

                    p.Elements.Add(ImportedPageArea_Spad_L_D)
                End If

                ' P-D
                If Spad_Right > 0 And Spad_Bottom > 0 Then
                    ' Bottom-right corner: it reuses both the right-strip x and the bottom-strip
                    ' y, so it fills the last cell of the enlarged page.
                    Dim ImportedPageArea_Spad_R_D As ceTe.DynamicPDF.Merger.ImportedPageArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(oryginal, (Pageszer - (Spad_OW_Right + Spad_SW_Right + Spad_Right)), (Wysokosc - (Spad_OW_Bottom + Spad_SW_Bottom + Spad_Bottom)), 1)

                    ImportedPageArea_Spad_R_D.Contents.ClipLeft = (SettingsExport.SettingsExporter.CurrentPage.CropBox.Width - (Spad_OW_Right + Spad_SW_Right))
                    ImportedPageArea_Spad_R_D.Contents.ClipRight = Spad_OW_Right
                    ImportedPageArea_Spad_R_D.Contents.ClipTop = (SettingsExport.SettingsExporter.CurrentPage.CropBox.Height - (Spad_OW_Bottom + Spad_SW_Bottom))
                    ImportedPageArea_Spad_R_D.Contents.ClipBottom = Spad_OW_Bottom

                    ImportedPageArea_Spad_R_D.Width = (Spad_OW_Right + Spad_SW_Right + Spad_Right)
                    ImportedPageArea_Spad_R_D.Height = (Spad_OW_Bottom + Spad_SW_Bottom + Spad_Bottom)

                    p.Elements.Add(ImportedPageArea_Spad_R_D)
                End If

                ' When SB_SpadyNad is off, the original is added last so it is drawn above all
                ' strips and corners.
                If SB_SpadyNad.Value = False Then
                    p.Elements.Add(ImportedPageArea_Pryginal)
                End If

                Dim Dims As ceTe.DynamicPDF.PageDimensions = p.Dimensions
                ' Copies the page's edge and body into extended dimensions so a TrimBox can be
                ' set. The margins are zeroed to keep the zero-margin layout the page was created
                ' with, so element coordinates stay measured from the page corner.
                Dim DimsExt As New ceTe.DynamicPDF.ExtendedPageDimensions(Dims.Edge, Dims.Body)
                DimsExt.TopMargin = 0
                DimsExt.BottomMargin = 0
                DimsExt.LeftMargin = 0
                DimsExt.RightMargin = 0

                ' The trim box size is taken from the source CropBox, while Bottom and Right below
                ' are derived from the source TrimBox size.
                DimsExt.TrimBox.Width = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width
                DimsExt.TrimBox.Height = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height

                ' Top and left are shifted by the imposition gap plus the bleed. Example:
                ' PageGapTop 0, Spad_Top 10 and a TrimBox height of 800 give Top 10 and Bottom
                ' 810.
                DimsExt.TrimBox.Top = App.Geometry.ImpositionState.PageGapTop + (Spad_Top)
                DimsExt.TrimBox.Bottom = DimsExt.TrimBox.Top + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                DimsExt.TrimBox.Left = App.Geometry.ImpositionState.PageGapLeft + (Spad_Left)
                DimsExt.TrimBox.Right = DimsExt.TrimBox.Left + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width


                ' Applies the dimensions and fixes the new page's rotation to 0.
                p.Dimensions = DimsExt
                p.Rotate = 0

                ' The grid is added after all page content, so it is drawn on top of it.
                If btn_SIATKA_I.Checked Then
                    Rysuj_Siatke_mm(p)
                End If

                ' Outlines the trim box in HighlightColor with a 0.01-wide solid line. It is added
                ' last, so it stays visible above the strips and the grid.
                If btn_PreviewTrue.Checked = True Then
                    p.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(DimsExt.TrimBox.Left, DimsExt.TrimBox.Top, DimsExt.TrimBox.Width, DimsExt.TrimBox.Height, SettingsExport.SettingsExporter.HighlightColor, Nothing, 0.01, ceTe.DynamicPDF.LineStyle.Solid))
                End If

                doc.Pages.Add(p)

                ' The title shows the source TrimBox size, then the enlarged size (CropBox plus
                ' both bleeds, the same sums as Pageszer and Wysokosc), each multiplied by
                ' ScaleFactor and rounded to one decimal.
                Me.Text = TitleText & " - " & Math.Round(SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width * SettingsExport.SettingsExporter.ScaleFactor, 1) & " x " & Math.Round(SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height * SettingsExport.SettingsExporter.ScaleFactor, 1) & " mm, netto: " & Math.Round((SettingsExport.SettingsExporter.CurrentPage.CropBox.Width + (Spad_Left + Spad_Right)) * SettingsExport.SettingsExporter.ScaleFactor, 1) & " x " & Math.Round((SettingsExport.SettingsExporter.CurrentPage.CropBox.Height + (Spad_Top + Spad_Bottom)) * SettingsExport.SettingsExporter.ScaleFactor, 1)

                ' A fresh stream replaces the field on every render. Draw leaves the position at
                ' the end, so the Seek back to 0 lets the viewer read the PDF from its start.
                outputStreamSpadododawacz = New System.IO.MemoryStream()
                doc.Draw(outputStreamSpadododawacz)
                outputStreamSpadododawacz.Seek(0, System.IO.SeekOrigin.Begin)

                Dim Content As New ceTe.DynamicPDF.Viewer.PdfDocument(outputStreamSpadododawacz)
                Viewer.Open(Content)

                Try
                    ' Any failure to restore the saved view is swallowed, so the viewer simply
                    ' stays where Open left it.
                    Viewer.Navigate(_currentView, 0, 0)
                Catch ex As Exception

                End Try
            Catch ex As Exception
                ' Any failure while building or drawing the page reports the page number, sets
                ' _cancelRequested and returns straight away. The cursor reset after the Try block
                ' is therefore not reached on this path.
                SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtStrona & " " & numerstrony & " " & My.Resources.ResourceStrings.txtNie_mozna_dodac_spadow_do_strony1, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                _cancelRequested = True
                Exit Sub
            End Try

            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Clears the stored path before changing nud_Filepage. A ValueChanged fired by resetting the
    ''' page to 1 can then reach GenerujPodglad, which does nothing while the path is empty.
    ''' </summary>
    Private Sub OnOpenFileClick(ByVal d As Object, ByVal e As EventArgs) Handles ButtonX_Otworz.Click

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            NazwaPDFprzetwarzany = ""
            nud_Filepage.Value = 1
            nud_Filepage.Enabled = True

            ' ConvertSourceToPdf returns the path of the PDF to preview, or an empty string, which
            ' the check below treats as failure.
            NazwaPDFprzetwarzany = App.Geometry.ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)

            ' The page spinner's upper limit is set from the source page count, so page numbers
            ' passed to GenerujPodglad stay within the document.
            nud_Filepage.Maximum = App.Geometry.ImpositionState.SourcePageCountText
            If NazwaPDFprzetwarzany <> "" Then
                ' On success the button shows the abbreviated path (at most 48 as the length
                ' argument) and adding bleeds is enabled. On failure only the button caption is
                ' reset, and Button_DodajSpady keeps its previous state.
                ButtonX_Otworz.Text = SettingsExport.SettingsExporter.Abbreviate(NazwaPDFprzetwarzany, 48)
                Button_DodajSpady.Enabled = True
            Else
                ButtonX_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
            End If


            ' Skipped while _isLoading is True. With an empty path the call would return
            ' immediately anyway.
            If _isLoading = False Then GenerujPodglad(nud_Filepage.Value)
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' While the spinner is visible, the side panel is hidden, the main panel fills the form and
    ''' CancelButton is cleared, so pressing Esc does not trigger BTB_Anuluj. Hiding the spinner
    ''' reverses each of these steps.
    ''' </summary>
    Private Sub OnProgressSpinnerVisibleChanged(ByVal d As Object, ByVal e As EventArgs) Handles SpinnerProgress.VisibleChanged

        If SpinnerProgress.Visible = True Then
            Me.CancelButton = Nothing
            TableLayoutPanel1.Visible = False
            MainTableLayoutPanel.Dock = DockStyle.Fill
            Cursor.Current = Cursors.WaitCursor
        Else
            MainTableLayoutPanel.Dock = DockStyle.None
            Me.CancelButton = BTB_Anuluj
            TableLayoutPanel1.Visible = True
            Cursor.Current = Cursors.Default
        End If

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Page changes regenerate only when IsBorderVisible is False. Unlike the other handlers, this
    ''' one does not check _isLoading.
    ''' </summary>
    Private Sub OnRefreshPreviewRequested(ByVal d As Object, ByVal e As EventArgs) Handles nud_Filepage.ValueChanged
        If SettingsExport.SettingsExporter.IsBorderVisible = False Then GenerujPodglad(nud_Filepage.Value)
    End Sub

    ''' <summary>
    ''' Any change to one of the four bleed widths rebuilds the preview, because the page size and
    ''' every strip position depend on them.
    ''' </summary>
    Private Sub OnBleedValueChanged(ByVal d As Object, ByVal e As EventArgs) Handles NUD_SpadG.ValueChanged,
NUD_SpadD.ValueChanged, NUD_SpadL.ValueChanged, NUD_SpadP.ValueChanged
        If _isLoading = False Then GenerujPodglad(nud_Filepage.Value)
    End Sub

    ''' <summary>
    ''' Switching SB_SpadyNad changes only the order in which the original and the strips are added,
    ''' which needs a full rebuild.
    ''' </summary>
    Private Sub OnSpadyNadToggled(ByVal d As Object, ByVal e As EventArgs) Handles SB_SpadyNad.ValueChanged
        If _isLoading = False Then GenerujPodglad(nud_Filepage.Value)
    End Sub

    ''' <summary>
    ''' OW values move the clip start of every strip and corner, so the page is rebuilt.
    ''' </summary>
    Private Sub OnOwValueChanged(ByVal d As Object, ByVal e As EventArgs) Handles NUD_OWD.ValueChanged, NUD_OWG.ValueChanged,
NUD_OWL.ValueChanged, NUD_OWP.ValueChanged
        If _isLoading = False Then GenerujPodglad(nud_Filepage.Value)
    End Sub

    ''' <summary>
    ''' SW values change the copied band widths and the element sizes, so the page is rebuilt.
    ''' </summary>
    Private Sub OnSwValueChanged(ByVal d As Object, ByVal e As EventArgs) Handles NUD_SWD.ValueChanged, NUD_SWG.ValueChanged,
NUD_SWL.ValueChanged, NUD_SWP.ValueChanged
        If _isLoading = False Then GenerujPodglad(nud_Filepage.Value)
    End Sub

    ''' <summary>
    ''' The trim-box outline is drawn into the page itself, so toggling it requires regenerating
    ''' rather than redrawing the viewer.
    ''' </summary>
    Private Sub OnPreviewToggled(ByVal d As Object, ByVal e As EventArgs) Handles btn_PreviewTrue.CheckedChanged
        If _isLoading = False Then GenerujPodglad(nud_Filepage.Value)
    End Sub

    ''' <summary>
    ''' Only the viewer's scrollbars change; the page is not regenerated.
    ''' </summary>
    Private Sub OnScrollbarsToggled(ByVal d As Object, ByVal e As EventArgs) Handles btn_PaskiPrzewijania.CheckedChanged
        Viewer.ShowHorizontalScrollbar = btn_PaskiPrzewijania.Checked
        Viewer.ShowVerticalScrollbar = btn_PaskiPrzewijania.Checked
    End Sub

    ''' <summary>
    ''' Turns off the loupe and pan tools before regenerating. Their CheckedChanged handlers then
    ''' reset the cursor mode to SelectText, and the grid is drawn into the regenerated page.
    ''' </summary>
    Private Sub OnGridToggled(ByVal d As Object, ByVal e As EventArgs) Handles btn_SIATKA_I.CheckedChanged
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.Cursor = Cursors.Default
        If _isLoading = False Then GenerujPodglad(nud_Filepage.Value)
    End Sub

    ''' <summary>
    ''' Loupe and pan are mutually exclusive. Unchecking btn_WorkMode first runs its handler, which
    ''' sets SelectText, and ZoomIn is applied after it, so ZoomIn is the mode that remains.
    ''' </summary>
    Private Sub OnLoupeToolClick(ByVal d As Object, ByVal e As EventArgs) Handles btn_Lupka.CheckedChanged
        If btn_Lupka.Checked Then
            btn_WorkMode.Checked = False
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.ZoomIn
        Else
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.SelectText
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the loupe handler. Unchecking btn_Lupka resets the mode before Pan is applied.
    ''' </summary>
    Private Sub OnWorkModeClick(ByVal d As Object, ByVal e As EventArgs) Handles btn_WorkMode.CheckedChanged
        If btn_WorkMode.Checked Then
            btn_Lupka.Checked = False
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.Pan
        Else
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.SelectText
        End If
    End Sub

    ''' <summary>
    ''' Each zoom button first drops the loupe and pan tools and returns to SelectText, so the new
    ''' zoom mode is not overridden by an active tool.
    ''' </summary>
    Private Sub OnZoomFitModeClick(ByVal d As Object, ByVal e As EventArgs) Handles btn_ViewerSzerokosc.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.SelectText
        Viewer.ZoomMode = ceTe.DynamicPDF.Viewer.Zoom.FitPageHorizontally
    End Sub

    Private Sub OnZoomSecondModeClick(ByVal d As Object, ByVal e As EventArgs) Handles btn_ViewerWysokosc.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.SelectText
        Viewer.ZoomMode = ceTe.DynamicPDF.Viewer.Zoom.FitPageVertically
    End Sub

    Private Sub OnZoomResetClick(ByVal d As Object, ByVal e As EventArgs) Handles btn_Zoom100.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.SelectText
        Viewer.ZoomPercent = 1
    End Sub

    Private Sub OnZoomInClick(ByVal d As Object, ByVal e As EventArgs) Handles btn_ZoomPlus30.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.SelectText

        Try
            ' Each click multiplies the current zoom by 1.3. Any exception from setting the value
            ' is swallowed.
            Viewer.ZoomPercent = Viewer.ZoomPercent * 1.3
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnZoomOutClick(ByVal d As Object, ByVal e As EventArgs) Handles btn_ZoomMinus30.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.SelectText

        Try
            ' Each click multiplies the zoom by 0.7, so one zoom in followed by one zoom out gives
            ' 0.91 of the starting zoom, not the original value. Exceptions are swallowed here
            ' too.
            Viewer.ZoomPercent = Viewer.ZoomPercent * 0.7
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnZoomFitPageClick(ByVal d As Object, ByVal e As EventArgs) Handles btn_ViewerFit.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.SelectText
        Viewer.ZoomMode = ceTe.DynamicPDF.Viewer.Zoom.FitPage
    End Sub

    ''' <summary>
    ''' Expanding the first panel collapses the other two, which raises their own ExpandedChanged
    ''' handlers. The expanded title is shown bold and the body is coloured with
    ''' SB_PytajONazwe2.OnBackColor from Form_Glowna; when collapsed, the body takes the title's
    ''' colours again.
    ''' </summary>
    Private Sub OnPanelOneExpandedChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles FirstExpandablePanel.ExpandedChanged
        If FirstExpandablePanel.Expanded = True Then
            SecondExpandablePanel.Expanded = False
            ThirdExpandablePanel.Expanded = False
        End If

        If FirstExpandablePanel.Expanded = True Then
            FirstExpandablePanel.TitleStyle.Font = New Font("Segoe UI", 9, System.Drawing.FontStyle.Bold)
        Else
            FirstExpandablePanel.TitleStyle.Font = New Font("Segoe UI", 9, System.Drawing.FontStyle.Regular)
        End If

        If FirstExpandablePanel.Expanded = True Then
            FirstExpandablePanel.Style.BackColor1.Color = My.Forms.Form_Glowna.SB_PytajONazwe2.OnBackColor
            FirstExpandablePanel.Style.BackColor2.Color = My.Forms.Form_Glowna.SB_PytajONazwe2.OnBackColor
        Else
            FirstExpandablePanel.Style.BackColor1.Color = FirstExpandablePanel.TitleStyle.BackColor1.Color
            FirstExpandablePanel.Style.BackColor2.Color = FirstExpandablePanel.TitleStyle.BackColor2.Color
        End If
    End Sub

    ''' <summary>
    ''' Same accordion behaviour for the second panel. It collapses the first and third panels, and
    ''' the first panel's handler then restores that panel's regular font and colours.
    ''' </summary>
    Private Sub OnPanelTwoExpandedChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles SecondExpandablePanel.ExpandedChanged
        If SecondExpandablePanel.Expanded = True Then
            FirstExpandablePanel.Expanded = False
            ThirdExpandablePanel.Expanded = False
        End If

        If SecondExpandablePanel.Expanded = True Then
            SecondExpandablePanel.TitleStyle.Font = New Font("Segoe UI", 9, System.Drawing.FontStyle.Bold)
        Else
            SecondExpandablePanel.TitleStyle.Font = New Font("Segoe UI", 9, System.Drawing.FontStyle.Regular)
        End If

        If SecondExpandablePanel.Expanded = True Then
            SecondExpandablePanel.Style.BackColor1.Color = My.Forms.Form_Glowna.SB_PytajONazwe2.OnBackColor
            SecondExpandablePanel.Style.BackColor2.Color = My.Forms.Form_Glowna.SB_PytajONazwe2.OnBackColor
        Else
            SecondExpandablePanel.Style.BackColor1.Color = SecondExpandablePanel.TitleStyle.BackColor1.Color
            SecondExpandablePanel.Style.BackColor2.Color = SecondExpandablePanel.TitleStyle.BackColor2.Color
        End If
    End Sub

End Class
End Namespace
