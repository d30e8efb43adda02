' Computes the rectangle of the bottom cutter mark for the two-element layout and stores it in
' shared form fields. The X pass picks the bleed from one of two spinners according to preview
' mode. It then sets MarkOriginX and LengthX, either by centring on PaddingTop or through up to
' three independent rail checks, where a later matching check overwrites an earlier one. The X
' result is copied to PaperOriginX and PaperWidth before the Y pass re-reads the bleed with the
' spinners swapped and sets MarkOriginY and LengthY the same way.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

#Region "Golowka"

    'UCHIDA 2 el -je¿eli dok³adamy 2-el
    Sub RysujZnacznikWycinarkiBottom_el2()

        'spad
        If SettingsExporter.IsPreviewMode = False Then
            ' Outside preview the X bleed comes from NUD_Sl_i and in preview from NUD_Sg_i; the Y
            ' pass below uses the opposite pairing.
            Spad = CType(Form_Glowna.NUD_Sl_i.Value, Single)
        End If
        If SettingsExporter.IsPreviewMode = True Then
            Spad = CType(Form_Glowna.NUD_Sg_i.Value, Single)
        End If
        'X

        'jeœli p³yta centrowana wzglêdem arkusza
        If Znaczniki_UCHIDA.UCHIDA_2el_centrowany_value(SettingsExporter.ConfigRevision) = False Then

            'jeœli szyna bezpoœrednia pozioma
            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H_value(SettingsExporter.ConfigRevision) = False Then

                ' The two nested flags give four combinations; when both are True the mark runs
                ' from the left margin, bleed and sheet offset to the mirrored point on the right.
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision) = True Then
                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) = True Then

                        MarkOriginX = CType(My.Settings.MarginesLewy + Spad + ImpositionState.SheetOffsetX, Single)
                        'dodanie szerokoœci ramki
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX += ImpositionState.MarkOffsetMargin
                        ' Example: width 1000, both margins 10, bleed 3, offset 0 gives
                        ' MarkOriginX 13 and LengthX 974; with the frame on and MarkOffsetMargin
                        ' 5, the origin becomes 18 and the length 964, because the frame is taken
                        ' off once through the origin and once directly.
                        LengthX = CType(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - My.Settings.MarginesPrawy - Spad - ImpositionState.SheetOffsetX - MarkOriginX, Single)
                        'dodanie szerokoœci ramki
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthX -= ImpositionState.MarkOffsetMargin
                    End If

                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) = False Then

                        ' Here the stored DI_H2 distance is used directly as the X start, so the
                        ' frame offset is not added to it and is only taken off the length.
                        MarkOriginX = CType(Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExporter.ConfigRevision), Single)
                        LengthX = CType(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - My.Settings.MarginesPrawy - Spad - ImpositionState.SheetOffsetX - MarkOriginX, Single)
                        'dodanie szerokoœci ramki
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthX -= ImpositionState.MarkOffsetMargin

                    End If

                End If
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision) = False Then

                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) = True Then

                        MarkOriginX = CType(My.Settings.MarginesLewy + Spad + ImpositionState.SheetOffsetX, Single)
                        'dodanie szerokoœci ramki
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX += ImpositionState.MarkOffsetMargin

                        ' The right end sits DI_H1 in from the paper edge, and the left-side
                        ' margin, bleed and offset are subtracted to get the length.
                        LengthX = CType(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExporter.ConfigRevision) - My.Settings.MarginesLewy - Spad - ImpositionState.SheetOffsetX, Single)
                        'dodanie szerokoœci ramki
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthX -= ImpositionState.MarkOffsetMargin

                    End If

                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) = False Then

                        MarkOriginX = CType(Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExporter.ConfigRevision), Single)
                        ' With both flags False only the stored distances count; example: width
                        ' 1000, DI_H2 50, DI_H1 40 gives LengthX 910.
                        LengthX = CType(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExporter.ConfigRevision) - MarkOriginX, Single)

                    End If

                End If
            End If

            'jeœli szyna bezpoœrednia H1
            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H1_value(SettingsExporter.ConfigRevision) = False Then

                ' This check does not depend on the one above, so when it also matches it replaces
                ' those values; the length is the fixed DI_H distance.
                LengthX = CType(Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision), Single)

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) = True Then

                    ' The start is half the unused width, (paper width minus print area width) /
                    ' 2, plus sheet offset, bleed and the odd-page X shift.
                    MarkOriginX = CType(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - ImpositionState.PrintAreaWidth, Single) / 2 + ImpositionState.SheetOffsetX + Spad + Form_Glowna.DI_X_Nieparzysta.Value
                    'dodanie szerokoœci ramki
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX += ImpositionState.MarkOffsetMargin

                End If

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) = False Then

                    MarkOriginX = CType(Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExporter.ConfigRevision), Single)

                End If
            End If

            'jeœli szyna bezpoœrednia H2
            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H2_value(SettingsExporter.ConfigRevision) = False Then

                LengthX = CType(Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision), Single)

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision) = True Then
                    ' The start is measured back from PaddingTop by half the unused width, the
                    ' offset, the bleed and the mark length, so the mark ends before that point;
                    ' the frame shifts it further left.
                    MarkOriginX = CType(SettingsExporter.PaddingTop - (CType(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value, Single) - ImpositionState.PrintAreaWidth) / 2 - ImpositionState.SheetOffsetX - Spad - LengthX, Single)
                    'dodanie szerokoœci ramki
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX -= ImpositionState.MarkOffsetMargin

                End If

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision) = False Then
                    ' Example: PaddingTop 1000, DI_H1 40, DI_H 100 gives MarkOriginX 860, so the
                    ' mark ends DI_H1 before PaddingTop.
                    MarkOriginX = CType(SettingsExporter.PaddingTop - Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExporter.ConfigRevision) - Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision), Single)
                End If
                LengthX = CType(Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision), Single)

            End If
        Else

            LengthX = CType(Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision), Single)
            ' Example: PaddingTop 300, DI_H 100, no odd-page shift gives MarkOriginX 100, centring
            ' the 100-long mark on 150.
            MarkOriginX = CType(SettingsExporter.PaddingTop / 2 - LengthX / 2 + Form_Glowna.DI_X_Nieparzysta.Value, Single)

        End If
        'na to samo
        PaperOriginX = MarkOriginX
        ' These are set once, after all X branches, so they take whichever branch wrote last.
        PaperWidth = LengthX

        'Y dla lewej i prawej taka sama
        'nacisk spadu
        If SettingsExporter.IsPreviewMode = False Then
            ' Spad is overwritten here, so the X values must already be computed before this
            ' point.
            Spad = CType(Form_Glowna.NUD_Sg_i.Value, Single)
        End If
        If SettingsExporter.IsPreviewMode = True Then
            Spad = CType(Form_Glowna.NUD_Sl_i.Value, Single)
        End If

        'jeœli szyna bezpoœrednia w pionie
        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V_value(SettingsExporter.ConfigRevision) = False Then

            ' The start is DI_V1 below the paper height, and the length is DI_V2 plus DI_V1 minus
            ' the bottom margin, offset and bleed, before the frame and strip reductions.
            MarkOriginY = CType(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsExporter.ConfigRevision), Single)
            LengthY = CType(-(My.Settings.MarginesDolny + ImpositionState.SheetOffsetY + Spad) + Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsExporter.ConfigRevision) + Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsExporter.ConfigRevision), Single)

            'dodanie szerokoœci ramki
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthY -= ImpositionState.MarkOffsetMargin
            ' When the strip sits at the bottom, the mark gives up ColorBarHeightMm plus the strip offset
            ' so the two do not overlap.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And Znaczniki_Paski.SB_PasekNaDole.Value = True Then
                LengthY = LengthY - SettingsExporter.ColorBarHeightMm - CType(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value, Single)
            End If

        End If
        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V1_value(SettingsExporter.ConfigRevision) = False Then

            ' The two DI_V terms cancel; example: height 700, margin 10, offset 0, bleed 3, DI_V2
            ' 20 gives 707 before the odd-page Y shift.
            MarkOriginY = CType(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - (My.Settings.MarginesDolny + ImpositionState.SheetOffsetY + Spad - Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExporter.ConfigRevision) - Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsExporter.ConfigRevision) + Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExporter.ConfigRevision)), Single)
            MarkOriginY = MarkOriginY + Form_Glowna.DI_Y_Nieparzysta.Value
            LengthY = CType(Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExporter.ConfigRevision), Single)
            'dodanie szerokoœci ramki

            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginY -= ImpositionState.MarkOffsetMargin
            ' Unlike the SB_V case, a bottom strip here moves the start by the strip height and
            ' its offset, while the DI_V length stays fixed.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And Znaczniki_Paski.SB_PasekNaDole.Value = True Then
                MarkOriginY = MarkOriginY - SettingsExporter.ColorBarHeightMm - CType(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value, Single)
            End If

        End If

        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V2_value(SettingsExporter.ConfigRevision) = False Then
            LengthY = CType(Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExporter.ConfigRevision), Single)
            ' Example: height 700, DI_V1 30, DI_V 50 gives MarkOriginY 620, so the mark ends DI_V1
            ' below the paper height.
            MarkOriginY = CType((Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsExporter.ConfigRevision)) - LengthY, Single)
        End If

        'na to samo
        PaperOriginY = MarkOriginY
        ' PaperHeight holds the far Y edge, origin plus length, and not the length alone; with 620
        ' and 50 it becomes 670.
        PaperHeight = LengthY + MarkOriginY
    End Sub

#End Region

End Class
End Namespace
