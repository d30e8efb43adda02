' Prepares the correction form each time it loads, using the row currently selected in
' Form_Glowna.tabela as its only source of page data. It fills labels and numeric boxes from that
' row's cells and opens the row's PDF file in PdfDocumentPrev. It then draws netto_prev, a
' highlight annotation whose rectangle is built from the four crop margins, with the margins
' rearranged according to the row's column 18 value. The form stays fully transparent and the
' viewer stays hidden during setup; the viewer is shown only after the preview succeeds. Any
' failure while loading the preview shows a message, sets blad and closes the form.
Imports O2S.Components.PDFView4NET
Imports System.IO
Imports O2S.Components.PDFView4NET.Annotations

Namespace Prinera
Partial Public Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form


    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles Me.Load
        ' Opacity starts at 0 and the viewer stays hidden so the half-built form is never shown;
        ' Viewer.Visible is set back to True only at the end of the Try block.
        Me.Opacity = 0
        Viewer.Visible = False

        PdfDocumentPrev.Close()

        SettingsExport.SettingsExporter.ApplyColorScheme(Me)

        yellow.CircularMenuDiameter = 25
        green.CircularMenuDiameter = 25
        red.CircularMenuDiameter = 25
        blue.CircularMenuDiameter = 25
        black.CircularMenuDiameter = 25

        ' When Zestaw is neither 1 nor 2 inside this branch, ColorTable is left as it was and only
        ' ForeColor is copied from the form.
        If My.Settings.KolorInterfejsu = 4 Then
            If My.Settings.Zestaw = 2 Then
                Wczytaj_na_nowo.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
            End If
            If My.Settings.Zestaw = 1 Then
                Wczytaj_na_nowo.ColorTable = CType(1, DevComponents.DotNetBar.eButtonColor)
            End If
            Wczytaj_na_nowo.ForeColor = Me.ForeColor

        Else
            Wczytaj_na_nowo.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
            Wczytaj_na_nowo.ForeColor = Me.ForeColor
        End If

        ButtonX_Koryguj.ShowSubItems = True
        GP_PDF.Enabled = True
        GP_PrzycinaniePDF.Enabled = True
        GP_RozmiarNettoStrony.Enabled = True
        GP_Powiekszenie.Enabled = True
        GP_PokazRozmiar.Enabled = True
        sb_KorektaZakres.Value = False
        tlp_Zakres.Visible = False
        rb_WszystkieStrony.Checked = True

        ' Column 1 holds the page number, so its parity picks the one range option that stays
        ' enabled. For example, page 4 gives 4 Mod 2 = 0 and enables only rb_StronyParzyste.
        If Val((My.Forms.Form_Glowna.tabela(1, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value)) Mod 2 = 0 Then
            rb_StronyParzyste.Enabled = True
            rb_StronyNieparzyste.Enabled = False
        Else
            rb_StronyParzyste.Enabled = False
            rb_StronyNieparzyste.Enabled = True
        End If


        lblIloscStron.Text = (My.Forms.Form_Glowna.tabela(5, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value) & ", " & (My.Forms.Form_Glowna.tabela(1, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value) & " stron"

        ' The width and height from columns 7 and 8 are multiplied by ScaleFactor and rounded to
        ' one decimal. The same values are stored in PDF_H_oryg and PDF_V_oryg below as numbers
        ' rather than label text.
        lblHPDF.Text = Math.Round(My.Forms.Form_Glowna.tabela(7, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value * SettingsExport.SettingsExporter.ScaleFactor, 1)
        lblVPDF.Text = Math.Round(My.Forms.Form_Glowna.tabela(8, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value * SettingsExport.SettingsExporter.ScaleFactor, 1)

        PDF_H_oryg = Math.Round(My.Forms.Form_Glowna.tabela(7, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value * SettingsExport.SettingsExporter.ScaleFactor, 1)
        PDF_V_oryg = Math.Round(My.Forms.Form_Glowna.tabela(8, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value * SettingsExport.SettingsExporter.ScaleFactor, 1)

        GP_RozmiarNettoStrony.Text = My.Resources.ResourceStrings.txtOdczytany_rozmiar_netto &
            ": " & Math.Round(CSng(My.Forms.Form_Glowna.tabela(3, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value), 1) &
            " x " & Math.Round(CSng(My.Forms.Form_Glowna.tabela(4, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value), 1)

        ' Equal values in columns 3 and 4 are not greater, so a square page gets txtPionowa.
        If My.Forms.Form_Glowna.tabela(3, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value > My.Forms.Form_Glowna.tabela(4, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value Then
            lblOrientacja.Text = My.Resources.ResourceStrings.txtPozioma
        Else
            lblOrientacja.Text = My.Resources.ResourceStrings.txtPionowa
        End If
        sb_Blokada.Value = False

        LabelX4.Text = My.Resources.ResourceStrings.txtUstalony_rozmiar_uzytka &
            ": " & Math.Round(My.Forms.Form_Glowna.NUD_HNetto_i.Value, 1) &
            " x " & Math.Round(My.Forms.Form_Glowna.NUD_VNetto_i.Value, 1)

        RB_RegionNetto.Checked = True
        Cursor.Current = Cursors.WaitCursor

        btn_Szer.Checked = True
        PDFprev_Wczytany = False

        ' zamiana is False while all six numeric boxes are filled and is set back to True only
        ' after the last one, so anything that reads the flag during these writes sees False. Vnd
        ' comes from column 15 and Vng from column 14, in the opposite order to Hnl and Hnp.
        zamiana = False
        NUD_Crop_Hnl.Value = CSng(My.Forms.Form_Glowna.tabela(12, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_Crop_Hnp.Value = CSng(My.Forms.Form_Glowna.tabela(13, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_Crop_Vnd.Value = CSng(My.Forms.Form_Glowna.tabela(15, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_Crop_Vng.Value = CSng(My.Forms.Form_Glowna.tabela(14, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_HNetto.Value = CSng(My.Forms.Form_Glowna.tabela(3, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_VNetto.Value = CSng(My.Forms.Form_Glowna.tabela(4, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value)
        zamiana = True

        Try
            ' The document is closed again before loading so that a file left open by an earlier
            ' load is replaced.
            PdfDocumentPrev.Close()
            PdfDocumentPrev.LoadFromFile(My.Forms.Form_Glowna.tabela(6, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value)
            ' PageNumber counts from zero while column 1 counts from one, so page 3 becomes index
            ' 2.
            Viewer.PageNumber = Val(My.Forms.Form_Glowna.tabela(1, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value) - 1

            ' Clearing the page's annotations first leaves netto_prev as the only annotation on
            ' the previewed page.
            PdfDocumentPrev.Pages.Item(Viewer.PageNumber).Annotations.Clear()
            _pageHeight = PdfDocumentPrev.Pages.Item(Viewer.PageNumber).Height
            _pageWidth = PdfDocumentPrev.Pages.Item(Viewer.PageNumber).Width

            netto_prev = New PDFHighlightAnnotation
            PdfDocumentPrev.Pages.Item(Viewer.PageNumber).Annotations.Add(netto_prev)
            ' The crop rectangle below reads SettingsExporter.CurrentPage.MediaBox and UnitScale,
            ' and those reads come after this measurement of the same file and page. The page is
            ' passed here as the 1-based value from column 1.
            SettingsExport.SettingsExporter.TryMeasureFilePage(My.Forms.Form_Glowna.tabela(6, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value, Val(My.Forms.Form_Glowna.tabela(1, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value), False)

            PDFprev_Wczytany = True

            ' Each case rotates which margin is applied to which side. The left and top edges add
            ' a margin times UnitScale to the MediaBox origin; the right and bottom edges subtract
            ' one from the page size. For example, with UnitScale 2, a zero origin, page width
            ' 600, Hnl 5 and Hnp 10, case 0 gives left 10 and right 580. Any other value matches
            ' no case and leaves rect_prev as it was before this call.
            Select Case CInt(My.Forms.Form_Glowna.tabela(18, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value)
                Case 0
                    rect_prev = New PDFRectangle _
                        (CSng(NUD_Crop_Hnl.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left,
                         CSng(NUD_Crop_Vnd.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top,
                         _pageWidth - CSng(NUD_Crop_Hnp.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left,
                         _pageHeight - CSng(NUD_Crop_Vng.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top)

                Case 90
                    rect_prev = New PDFRectangle _
                        (CSng(NUD_Crop_Vng.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left,
                         CSng(NUD_Crop_Hnl.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top,
                         _pageWidth - CSng(NUD_Crop_Vnd.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left,
                         _pageHeight - CSng(NUD_Crop_Hnp.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top)

                Case 180
                    rect_prev = New PDFRectangle _
                        (CSng(NUD_Crop_Hnp.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left,
                         CSng(NUD_Crop_Vng.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top,
                         _pageWidth - CSng(NUD_Crop_Hnl.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left,
                         _pageHeight - CSng(NUD_Crop_Vnd.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top)

                Case 270
                    rect_prev = New PDFRectangle _
                        (CSng(NUD_Crop_Vnd.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left,
                         CSng(NUD_Crop_Hnp.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top,
                         _pageWidth - CSng(NUD_Crop_Vng.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left,
                         _pageHeight - CSng(NUD_Crop_Hnl.Value) * SettingsExport.SettingsExporter.UnitScale + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top)
            End Select


            netto_prev.PDFRectangle = rect_prev

            ' Clicking btn_Fit and raising yellow's click both run their handlers only after the
            ' highlight rectangle is set and before the viewer is shown.
            btn_Fit.PerformClick()
            yellow.RaiseClick()
            Viewer.Visible = True

        Catch ex As Exception
            ' The message names the 1-based page number and only the file name from the row's
            ' path.
            SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtStrona & ": " &
                               Val(My.Forms.Form_Glowna.tabela(1, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value) & ", " &
                               My.Resources.ResourceStrings.txtPlik & ": " & Path.GetFileName(My.Forms.Form_Glowna.tabela(6, My.Forms.Form_Glowna.tabela.CurrentRow.Index).Value) & ". " &
                               My.Resources.ResourceStrings.txtProgram_nie_moze_wyswietlic_strony, My.Resources.ResourceStrings.txtBlad, "", "", "", "!"c, False)
            ' The document is closed and blad is set before closing the form. Exit Sub then skips
            ' the final viewer settings.
            PdfDocumentPrev.Close()
            blad = True
            Me.Close()
            Exit Sub
        End Try

        ' This line is reached only when the Try block finished without an error. Nothing in this
        ' method resets blad, so a True value left from an earlier failure hides the form here
        ' instead of completing setup.
        If blad Then Me.Hide() : Exit Sub

        ' Annotations are turned on last so that netto_prev, now positioned, becomes visible in
        ' the shown viewer.
        Viewer.ShowAnnotations = True
        RB_RegionNetto.Text = My.Resources.ResourceStrings.txtUkryj
    End Sub


End Class
End Namespace
