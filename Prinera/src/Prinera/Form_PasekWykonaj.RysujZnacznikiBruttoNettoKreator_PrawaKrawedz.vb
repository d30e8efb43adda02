' Adds horizontal gross and net crop marks for one row of an imposition layout as DynamicPDF Line
' elements on the shared page in ImpositionState.SourcePage. The series number chooses the gross
' strip size, which is written into ImpositionState, and a per-series gap between paired rows.
' Checkbox and radio settings on the Znaczniki_Brutto, Znaczniki_Netto and Form_Glowna forms
' decide which marks are drawn. Each row gets four lines: a gross and a net mark at its top edge,
' then a gross and a net mark at its bottom edge.
Imports App.Geometry
Imports SettingsExport
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


#Region "Zmienne brutto"

#End Region

    ''' <summary>
    ''' w is the 1-based row index and decides both the vertical position and the odd/even pairing
    ''' of rows. aktualna is compared with 1 and 2 against the radio-button choices. Coordinates are
    ''' worked out in layout units, then multiplied by SettingsExporter.UnitScale when the lines are
    ''' added.
    ''' </summary>
    Sub RysujZnacznikiBruttoNettoKreator_PrawaKrawedz(ByVal szereg_t As Integer, ByVal w As Integer, ByVal k As Integer, _
                                           ByVal aktualna As Integer)
        Dim rzeczywista_pozycja_y As Single
        Dim rzeczywista_pozycja_y_pom As Single

        Dim rzeczywista_pozycja_x As Single

        Dim przesuniecie_y As Single
        przesuniecie_y = 0

        ' Extra gap applied between the two rows of a pair: odd rows pull their bottom edge up by
        ' it, and even rows push their top edge down by it.
        Dim przesuniecie_y_brutto As Single
        przesuniecie_y_brutto = 0

        ' Series 1 to 8 overwrite the shared strip size used later for row spacing. Any other
        ' value leaves StripWidth and StripHeight as they were, and przesuniecie_y_brutto stays 0.
        If szereg_t = 1 Then ImpositionState.StripWidth = BruttoH_A1
        If szereg_t = 1 Then ImpositionState.StripHeight = BruttoV_A1

        If szereg_t = 2 Then ImpositionState.StripWidth = BruttoH_A2
        If szereg_t = 2 Then ImpositionState.StripHeight = BruttoV_A2

        If szereg_t = 3 Then ImpositionState.StripWidth = BruttoH_A3
        If szereg_t = 3 Then ImpositionState.StripHeight = BruttoV_A3

        If szereg_t = 4 Then ImpositionState.StripWidth = BruttoH_A4
        If szereg_t = 4 Then ImpositionState.StripHeight = BruttoV_A4


        If szereg_t = 5 Then ImpositionState.StripWidth = BruttoH_A5
        If szereg_t = 5 Then ImpositionState.StripHeight = BruttoV_A5

        If szereg_t = 6 Then ImpositionState.StripWidth = BruttoH_A6
        If szereg_t = 6 Then ImpositionState.StripHeight = BruttoV_A6

        If szereg_t = 7 Then ImpositionState.StripWidth = BruttoH_A7
        If szereg_t = 7 Then ImpositionState.StripHeight = BruttoV_A7

        If szereg_t = 8 Then ImpositionState.StripWidth = BruttoH_DL
        If szereg_t = 8 Then ImpositionState.StripHeight = BruttoV_DL


        ' The gap is the gross height minus the SheetData size and twice NUD_Sl_i. The SheetData
        ' field depends on whether the gross strip is wider than tall. Example: BruttoV_A1 = 110,
        ' Pd = 100, NUD_Sl_i = 2 gives 110 - (100 + 4) = 6.
        If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then przesuniecie_y_brutto = BruttoV_A1 - ((SheetData.Pd) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))
        If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then przesuniecie_y_brutto = BruttoV_A1 - ((SheetData.Pm) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))

        If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then przesuniecie_y_brutto = BruttoV_A2 - ((SheetData.Lgm) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))
        If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then przesuniecie_y_brutto = BruttoV_A2 - ((SheetData.Lgs) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))

        If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then przesuniecie_y_brutto = BruttoV_A3 - ((SheetData.Pgm) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))
        If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then przesuniecie_y_brutto = BruttoV_A3 - ((SheetData.Pgs) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))

        If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then przesuniecie_y_brutto = BruttoV_A4 - ((SheetData.LDm) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))
        If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then przesuniecie_y_brutto = BruttoV_A4 - ((SheetData.LDs) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))

        If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then przesuniecie_y_brutto = BruttoV_A5 - ((SheetData.PDm) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))
        If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then przesuniecie_y_brutto = BruttoV_A5 - ((SheetData.PDs) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))

        If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then przesuniecie_y_brutto = BruttoV_A6 - ((SheetData.L5m) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))
        If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then przesuniecie_y_brutto = BruttoV_A6 - ((SheetData.L5s) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))

        If szereg_t = 7 And BruttoH_A7 >= BruttoV_A7 Then przesuniecie_y_brutto = BruttoV_A7 - ((SheetData.P5m) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))
        If szereg_t = 7 And BruttoH_A7 < BruttoV_A7 Then przesuniecie_y_brutto = BruttoV_A7 - ((SheetData.P5s) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))

        If szereg_t = 8 And BruttoH_DL >= BruttoV_DL Then przesuniecie_y_brutto = BruttoV_DL - ((SheetData.DLm) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))
        If szereg_t = 8 And BruttoH_DL < BruttoV_DL Then przesuniecie_y_brutto = BruttoV_DL - ((SheetData.DLs) + CSng((Form_Glowna.NUD_Sl_i.Value * 2)))

        ' These counters are copied into shared state first; RemainingPageCount is then used below
        ' to split the rows into halves.
        ImpositionState.ProcessedPageCount = ImpositionState.PlateSequenceNumber
        ImpositionState.RemainingPageCount = ImpositionState.StackCount

        ' The first half of the rows stays at the top margin, and later rows shift down by
        ' StripHeightLimit + RegistrationOffsetAE. VB "/" divides as floating point, so with 5
        ' remaining pages the limit is 2.5: rows 1 and 2 stay, and row 3 onward shifts. When the
        ' sum is zero or negative, no row shifts.
        If SettingsExporter.StripHeightLimit + ImpositionState.RegistrationOffsetAE > 0 Then
            If w <= ImpositionState.RemainingPageCount / 2 Then
                przesuniecie_y = 0
            End If
            If w > ImpositionState.RemainingPageCount / 2 Then
                przesuniecie_y = SettingsExporter.StripHeightLimit + ImpositionState.RegistrationOffsetAE
            End If
        Else
            przesuniecie_y = 0
        End If

        ' The gross mark starts its own length before the point margin + PaperWidthAdjust -
        ' ScaleX, so its end lands on that point. The net mark below uses the same rule with its
        ' own length.
        rzeczywista_pozycja_x = (My.Settings.MarginesLewy) + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value)
        ' PositionXMm is stored in shared state even when no net mark is drawn.
        ImpositionState.PositionXMm = (My.Settings.MarginesLewy) + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)


        ' Each flag is set only by one of the checks below, and the main form's toggle buttons
        ' still gate the drawing itself.
        Dim b_ZBP As Boolean = False
        Dim b_ZNP As Boolean = False

        ' When the first-sheet-only switch is on, net marks can appear only while ActiveSheetIndex
        ' is 1. RB_ZNNP matches aktualna 1, RB_ZNP matches aktualna 2, and RB_ZNAll matches either
        ' value.
        If Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = True And ImpositionState.ActiveSheetIndex = 1 Then
            If Znaczniki_Netto.RB_ZNNP.Checked = True And aktualna = 1 Then b_ZNP = True
            If Znaczniki_Netto.RB_ZNP.Checked = True And aktualna = 2 Then b_ZNP = True
            If Znaczniki_Netto.RB_ZNAll.Checked = True Then b_ZNP = True
        End If
        If Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = False Then
            If Znaczniki_Netto.RB_ZNNP.Checked = True And aktualna = 1 Then b_ZNP = True
            If Znaczniki_Netto.RB_ZNP.Checked = True And aktualna = 2 Then b_ZNP = True
            If Znaczniki_Netto.RB_ZNAll.Checked = True Then b_ZNP = True
        End If

        ' Same decision for gross marks, using the gross form's own switch and radio buttons.
        If Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = True And ImpositionState.ActiveSheetIndex = 1 Then
            If Znaczniki_Brutto.RB_ZBNP.Checked = True And aktualna = 1 Then b_ZBP = True
            If Znaczniki_Brutto.RB_ZBP.Checked = True And aktualna = 2 Then b_ZBP = True
            If Znaczniki_Brutto.RB_ZBAll.Checked = True Then b_ZBP = True

        End If
        If Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = False Then
            If Znaczniki_Brutto.RB_ZBNP.Checked = True And aktualna = 1 Then b_ZBP = True
            If Znaczniki_Brutto.RB_ZBP.Checked = True And aktualna = 2 Then b_ZBP = True
            If Znaczniki_Brutto.RB_ZBAll.Checked = True Then b_ZBP = True

        End If


        ' The top edge is the margin plus whole strips for the rows above. Example with margin 10,
        ' StripHeight 110, gap 6 and no shift: row 1 top = 10, row 2 top = 10 + 110 + 6 = 126.
        If w Mod 2 = 1 Then
            rzeczywista_pozycja_y = (My.Settings.MarginesGorny) + ImpositionState.ExtraOffsetTop + ((w - 1) * ImpositionState.StripHeight) + przesuniecie_y
        End If
        If w Mod 2 = 0 Then
            rzeczywista_pozycja_y = (My.Settings.MarginesGorny) + ImpositionState.ExtraOffsetTop + ((w - 1) * ImpositionState.StripHeight) + przesuniecie_y + przesuniecie_y_brutto
        End If

        ' This is the top gross mark: a horizontal line with the gross length, thickness and
        ' colour KZB.
        If b_ZBP = True AndAlso Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((rzeczywista_pozycja_x) * SettingsExporter.UnitScale, (rzeczywista_pozycja_y) * SettingsExporter.UnitScale, ((rzeczywista_pozycja_x) + CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value)) * SettingsExporter.UnitScale, (rzeczywista_pozycja_y) * SettingsExporter.UnitScale, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Znaczniki_Brutto.KZB))

        If w Mod 2 = 1 Then
            ' The net mark sits NUD_Sl_i below the top gross mark for both odd and even rows. With
            ' Sl_i = 3, row 1 gets 13 and row 2 gets 129.
            rzeczywista_pozycja_y_pom = rzeczywista_pozycja_y + CSng(Form_Glowna.NUD_Sl_i.Value)
        End If
        If w Mod 2 = 0 Then
            rzeczywista_pozycja_y_pom = rzeczywista_pozycja_y + CSng(Form_Glowna.NUD_Sl_i.Value)
        End If

        If b_ZNP = True AndAlso Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((ImpositionState.PositionXMm) * SettingsExporter.UnitScale, (rzeczywista_pozycja_y_pom) * SettingsExporter.UnitScale, ((ImpositionState.PositionXMm) + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (rzeczywista_pozycja_y_pom) * SettingsExporter.UnitScale, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

        ' The bottom edge is the end of row w's strip. Odd rows subtract the gap and even rows do
        ' not. Continuing the example: row 1 bottom = 10 + 110 - 6 = 114, row 2 bottom = 230. That
        ' leaves 12, twice the gap, between rows 1 and 2.
        If w Mod 2 = 1 Then
            rzeczywista_pozycja_y_pom = (My.Settings.MarginesGorny) + ImpositionState.ExtraOffsetTop + ((w) * ImpositionState.StripHeight) + przesuniecie_y - przesuniecie_y_brutto
        End If
        If w Mod 2 = 0 Then
            rzeczywista_pozycja_y_pom = (My.Settings.MarginesGorny) + ImpositionState.ExtraOffsetTop + ((w) * ImpositionState.StripHeight) + przesuniecie_y
        End If

        If b_ZBP = True AndAlso Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((rzeczywista_pozycja_x) * SettingsExporter.UnitScale, (rzeczywista_pozycja_y_pom) * SettingsExporter.UnitScale, ((rzeczywista_pozycja_x) + CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value)) * SettingsExporter.UnitScale, (rzeczywista_pozycja_y_pom) * SettingsExporter.UnitScale, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Znaczniki_Brutto.KZB))

        ' The bottom net mark sits NUD_Sl_i above the bottom gross mark, mirroring the inset at
        ' the top: 111 for row 1 and 227 for row 2 in the example.
        If w Mod 2 = 1 Then
            rzeczywista_pozycja_y_pom = rzeczywista_pozycja_y_pom - CSng(Form_Glowna.NUD_Sl_i.Value)
        End If
        If w Mod 2 = 0 Then
            rzeczywista_pozycja_y_pom = rzeczywista_pozycja_y_pom - CSng(Form_Glowna.NUD_Sl_i.Value)
        End If

        ' The last line reuses PositionXMm from shared state, so the bottom net mark lines up
        ' horizontally with the top net mark.
        If b_ZNP = True AndAlso Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((ImpositionState.PositionXMm) * SettingsExporter.UnitScale, (rzeczywista_pozycja_y_pom) * SettingsExporter.UnitScale, ((ImpositionState.PositionXMm) + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)) * SettingsExporter.UnitScale, (rzeczywista_pozycja_y_pom) * SettingsExporter.UnitScale, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))

    End Sub

End Class
End Namespace
