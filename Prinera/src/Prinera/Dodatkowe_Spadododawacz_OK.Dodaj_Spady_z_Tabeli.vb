' Adds bleed to a single page of the PDF being processed and saves the result as a temporary
' one-page PDF. The page number comes from TextBox_Zakres, and the bleed, strip and offset sizes
' come from the form's numeric controls. It builds a new page enlarged by the bleeds, places the
' original page inside it, and fills each bleed side with a clipped strip taken from that side of
' the source. The corners are filled with patches clipped on both axes. A trim box is then set,
' and the page is written to the path held in SettingsExporter.LastError, with DialogResult
' reporting whether saving succeeded.
Imports ceTe.DynamicPDF.Merger
Imports System.IO
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports SettingsExport
Imports App.Geometry


Namespace Prinera
Partial Public Class Dodatkowe_Spadododawacz_OK
    Inherits Office2007Form

    Sub Dodaj_Spady_z_Tabeli()
        ' Cleared at the start so that only a failure in this run leaves it set; the Catch block
        ' sets it to True.
        _cancelRequested = False
        ' The twelve control values are converted into page units by SettingsExporter.UnitScale:
        ' Spad is the bleed per side, Uci is the strip width copied, and Odci is how far in from
        ' the edge that strip starts.
        Dim SpadL As Single = NUD_SpadL.Value * SettingsExporter.UnitScale
        Dim SpadP As Single = NUD_SpadP.Value * SettingsExporter.UnitScale
        Dim SpadG As Single = NUD_SpadG.Value * SettingsExporter.UnitScale
        Dim SpadD As Single = NUD_SpadD.Value * SettingsExporter.UnitScale

        Dim UciL As Single = NUD_SWL.Value * SettingsExporter.UnitScale
        Dim UciP As Single = NUD_SWP.Value * SettingsExporter.UnitScale
        Dim UciG As Single = NUD_SWG.Value * SettingsExporter.UnitScale
        Dim UciD As Single = NUD_SWD.Value * SettingsExporter.UnitScale

        Dim OdciL As Single = NUD_OWL.Value * SettingsExporter.UnitScale
        Dim OdciP As Single = NUD_OWP.Value * SettingsExporter.UnitScale
        Dim OdciG As Single = NUD_OWG.Value * SettingsExporter.UnitScale
        Dim OdciD As Single = NUD_OWD.Value * SettingsExporter.UnitScale




        Dim linie_tekstu(CInt(ImpositionState.SourcePageCountText)) As String


        ImpositionState.PlatePageCount = CInt(TextBox_Zakres.Text)

        Dim plik2 As New ceTe.DynamicPDF.Document
        Dim sourceDocument As New PdfDocument(NazwaPDFprzetwarzany)

        ' The temporary output goes into a "Roboczy" folder next to the last opened file. The file
        ' name carries "_Tmp_Spad_" and the page number, so each page gets its own file.
        Dim temp As String = Path.Combine(Path.GetDirectoryName(ImpositionState.LastOpenedFile), "Roboczy")
        If Not Directory.Exists(temp) Then
            Directory.CreateDirectory(temp)
        End If
        SettingsExporter.LastError = Path.Combine(temp, Path.GetFileNameWithoutExtension(NazwaPDFprzetwarzany) & "_Tmp_Spad_" & ImpositionState.PlatePageCount & ".pdf")

        Try

            ' Later lines read SettingsExporter.CurrentPage for this page's crop and trim boxes,
            ' so this call must come before them.
            SettingsExporter.TryMeasureDocumentPage(sourceDocument, ImpositionState.PlatePageCount, True)

            ' Despite its name, wysokosc is the new page width (crop width plus left and right
            ' bleed), and szerokosc is the new height; the Page constructor takes them in that
            ' order.
            Dim wysokosc As Single = SettingsExporter.CurrentPage.CropBox.Width + (SpadL + SpadP)
            Dim szerokosc As Single = SettingsExporter.CurrentPage.CropBox.Height + (SpadG + SpadD)

            Dim plik22 As New ceTe.DynamicPDF.Page(wysokosc, szerokosc, 0)
            Dim page3IM2j As PdfPage = sourceDocument.GetPage(ImpositionState.PlatePageCount)

            ' The original page is offset by the left and top bleed so that it sits inside the
            ' enlarged page. If SB_SpadyNad is set, it is added first and the bleed strips draw
            ' over it; otherwise it is added last (see below) and covers them.
            Dim ia As New ImportedPageArea(page3IM2j, SpadL, SpadG, 1)
            If SB_SpadyNad.Value Then
                plik22.Elements.Add(ia)
            End If

            ' The left strip keeps only UciL of source width, starting OdciL from the left edge.
            ' For example, with a width of 210, OdciL 2 and UciL 3, ClipRight is 205 and the
            ' visible slice is x 2 to 5, placed at x 0 in a box that is OdciL+UciL+SpadL wide.
            If SpadL > 0 Then
                Dim ib As New ImportedPageArea(page3IM2j, 0, SpadG, 1)
                ib.Contents.ClipLeft = OdciL
                ib.Contents.ClipRight = SettingsExporter.CurrentPage.CropBox.Width - (OdciL + UciL)
                ib.Contents.ClipTop = 0
                ib.Contents.ClipBottom = 0
                ib.Width = OdciL + UciL + SpadL
                ib.Height = SettingsExporter.CurrentPage.CropBox.Height
                plik22.Elements.Add(ib)


            End If
            ' This mirrors the left case: the slice is UciP wide and starts OdciP in from the
            ' right edge, and its box is placed flush against the new page's right side.
            If SpadP > 0 Then

                Dim ic1 As New ImportedPageArea(page3IM2j, wysokosc - (OdciP + UciP + SpadP), SpadG, 1)
                ic1.Contents.ClipLeft = SettingsExporter.CurrentPage.CropBox.Width - (OdciP + UciP)
                ic1.Contents.ClipRight = OdciP
                ic1.Contents.ClipTop = 0
                ic1.Contents.ClipBottom = 0
                ic1.Width = OdciP + UciP + SpadP
                ic1.Height = SettingsExporter.CurrentPage.CropBox.Height
                plik22.Elements.Add(ic1)
            End If
            ' The top strip is clipped vertically in the same way, using the top offsets, and is
            ' placed at y 0 over the full crop width.
            If SpadG > 0 Then
                Dim id As New ImportedPageArea(page3IM2j, SpadL, 0, 1)
                id.Contents.ClipLeft = 0
                id.Contents.ClipRight = 0
                id.Contents.ClipTop = OdciG
                id.Contents.ClipBottom = SettingsExporter.CurrentPage.CropBox.Height - (OdciG + UciG)
                id.Width = SettingsExporter.CurrentPage.CropBox.Width
                id.Height = OdciG + UciG + SpadG
                plik22.Elements.Add(id)
            End If

            ' The bottom strip is placed so that its box ends at the new page's bottom edge.
            If SpadD > 0 Then
                Dim ie As New ImportedPageArea(page3IM2j, SpadL, szerokosc - (OdciD + UciD + SpadD), 1)
                ie.Contents.ClipLeft = 0
                ie.Contents.ClipRight = 0
                ie.Contents.ClipTop = SettingsExporter.CurrentPage.CropBox.Height - (OdciD + UciD)
                ie.Contents.ClipBottom = OdciD
                ie.Width = SettingsExporter.CurrentPage.CropBox.Width
                ie.Height = OdciD + UciD + SpadD
                plik22.Elements.Add(ie)
            End If

            ' A corner patch is added only where both adjoining sides have bleed. It is clipped on
            ' both axes, so only the Uci by Uci corner of the source is visible, in a box that
            ' covers both bleeds.
            If SpadL > 0 And SpadG > 0 Then
                Dim ia1 As New ImportedPageArea(page3IM2j, 0, 0, 1)
                ia1.Contents.ClipLeft = OdciL
                ia1.Contents.ClipRight = SettingsExporter.CurrentPage.CropBox.Width - (OdciL + UciL)
                ia1.Contents.ClipTop = OdciG
                ia1.Contents.ClipBottom = SettingsExporter.CurrentPage.CropBox.Height - (OdciG + UciG)
                ia1.Width = OdciL + UciL + SpadL
                ia1.Height = OdciG + UciG + SpadG

                plik22.Elements.Add(ia1)
            End If
            If SpadP > 0 And SpadG > 0 Then
                Dim ib1 As New ImportedPageArea(page3IM2j, wysokosc - (OdciP + UciP + SpadP), 0, 1)
                ib1.Contents.ClipLeft = SettingsExporter.CurrentPage.CropBox.Width - (OdciP + UciP)
                ib1.Contents.ClipRight = OdciP
                ib1.Contents.ClipTop = OdciG
                ib1.Contents.ClipBottom = SettingsExporter.CurrentPage.CropBox.Height - (OdciG + UciG)
                ib1.Width = OdciP + UciP + SpadP
                ib1.Height = OdciG + UciG + SpadG
                plik22.Elements.Add(ib1)

            End If

            If SpadL > 0 And SpadD > 0 Then
                Dim ic1 As New ImportedPageArea(page3IM2j, 0, szerokosc - (OdciD + UciD + SpadD), 1)
                ic1.Contents.ClipLeft = OdciL
                ic1.Contents.ClipRight = SettingsExporter.CurrentPage.CropBox.Width - (OdciL + UciL)
                ic1.Contents.ClipTop = SettingsExporter.CurrentPage.CropBox.Height - (OdciD + UciD)
                ic1.Contents.ClipBottom = OdciD
                ic1.Width = OdciL + UciL + SpadL
                ic1.Height = OdciD + UciD + SpadD
                plik22.Elements.Add(ic1)


            End If

            If SpadP > 0 And SpadD > 0 Then
                Dim id1 As New ImportedPageArea(page3IM2j, wysokosc - (OdciP + UciP + SpadP), szerokosc - (OdciD + UciD + SpadD), 1)
                id1.Contents.ClipLeft = SettingsExporter.CurrentPage.CropBox.Width - (OdciP + UciP)
                id1.Contents.ClipRight = OdciP
                id1.Contents.ClipTop = SettingsExporter.CurrentPage.CropBox.Height - (OdciD + UciD)
                id1.Contents.ClipBottom = OdciD
                id1.Width = OdciP + UciP + SpadP
                id1.Height = OdciD + UciD + SpadD
                plik22.Elements.Add(id1)
            End If

            ' This is the other half of the SB_SpadyNad choice: here the original page goes on top
            ' of all the strips.
            If SB_SpadyNad.Value = False Then
                plik22.Elements.Add(ia)
            End If

            Dim dim1 As PageDimensions
            dim1 = plik22.Dimensions
            ' The new dimensions keep the page's edge and body but set every margin to zero.
            Dim dim2 As New ExtendedPageDimensions(dim1.Edge, dim1.Body) With
            {
                .TopMargin = 0,
                .BottomMargin = 0,
                .LeftMargin = 0,
                .RightMargin = 0
            }
            dim2.TrimBox.Width = SettingsExporter.CurrentPage.CropBox.Width
            dim2.TrimBox.Height = SettingsExporter.CurrentPage.CropBox.Height
            ' The trim box starts after the page gap plus the bleed, so it lines up with where the
            ' original page was placed. Its size is taken from the source page's boxes.
            dim2.TrimBox.Top = ImpositionState.PageGapTop + SpadG
            dim2.TrimBox.Bottom = dim2.TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
            dim2.TrimBox.Left = ImpositionState.PageGapLeft + SpadL
            dim2.TrimBox.Right = dim2.TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width

            plik22.Dimensions = dim2



            plik22.Rotate = SettingsExporter.PageRotation
            plik2.Pages.Add(plik22)
            ' The spinner is advanced once, for this single page.
            SpinnerProgress.Value = SpinnerProgress.Value + 1
        Catch ex As Exception
            ' Any failure while building the page shows a warning with the page number, resets the
            ' spinner and sets _cancelRequested. The method then returns without saving.
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtStrona & " " & ImpositionState.PlatePageCount & " " & My.Resources.ResourceStrings.txtNie_mozna_dodac_spadow_do_strony1, My.Resources.ResourceStrings.txtOstrzezenie, "", "", "", "!"c, False)
            SpinnerProgress.Visible = False
            SpinnerProgress.Value = 0
            _cancelRequested = True
            Exit Sub
        End Try
        ' DialogResult is OK only if SaveDocument reports success. The optimisation flag passed to
        ' it is read from the main form's checkbox.
        If Not SettingsExporter.SaveDocument(plik2, SettingsExporter.LastError, My.Forms.Form_Glowna.ChB_Optymalizacja.Value) Then
            Me.DialogResult = DialogResult.Cancel

        Else
            Me.DialogResult = DialogResult.OK
        End If
        Me.Refresh()
        SpinnerProgress.Visible = False
        SpinnerProgress.Value = 0
        Cursor.Current = Cursors.Default


    End Sub


End Class
End Namespace
