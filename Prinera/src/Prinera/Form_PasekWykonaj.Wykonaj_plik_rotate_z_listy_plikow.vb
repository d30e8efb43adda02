' Builds a one-page PDF holding a single page of a source PDF, turned by the exporter's
' PageRotation angle, and returns the saved file's path, or "" on failure. The row of
' Form_Glowna.tabela chosen by the 1-based index supplies the output page size from columns 7 and
' 8 and the source page from column 1. The trim, bleed and media boxes come from the current
' page's trim size and the ImpositionState gaps, and the angle decides which gaps become the top
' and left offsets. A failure in importing or saving shows a dialog and yields "".
Imports ceTe.DynamicPDF
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' strona_z_listy is 1-based, so every grid access subtracts 1, and plik_typu_pdf is the source
    ''' file path. The result is BasePath + lookup 68246 + row number + ".pdf" when the save
    ''' succeeds, and "" otherwise.
    ''' </summary>
    Public Function Wykonaj_plik_rotate_z_listy_plikow(ByVal plik_typu_pdf As String, ByVal strona_z_listy As Integer) As String

        'rotate pdf'a

        Dim a_Wynik As String = Nothing

        Dim doc As New Document()


        ' Columns 7 and 8 are converted to Single and become the new page's width and height; a
        ' non-numeric cell makes CType throw here, outside the Try.
        Dim Strona_pdf_oryg_szer = CType(Form_Glowna.tabela(7, strona_z_listy - 1).Value, Single)

        Dim Strona_pdf_oryg_wys = CType(Form_Glowna.tabela(8, strona_z_listy - 1).Value, Single)

        ' A margin of 0 lets the page body fill the whole page edge.
        Dim page As New ceTe.DynamicPDF.Page(Strona_pdf_oryg_szer, Strona_pdf_oryg_wys, 0)

        Dim importedPage As Merger.ImportedPageData
        Try

            ' Measuring runs before the import is created, so a failure in either one ends in the
            ' same Catch.
            SettingsExporter.TryMeasureFilePage(plik_typu_pdf, Form_Glowna.tabela(1, strona_z_listy - 1).Value, False)
            ' Column 1 gives the source page number, placed at 0,0 with scale 1, so only the angle
            ' set later changes how the content sits.
            importedPage = New Merger.ImportedPageData(plik_typu_pdf, Form_Glowna.tabela(1, strona_z_listy - 1).Value, 0, 0, 1)

        Catch ex As Exception

            ' The dialog names the row number, and the grid selection below highlights that same
            ' row for the user.
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & " " & CStr(strona_z_listy) & StringTable.StringTable.LookupString(44406) _
                                 & My.Resources.ResourceStrings.txtBlad_wyswietlania1, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

            Form_Glowna.tabela.ClearSelection()

            Form_Glowna.tabela.Rows(strona_z_listy - 1).Selected = True

            ' The shared IsRotated flag is set True on this failure path too, before "" is
            ' returned.
            ImpositionState.IsRotated = True

            Wykonaj_plik_rotate_z_listy_plikow = ""
            Exit Function

        End Try

        ' Holds the page's plain dimensions; each rotation branch copies its Edge into the bleed
        ' and media boxes and reuses its Body.
        Dim a_PageDimensions As PageDimensions

        a_PageDimensions = page.Dimensions

        Dim Ex_PgDim As ExtendedPageDimensions


        ' Only 0, 90, 180 and 270 change the dimensions; any other PageRotation keeps the plain
        ' page dimensions, while the import is still turned by that angle further down.
        If SettingsExporter.PageRotation = 0 Then


            ' This object starts with zero margins so the With block can fill its boxes, and it is
            ' then replaced by a new instance built from those boxes.
            Ex_PgDim = New ExtendedPageDimensions(a_PageDimensions.Edge, a_PageDimensions.Body)
            Ex_PgDim.TopMargin = 0
            Ex_PgDim.BottomMargin = 0
            Ex_PgDim.LeftMargin = 0
            Ex_PgDim.RightMargin = 0

            With Ex_PgDim

                ' The trim box keeps the trim size of SettingsExporter.CurrentPage. It is placed
                ' PageGapTop from the top and PageGapLeft from the left. Bottom and
                ' right are derived from that position, e.g. top 12 + height 800 = 812.
                .TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                .TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                .TrimBox.Top = ImpositionState.PageGapTop
                .TrimBox.Bottom = .TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
                .TrimBox.Left = ImpositionState.PageGapLeft
                .TrimBox.Right = .TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width


                ' The bleed box equals the page edge, so bleed covers the whole output page.
                .BleedBox.Width = a_PageDimensions.Edge.Width
                .BleedBox.Height = a_PageDimensions.Edge.Height
                .BleedBox.Left = a_PageDimensions.Edge.Left
                .BleedBox.Top = a_PageDimensions.Edge.Top
                .BleedBox.Right = a_PageDimensions.Edge.Right
                .BleedBox.Bottom = a_PageDimensions.Edge.Bottom


                ' The media box mirrors the bleed box exactly.
                .MediaBox.Width = .BleedBox.Width
                .MediaBox.Height = .BleedBox.Height
                .MediaBox.Top = .BleedBox.Top
                .MediaBox.Bottom = .BleedBox.Bottom
                .MediaBox.Left = .BleedBox.Left
                .MediaBox.Right = .BleedBox.Right

                ' The final dimensions take Edge, the bleed box, the trim box twice, then the
                ' original Body; every rotation branch ends with this same call.
                Ex_PgDim = New ExtendedPageDimensions(a_PageDimensions.Edge, .BleedBox, .TrimBox, .TrimBox, a_PageDimensions.Body)


            End With

            page.Dimensions = Ex_PgDim

        End If

        ' This branch matches the 0-degree branch except for which gaps place the trim box.
        If SettingsExporter.PageRotation = 180 Then


            Ex_PgDim = New ExtendedPageDimensions(a_PageDimensions.Edge, a_PageDimensions.Body)
            Ex_PgDim.TopMargin = 0
            Ex_PgDim.BottomMargin = 0
            Ex_PgDim.LeftMargin = 0
            Ex_PgDim.RightMargin = 0

            With Ex_PgDim

                .TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                .TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                ' At 180 the trim origin comes from PageGapBottom (top) and PageGapRight
                ' (left).
                .TrimBox.Top = ImpositionState.PageGapBottom
                .TrimBox.Bottom = .TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
                .TrimBox.Left = ImpositionState.PageGapRight
                .TrimBox.Right = .TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width


                .BleedBox.Width = a_PageDimensions.Edge.Width
                .BleedBox.Height = a_PageDimensions.Edge.Height
                .BleedBox.Left = a_PageDimensions.Edge.Left
                .BleedBox.Top = a_PageDimensions.Edge.Top
                .BleedBox.Right = a_PageDimensions.Edge.Right
                .BleedBox.Bottom = a_PageDimensions.Edge.Bottom


                .MediaBox.Width = .BleedBox.Width
                .MediaBox.Height = .BleedBox.Height
                .MediaBox.Top = .BleedBox.Top
                .MediaBox.Bottom = .BleedBox.Bottom
                .MediaBox.Left = .BleedBox.Left
                .MediaBox.Right = .BleedBox.Right

                Ex_PgDim = New ExtendedPageDimensions(a_PageDimensions.Edge, .BleedBox, .TrimBox, .TrimBox, a_PageDimensions.Body)


            End With

            page.Dimensions = Ex_PgDim

        End If

        ' At 90 degrees the trim lies sideways, so the extents swap: Bottom adds the trim width
        ' and Right adds the trim height.
        If SettingsExporter.PageRotation = 90 Then


            Ex_PgDim = New ExtendedPageDimensions(a_PageDimensions.Edge, a_PageDimensions.Body)
            Ex_PgDim.TopMargin = 0
            Ex_PgDim.BottomMargin = 0
            Ex_PgDim.LeftMargin = 0
            Ex_PgDim.RightMargin = 0

            With Ex_PgDim

                .TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                .TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                ' Example: PageGapRight 10, PageGapTop 20 and a trim 500 wide by 700 high give Top
                ' 10, Bottom 510, Left 20 and Right 720, while the Width and Height fields keep
                ' the unswapped 500 and 700.
                .TrimBox.Top = ImpositionState.PageGapRight
                .TrimBox.Bottom = .TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Width
                .TrimBox.Left = ImpositionState.PageGapTop
                .TrimBox.Right = .TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Height


                .BleedBox.Width = a_PageDimensions.Edge.Width
                .BleedBox.Height = a_PageDimensions.Edge.Height
                .BleedBox.Left = a_PageDimensions.Edge.Left
                .BleedBox.Top = a_PageDimensions.Edge.Top
                .BleedBox.Right = a_PageDimensions.Edge.Right
                .BleedBox.Bottom = a_PageDimensions.Edge.Bottom


                .MediaBox.Width = .BleedBox.Width
                .MediaBox.Height = .BleedBox.Height
                .MediaBox.Top = .BleedBox.Top
                .MediaBox.Bottom = .BleedBox.Bottom
                .MediaBox.Left = .BleedBox.Left
                .MediaBox.Right = .BleedBox.Right

                Ex_PgDim = New ExtendedPageDimensions(a_PageDimensions.Edge, .BleedBox, .TrimBox, .TrimBox, a_PageDimensions.Body)


            End With

            page.Dimensions = Ex_PgDim

        End If

        ' This branch swaps the extents as at 90 degrees but takes its offsets from the left and
        ' bottom gaps.
        If SettingsExporter.PageRotation = 270 Then


            Ex_PgDim = New ExtendedPageDimensions(a_PageDimensions.Edge, a_PageDimensions.Body)
            Ex_PgDim.TopMargin = 0
            Ex_PgDim.BottomMargin = 0
            Ex_PgDim.LeftMargin = 0
            Ex_PgDim.RightMargin = 0

            With Ex_PgDim

                .TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                .TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                ' At 270 the top offset is PageGapLeft and the left offset is
                ' PageGapBottom.
                .TrimBox.Top = ImpositionState.PageGapLeft
                ' Example: PageGapLeft 15, PageGapBottom 25 and a 500 by 700 trim give Top 15,
                ' Bottom 515, Left 25 and Right 725.
                .TrimBox.Bottom = .TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Width
                .TrimBox.Left = ImpositionState.PageGapBottom
                .TrimBox.Right = .TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Height


                .BleedBox.Width = a_PageDimensions.Edge.Width
                .BleedBox.Height = a_PageDimensions.Edge.Height
                .BleedBox.Left = a_PageDimensions.Edge.Left
                .BleedBox.Top = a_PageDimensions.Edge.Top
                .BleedBox.Right = a_PageDimensions.Edge.Right
                .BleedBox.Bottom = a_PageDimensions.Edge.Bottom


                .MediaBox.Width = .BleedBox.Width
                .MediaBox.Height = .BleedBox.Height
                .MediaBox.Top = .BleedBox.Top
                .MediaBox.Bottom = .BleedBox.Bottom
                .MediaBox.Left = .BleedBox.Left
                .MediaBox.Right = .BleedBox.Right

                Ex_PgDim = New ExtendedPageDimensions(a_PageDimensions.Edge, .BleedBox, .TrimBox, .TrimBox, a_PageDimensions.Body)


            End With

            page.Dimensions = Ex_PgDim

        End If

        ' Zero clipping on every side keeps the whole content of the imported page.
        importedPage.Contents.ClipLeft = 0
        importedPage.Contents.ClipTop = 0
        importedPage.Contents.ClipRight = 0
        importedPage.Contents.ClipBottom = 0
        ' The content is turned by the same angle that picked the trim layout above, so the box
        ' offsets and the content orientation agree.
        importedPage.Angle = SettingsExporter.PageRotation

        ' The imported page must be on the page before the page joins the document that gets
        ' saved.
        page.Elements.Add(importedPage)

        doc.Pages.Add(page)

        Try

            ' The output name is BasePath + lookup string 68246 + row number + ".pdf". The
            ' optimisation checkbox is passed through. A False result closes the form and
            ' returns "".
            If SettingsExporter.SaveDocument(doc, SettingsExporter.BasePath & StringTable.StringTable.LookupString(68246) & CStr(strona_z_listy) & ".pdf", Form_Glowna.ChB_Optymalizacja.Value) = False Then
                Me.Close()
                Return ""
            End If


            ' The document reference is dropped once saved; the returned path is rebuilt with the
            ' same expression the save used, so the two always match.
            doc = Nothing

            'Przygotowanie pliku 
            a_Wynik = SettingsExporter.BasePath & StringTable.StringTable.LookupString(68246) & CStr(strona_z_listy) & ".pdf"

        Catch ex As Exception

            ' This message adds txtOstrzezenieWakat to the import-failure text, which lets the
            ' user tell a save exception from an import failure; unlike that path, it neither
            ' selects the row nor sets IsRotated.
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & " " & CStr(strona_z_listy) & StringTable.StringTable.LookupString(44406) _
                                                             & My.Resources.ResourceStrings.txtBlad_wyswietlania1 & My.Resources.ResourceStrings.txtOstrzezenieWakat _
                                                             , My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

            Wykonaj_plik_rotate_z_listy_plikow = ""
            Exit Function

        End Try

        ' This line runs only after a successful save, so a_Wynik holds the saved file's path.
        Wykonaj_plik_rotate_z_listy_plikow = a_Wynik

    End Function

End Class

End Namespace
