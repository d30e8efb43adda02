' Computes where the left-side cutter mark for the two-element layout starts and how long it is,
' first vertically and then horizontally. It reads UI controls on Form_Glowna, Znaczniki_UCHIDA
' and Znaczniki_Paski, together with SettingsExporter, ImpositionState and My.Settings. The
' vertical pass writes MarkOriginY and LengthY and copies them into PaperOriginY and PaperHeight.
' Only then does the horizontal pass reuse Spad and set MarkOriginX, LengthX, PaperOriginX and
' PaperWidth. When several flag blocks are false, later blocks overwrite earlier results; when
' none applies, the fields keep the values they held before the call.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    Public Sub RysujZnacznikWycinarkiLeft_el2()


        ' The vertical pass takes its bleed from NUD_Sg_i outside preview and from NUD_Sl_i in
        ' preview. The horizontal pass below uses the opposite pairing, so Spad must be set again
        ' before X is computed.
        If SettingsExporter.IsPreviewMode = False Then Spad = Form_Glowna.NUD_Sg_i.Value
        If SettingsExporter.IsPreviewMode = True Then Spad = Form_Glowna.NUD_Sl_i.Value

        ' In the non-centred case the SB_H, SB_H1 and SB_H2 blocks are separate If statements, not
        ' ElseIf, so when more than one is false the last block reached sets the result.
        If Znaczniki_UCHIDA.UCHIDA_2el_centrowany_value(SettingsExporter.ConfigRevision) = False Then
            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H_value(SettingsExporter.ConfigRevision) = False Then
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision) = True Then
                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) = True Then

                        ' The origin sits below the top margin, the bleed and the sheet offset.
                        ' For example, margin 10, bleed 3 and offset 5 give 18, before the
                        ' optional margin and bar shifts are added.
                        MarkOriginY = My.Settings.MarginesGorny + Spad + ImpositionState.SheetOffsetY
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginY += ImpositionState.MarkOffsetMargin
                        ' A colour bar at the top pushes the mark down by the bar size (ColorBarHeightMm)
                        ' plus the bar offset.
                        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then MarkOriginY = MarkOriginY + SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value

                        ' The sheet offset and bleed are taken off once per side. For example,
                        ' PrintAreaHeight 100, offset 5 and bleed 3 give 100-5-3-5-3 = 84.
                        LengthY = ImpositionState.PrintAreaHeight - ImpositionState.SheetOffsetY - Spad - ImpositionState.SheetOffsetY - Spad
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthY = LengthY - ImpositionState.MarkOffsetMargin - ImpositionState.MarkOffsetMargin

                    End If

                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) = False Then
                        MarkOriginY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExporter.ConfigRevision)
                        ' The length runs from the DI_H2 origin down to the bottom-margin block of
                        ' the paper height. For example, height 300, offset 5, bleed 3, bottom
                        ' margin 10 and origin 20 give 300-5-3-10-20 = 262.
                        LengthY = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - ImpositionState.SheetOffsetY - Spad - My.Settings.MarginesDolny - MarkOriginY
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthY -= ImpositionState.MarkOffsetMargin
                    End If

                End If

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision) = False Then
                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) = True Then
                        MarkOriginY = My.Settings.MarginesGorny + Spad + ImpositionState.SheetOffsetY
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginY += ImpositionState.MarkOffsetMargin
                        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then MarkOriginY = MarkOriginY + SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                        ' The mark stops DI_H1 short of the paper height. For example, height 300,
                        ' DI_H1 15 and origin 18 give 267.
                        LengthY = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExporter.ConfigRevision) - MarkOriginY
                    End If
                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) = False Then
                        MarkOriginY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExporter.ConfigRevision)
                        LengthY = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExporter.ConfigRevision) - MarkOriginY
                    End If
                End If

            End If

            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H1_value(SettingsExporter.ConfigRevision) = False Then
                ' In this block the length is fixed at DI_H and only the origin varies: it comes
                ' either from the top-margin block or directly from DI_H2.
                LengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision)
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) = True Then
                    MarkOriginY = My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + Spad
                    If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then MarkOriginY = MarkOriginY + SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginY += ImpositionState.MarkOffsetMargin
                End If
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) = False Then MarkOriginY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExporter.ConfigRevision)
            End If

            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H2_value(SettingsExporter.ConfigRevision) = False Then
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision) = True Then
                    ' The position is counted back from PaddingLeft, so the mark ends one
                    ' bottom-margin block short of that edge. A bottom bar moves it further back.
                    MarkOriginY = SettingsExporter.PaddingLeft - (My.Settings.MarginesDolny + ImpositionState.SheetOffsetY + Spad) - Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision)
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginY -= ImpositionState.MarkOffsetMargin
                    If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaDole.Value = True Then MarkOriginY = MarkOriginY - SettingsExporter.ColorBarHeightMm - Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                End If
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision) = False Then
                    ' For example, PaddingLeft 300, DI_H1 10 and DI_H 40 give 250, so the 40-long
                    ' mark ends at 290, which is DI_H1 before PaddingLeft.
                    MarkOriginY = SettingsExporter.PaddingLeft - Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExporter.ConfigRevision) - Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision)
                End If
                LengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision)
            End If

        Else
            LengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision)
            ' Centres the mark on half of PaddingLeft and then adds DI_Y_Nieparzysta. For example,
            ' PaddingLeft 300, DI_H 40 and offset 0 give 150-20 = 130.
            MarkOriginY = (SettingsExporter.PaddingLeft / 2) - (LengthY / 2) + Form_Glowna.DI_Y_Nieparzysta.Value
            ' Bars shift the centred mark by only half their height plus offset; for example, bar
            ' 5 and offset 1 move it by 3. A bottom bar moves it back and a top bar moves it
            ' forward, so with both bars the shifts cancel.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaDole.Value = True Then MarkOriginY -= (SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) / 2
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then MarkOriginY += (SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) / 2
        End If

        ' The Y results are copied here because Spad is reassigned next, and the X pass does not
        ' touch these Y fields again.
        PaperOriginY = MarkOriginY
        PaperHeight = LengthY

        If SettingsExporter.IsPreviewMode = False Then Spad = Form_Glowna.NUD_Sl_i.Value
        If SettingsExporter.IsPreviewMode = True Then Spad = Form_Glowna.NUD_Sg_i.Value

        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V_value(SettingsExporter.ConfigRevision) = False Then
            MarkOriginX = Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsExporter.ConfigRevision)
            ' The mark starts at DI_V1 and ends DI_V2 short of the left content edge. For example,
            ' left margin 10, offset 2, bleed 3, V1 4 and V2 1 give a length of 15-4-1 = 10,
            ' ending at 14. The margin option and any bar then lengthen it by MarkOffsetMargin and
            ' ScaleX.
            LengthX = My.Settings.MarginesLewy + ImpositionState.SheetOffsetX + Spad - MarkOriginX - Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsExporter.ConfigRevision)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthX += ImpositionState.MarkOffsetMargin
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And (Znaczniki_Paski.SB_PasekNaDole.Value = True Or Znaczniki_Paski.SB_PasekNaGorze.Value = True Or Znaczniki_Paski.SB_PaseknaWycince.Value = True) Then LengthX += ImpositionState.ScaleX
        End If

        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V1_value(SettingsExporter.ConfigRevision) = False Then
            ' The length is fixed at DI_V and placed so the mark also ends DI_V2 before the
            ' content edge. With the numbers above and DI_V 6, the origin is 15-6-1 = 8. Here the
            ' margin and bar options shift the origin rather than the length.
            MarkOriginX = My.Settings.MarginesLewy + ImpositionState.SheetOffsetX + Spad - Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExporter.ConfigRevision) - Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsExporter.ConfigRevision)
            LengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExporter.ConfigRevision)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX += ImpositionState.MarkOffsetMargin
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And (Znaczniki_Paski.SB_PasekNaDole.Value = True Or Znaczniki_Paski.SB_PasekNaGorze.Value = True Or Znaczniki_Paski.SB_PaseknaWycince.Value = True) Then MarkOriginX += ImpositionState.ScaleX
        End If


        ' The simplest case: the origin is DI_V1 and the length is DI_V, with no margin or bar
        ' adjustments.
        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V2_value(SettingsExporter.ConfigRevision) = False Then
            MarkOriginX = Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsExporter.ConfigRevision)
            LengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExporter.ConfigRevision)
        End If

        PaperOriginX = 0
        ' The width covers everything from the sheet edge at 0 to the mark's far end. For example,
        ' origin 4 plus length 10 gives 14.
        PaperWidth = LengthX + MarkOriginX

    End Sub

End Class

End Namespace
