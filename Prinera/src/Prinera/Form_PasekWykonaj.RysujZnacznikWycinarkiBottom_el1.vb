' Computes an origin and a length first along X and then along Y, and stores them in PaperOriginX,
' PaperWidth, PaperOriginY and PaperHeight. Each axis is chosen by on/off switches read from
' Znaczniki_UCHIDA for the current SettingsExporter.ConfigRevision. Those switches are combined
' with the paper size, the margins from My.Settings, Spad and the offsets held in ImpositionState.
' Spad is re-read between the two axes from the opposite control, so the X pass has to run before
' the Y pass.
Imports VB = Microsoft.VisualBasic
Imports System.Windows
Imports System.Management
Imports System.Drawing.Printing
Imports SettingsExport
Imports App.Geometry
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    Sub RysujZnacznikWycinarkiBottom_el1()
        ' Spad takes NUD_Sl_i outside preview mode and NUD_Sg_i in preview mode, and the Y pass
        ' later uses the opposite pairing.
        If SettingsExporter.IsPreviewMode = False Then Spad = My.Forms.Form_Glowna.NUD_Sl_i.Value
        If SettingsExporter.IsPreviewMode = True Then Spad = My.Forms.Form_Glowna.NUD_Sg_i.Value
        ' When the centred switch is on, only the Else branch runs and every other horizontal
        ' switch is ignored.
        If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_centrowany_value(SettingsExporter.ConfigRevision) = False Then

            ' The SB_H, SB_H1 and SB_H2 blocks are separate If statements rather than an ElseIf
            ' chain. If more than one of those switches is False, the later block overwrites
            ' MarkOriginX and LengthX, and if none is False both keep their previous values.
            If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H_value(SettingsExporter.ConfigRevision) = False Then
                ' H1_ml decides whether the right end comes from the right margin or from the
                ' stored DI_H1 distance. H2_mp decides whether the start comes from the left
                ' margin, Spad and SheetOffsetX or from the stored DI_H2 value.
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) = True Then

                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) = True Then
                        MarkOriginX = My.Settings.MarginesLewy + Spad + ImpositionState.SheetOffsetX


                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX += ImpositionState.MarkOffsetMargin
                        ' LengthX runs from MarkOriginX to the paper width less the right margin,
                        ' Spad and SheetOffsetX. With the margins toggle on, MarkOffsetMargin is
                        ' added to the origin and also taken off the length.
                        LengthX = My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - My.Settings.MarginesPrawy - Spad - ImpositionState.SheetOffsetX - MarkOriginX
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthX -= ImpositionState.MarkOffsetMargin
                    End If

                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) = False Then
                        ' DI_H2_value is used directly as the X origin, with no margin, Spad or
                        ' offset added.
                        MarkOriginX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsExporter.ConfigRevision)
                        LengthX = My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - My.Settings.MarginesPrawy - Spad - ImpositionState.SheetOffsetX - MarkOriginX
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthX -= ImpositionState.MarkOffsetMargin
                    End If

                End If
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) = False Then
                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) = True Then
                        MarkOriginX = My.Settings.MarginesLewy + Spad + ImpositionState.SheetOffsetX
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX += ImpositionState.MarkOffsetMargin
                        ' The right end sits DI_H1_value in from the paper width. The length
                        ' subtracts the left-side terms themselves rather than MarkOriginX.
                        LengthX = My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsExporter.ConfigRevision) - My.Settings.MarginesLewy - Spad - ImpositionState.SheetOffsetX
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthX -= ImpositionState.MarkOffsetMargin
                    End If

                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) = False Then
                        MarkOriginX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsExporter.ConfigRevision)
                        ' With both ends fixed, LengthX is whatever lies between them: width 320,
                        ' DI_H1 10 and DI_H2 15 give 320 - 10 - 15 = 295.
                        LengthX = My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsExporter.ConfigRevision) - MarkOriginX
                    End If
                End If
            End If


            If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H1_value(SettingsExporter.ConfigRevision) = False Then
                ' The length is fixed at DI_H and only the start point varies below.
                LengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) = True Then
                    ' Example: width 700 and PrintAreaWidth 100 give 300 before the offsets are
                    ' added.
                    MarkOriginX = (My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - ImpositionState.PrintAreaWidth) / 2 + ImpositionState.SheetOffsetX + Spad + My.Forms.Form_Glowna.DI_X_Nieparzysta.Value
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX += ImpositionState.MarkOffsetMargin
                End If
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) = False Then MarkOriginX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsExporter.ConfigRevision)
            End If

            If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H2_value(SettingsExporter.ConfigRevision) = False Then
                LengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) = True Then
                    ' X is measured back from SettingsExporter.PaddingTop by half the unused
                    ' width, the offsets, Spad and the mark's own length. For example, PaddingTop
                    ' 700, width 700, PrintAreaWidth 100, zero offsets and Spad, and DI_H 20 give
                    ' 700 - 300 - 20 = 380.
                    MarkOriginX = SettingsExporter.PaddingTop - (My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - ImpositionState.PrintAreaWidth) / 2 - ImpositionState.SheetOffsetX - Spad - LengthX
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX -= ImpositionState.MarkOffsetMargin
                End If
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) = False Then MarkOriginX = SettingsExporter.PaddingTop - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsExporter.ConfigRevision) - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)
                LengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)
            End If

        Else
            LengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)
            ' The mark is centred on half of PaddingTop and then shifted by DI_X_Nieparzysta:
            ' PaddingTop 300 and DI_H 40 give 150 - 20 = 130 before the shift.
            MarkOriginX = SettingsExporter.PaddingTop / 2 - LengthX / 2 + My.Forms.Form_Glowna.DI_X_Nieparzysta.Value
        End If

        ' Copying here stores the horizontal result before the Y pass reuses Spad.
        PaperOriginX = MarkOriginX
        PaperWidth = LengthX

        If SettingsExporter.IsPreviewMode = False Then Spad = My.Forms.Form_Glowna.NUD_Sg_i.Value
        If SettingsExporter.IsPreviewMode = True Then Spad = My.Forms.Form_Glowna.NUD_Sl_i.Value

        ' The vertical switches follow the X pattern: three independent Ifs where the last False
        ' switch wins, and none False leaves MarkOriginY and LengthY unchanged.
        If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V_value(SettingsExporter.ConfigRevision) = False Then
            MarkOriginY = My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsExporter.ConfigRevision)
            ' The origin sits DI_V1 below the paper height. DI_V1 10, DI_V2 30, bottom margin 5,
            ' SheetOffsetY 0 and Spad 3 give a length of 40 - 8 = 32.
            LengthY = -(My.Settings.MarginesDolny + ImpositionState.SheetOffsetY + Spad) + My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsExporter.ConfigRevision) + My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsExporter.ConfigRevision)
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthY -= ImpositionState.MarkOffsetMargin
            ' VB's And evaluates both sides, so SB_PasekNaDole is read even when the bar toggle is
            ' off. When both are True, the length shrinks by ColorBarHeightMm plus
            ' nud_OdsuniecieBrodzikow.
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Then LengthY = LengthY - SettingsExporter.ColorBarHeightMm - My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
        End If
        If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V1_value(SettingsExporter.ConfigRevision) = False Then
            ' The two DI_V terms cancel, leaving height - MarginesDolny - SheetOffsetY - Spad +
            ' DI_V2: height 450, margin 5, offset 0, Spad 3 and DI_V2 30 give 472.
            MarkOriginY = My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - (My.Settings.MarginesDolny + ImpositionState.SheetOffsetY + Spad - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision) - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsExporter.ConfigRevision) + My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision))
            MarkOriginY = MarkOriginY + My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value
            LengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision)
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginY -= ImpositionState.MarkOffsetMargin
            ' In this branch the margins toggle and the bottom bar move the origin instead of
            ' shortening the length.
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Then MarkOriginY = MarkOriginY - SettingsExporter.ColorBarHeightMm - My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
        End If

        If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V2_value(SettingsExporter.ConfigRevision) = False Then
            LengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision)
            ' The span ends at height - DI_V1, the same point the SB_V branch starts from, and
            ' reaches DI_V below it.
            MarkOriginY = My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsExporter.ConfigRevision) - LengthY
        End If

        PaperOriginY = MarkOriginY
        ' PaperHeight holds the end coordinate, origin plus length, whereas PaperWidth holds only
        ' the length: an origin of 410 with a length of 30 stores 440.
        PaperHeight = LengthY + MarkOriginY
    End Sub
End Class
End Namespace
