' Computes the rectangle of a right-side cutter mark for a two-element layout. It first works out
' the vertical position and height, then the horizontal position and width. The inputs are paper
' size, margins, bleed, sheet offsets, colour-bar settings and per-revision mark settings. Results
' go to class-level fields: MarkOriginY/LengthY and MarkOriginX/LengthX, then
' PaperOriginY/PaperHeight and PaperOriginX/PaperWidth. Spad is reassigned before each axis, and
' the bleed controls swap between the Y and X passes.
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    Sub RysujZnacznikWycinarkiRight_el2()
        'skrajne krawedzie wycinarki

        If Not SettingsExporter.IsPreviewMode Then Spad = Form_Glowna.NUD_Sg_i.Value

        If SettingsExporter.IsPreviewMode Then Spad = Form_Glowna.NUD_Sl_i.Value

        ' The blocks guarded by SB_H, SB_H1 and SB_H2 each assign the Y fields when their flag is
        ' false; if several are false, the later block overwrites the earlier one, so their order
        ' decides the result.
        If Not Znaczniki_UCHIDA.UCHIDA_2el_centrowany_value(SettingsExporter.ConfigRevision) Then

            If Not Znaczniki_UCHIDA.UCHIDA_2el_SB_H_value(SettingsExporter.ConfigRevision) Then

                ' In ml mode the origin is measured from the top margin plus sheet offset and
                ' bleed; otherwise the fixed DI_H1 revision value is used.
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision) Then

                    MarkOriginY = My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + Spad

                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then MarkOriginY += ImpositionState.MarkOffsetMargin
                    ' With a colour bar on top, the mark moves down by bar height plus spacing.
                    If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And Znaczniki_Paski.SB_PasekNaGorze.Value Then MarkOriginY = MarkOriginY + SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value

                End If

                If Not Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision) Then MarkOriginY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExporter.ConfigRevision)


                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) Then

                    ' Height runs from the origin down to the bottom margin; e.g. paper 700,
                    ' bottom margin 10, offset 5, bleed 3, origin 20 gives 662.
                    LengthY = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - My.Settings.MarginesDolny - ImpositionState.SheetOffsetY - Spad - MarkOriginY

                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then LengthY -= ImpositionState.MarkOffsetMargin
                End If

                ' Otherwise the lower end is fixed at PaddingLeft minus DI_H2, and the height is
                ' the gap from the origin to it.
                If Not Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) Then LengthY = SettingsExporter.PaddingLeft - Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExporter.ConfigRevision) - MarkOriginY
            End If

            ' Fixed height DI_H with the mark anchored at its lower end, so the origin is derived
            ' from the height.
            If Not Znaczniki_UCHIDA.UCHIDA_2el_SB_H1_value(SettingsExporter.ConfigRevision) Then

                LengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision)

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) Then
                    ' The origin is PaddingLeft minus half the adjusted paper height, offset and
                    ' bleed, minus the height, plus the odd-page DI_Y offset. Margins and a bottom
                    ' bar then push it further up.
                    MarkOriginY = SettingsExporter.PaddingLeft - ((Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - ImpositionState.PaperHeightAdjust) / 2 + ImpositionState.SheetOffsetY + Spad) - LengthY + Form_Glowna.DI_Y_Nieparzysta.Value
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then MarkOriginY -= ImpositionState.MarkOffsetMargin
                    If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And Znaczniki_Paski.SB_PasekNaDole.Value Then MarkOriginY = MarkOriginY - SettingsExporter.ColorBarHeightMm - Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                End If

                If Not Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) Then MarkOriginY = SettingsExporter.PaddingLeft - Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExporter.ConfigRevision) - LengthY
            End If


            ' Fixed height DI_H, with the origin placed from the top exactly as in the first
            ' block.
            If Not Znaczniki_UCHIDA.UCHIDA_2el_SB_H2_value(SettingsExporter.ConfigRevision) Then
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision) Then

                    MarkOriginY = My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + Spad
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then MarkOriginY += ImpositionState.MarkOffsetMargin
                    If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And Znaczniki_Paski.SB_PasekNaGorze.Value Then MarkOriginY = MarkOriginY + SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                End If

                If Not Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision) Then MarkOriginY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExporter.ConfigRevision)
                LengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision)
            End If
        Else  'czyli Znaczniki_UCHIDA.UCHIDA_2el_centrowany_value(SettingsExporter.ConfigRevision)

            LengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision)
            ' Centred case: e.g. PaddingLeft 300, height 20, DI_Y 0 gives 150 − 10 = 140.
            MarkOriginY = SettingsExporter.PaddingLeft / 2 - LengthY / 2 + Form_Glowna.DI_Y_Nieparzysta.Value

            ' Colour bars shift the centre by half of bar height plus spacing; bar 5 and spacing 3
            ' at the bottom move 140 to 136.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And Znaczniki_Paski.SB_PasekNaDole.Value Then MarkOriginY -= (SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) / 2
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And Znaczniki_Paski.SB_PasekNaGorze.Value Then MarkOriginY += (SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) / 2
        End If

        ' The Y result is stored before Spad is reassigned for the X pass.
        PaperOriginY = MarkOriginY : PaperHeight = LengthY


        If Not SettingsExporter.IsPreviewMode Then Spad = Form_Glowna.NUD_Sl_i.Value


        If SettingsExporter.IsPreviewMode Then Spad = Form_Glowna.NUD_Sg_i.Value

        If Not Znaczniki_UCHIDA.UCHIDA_2el_SB_V_value(SettingsExporter.ConfigRevision) Then
            ' Example: width 500, right margin 10, offset 5, bleed 3, DI_V2 2 gives origin 484;
            ' DI_V1 4 then gives length 12.
            MarkOriginX = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - My.Settings.MarginesPrawy - ImpositionState.SheetOffsetX - Spad + Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsExporter.ConfigRevision)
            LengthX = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - MarkOriginX - Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsExporter.ConfigRevision)

            ' Margin grows the length and moves the origin left by the same amount, so the right
            ' end stays put: 478 and 18 in the example.
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then LengthX += ImpositionState.MarkOffsetMargin
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then MarkOriginX -= ImpositionState.MarkOffsetMargin

            ' The colour-bar ScaleX correction works the same way, extending the mark leftwards.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And (Znaczniki_Paski.SB_PasekNaDole.Value Or Znaczniki_Paski.SB_PasekNaGorze.Value Or Znaczniki_Paski.SB_PaseknaWycince.Value) Then MarkOriginX -= ImpositionState.ScaleX
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And (Znaczniki_Paski.SB_PasekNaDole.Value Or Znaczniki_Paski.SB_PasekNaGorze.Value Or Znaczniki_Paski.SB_PaseknaWycince.Value) Then LengthX += ImpositionState.ScaleX
        End If

        ' Fixed width DI_V. Here the corrections only move the origin, so the whole mark shifts
        ' left.
        If Not Znaczniki_UCHIDA.UCHIDA_2el_SB_V1_value(SettingsExporter.ConfigRevision) Then
            MarkOriginX = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - (My.Settings.MarginesPrawy + ImpositionState.SheetOffsetX + Spad) + Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsExporter.ConfigRevision)
            LengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExporter.ConfigRevision)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then MarkOriginX -= ImpositionState.MarkOffsetMargin
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And (Znaczniki_Paski.SB_PasekNaDole.Value Or Znaczniki_Paski.SB_PasekNaGorze.Value Or Znaczniki_Paski.SB_PaseknaWycince.Value) Then MarkOriginX -= ImpositionState.ScaleX
        End If

        ' Anchored at PaddingTop minus DI_V1; margin and colour-bar settings are not applied here.
        If Not Znaczniki_UCHIDA.UCHIDA_2el_SB_V2_value(SettingsExporter.ConfigRevision) Then
            LengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExporter.ConfigRevision)

            MarkOriginX = SettingsExporter.PaddingTop - Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsExporter.ConfigRevision) - LengthX
        End If

        PaperOriginX = MarkOriginX

        ' PaperWidth spans from the origin to the right paper edge rather than using LengthX.
        PaperWidth = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - MarkOriginX

    End Sub


End Class
End Namespace
