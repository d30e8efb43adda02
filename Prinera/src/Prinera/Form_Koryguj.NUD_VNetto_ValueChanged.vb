' Keeps the crop margins of a PDF preview in step with the requested net width and height, and
' redraws the crop rectangle to match. When either net-size spinner changes, the handler
' recomputes the four margin spinners according to which anchor radio button is checked. It then
' calls RysujCropPDF, which maps those margins onto a PDFRectangle using the rotation stored in
' column 18 of the main form's current table row. The shared zamiana flag stops re-entrant updates
' while the margins are being written. A separate click handler switches the viewer to fit-width
' zoom.
Namespace Prinera
Partial Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Serves both NUD_VNetto and NUD_HNetto, so each branch recomputes both axes, whichever
    ''' spinner actually changed.
    ''' </summary>
    Private Sub NUD_VNetto_ValueChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles NUD_VNetto.ValueChanged, NUD_HNetto.ValueChanged

        ' Runs only when a preview is loaded and zamiana is True; a False flag means another
        ' update is already writing the spinners.
        If zamiana = True And PDFprev_Wczytany Then

            ' Cleared before the margin spinners are written, so value-change events raised by
            ' those writes are ignored by handlers that test the flag. It is restored before the
            ' redraw below.
            zamiana = False
            ' For a corner anchor, the margins on the anchored sides are kept and each opposite
            ' margin becomes the original size minus the kept margin minus the net size. For
            ' example, PDF_H_oryg 210, Hnl 10 and HNetto 150 give Hnp 50.
            If rbLB.Checked = True Then
                NUD_Crop_Hnp.Value = PDF_H_oryg - NUD_Crop_Hnl.Value - NUD_HNetto.Value
                NUD_Crop_Vng.Value = PDF_V_oryg - NUD_Crop_Vnd.Value - NUD_VNetto.Value
            End If
            If rbLT.Checked = True Then
                NUD_Crop_Hnp.Value = PDF_H_oryg - NUD_Crop_Hnl.Value - NUD_HNetto.Value
                NUD_Crop_Vnd.Value = PDF_V_oryg - NUD_Crop_Vng.Value - NUD_VNetto.Value
            End If
            If rbRB.Checked = True Then
                NUD_Crop_Hnl.Value = PDF_H_oryg - NUD_Crop_Hnp.Value - NUD_HNetto.Value
                NUD_Crop_Vng.Value = PDF_V_oryg - NUD_Crop_Vnd.Value - NUD_VNetto.Value
            End If
            If rbRT.Checked = True Then
                NUD_Crop_Hnl.Value = PDF_H_oryg - NUD_Crop_Hnp.Value - NUD_HNetto.Value
                NUD_Crop_Vnd.Value = PDF_V_oryg - NUD_Crop_Vng.Value - NUD_VNetto.Value
            End If
            ' The horizontal axis is handled as for a left anchor. The vertical axis is centred:
            ' half the difference between the new VNetto and the preview rectangle's current
            ' extent, scaled by ScaleFactor, is taken from both vertical margins.
            If rbLC.Checked = True Then
                NUD_Crop_Hnp.Value = PDF_H_oryg - NUD_Crop_Hnl.Value - NUD_HNetto.Value
                Dim tmp1 As Single = 0
                ' At 90 or 270 degrees the rectangle's Width lies along the spinners' vertical
                ' axis, so Width is used instead of Height. Any other rotation value leaves tmp1
                ' at 0 and the margins unchanged.
                If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 90 Or _
                   CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 270 _
                    Then
                    ' For example, VNetto 100 and Width times ScaleFactor of 90 give tmp1 = 5.
                    ' Each margin then shrinks by 5 and the net area grows by 10. A smaller net
                    ' size gives a negative tmp1, which widens the margins instead.
                    tmp1 = (NUD_VNetto.Value - netto_prev.PDFRectangle.Width * SettingsExport.SettingsExporter.ScaleFactor) / 2
                End If
                If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 0 Or _
                   CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 180 _
                    Then
                    tmp1 = (NUD_VNetto.Value - netto_prev.PDFRectangle.Height * SettingsExport.SettingsExporter.ScaleFactor) / 2
                End If
                ' netto_prev still holds the rectangle from the previous redraw, so the shift is
                ' measured against the old crop. RysujCropPDF must therefore run after these
                ' writes.
                NUD_Crop_Vnd.Value = NUD_Crop_Vnd.Value - tmp1
                NUD_Crop_Vng.Value = NUD_Crop_Vng.Value - tmp1
            End If
            ' Mirrors the rbLC branch, except that the left margin is the one recomputed.
            If rbRC.Checked = True Then
                NUD_Crop_Hnl.Value = PDF_H_oryg - NUD_Crop_Hnp.Value - NUD_HNetto.Value

                Dim tmp1 As Single = 0
                If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 90 Or _
                   CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 270 _
                    Then
                    tmp1 = (NUD_VNetto.Value - netto_prev.PDFRectangle.Width * SettingsExport.SettingsExporter.ScaleFactor) / 2
                End If
                If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 0 Or _
                   CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 180 _
                    Then
                    tmp1 = (NUD_VNetto.Value - netto_prev.PDFRectangle.Height * SettingsExport.SettingsExporter.ScaleFactor) / 2
                End If
                NUD_Crop_Vnd.Value = NUD_Crop_Vnd.Value - tmp1
                NUD_Crop_Vng.Value = NUD_Crop_Vng.Value - tmp1
            End If
            ' Centres horizontally with the same half-difference split on Hnl and Hnp, based on
            ' HNetto. It uses Height at 90/270 and Width at 0/180. Vnd is then recomputed from the
            ' kept Vng.
            If rbCT.Checked = True Then
                Dim tmp1 As Single = 0
                If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 90 Or _
                   CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 270 _
                    Then
                    tmp1 = (NUD_HNetto.Value - netto_prev.PDFRectangle.Height * SettingsExport.SettingsExporter.ScaleFactor) / 2
                End If
                If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 0 Or _
                   CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 180 _
                    Then
                    tmp1 = (NUD_HNetto.Value - netto_prev.PDFRectangle.Width * SettingsExport.SettingsExporter.ScaleFactor) / 2
                End If
                NUD_Crop_Hnl.Value = NUD_Crop_Hnl.Value - tmp1
                NUD_Crop_Hnp.Value = NUD_Crop_Hnp.Value - tmp1

                NUD_Crop_Vnd.Value = PDF_V_oryg - NUD_Crop_Vng.Value - NUD_VNetto.Value
            End If
            ' Centres horizontally the same way, then recomputes Vng from the kept Vnd.
            If rbCB.Checked = True Then
                Dim tmp1 As Single = 0
                If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 90 Or _
                   CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 270 _
                    Then
                    tmp1 = (NUD_HNetto.Value - netto_prev.PDFRectangle.Height * SettingsExport.SettingsExporter.ScaleFactor) / 2
                End If
                If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 0 Or _
                   CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 180 _
                    Then
                    tmp1 = (NUD_HNetto.Value - netto_prev.PDFRectangle.Width * SettingsExport.SettingsExporter.ScaleFactor) / 2
                End If
                NUD_Crop_Hnl.Value = NUD_Crop_Hnl.Value - tmp1
                NUD_Crop_Hnp.Value = NUD_Crop_Hnp.Value - tmp1
                NUD_Crop_Vng.Value = PDF_V_oryg - NUD_Crop_Vnd.Value - NUD_VNetto.Value
            End If
            ' Centres both axes. tmp2 is measured against the same rectangle as tmp1, because the
            ' preview is redrawn only after this block.
            If rbCC.Checked = True Then
                Dim tmp1 As Single = 0
                If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 90 Or _
                   CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 270 _
                    Then
                    tmp1 = (NUD_HNetto.Value - netto_prev.PDFRectangle.Height * SettingsExport.SettingsExporter.ScaleFactor) / 2
                End If
                If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 0 Or _
                   CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 180 _
                    Then
                    tmp1 = (NUD_HNetto.Value - netto_prev.PDFRectangle.Width * SettingsExport.SettingsExporter.ScaleFactor) / 2
                End If
                NUD_Crop_Hnl.Value = NUD_Crop_Hnl.Value - tmp1
                NUD_Crop_Hnp.Value = NUD_Crop_Hnp.Value - tmp1

                Dim tmp2 As Single = 0
                If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 90 Or _
                   CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 270 _
                    Then
                    tmp2 = (NUD_VNetto.Value - netto_prev.PDFRectangle.Width * SettingsExport.SettingsExporter.ScaleFactor) / 2
                End If
                If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 0 Or _
                   CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 180 _
                    Then
                    tmp2 = (NUD_VNetto.Value - netto_prev.PDFRectangle.Height * SettingsExport.SettingsExporter.ScaleFactor) / 2
                End If
                NUD_Crop_Vnd.Value = NUD_Crop_Vnd.Value - tmp2
                NUD_Crop_Vng.Value = NUD_Crop_Vng.Value - tmp2
            End If
            ' The flag is restored before the redraw, so later spinner changes are handled again.
            zamiana = True
            RysujCropPDF()

            'za kazdym razem blokowanie przycisku przeliczania nowej szerokosci
            If Math.Round(Form_Glowna.NUD_HNetto_i.Value, 1) = Math.Round(NUD_HNetto.Value, 1) And Math.Round(Form_Glowna.NUD_VNetto_i.Value, 1) = Math.Round(NUD_VNetto.Value, 1) Then
                ' Both sizes are rounded to one decimal before comparison, so 150.04 and 150.0
                ' count as equal and the button stays disabled. It is enabled only when a size
                ' differs from the main form's net spinners.
                ButtonX_NoweRozmiaryUzytka.Enabled = False
            Else
                ButtonX_NoweRozmiaryUzytka.Enabled = True
            End If

        End If

    End Sub
    ''' <summary>
    ''' Turns the four margin spinners into the preview's crop rectangle. Each margin is scaled by
    ''' UnitScale, offset by the current page's MediaBox, and subtracted from _pageWidth or
    ''' _pageHeight for the far edges.
    ''' </summary>
    Sub RysujCropPDF()
        If PDFprev_Wczytany = True Then
            ' The rotation decides which margin becomes which rectangle edge. A value other than
            ' 0, 90, 180 or 270 matches no case, and rect_prev keeps its earlier value, which is
            ' still assigned below.
            Select Case CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value)
                Case 0
                    ' Unrotated case. With Hnl 10, Hnp 20, UnitScale 2, MediaBox.Left 0 and
                    ' _pageWidth 600, the horizontal edges fall at 20 and 560.
                    rect_prev = New O2S.Components.PDFView4NET.PDFRectangle(CSng(NUD_Crop_Hnl.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left, CSng(NUD_Crop_Vnd.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top, _pageWidth - CSng(NUD_Crop_Hnp.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left, _pageHeight - CSng(NUD_Crop_Vng.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top)
                Case 90
                    ' At 90 degrees the vertical margins Vng and Vnd lie on the horizontal edges,
                    ' and Hnl and Hnp on the vertical ones.
                    rect_prev = New O2S.Components.PDFView4NET.PDFRectangle(CSng(NUD_Crop_Vng.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left, CSng(NUD_Crop_Hnl.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top, _pageWidth - CSng(NUD_Crop_Vnd.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left, _pageHeight - CSng(NUD_Crop_Hnp.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top)
                Case 180
                    rect_prev = New O2S.Components.PDFView4NET.PDFRectangle(CSng(NUD_Crop_Hnp.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left, CSng(NUD_Crop_Vng.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top, _pageWidth - CSng(NUD_Crop_Hnl.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left, _pageHeight - CSng(NUD_Crop_Vnd.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top)
                Case 270
                    rect_prev = New O2S.Components.PDFView4NET.PDFRectangle(CSng(NUD_Crop_Vnd.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left, CSng(NUD_Crop_Hnp.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top, _pageWidth - CSng(NUD_Crop_Vng.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Left, _pageHeight - CSng(NUD_Crop_Hnl.Value * SettingsExport.SettingsExporter.UnitScale) + SettingsExport.SettingsExporter.CurrentPage.MediaBox.Top)
            End Select
            ' Besides redrawing, this sets the rectangle that the centring branches measure
            ' against on the next size change.
            netto_prev.PDFRectangle = rect_prev
        End If
    End Sub
    Private Sub btn_Szer_Click(ByVal d As Object, ByVal e As System.EventArgs) Handles btn_Szer.Click
        Viewer.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitWidth
        ' The zoom is read back after the mode change, so the spinner shows the zoom the viewer
        ' computed for fit-width.
        nud_Zoom.Value = Viewer.Zoom
        ' Edit work mode is set after the zoom change, leaving the viewer ready for interaction at
        ' the new zoom.
        Viewer.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Edit
    End Sub
End Class
End Namespace
