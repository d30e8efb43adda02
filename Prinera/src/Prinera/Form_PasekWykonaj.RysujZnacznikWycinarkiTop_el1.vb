' Two routines turn settings read from other open forms into geometry fields of this form. The
' first works only on the A3/4 and A4/3 source tabs. There it stores the longest enabled marker
' size in najdluzszy_znacznik and the largest of four bleed inputs in LeftLabelOffset; on any
' other tab both keep their earlier values. The second works out the X start and length and the Y
' start and length of the top cutter mark for one element, using settings for the configuration
' revision chosen in SettingsExporter. It then copies them into the PaperOriginX/Y, PaperWidth and
' PaperHeight fields, drawing nothing itself.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    Sub Oblicz_NajdluzszySpad_NajdluzszyZnacznik()

        ' The running maximum starts at 0. For example, netto 4, brutto 6 and pasery switched off
        ' give 6; with all three switched off it stays 0.
        If SettingsExporter.ActiveSourceTab = "A3/4" Then
            najdluzszy_znacznik = 0
            ' Not binds more loosely than =, so this reads Not (Value = False), and the marker
            ' counts only while its switch is on.
            If Not My.Forms.Znaczniki_Netto.sb_NETTO.Value = False Then            'ZNACZNIKI NETTO
                If najdluzszy_znacznik < My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value Then
                    najdluzszy_znacznik = My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value
                End If
            End If

            If Not My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = False Then          'ZNACZNIKI BRUTTO
                If najdluzszy_znacznik < My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value Then
                    najdluzszy_znacznik = My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value
                End If
            End If

            If Not My.Forms.Znaczniki_Pasery.sb_PASERY.Value = False Then          'PASERY
                If najdluzszy_znacznik < My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value Then
                    najdluzszy_znacznik = My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value
                End If
            End If

            'Na podstawie największego Spadu 
            Me.LeftLabelOffset = 0
            ' Because the maximum starts from 0, negative bleeds never win. Bleeds 3, 5, 2 and 4
            ' give 5.
            If Me.LeftLabelOffset < My.Forms.Form_Glowna.NUD_Sl_i.Value Then Me.LeftLabelOffset = My.Forms.Form_Glowna.NUD_Sl_i.Value
            If Me.LeftLabelOffset < My.Forms.Form_Glowna.NUD_Sp_i.Value Then Me.LeftLabelOffset = My.Forms.Form_Glowna.NUD_Sp_i.Value
            If Me.LeftLabelOffset < My.Forms.Form_Glowna.NUD_Sg_i.Value Then Me.LeftLabelOffset = My.Forms.Form_Glowna.NUD_Sg_i.Value
            If Me.LeftLabelOffset < My.Forms.Form_Glowna.NUD_Sd_i.Value Then Me.LeftLabelOffset = My.Forms.Form_Glowna.NUD_Sd_i.Value
        End If

        ' This repeats the A3/4 branch, but the bleeds come from the _m inputs, not the _i ones.
        If SettingsExporter.ActiveSourceTab = "A4/3" Then
            najdluzszy_znacznik = 0
            If Not My.Forms.Znaczniki_Netto.sb_NETTO.Value = False Then            'ZNACZNIKI NETTO
                If najdluzszy_znacznik < My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value Then
                    najdluzszy_znacznik = My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value
                End If
            End If

            If Not My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = False Then          'ZNACZNIKI BRUTTO
                If najdluzszy_znacznik < My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value Then
                    najdluzszy_znacznik = My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value
                End If
            End If

            If Not My.Forms.Znaczniki_Pasery.sb_PASERY.Value = False Then          'PASERY
                If najdluzszy_znacznik < My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value Then
                    najdluzszy_znacznik = My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value
                End If
            End If

            'Na podstawie największego Spadu 
            Me.LeftLabelOffset = 0
            If Me.LeftLabelOffset < My.Forms.Form_Glowna.NUD_Sw_m.Value Then Me.LeftLabelOffset = My.Forms.Form_Glowna.NUD_Sw_m.Value
            If Me.LeftLabelOffset < My.Forms.Form_Glowna.NUD_Sz_m.Value Then Me.LeftLabelOffset = My.Forms.Form_Glowna.NUD_Sz_m.Value
            If Me.LeftLabelOffset < My.Forms.Form_Glowna.NUD_Sg_m.Value Then Me.LeftLabelOffset = My.Forms.Form_Glowna.NUD_Sg_m.Value
            If Me.LeftLabelOffset < My.Forms.Form_Glowna.NUD_Sd_m.Value Then Me.LeftLabelOffset = My.Forms.Form_Glowna.NUD_Sd_m.Value
        End If


    End Sub

    ''' <summary>
    ''' The X and Y passes run independently. Within each pass the three switch blocks run in order,
    ''' so when more than one switch is off, the last matching block's values win.
    ''' </summary>
    Sub RysujZnacznikWycinarkiTop_el1()

        'RYSOWANE ZEWNETRZNE W STOSUNKU DO WYCINARKIT
        'Spad
        If SettingsExporter.IsPreviewMode = False Then Spad = My.Forms.Form_Glowna.NUD_Sl_i.Value    'Spad rośnie na Zewnątrz
        ' Preview mode swaps the bleed used for X, taking Sl_i normally and Sg_i in preview. The Y
        ' pass below reassigns Spad the opposite way.
        If SettingsExporter.IsPreviewMode = True Then Spad = My.Forms.Form_Glowna.NUD_Sg_i.Value    'Spad rośnie na Zewnątrz
        ' Centred mode bypasses all switch blocks and instead centres the fixed length DI_H inside
        ' PaddingTop in the Else branch.
        If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_centrowany_value(SettingsExporter.ConfigRevision) = False Then
            ' Not ... = True means this switch is off, and the same reading applies to every
            ' switch test below.
            If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H_value(SettingsExporter.ConfigRevision) = True Then          'WspX 
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) = True Then          'Delta jako "máska" do wsp
                    ' When DI_H1_ml is set, the start follows the layout: left margin, sheet
                    ' offset and bleed, pushed further right by the mark margin.
                    MarkOriginX = My.Settings.MarginesLewy + ImpositionState.SheetOffsetX + Spad
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX += ImpositionState.MarkOffsetMargin    'Jeżeli margines to zwiększ 
                End If
                ' When DI_H1_ml is clear, the start is taken directly as DI_H1_value.
                If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) = True Then MarkOriginX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsExporter.ConfigRevision)    'WspX

                'DlX

                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) = True Then       'DI
                    If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) = True Then          'Delta 
                        ' With a fixed start, the end sits at the sheet width less the right
                        ' margin, offset and bleed, so the length is that end minus the start.
                        LengthX = My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - My.Settings.MarginesPrawy - Spad - ImpositionState.SheetOffsetX - MarkOriginX
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthX -= ImpositionState.MarkOffsetMargin
                    End If
                    If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) = True Then
                        ' For a layout-based start, offset and bleed come off both sides of
                        ' PrintAreaWidth. For example, 300 with offset 5 and bleed 3 gives 284,
                        ' and 274 once a mark margin of 5 is taken from each side.
                        LengthX = ImpositionState.PrintAreaWidth - ImpositionState.SheetOffsetX - Spad - ImpositionState.SheetOffsetX - Spad
                        If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthX = LengthX - ImpositionState.MarkOffsetMargin - ImpositionState.MarkOffsetMargin
                    End If
                End If

                ' Here the end is fixed DI_H2_value before PaddingTop. PaddingTop 320, DI_H2 10
                ' and start 18 give a length of 292.
                If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) = True Then LengthX = SettingsExporter.PaddingTop - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsExporter.ConfigRevision) - MarkOriginX

            End If   'WspX

            ' The second switch keeps the length fixed at DI_H_value and works the start backwards
            ' from a chosen end.
            If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H1_value(SettingsExporter.ConfigRevision) = True Then         'DlX 
                LengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) = True Then
                    ' The end sits inside PaddingTop by half the width gap plus offset and bleed,
                    ' then shifts by DI_X_Nieparzysta. With width 320, PrintAreaWidth 300, offset
                    ' 5, bleed 3, PaddingTop 320, length 50 and shift 0, the start is 320 - 18 -
                    ' 50 = 252.
                    MarkOriginX = SettingsExporter.PaddingTop - ((My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - ImpositionState.PrintAreaWidth) / 2 + ImpositionState.SheetOffsetX + Spad) - LengthX + My.Forms.Form_Glowna.DI_X_Nieparzysta.Value
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX -= ImpositionState.MarkOffsetMargin
                End If

                ' The end is fixed at PaddingTop - DI_H2_value, matching the first block's end
                ' rule.
                If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) = True Then MarkOriginX = SettingsExporter.PaddingTop - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsExporter.ConfigRevision) - LengthX

            End If   'DlX

            ' The third switch sets both start and length directly, with the length fixed at
            ' DI_H_value.
            If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H2_value(SettingsExporter.ConfigRevision) = True Then
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) = True Then          'Delta 
                    ' The start sits half the gap between sheet width and PrintAreaWidth in from
                    ' the edge, plus offset and bleed. With width 320, PrintAreaWidth 300, offset
                    ' 5 and bleed 3, the start is 10 + 5 + 3 = 18.
                    MarkOriginX = (My.Forms.Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - ImpositionState.PrintAreaWidth) / 2 + ImpositionState.SheetOffsetX + Spad
                    If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginX += ImpositionState.MarkOffsetMargin 'Jeżeli margines to zwiększ 
                End If      'Proste czyli WspX i DlX

                If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) = True Then MarkOriginX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsExporter.ConfigRevision)
                LengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)
            End If   'WspX - wspólrzędna PRAWA DOLNA -PIONOWA rozcinarki !!!!!!!!!!!!!!!!!!!!!! teraz mamy Wsp PRZODU! (ZAMIANA)
        Else
            LengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)
            ' This centres the mark in PaddingTop. PaddingTop 300, length 100 and shift 0 give a
            ' start of 150 - 50 = 100, so the mark spans 100 to 200.
            MarkOriginX = SettingsExporter.PaddingTop / 2 - LengthX / 2 + My.Forms.Form_Glowna.DI_X_Nieparzysta.Value
        End If

        ' The paper X extent equals the mark's X extent, and it must be copied here before the Y
        ' pass, which does not touch these values.
        PaperOriginX = MarkOriginX
        PaperWidth = LengthX

        'Spad
        If SettingsExporter.IsPreviewMode = False Then Spad = My.Forms.Form_Glowna.NUD_Sg_i.Value    'Spad rośnie na Zewnątrz 
        ' Spad is reassigned before the Y pass, and every Y formula below reads this second value.
        If SettingsExporter.IsPreviewMode = True Then Spad = My.Forms.Form_Glowna.NUD_Sl_i.Value    'Spad rośnie na Zewnątrz 
        If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V_value(SettingsExporter.ConfigRevision) = True Then
            MarkOriginY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsExporter.ConfigRevision)
            ' The mark starts at DI_V1 and ends DI_V2 above the top edge (top margin plus offset
            ' plus bleed). Margin 10, offset 5, bleed 3, V1 2 and V2 1 give a length of 15.
            LengthY = My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + Spad - MarkOriginY - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsExporter.ConfigRevision)          'Grubość
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then LengthY += ImpositionState.MarkOffsetMargin    'Jeżeli margines to zwiększ 
            ' A colour bar placed on top moves that edge down by the bar height plus its spacing,
            ' which lengthens the mark. And evaluates both operands.
            If (My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True) Then
                LengthY = LengthY + SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
            End If
        End If

        If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V1_value(SettingsExporter.ConfigRevision) = True Then
            ' This is the same end edge as above, but with the fixed length DI_V, so the start is
            ' derived: 18 - DI_V - DI_V2.
            MarkOriginY = My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + Spad - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision) - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsExporter.ConfigRevision)
            LengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision)
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then MarkOriginY += ImpositionState.MarkOffsetMargin    'Jeżeli margines to zwiększ 
            If (My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True) Then
                ' Here the colour bar shifts the start, not the length, so the whole fixed-length
                ' mark moves down.
                MarkOriginY = MarkOriginY + SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
            End If
        End If

        If Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V2_value(SettingsExporter.ConfigRevision) = True Then
            ' The third vertical switch takes both start and length straight from the settings.
            MarkOriginY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsExporter.ConfigRevision)
            LengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision)
        End If

        PaperOriginY = 0
        ' The paper runs from the sheet top to the mark's bottom edge. A start of 2 with length 15
        ' gives a height of 17.
        PaperHeight = LengthY + MarkOriginY

    End Sub
End Class
End Namespace
