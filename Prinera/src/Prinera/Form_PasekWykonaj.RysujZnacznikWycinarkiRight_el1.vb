' Computes the position and size of a right-side cutter mark for a single element, writing
' MarkOriginY/LengthY and then MarkOriginX/LengthX, and finally copying them into the PaperOrigin
' and paper size members. Vertical placement is resolved first from Znaczniki_UCHIDA switches read
' for SettingsExporter.ConfigRevision: either the mark is centred, or up to three independent
' checks run and a later match overwrites an earlier one. The horizontal part follows the same
' overwrite pattern. Margins, sheet offset, bleed (Spad), the margin-marks toggle and the colour
' bar settings shift each value.
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    Public Sub RysujZnacznikWycinarkiRight_el1()

        ' Preview mode swaps which bleed control feeds Spad. The horizontal half below swaps them
        ' back the other way, so each axis reads the opposite control from the other.
        If Not SettingsExporter.IsPreviewMode Then Spad = My.Forms.Form_Glowna.NUD_Sg_i.Value
        If SettingsExporter.IsPreviewMode Then Spad = My.Forms.Form_Glowna.NUD_Sl_i.Value

        ' Centred marks go to the Else branch. Otherwise the three SB_H checks below are separate
        ' Ifs, not ElseIf. If several are off, the last one to run wins. If none is off,
        ' MarkOriginY and LengthY keep whatever values they already hold.
        If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_centrowany_value(SettingsExporter.ConfigRevision) Then
            If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H_value(SettingsExporter.ConfigRevision) Then
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) Then
                    ' The origin is measured down from the top edge. Margin marks and a top colour
                    ' bar each push it further down.
                    MarkOriginY = My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + Spad
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then MarkOriginY += ImpositionState.MarkOffsetMargin
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Then MarkOriginY = MarkOriginY + SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                End If
                ' With the DI_H1 switch off, the origin is taken directly from the typed value
                ' instead of being derived from margins.
                If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) Then MarkOriginY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsExporter.ConfigRevision)
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) Then
                    ' The length runs to the bottom margin. Example: height 320, bottom margin 10,
                    ' SheetOffsetY 5, Spad 3, origin 18 gives LengthY 320-10-5-3-18 = 284.
                    LengthY = My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - My.Settings.MarginesDolny - ImpositionState.SheetOffsetY - Spad - MarkOriginY
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then LengthY -= ImpositionState.MarkOffsetMargin
                End If
                ' Here the end point is PaddingLeft minus the DI_H2 value, and the length is the
                ' gap from the origin to that point.
                If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) Then LengthY = SettingsExporter.PaddingLeft - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsExporter.ConfigRevision) - MarkOriginY
            End If
            ' A fixed length is set first because the origin formulas below subtract LengthY to
            ' anchor the mark by its lower end.
            If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H1_value(SettingsExporter.ConfigRevision) Then
                LengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) Then
                    ' The origin sits at PaddingLeft minus half of (paper height minus
                    ' PaperHeightAdjust), plus offsets, then moves up by the mark length and is
                    ' shifted by DI_Y_Nieparzysta.
                    MarkOriginY = SettingsExporter.PaddingLeft - ((My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - ImpositionState.PaperHeightAdjust) / 2 + ImpositionState.SheetOffsetY + Spad) - LengthY + My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then MarkOriginY -= ImpositionState.MarkOffsetMargin
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Then MarkOriginY = MarkOriginY - SettingsExporter.ColorBarHeightMm - My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                End If
                If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) Then MarkOriginY = SettingsExporter.PaddingLeft - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsExporter.ConfigRevision) - LengthY
            End If
            ' The top-anchored origin logic from the first case is repeated, but paired with a
            ' fixed length instead of one running to the bottom margin.
            If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H2_value(SettingsExporter.ConfigRevision) Then
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) Then
                    MarkOriginY = My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + Spad
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then MarkOriginY += ImpositionState.MarkOffsetMargin
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Then MarkOriginY = MarkOriginY + SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                End If
                If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) Then MarkOriginY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsExporter.ConfigRevision)
                LengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)
            End If
        Else
            LengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)
            ' The mark is centred on PaddingLeft/2. Example: PaddingLeft 300, LengthY 20, DI_Y 0
            ' gives 150-10 = 140.
            MarkOriginY = SettingsExporter.PaddingLeft / 2 - LengthY / 2 + My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value
            ' A colour bar shifts the centred mark by half of its height plus gap. Example: bar 5
            ' and gap 3 move it by 4, down for a bottom bar and up for a top bar.
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Then MarkOriginY -= (SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) / 2
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Then MarkOriginY += (SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) / 2
        End If
        ' The vertical results are stored before the MarkOrigin and Length members are reused for
        ' the horizontal axis.
        PaperOriginY = MarkOriginY : PaperHeight = LengthY

        'Poziome (ca stronę)
        If Not SettingsExporter.IsPreviewMode Then Spad = My.Forms.Form_Glowna.NUD_Sl_i.Value
        If SettingsExporter.IsPreviewMode Then Spad = My.Forms.Form_Glowna.NUD_Sg_i.Value

        ' The same overwrite pattern applies here. SB_V, SB_V1 and SB_V2 are independent, and the
        ' last one that is off decides.
        If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V_value(SettingsExporter.ConfigRevision) Then
            MarkOriginX = My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - My.Settings.MarginesPrawy - ImpositionState.SheetOffsetX - Spad + My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsExporter.ConfigRevision)
            ' The mark reaches to DI_V1 short of the sheet's right edge. Example: width 450, right
            ' margin 10, offset 5, Spad 3, DI_V2 2 give origin 434. With DI_V1 4, the length is
            ' 450-434-4 = 12.
            LengthX = My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - MarkOriginX - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsExporter.ConfigRevision)
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then LengthX += ImpositionState.MarkOffsetMargin
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then MarkOriginX -= ImpositionState.MarkOffsetMargin
            ' Any enabled colour bar position moves the origin left by ScaleX. The next line
            ' widens the length by the same amount, so the right end stays put.
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked And (My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Or My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Or My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value = True) Then MarkOriginX = MarkOriginX - ImpositionState.ScaleX
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked And (My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Or My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Or My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value = True) Then LengthX += ImpositionState.ScaleX
        End If
        If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V1_value(SettingsExporter.ConfigRevision) Then
            MarkOriginX = My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - (My.Settings.MarginesPrawy + ImpositionState.SheetOffsetX + Spad) + My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsExporter.ConfigRevision)
            LengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision)
            ' With a fixed length, only the origin moves, so the whole mark shifts left.
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then MarkOriginX -= ImpositionState.MarkOffsetMargin
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked And (My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Or My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Or My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value = True) Then MarkOriginX = MarkOriginX - ImpositionState.ScaleX
        End If
        If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V2_value(SettingsExporter.ConfigRevision) Then
            LengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision)
            ' The origin is placed so that the mark ends DI_V1 before PaddingTop.
            MarkOriginX = SettingsExporter.PaddingTop - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsExporter.ConfigRevision) - LengthX
        End If

        PaperOriginX = MarkOriginX 'to samo
        ' The width runs from the mark origin to the sheet's right edge, regardless of LengthX.
        PaperWidth = My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - MarkOriginX

    End Sub

End Class
End Namespace
