' Computes where the single-element left mark sits and how large it is, from switches and numbers
' on the Znaczniki_UCHIDA, Form_Glowna and Znaczniki_Paski forms plus stored margins and
' ImpositionState offsets. A vertical pass sets MarkOriginY and LengthY from one of several
' layouts and copies them into PaperOriginY and PaperHeight. Only after that does a horizontal
' pass set MarkOriginX and LengthX and derive PaperWidth. The shared Spad field is reloaded
' between the two passes, so each axis reads a different bleed control. The method returns nothing
' and leaves all results in the class's fields.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' Every UCHIDA setting is looked up by SettingsExporter.ConfigRevision. When the centred flag
    ''' is false and SB_H, SB_H1 and SB_H2 all report true, no vertical branch runs, so MarkOriginY
    ''' and LengthY keep their values from an earlier call.
    ''' </summary>
    Public Sub RysujZnacznikWycinarkiLeft_el1()

        ' Outside preview mode the vertical pass uses NUD_Sg_i as Spad, and in preview mode it
        ' uses NUD_Sl_i; the horizontal pass further down swaps the two.
        If Not SettingsExporter.IsPreviewMode Then Spad = CSng(My.Forms.Form_Glowna.NUD_Sg_i.Value)
        If SettingsExporter.IsPreviewMode Then Spad = CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value)

        ' The three If blocks under this branch are independent rather than ElseIf. When more than
        ' one of SB_H, SB_H1 and SB_H2 is false, the later block overwrites the earlier results.
        If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_centrowany_value(SettingsExporter.ConfigRevision) Then


            If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H_value(SettingsExporter.ConfigRevision) Then


                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) Then
                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) Then
                        ' The origin starts below the top margin, Spad and sheet offset, e.g.
                        ' 10+3+5=18. The margin option then adds MarkOffsetMargin, and a top bar
                        ' adds ColorBarHeightMm plus the nud_OdsuniecieBrodzikow gap.
                        MarkOriginY = My.Settings.MarginesGorny + Spad + ImpositionState.SheetOffsetY
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                            MarkOriginY = MarkOriginY + ImpositionState.MarkOffsetMargin
                        End If
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Then MarkOriginY = MarkOriginY + SettingsExporter.ColorBarHeightMm + CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)

                        ' SheetOffsetY and Spad are taken off twice, once at each end. For
                        ' example, PrintAreaHeight 300, offset 5 and Spad 3 give 300-5-3-5-3=284, and
                        ' with MarkOffsetMargin 2 it becomes 280.
                        LengthY = ImpositionState.PrintAreaHeight - ImpositionState.SheetOffsetY - Spad - ImpositionState.SheetOffsetY - Spad
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                            LengthY = LengthY - (ImpositionState.MarkOffsetMargin) - (ImpositionState.MarkOffsetMargin)
                        End If
                    End If

                    If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) Then
                        MarkOriginY = CSng(My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsExporter.ConfigRevision))
                        ' With a fixed origin, the length runs to the paper height less the
                        ' offset, Spad and bottom margin, e.g. 320-5-3-10-20=282. MarkOffsetMargin
                        ' is then taken off only once, because the top end is not margin-adjusted
                        ' here.
                        LengthY = CSng(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - ImpositionState.SheetOffsetY) - Spad - My.Settings.MarginesDolny - MarkOriginY
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                            LengthY = LengthY - (ImpositionState.MarkOffsetMargin)
                        End If
                    End If

                End If

                If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) Then
                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) Then
                        MarkOriginY = My.Settings.MarginesGorny + Spad + ImpositionState.SheetOffsetY
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                            MarkOriginY = MarkOriginY + ImpositionState.MarkOffsetMargin
                        End If
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Then MarkOriginY = MarkOriginY + SettingsExporter.ColorBarHeightMm + CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)

                        ' Here the lower end comes from DI_H1_value instead of the margins, e.g.
                        ' height 320, DI_H1 15 and origin 25 give 280.
                        LengthY = CSng(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsExporter.ConfigRevision) - MarkOriginY
                    End If

                    If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) Then
                        MarkOriginY = CSng(My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsExporter.ConfigRevision))
                        LengthY = CSng(My.Forms.Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsExporter.ConfigRevision) - MarkOriginY
                    End If

                End If

            End If

            If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H1_value(SettingsExporter.ConfigRevision) Then

                ' Unlike the stretched layouts above, the length is fixed to DI_H_value and only
                ' the origin moves. That origin uses the same top sum as the stretched case, or
                ' DI_H2_value when DI_H2_mp is false.
                LengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)

                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) Then
                    MarkOriginY = My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + Spad
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Then MarkOriginY = MarkOriginY + SettingsExporter.ColorBarHeightMm + CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)

                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                        MarkOriginY = MarkOriginY + ImpositionState.MarkOffsetMargin
                    End If
                End If

                If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) Then
                    MarkOriginY = CSng(My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsExporter.ConfigRevision))
                End If

            End If

            If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H2_value(SettingsExporter.ConfigRevision) Then

                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) Then
                    ' The mark is anchored from the bottom: the origin is PaddingLeft minus the
                    ' bottom margin, offset, Spad and the mark's own length, e.g.
                    ' 330-(10+5+3)-20=292. The margin option and a bottom bar push it further up.
                    MarkOriginY = SettingsExporter.PaddingLeft - (My.Settings.MarginesDolny + ImpositionState.SheetOffsetY + Spad) - CSng(My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision))
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                        MarkOriginY = MarkOriginY - (ImpositionState.MarkOffsetMargin)
                    End If
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Then MarkOriginY = MarkOriginY - SettingsExporter.ColorBarHeightMm - CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
                End If

                If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) Then
                    ' In this case the bottom gap comes straight from DI_H1_value, e.g.
                    ' 330-15-20=295.
                    MarkOriginY = SettingsExporter.PaddingLeft - CSng(My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsExporter.ConfigRevision)) - CSng(My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision))
                End If

                LengthY = CSng(My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision))

            End If

        Else

            LengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)
            ' The mark is centred on PaddingLeft and shifted by DI_Y_Nieparzysta, e.g.
            ' 330/2-40/2+2=147. A bottom bar with ColorBarHeightMm 6 and gap 4 moves it up by 5 to
            ' 142, a top bar moves it down by 5, and with both set the shifts cancel.
            MarkOriginY = (SettingsExporter.PaddingLeft) / 2 - (LengthY) / 2 + CSng(My.Forms.Form_Glowna.DI_Y_Nieparzysta.Value)
            If (My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True) Then MarkOriginY = MarkOriginY - (SettingsExporter.ColorBarHeightMm + CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)) / 2
            If (My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True) Then MarkOriginY = MarkOriginY + (SettingsExporter.ColorBarHeightMm + CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)) / 2

        End If

        ' The vertical results are stored before Spad is reloaded; the horizontal pass that
        ' follows does not touch MarkOriginY or LengthY.
        PaperOriginY = MarkOriginY : PaperHeight = LengthY

        If Not SettingsExporter.IsPreviewMode Then Spad = CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value)
        If SettingsExporter.IsPreviewMode Then Spad = CSng(My.Forms.Form_Glowna.NUD_Sg_i.Value)

        ' The same overwrite rule holds here: SB_V, SB_V1 and SB_V2 are checked independently, so
        ' the last false one wins. If all three are true, MarkOriginX and LengthX keep earlier
        ' values.
        If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V_value(SettingsExporter.ConfigRevision) Then
            MarkOriginX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsExporter.ConfigRevision)
            ' The length runs from DI_V1_value to the left margin plus offset and Spad, less the
            ' DI_V2_value gap, e.g. 12+5+3-2-4=14. The margin option adds MarkOffsetMargin, and
            ' any enabled bar adds ScaleX.
            LengthX = My.Settings.MarginesLewy + ImpositionState.SheetOffsetX + Spad - MarkOriginX - (My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsExporter.ConfigRevision))
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthX = LengthX + ImpositionState.MarkOffsetMargin
            If (My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And (My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Or My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Or My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value = True)) Then
                LengthX = LengthX + ImpositionState.ScaleX
            End If

        End If

        If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V1_value(SettingsExporter.ConfigRevision) Then
            ' The width is fixed at DI_V_value and ends DI_V2_value short of margin plus offset
            ' plus Spad, e.g. 12+5+3-6-4=10 with width 6. Here the margin and bar options shift
            ' the origin instead of stretching the length.
            MarkOriginX = My.Settings.MarginesLewy + ImpositionState.SheetOffsetX + Spad - (My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision)) - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsExporter.ConfigRevision)
            LengthX = CSng(My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision))

            If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX = MarkOriginX + ImpositionState.MarkOffsetMargin
            If (My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And (My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Or My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Or My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value = True)) Then
                MarkOriginX = MarkOriginX + ImpositionState.ScaleX
            End If

        End If

        If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V2_value(SettingsExporter.ConfigRevision) Then
            MarkOriginX = CSng(My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsExporter.ConfigRevision))
            LengthX = CSng(My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision))
        End If

        PaperOriginX = 0
        ' The paper spans from zero to the mark's far edge, e.g. origin 10 plus width 6 gives 16.
        PaperWidth = LengthX + MarkOriginX


    End Sub

End Class
End Namespace
