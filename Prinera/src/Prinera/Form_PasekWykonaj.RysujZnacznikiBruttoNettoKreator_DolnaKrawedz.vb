' Adds vertical brutto and netto mark lines for one strip column k to the shared PDF page in
' ImpositionState.SourcePage, and picks which vertical strip routine to run. The mark method reads
' the strip's gross size from this form's Brutto fields, the glue spacing from SheetData and the
' inset NUD_Sl_i from the main form. It writes the chosen strip size and two page counts back into
' ImpositionState, so code running after this call sees them. Positions are worked out in layout
' units and multiplied by SettingsExporter.UnitScale only when each Line is built. Whether brutto
' and netto marks appear is decided separately from the settings on the Znaczniki_Brutto and
' Znaczniki_Netto forms.
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports ceTe.DynamicPDF
Imports App.Geometry
Imports KeyHandling
Imports SettingsExport
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    'Publiczne


    Sub RysujZnacznikiBruttoNettoKreator_DolnaKrawedz(ByVal szereg_t As Integer, ByVal w As Integer, ByVal k As Integer, ByVal aktualna As Integer)

        Dim odstep As Single = 0
        Dim strona_Rys As String

        Dim r_gora_klej As Single = 0

        If (_currentColumn Mod 2 = 1) Then
            strona_Rys = My.Resources.ResourceStrings.LocalizedTextL
        Else
            strona_Rys = My.Resources.ResourceStrings.LocalizedTextP

        End If

        If (_currentColumn Mod 2 = 1 And SheetData.s_wyk = 2 And ImpositionState.FoldCountHorizontal = 2) Then
            strona_Rys = My.Resources.ResourceStrings.LocalizedTextP
        End If

        If (_currentColumn Mod 2 = 1 And SheetData.s_wyk = 1 And ImpositionState.FoldCountHorizontal = 1) Then
            strona_Rys = My.Resources.ResourceStrings.LocalizedTextP
        End If

        If (_currentColumn Mod 2 = 1 And SheetData.s_wyk = 3 And ImpositionState.FoldCountHorizontal = 3) Then
            strona_Rys = My.Resources.ResourceStrings.LocalizedTextP
        End If


        ' Series 1 to 7 pick the A1 to A7 gross sizes and 8 picks DL. Any other szereg_t leaves
        ' StripWidth and StripHeight as an earlier call set them, and the shared values stay set
        ' after this method returns.
        If (szereg_t = 1) Then ImpositionState.StripWidth = Me.BruttoH_A1
        If (szereg_t = 1) Then ImpositionState.StripHeight = Me.BruttoV_A1
        If (szereg_t = 2) Then ImpositionState.StripWidth = Me.BruttoH_A2
        If (szereg_t = 2) Then ImpositionState.StripHeight = Me.BruttoV_A2
        If (szereg_t = 3) Then ImpositionState.StripWidth = Me.BruttoH_A3
        If (szereg_t = 3) Then ImpositionState.StripHeight = Me.BruttoV_A3
        If (szereg_t = 4) Then ImpositionState.StripWidth = Me.BruttoH_A4
        If (szereg_t = 4) Then ImpositionState.StripHeight = Me.BruttoV_A4
        If (szereg_t = 5) Then ImpositionState.StripWidth = Me.BruttoH_A5
        If (szereg_t = 5) Then ImpositionState.StripHeight = Me.BruttoV_A5
        If (szereg_t = 6) Then ImpositionState.StripWidth = Me.BruttoH_A6
        If (szereg_t = 6) Then ImpositionState.StripHeight = Me.BruttoV_A6
        If (szereg_t = 7) Then ImpositionState.StripWidth = Me.BruttoH_A7
        If (szereg_t = 7) Then ImpositionState.StripHeight = Me.BruttoV_A7
        If (szereg_t = 8) Then ImpositionState.StripWidth = Me.BruttoH_DL
        If (szereg_t = 8) Then ImpositionState.StripHeight = Me.BruttoV_DL

        ' r_gora_klej is the gross width minus the glue spacing and two insets. The horizontal
        ' glue spacing is used when the strip is at least as wide as it is tall, and the vertical
        ' one otherwise. It stays 0 for a series outside 1 to 8. Example: BruttoH 100, glue
        ' spacing 20 and NUD_Sl_i 3 give 100 - (20 + 6) = 74.
        If (szereg_t = 1 And Me.BruttoH_A1 >= Me.BruttoV_A1) Then r_gora_klej = Me.BruttoH_A1 - (SheetData.OdstepKlejH_A1 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If (szereg_t = 1 And Me.BruttoH_A1 < Me.BruttoV_A1) Then r_gora_klej = Me.BruttoH_A1 - (SheetData.OdstepKlejV_A1 + (2 * Form_Glowna.NUD_Sl_i.Value))

        If (szereg_t = 2 And Me.BruttoH_A2 >= Me.BruttoV_A2) Then r_gora_klej = Me.BruttoH_A2 - (SheetData.OdstepKlejH_A2 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If (szereg_t = 2 And Me.BruttoH_A2 < Me.BruttoV_A2) Then r_gora_klej = Me.BruttoH_A2 - (SheetData.OdstepKlejV_A2 + (2 * Form_Glowna.NUD_Sl_i.Value))

        If (szereg_t = 3 And Me.BruttoH_A3 >= Me.BruttoV_A3) Then r_gora_klej = Me.BruttoH_A3 - (SheetData.OdstepKlejH_A3 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If (szereg_t = 3 And Me.BruttoH_A3 < Me.BruttoV_A3) Then r_gora_klej = Me.BruttoH_A3 - (SheetData.OdstepKlejV_A3 + (2 * Form_Glowna.NUD_Sl_i.Value))

        If (szereg_t = 4 And Me.BruttoH_A4 >= Me.BruttoV_A4) Then r_gora_klej = Me.BruttoH_A4 - (SheetData.OdstepKlejH_A4 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If (szereg_t = 4 And Me.BruttoH_A4 < Me.BruttoV_A4) Then r_gora_klej = Me.BruttoH_A4 - (SheetData.OdstepKlejV_A4 + (2 * Form_Glowna.NUD_Sl_i.Value))

        If (szereg_t = 5 And Me.BruttoH_A5 >= Me.BruttoV_A5) Then r_gora_klej = Me.BruttoH_A5 - (SheetData.OdstepKlejH_A5 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If (szereg_t = 5 And Me.BruttoH_A5 < Me.BruttoV_A5) Then r_gora_klej = Me.BruttoH_A5 - (SheetData.OdstepKlejV_A5 + (2 * Form_Glowna.NUD_Sl_i.Value))

        If (szereg_t = 6 And Me.BruttoH_A6 >= Me.BruttoV_A6) Then r_gora_klej = Me.BruttoH_A6 - (SheetData.OdstepKlejH_A6 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If (szereg_t = 6 And Me.BruttoH_A6 < Me.BruttoV_A6) Then r_gora_klej = Me.BruttoH_A6 - (SheetData.OdstepKlejV_A6 + (2 * Form_Glowna.NUD_Sl_i.Value))

        If (szereg_t = 7 And Me.BruttoH_A7 >= Me.BruttoV_A7) Then r_gora_klej = Me.BruttoH_A7 - (SheetData.OdstepKlejH_A7 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If (szereg_t = 7 And Me.BruttoH_A7 < Me.BruttoV_A7) Then r_gora_klej = Me.BruttoH_A7 - (SheetData.OdstepKlejV_A7 + (2 * Form_Glowna.NUD_Sl_i.Value))

        If (szereg_t = 8 And Me.BruttoH_DL >= Me.BruttoV_DL) Then r_gora_klej = Me.BruttoH_DL - (SheetData.OdstepKlejH_DL + (2 * Form_Glowna.NUD_Sl_i.Value))
        If (szereg_t = 8 And Me.BruttoH_DL < Me.BruttoV_DL) Then r_gora_klej = Me.BruttoH_DL - (SheetData.OdstepKlejV_DL + (2 * Form_Glowna.NUD_Sl_i.Value))

        ' Both counts are copied into shared state here as a side effect; ProcessedPageCount then
        ' drives the half-way split below.
        ImpositionState.ProcessedPageCount = ImpositionState.PlateSequenceNumber
        ImpositionState.RemainingPageCount = ImpositionState.StackCount
        ' When the combined X position and registration offset is positive, columns in the second
        ' half are shifted right by it. The division is floating point, so with ProcessedPageCount
        ' 5 the split is at 2.5: k 1 and 2 get no shift, and k 3 and up do. A zero or negative sum
        ' gives no shift to any column.
        If ((SettingsExporter.XPosition + ImpositionState.RegistrationOffsetAD) > 0) Then
            If (k <= ImpositionState.ProcessedPageCount / 2) Then odstep = 0
            If (k > ImpositionState.ProcessedPageCount / 2) Then odstep = (SettingsExporter.XPosition + ImpositionState.RegistrationOffsetAD)
        Else
            odstep = 0
        End If

        ' Each mark begins its own length before the point top margin + PaperHeightAdjust -
        ' MinimumMarginX and ends exactly there, so brutto and netto marks finish on the same line
        ' even when their lengths differ.
        Dim r_gora_gg As Single = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value
        Dim r_gora_klej_gg As Single = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value

        ' maz_n_z_p1n enables the netto marks and maz_n_z_p1n1 the brutto marks; both start False
        ' and are only ever set to True below.
        Dim maz_n_z_p1n As Boolean = False
        Dim maz_n_z_p1n1 As Boolean = False

        ' With the first-sheet switch on, marks are allowed only while ActiveSheetIndex is 1; with
        ' it off, they are allowed on every sheet. In either case the NP button requires aktualna
        ' 1, the P button requires aktualna 2, and the All button allows any aktualna.
        If (Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = True And ImpositionState.ActiveSheetIndex = 1) Then 'Na Pierwszym arkiz
            If (Znaczniki_Netto.RB_ZNNP.Checked = True And aktualna = 1) Then maz_n_z_p1n = True
            If (Znaczniki_Netto.RB_ZNP.Checked = True And aktualna = 2) Then maz_n_z_p1n = True
            If (Znaczniki_Netto.RB_ZNAll.Checked = True) Then maz_n_z_p1n = True

        End If
        If (Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = False) Then 'Na Pierwszym arkiz N
            If (Znaczniki_Netto.RB_ZNNP.Checked = True And aktualna = 1) Then maz_n_z_p1n = True
            If (Znaczniki_Netto.RB_ZNP.Checked = True And aktualna = 2) Then maz_n_z_p1n = True
            If (Znaczniki_Netto.RB_ZNAll.Checked = True) Then maz_n_z_p1n = True
        End If

        ' Same rules as above, applied to the brutto settings.
        If (Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = True And ImpositionState.ActiveSheetIndex = 1) Then 'Na Pierwszym arkiz
            If (Znaczniki_Brutto.RB_ZBNP.Checked = True And aktualna = 1) Then maz_n_z_p1n1 = True
            If (Znaczniki_Brutto.RB_ZBP.Checked = True And aktualna = 2) Then maz_n_z_p1n1 = True
            If (Znaczniki_Brutto.RB_ZBAll.Checked = True) Then maz_n_z_p1n1 = True
        End If
        If (Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = False) Then 'Na Pierwszym arkiz N
            If (Znaczniki_Brutto.RB_ZBNP.Checked = True And aktualna = 1) Then maz_n_z_p1n1 = True
            If (Znaczniki_Brutto.RB_ZBP.Checked = True And aktualna = 2) Then maz_n_z_p1n1 = True
            If (Znaczniki_Brutto.RB_ZBAll.Checked = True) Then maz_n_z_p1n1 = True
        End If


        Dim L_znacznik_od_cieniu_PO As Single
        Dim P_znacznik_od_cieniu_PO As Single
        Dim przesuniecie_kreski_gorny As Single


        ' Odd columns place the left brutto mark at the strip's left edge, and even columns push
        ' it right by r_gora_klej. The marks of an odd strip therefore sit at its left side and
        ' those of an even strip at its right side. Example: left margin 10, CropOffsetLeft 5,
        ' StripWidth 100 and odstep 0 give 15 for k 1 and 115 + r_gora_klej for k 2.
        If (k Mod 2 = 1) Then
            L_znacznik_od_cieniu_PO = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + ((k - 1) * ImpositionState.StripWidth) + odstep
        End If
        If (k Mod 2 = 0) Then
            L_znacznik_od_cieniu_PO = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + ((k - 1) * ImpositionState.StripWidth) + odstep + r_gora_klej
        End If


        ' Brutto marks need the brutto toggle on the main form, a positive mark length and the
        ' brutto permission worked out above; the same test guards the second brutto mark.
        If (maz_n_z_p1n1 = True AndAlso (Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True And Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value > 0)) Then
            ' Coordinates are layout units times UnitScale, while thickness and colour are taken
            ' from the brutto settings form without scaling.
            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(L_znacznik_od_cieniu_PO * SettingsExporter.UnitScale, r_gora_gg * SettingsExporter.UnitScale, L_znacznik_od_cieniu_PO * SettingsExporter.UnitScale, (r_gora_gg + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value) * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
        End If


        ' The left netto mark sits NUD_Sl_i inside the left brutto mark for both odd and even
        ' columns.
        If (k Mod 2 = 1) Then
            P_znacznik_od_cieniu_PO = L_znacznik_od_cieniu_PO + Form_Glowna.NUD_Sl_i.Value

        End If
        If (k Mod 2 = 0) Then
            P_znacznik_od_cieniu_PO = L_znacznik_od_cieniu_PO + Form_Glowna.NUD_Sl_i.Value

        End If
        ' Netto marks need the netto toggle, a positive netto length and the netto permission; the
        ' same test guards the second netto mark.
        If (maz_n_z_p1n = True AndAlso (Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True And Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value > 0)) Then
            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(P_znacznik_od_cieniu_PO * SettingsExporter.UnitScale, r_gora_klej_gg * SettingsExporter.UnitScale, P_znacznik_od_cieniu_PO * SettingsExporter.UnitScale, (r_gora_klej_gg + Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value) * SettingsExporter.UnitScale, Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Znaczniki_Netto.LineColor))
        End If



        ' The right brutto mark for odd k lies StripWidth - r_gora_klej past the left one. When
        ' StripWidth is the series' BruttoH, that gap equals the glue spacing plus two insets. For
        ' even k it is the strip's right edge. Continuing the example with glue 20 and NUD_Sl_i 3:
        ' k 1 gives 15 + 26 = 41, and k 2 gives 215 with its left mark at 115 + 74 = 189, so both
        ' pairs are 26 apart.
        If (k Mod 2 = 1) Then
            przesuniecie_kreski_gorny = L_znacznik_od_cieniu_PO + ImpositionState.StripWidth - r_gora_klej
        End If
        If (k Mod 2 = 0) Then
            przesuniecie_kreski_gorny = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + ((k) * ImpositionState.StripWidth) + odstep
        End If

        If (maz_n_z_p1n1 = True AndAlso (Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True And Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value > 0)) Then
            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(przesuniecie_kreski_gorny * SettingsExporter.UnitScale, r_gora_gg * SettingsExporter.UnitScale, przesuniecie_kreski_gorny * SettingsExporter.UnitScale, (r_gora_gg + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value) * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
        End If

        ' The right netto mark mirrors the left one, sitting NUD_Sl_i inside the right brutto
        ' mark; for example, 41 - 3 = 38 for k 1.
        Dim L_znacznik_od_cieniu_P As Single
        If (k Mod 2 = 1) Then
            L_znacznik_od_cieniu_P = przesuniecie_kreski_gorny - Form_Glowna.NUD_Sl_i.Value
        End If
        If (k Mod 2 = 0) Then
            L_znacznik_od_cieniu_P = przesuniecie_kreski_gorny - Form_Glowna.NUD_Sl_i.Value
        End If
        If (maz_n_z_p1n = True AndAlso (Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True And Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value > 0)) Then
            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(L_znacznik_od_cieniu_P * SettingsExporter.UnitScale, r_gora_klej_gg * SettingsExporter.UnitScale, L_znacznik_od_cieniu_P * SettingsExporter.UnitScale, (r_gora_klej_gg + Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value) * SettingsExporter.UnitScale, Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Znaczniki_Netto.LineColor))
        End If


    End Sub

    ''' <summary>
    ''' Chooses between two vertical strip routines and passes Strona_p_n through unchanged.
    ''' </summary>
    Sub RysujPasekPionowy(ByVal Strona_p_n As Integer)

        ' The normal routine runs only when the active source tab matches string-table entry 71346
        ' and gripper single mode is off; every other case goes to the multi-kreator routine.
        If (SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = False) Then
            RysujPasekPionowy_Normal(Strona_p_n)
        Else
            RysujPasekPionowy_MultiKreator(Strona_p_n)
        End If

    End Sub

End Class
End Namespace
