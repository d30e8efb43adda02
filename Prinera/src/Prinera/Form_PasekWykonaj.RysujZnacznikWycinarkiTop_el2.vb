' Computes the position and size of the top cutter mark for the two-element UCHIDA layout, first
' along X and then along Y, by writing into MarkOriginX, LengthX, MarkOriginY, LengthY and the
' Paper* fields. Every UCHIDA setting is read through SettingsExporter.ConfigRevision, and sheet
' geometry comes from ImpositionState, My.Settings margins and controls on Form_Glowna. The
' horizontal result is copied into PaperOriginX and PaperWidth before the vertical pass reuses
' Spad with the other bleed control. The resulting fields describe the mark's rectangle.
Namespace Prinera
    Partial Public Class Form_PasekWykonaj
        Inherits System.Windows.Forms.Form

        Public Sub RysujZnacznikWycinarkiTop_el2()

            ' The horizontal pass takes Spad from NUD_Sl_i outside preview and from NUD_Sg_i in
            ' preview; the vertical pass swaps them further down.
            If SettingsExport.SettingsExporter.IsPreviewMode = False Then Spad = My.Forms.Form_Glowna.NUD_Sl_i.Value
            If SettingsExport.SettingsExporter.IsPreviewMode = True Then Spad = My.Forms.Form_Glowna.NUD_Sg_i.Value

            ' In the non-centred branch, the SB_H, SB_H1 and SB_H2 blocks are independent Ifs run
            ' in order, so when several flags are False the last one to run sets the X values.
            ' When all are True, MarkOriginX and LengthX keep whatever they held before this call.
            If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_centrowany_value(SettingsExport.SettingsExporter.ConfigRevision) = False Then

                If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_SB_H_value(SettingsExport.SettingsExporter.ConfigRevision) = False Then

                    'od Marginesu Lewego
                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsExporter.ConfigRevision) = True Then
                        ' The start is measured from the left margin plus the sheet offset and
                        ' bleed, e.g. margin 10 + offset 5 + Spad 3 = 18.
                        MarkOriginX = My.Settings.MarginesLewy + App.Geometry.ImpositionState.SheetOffsetX + Spad

                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX += App.Geometry.ImpositionState.MarkOffsetMargin

                    End If

                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsExporter.ConfigRevision) = False Then
                        ' When the left-margin option is off, DI_H1 is used as an absolute X
                        ' start.
                        MarkOriginX = My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExport.SettingsExporter.ConfigRevision)
                    End If


                    'od Marginesu Prawego do Wstecz
                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExport.SettingsExporter.ConfigRevision) = True Then
                        If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsExporter.ConfigRevision) = False Then
                            ' The length runs from MarkOriginX to the right margin, less bleed and
                            ' sheet offset, measured from the paper width.
                            LengthX = Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - My.Settings.MarginesPrawy - Spad - App.Geometry.ImpositionState.SheetOffsetX - MarkOriginX

                            If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthX -= App.Geometry.ImpositionState.MarkOffsetMargin

                        End If

                        If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsExporter.ConfigRevision) = True Then
                            ' Both sides are trimmed by offset and bleed, e.g. print area 300 − 5
                            ' − 3 − 5 − 3 = 284.
                            LengthX = App.Geometry.ImpositionState.PrintAreaWidth - App.Geometry.ImpositionState.SheetOffsetX - Spad - App.Geometry.ImpositionState.SheetOffsetX - Spad

                            If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthX = LengthX - App.Geometry.ImpositionState.MarkOffsetMargin - App.Geometry.ImpositionState.MarkOffsetMargin

                        End If


                    End If

                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExport.SettingsExporter.ConfigRevision) = False Then
                        ' The mark ends DI_H2 short of PaddingTop, e.g. 300 − 10 − 20 = 270.
                        LengthX = SettingsExport.SettingsExporter.PaddingTop - My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExport.SettingsExporter.ConfigRevision) - MarkOriginX
                    End If

                End If


                If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_SB_H1_value(SettingsExport.SettingsExporter.ConfigRevision) = False Then
                    ' A fixed length DI_H is used here, and the start is worked backwards from the
                    ' right. With the right-margin option, the start is PaddingTop minus half the
                    ' paper/print-area difference, offset, bleed and LengthX, then shifted by
                    ' DI_X_Nieparzysta.
                    LengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExport.SettingsExporter.ConfigRevision)

                    'od Marginesu Prawego do Wstecz
                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExport.SettingsExporter.ConfigRevision) = True Then
                        'Centralnie X
                        MarkOriginX = SettingsExport.SettingsExporter.PaddingTop - (((Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - App.Geometry.ImpositionState.PrintAreaWidth) / 2) + App.Geometry.ImpositionState.SheetOffsetX + Spad) - LengthX + Convert.ToSingle(My.Forms.Form_Glowna.DI_X_Nieparzysta.Value)

                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX -= App.Geometry.ImpositionState.MarkOffsetMargin

                    End If

                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExport.SettingsExporter.ConfigRevision) = False Then
                        ' Without the right-margin option, the mark is placed so that it ends
                        ' DI_H2 before PaddingTop.
                        MarkOriginX = SettingsExport.SettingsExporter.PaddingTop - My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExport.SettingsExporter.ConfigRevision) - LengthX
                    End If


                End If


                If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_SB_H2_value(SettingsExport.SettingsExporter.ConfigRevision) = False Then

                    'od Marginesu Lewego w kier do Centrum
                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsExporter.ConfigRevision) = True Then

                        ' The start is the centred print area's left edge plus offset and bleed,
                        ' e.g. (320 − 300) / 2 + 5 + 3 = 18.
                        MarkOriginX = (Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - App.Geometry.ImpositionState.PrintAreaWidth) / 2 + App.Geometry.ImpositionState.SheetOffsetX + Spad

                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX += App.Geometry.ImpositionState.MarkOffsetMargin
                    End If

                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsExporter.ConfigRevision) = False Then

                        MarkOriginX = My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExport.SettingsExporter.ConfigRevision)

                    End If

                    ' The length is set after the start, so in this block it is always the fixed
                    ' DI_H value.
                    LengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExport.SettingsExporter.ConfigRevision)

                End If

            Else
                ' The centred mode ignores the SB_H flags. With PaddingTop 300, DI_H 20 and
                ' DI_X_Nieparzysta 0, the start is 150 − 10 = 140.
                LengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExport.SettingsExporter.ConfigRevision)
                MarkOriginX = (SettingsExport.SettingsExporter.PaddingTop / 2) - (LengthX / 2) + Convert.ToSingle(My.Forms.Form_Glowna.DI_X_Nieparzysta.Value)

            End If

            ' The X results are copied here because the Y pass below reuses Spad with the other
            ' bleed value.
            PaperOriginX = MarkOriginX
            PaperWidth = LengthX

            If SettingsExport.SettingsExporter.IsPreviewMode = False Then Spad = My.Forms.Form_Glowna.NUD_Sg_i.Value
            If SettingsExport.SettingsExporter.IsPreviewMode = True Then Spad = My.Forms.Form_Glowna.NUD_Sl_i.Value

            ' The three vertical blocks are also independent Ifs, so when several SB_V flags are
            ' False the last one sets the Y values.
            If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_SB_V_value(SettingsExport.SettingsExporter.ConfigRevision) = False Then

                MarkOriginY = My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsExport.SettingsExporter.ConfigRevision)
                ' The mark starts at DI_V1 and stops DI_V2 above the top edge of the printed area,
                ' e.g. 10 + 2 + 3 − 4 − 1 = 10.
                LengthY = My.Settings.MarginesGorny + App.Geometry.ImpositionState.SheetOffsetY + Spad - MarkOriginY - My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsExport.SettingsExporter.ConfigRevision)
                If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                    LengthY += App.Geometry.ImpositionState.MarkOffsetMargin
                End If
                ' With strips on top, the mark also covers ColorBarHeightMm plus the strip gap.
                If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Then LengthY = LengthY + SettingsExport.SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)


            End If


            If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_SB_V1_value(SettingsExport.SettingsExporter.ConfigRevision) = False Then

                ' A fixed-length DI_V mark is placed so it ends DI_V2 above the top edge, e.g. 15
                ' − 6 − 1 = 8. The margin offset and the top strip then push the start down rather
                ' than lengthening the mark.
                MarkOriginY = My.Settings.MarginesGorny + App.Geometry.ImpositionState.SheetOffsetY + Spad - My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExport.SettingsExporter.ConfigRevision) - My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsExport.SettingsExporter.ConfigRevision)
                LengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExport.SettingsExporter.ConfigRevision)
                If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                    MarkOriginY += App.Geometry.ImpositionState.MarkOffsetMargin
                End If

                ' This uses the same condition and amount as the strip adjustment above, but here
                ' it moves the start instead of extending the length.
                If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Then MarkOriginY = MarkOriginY + SettingsExport.SettingsExporter.ColorBarHeightMm + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)

            End If

            If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_SB_V2_value(SettingsExport.SettingsExporter.ConfigRevision) = False Then

                ' Both the start and the length are taken directly from the settings, with no
                ' margin, bleed or strip adjustment.
                MarkOriginY = My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsExport.SettingsExporter.ConfigRevision)
                LengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExport.SettingsExporter.ConfigRevision)

            End If


            PaperOriginY = 0
            ' The height runs from the top edge at 0 down to the mark's bottom, e.g. start 5 +
            ' length 10 = 15.
            PaperHeight = LengthY + MarkOriginY

        End Sub

    End Class
End Namespace
