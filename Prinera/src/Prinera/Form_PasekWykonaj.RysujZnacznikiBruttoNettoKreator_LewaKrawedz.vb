' Draws short horizontal trim marks on the left edge of one row of an imposed sheet, adding gross
' (brutto) and net (netto) lines to ImpositionState.SourcePage. The size series picks the strip
' dimensions and a bleed-adjusted gap that pulls odd and even rows apart. The row index, a
' half-stack threshold and the settings in the Znaczniki_Brutto and Znaczniki_Netto dialogs then
' decide which marks are drawn and at what heights. As a side effect it writes StripWidth,
' StripHeight, ProcessedPageCount and RemainingPageCount into the shared ImpositionState, and
' those fields keep this call's values. Positions are worked out in layout units and multiplied by
' UnitScale only when each Line is created.
Imports Infralution.Licensing
Imports System.IO.Ports
Imports Infralution.Licensing.Forms
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Printing
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports KeyHandling
Imports SettingsExport


Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    Public Sub RysujZnacznikiBruttoNettoKreator_LewaKrawedz(ByVal szereg_t As Integer, ByVal w As Integer, ByVal k As Integer, ByVal aktualna As Integer)

        ' szereg_t selects one of eight size series. Any other value leaves StripWidth and
        ' StripHeight as an earlier call left them, and Z_Rozn_LPTI stays 0.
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

        ' Z_Rozn_LPTI is the part of the gross height not used by the net height plus bleed on
        ' both sides. Odd rows give it up at their bottom edge and even rows take it at their top
        ' edge.
        Dim Z_Rozn_LPTI As Single = 0

        ' A gross size that is wider than tall, or square, is matched with the horizontal net
        ' size; otherwise the vertical net size is used. Example: gross 220 x 307 uses NettoPion;
        ' with net 297 and bleed 3, Z = 307 - (297 + 6) = 4.
        If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then Z_Rozn_LPTI = BruttoV_A1 - (SheetData.NettoPoziom_A1 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then Z_Rozn_LPTI = BruttoV_A1 - (SheetData.NettoPion_A1 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then Z_Rozn_LPTI = BruttoV_A2 - (SheetData.NettoPoziom_A2 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then Z_Rozn_LPTI = BruttoV_A2 - (SheetData.NettoPion_A2 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then Z_Rozn_LPTI = BruttoV_A3 - (SheetData.NettoPoziom_A3 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then Z_Rozn_LPTI = BruttoV_A3 - (SheetData.NettoPion_A3 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then Z_Rozn_LPTI = BruttoV_A4 - (SheetData.NettoPoziom_A4 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then Z_Rozn_LPTI = BruttoV_A4 - (SheetData.NettoPion_A4 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then Z_Rozn_LPTI = BruttoV_A5 - (SheetData.NettoPoziom_A5 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then Z_Rozn_LPTI = BruttoV_A5 - (SheetData.NettoPion_A5 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then Z_Rozn_LPTI = BruttoV_A6 - (SheetData.NettoPoziom_A6 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then Z_Rozn_LPTI = BruttoV_A6 - (SheetData.NettoPion_A6 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 7 And BruttoH_A7 >= BruttoV_A7 Then Z_Rozn_LPTI = BruttoV_A7 - (SheetData.NettoPoziom_A7 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 7 And BruttoH_A7 < BruttoV_A7 Then Z_Rozn_LPTI = BruttoV_A7 - (SheetData.NettoPion_A7 + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 8 And BruttoH_DL >= BruttoV_DL Then Z_Rozn_LPTI = BruttoV_DL - (SheetData.NettoPoziom_DL + (2 * Form_Glowna.NUD_Sl_i.Value))
        If szereg_t = 8 And BruttoH_DL < BruttoV_DL Then Z_Rozn_LPTI = BruttoV_DL - (SheetData.NettoPion_DL + (2 * Form_Glowna.NUD_Sl_i.Value))

        ' These counters are copied here because the half-stack test below reads
        ' RemainingPageCount.
        ImpositionState.ProcessedPageCount = ImpositionState.PlateSequenceNumber
        ImpositionState.RemainingPageCount = ImpositionState.StackCount

        Dim NUD_Marg_Y_Var As Single

        ' The extra vertical offset applies only to rows in the second half of the stack, and only
        ' when StripHeightLimit plus RegistrationOffsetAE is positive. Example: with StackCount 5,
        ' the "/" division gives a threshold of 2.5, so rows 1 and 2 get 0 and rows 3 and up are
        ' shifted. A negative or zero sum shifts no row.
        If SettingsExporter.StripHeightLimit + ImpositionState.RegistrationOffsetAE > 0 Then
            If w <= ImpositionState.RemainingPageCount / 2 Then
                NUD_Marg_Y_Var = 0
            End If
            If w > ImpositionState.RemainingPageCount / 2 Then
                NUD_Marg_Y_Var = SettingsExporter.StripHeightLimit + ImpositionState.RegistrationOffsetAE
            End If
        Else
            NUD_Marg_Y_Var = 0
        End If
        ' Every mark starts at the left margin plus ScaleX and runs rightward by the configured
        ' mark length.
        Dim Pozycja_X As Single = My.Settings.MarginesLewy + ImpositionState.ScaleX
        Dim Margines_Naroznikow As Single = My.Settings.MarginesLewy
        Dim Margines_Kreski As Single = ImpositionState.ScaleX
        Dim Margines_Wewn As Single = ImpositionState.CropOffsetLeft

        Dim w_1 As Single
        Dim w_2 As Single
        Dim w_3 As Single
        Dim w_Pn_3 As Single
        Dim xd As Boolean = False
        Dim xdn As Boolean = False

        ' xd enables the net marks. RB_ZNNP matches aktualna 1, RB_ZNP matches aktualna 2, and
        ' RB_ZNAll matches either. When the first-sheet switch is on, this applies only while
        ' ActiveSheetIndex is 1.
        If Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = True And ImpositionState.ActiveSheetIndex = 1 Then
            If Znaczniki_Netto.RB_ZNNP.Checked = True And aktualna = 1 Then xd = True
            If Znaczniki_Netto.RB_ZNP.Checked = True And aktualna = 2 Then xd = True
            If Znaczniki_Netto.RB_ZNAll.Checked = True Then xd = True
        End If

        If Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = False Then
            If Znaczniki_Netto.RB_ZNNP.Checked = True And aktualna = 1 Then xd = True
            If Znaczniki_Netto.RB_ZNP.Checked = True And aktualna = 2 Then xd = True
            If Znaczniki_Netto.RB_ZNAll.Checked = True Then xd = True
        End If


        ' xdn enables the gross marks by the same rule, read from the gross dialog's own switch
        ' and radio buttons.
        If Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = True And ImpositionState.ActiveSheetIndex = 1 Then
            If Znaczniki_Brutto.RB_ZBNP.Checked = True And aktualna = 1 Then xdn = True
            If Znaczniki_Brutto.RB_ZBP.Checked = True And aktualna = 2 Then xdn = True
            If Znaczniki_Brutto.RB_ZBAll.Checked = True Then xdn = True
        End If


        If Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = False Then
            If Znaczniki_Brutto.RB_ZBNP.Checked = True And aktualna = 1 Then xdn = True
            If Znaczniki_Brutto.RB_ZBP.Checked = True And aktualna = 2 Then xdn = True
            If Znaczniki_Brutto.RB_ZBAll.Checked = True Then xdn = True
        End If


        ' w_1 is the row's top gross edge. Row w starts (w - 1) strip heights below the top
        ' margin, and even rows are pushed down by Z_Rozn_LPTI.
        If w Mod 2 = 1 Then w_1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (w - 1) * ImpositionState.StripHeight + NUD_Marg_Y_Var
        If w Mod 2 = 0 Then w_1 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (w - 1) * ImpositionState.StripHeight + NUD_Marg_Y_Var + Z_Rozn_LPTI
        ' A gross mark also needs the main form's gross toggle on and a length above zero; a zero
        ' length suppresses it even when xdn is set.
        If xdn = True Then
            If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True And Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value > 0 Then
                ' The Line runs from (x, y) to (x + length, y) in scaled units, so it is always
                ' horizontal; thickness comes from the gross dialog and colour from KZB.
                ImpositionState.SourcePage.Elements.Add(New Line(Pozycja_X * SettingsExporter.UnitScale, w_1 * SettingsExporter.UnitScale, (Pozycja_X + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value) * SettingsExporter.UnitScale, w_1 * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
            End If
        End If


        ' The net top edge lies one bleed (NUD_Sl_i) inside the gross edge. Both branches compute
        ' the same value, so the parity of w does not matter here.
        If w Mod 2 = 1 Then w_2 = w_1 + Form_Glowna.NUD_Sl_i.Value
        If w Mod 2 = 0 Then w_2 = w_1 + Form_Glowna.NUD_Sl_i.Value
        ' Net marks use the net dialog's length, thickness and LineColor, and also require the
        ' main form's net toggle.
        If xd = True Then
            If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True And Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value > 0 Then
                ImpositionState.SourcePage.Elements.Add(New Line(Pozycja_X * SettingsExporter.UnitScale, w_2 * SettingsExporter.UnitScale, (Pozycja_X + Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value) * SettingsExporter.UnitScale, w_2 * SettingsExporter.UnitScale, Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Znaczniki_Netto.LineColor))
            End If
        End If

        ' w_3 is the row's bottom gross edge, w strip heights down. Odd rows are pulled up by
        ' Z_Rozn_LPTI, so the gap between an odd row and the next even row is 2 * Z_Rozn_LPTI.
        ' With Z = 4 that gap is 8.
        If w Mod 2 = 1 Then w_3 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + w * ImpositionState.StripHeight + NUD_Marg_Y_Var - Z_Rozn_LPTI
        If w Mod 2 = 0 Then w_3 = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + w * ImpositionState.StripHeight + NUD_Marg_Y_Var

        ' The bottom gross mark follows the same enable rule as the top one, so gross marks are
        ' drawn in pairs.
        If xdn = True Then
            If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True And Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value > 0 Then
                ImpositionState.SourcePage.Elements.Add(New Line(Pozycja_X * SettingsExporter.UnitScale, w_3 * SettingsExporter.UnitScale, (Pozycja_X + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value) * SettingsExporter.UnitScale, w_3 * SettingsExporter.UnitScale, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Znaczniki_Brutto.KZB))
            End If
        End If


        ' The bottom net edge sits one bleed above the bottom gross edge, mirroring the offset of
        ' the top net mark.
        If w Mod 2 = 1 Then w_Pn_3 = w_3 - Form_Glowna.NUD_Sl_i.Value
        If w Mod 2 = 0 Then w_Pn_3 = w_3 - Form_Glowna.NUD_Sl_i.Value
        If xd = True Then
            If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True And Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value > 0 Then
                ImpositionState.SourcePage.Elements.Add(New Line(Pozycja_X * SettingsExporter.UnitScale, w_Pn_3 * SettingsExporter.UnitScale, (Pozycja_X + Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value) * SettingsExporter.UnitScale, w_Pn_3 * SettingsExporter.UnitScale, Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Znaczniki_Netto.LineColor))
            End If
        End If


    End Sub

End Class
End Namespace
