Imports ceTe
Imports System.IO
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' wiersz and kolumna matter only by parity, and only for shifting the cell. Obrot_sym must be
    ''' 0, 90, 180 or 270 whenever PagesPerSheet is non-zero: any other value leaves Label_Numer
    ''' (and later T_1) as Nothing, and setting their properties throws.
    ''' </summary>
    Public Sub NarysujSymulacje_summaryK(wiersz As Integer, kolumna As Integer, ByVal Obrot_sym As Integer, Strona_arkusza As Integer)
        ' These deltas are rotation-dependent offsets from the margin rectangle's corner.
        ' delta_poz_numeru/_y is the anchor shared by the number label, the barcode and the
        ' caption table. The kodu_kreskowego pair centres the barcode inside the label box, and
        ' the ramki pair pads the white box around the barcode.
        Dim delta_poz_numeru As Single = 0
        Dim delta_poz_numeru_y As Single = 0
        Dim delta_poz_kodu_kreskowego As Single = 0
        Dim delta_poz_kodu_kreskowego_y As Single = 0
        Dim delta_poz_ramki As Single = 0
        Dim delta_poz_ramki_y As Single = 0

        ' Starts as Nothing and gets a value only if one format branch below matches. Otherwise it
        ' is still Nothing when Rect_Netto reads its X, which throws.
        Dim Rect_Brutto As DynamicPDF.PageElements.Rectangle = Nothing
        Dim Rect_Netto As DynamicPDF.PageElements.Rectangle
        Dim Rect_Marginesy As DynamicPDF.PageElements.Rectangle
        Dim Label_Numer As DynamicPDF.PageElements.Label = Nothing

        ' xd/yd are the spare space between the cell's gross box and the plate plus bleed on both
        ' sides, measured along each page axis. They push the outline towards the far side of the
        ' cell.
        Dim xd As Single = 0
        Dim yd As Single = 0
        ' Each format has two lines, and which one runs depends on whether its gross box is wider
        ' than tall. That choice decides which plate side lies on the vertical axis: Szer for A1,
        ' A3, A5 and A7 when BruttoH >= BruttoV, and Wys for A2, A4, A6 and DL. Example:
        ' szereg_temp 4 with BruttoV_A4 = 320, Wys_plyty_A4 = 297 and Sl_i = 3 gives yd = 320 -
        ' 303 = 17 before scaling.
        If szereg_temp = 1 And BruttoH_A1 >= BruttoV_A1 Then yd = BruttoV_A1 - (KeyHandling.SheetData.Szer_plyty_A1 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 1 And BruttoH_A1 < BruttoV_A1 Then yd = BruttoV_A1 - (KeyHandling.SheetData.Wys_plyty_A1 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 2 And BruttoH_A2 >= BruttoV_A2 Then yd = BruttoV_A2 - (KeyHandling.SheetData.Wys_plyty_A2 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 2 And BruttoH_A2 < BruttoV_A2 Then yd = BruttoV_A2 - (KeyHandling.SheetData.Szer_plyty_A2 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 3 And BruttoH_A3 >= BruttoV_A3 Then yd = BruttoV_A3 - (KeyHandling.SheetData.Szer_plyty_A3 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 3 And BruttoH_A3 < BruttoV_A3 Then yd = BruttoV_A3 - (KeyHandling.SheetData.Wys_plyty_A3 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 4 And BruttoH_A4 >= BruttoV_A4 Then yd = BruttoV_A4 - (KeyHandling.SheetData.Wys_plyty_A4 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 4 And BruttoH_A4 < BruttoV_A4 Then yd = BruttoV_A4 - (KeyHandling.SheetData.Szer_plyty_A4 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 5 And BruttoH_A5 >= BruttoV_A5 Then yd = BruttoV_A5 - (KeyHandling.SheetData.Szer_plyty_A5 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 5 And BruttoH_A5 < BruttoV_A5 Then yd = BruttoV_A5 - (KeyHandling.SheetData.Wys_plyty_A5 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 6 And BruttoH_A6 >= BruttoV_A6 Then yd = BruttoV_A6 - (KeyHandling.SheetData.Wys_plyty_A6 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 6 And BruttoH_A6 < BruttoV_A6 Then yd = BruttoV_A6 - (KeyHandling.SheetData.Szer_plyty_A6 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 7 And BruttoH_A7 >= BruttoV_A7 Then yd = BruttoV_A7 - (KeyHandling.SheetData.Szer_plyty_A7 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 7 And BruttoH_A7 < BruttoV_A7 Then yd = BruttoV_A7 - (KeyHandling.SheetData.Wys_plyty_A7 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 8 And BruttoH_DL >= BruttoV_DL Then yd = BruttoV_DL - (KeyHandling.SheetData.Wys_plyty_DL + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 8 And BruttoH_DL < BruttoV_DL Then yd = BruttoV_DL - (KeyHandling.SheetData.Szer_plyty_DL + 2 * Form_Glowna.NUD_Sl_i.Value)

        ' These mirror the yd table, so each format uses the other plate side on the horizontal
        ' axis. The subtracted side always matches the side the rectangle below gets as its width
        ' in the same orientation.
        If szereg_temp = 1 And BruttoH_A1 >= BruttoV_A1 Then xd = BruttoH_A1 - (KeyHandling.SheetData.Wys_plyty_A1 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 1 And BruttoH_A1 < BruttoV_A1 Then xd = BruttoH_A1 - (KeyHandling.SheetData.Szer_plyty_A1 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 2 And BruttoH_A2 >= BruttoV_A2 Then xd = BruttoH_A2 - (KeyHandling.SheetData.Szer_plyty_A2 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 2 And BruttoH_A2 < BruttoV_A2 Then xd = BruttoH_A2 - (KeyHandling.SheetData.Wys_plyty_A2 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 3 And BruttoH_A3 >= BruttoV_A3 Then xd = BruttoH_A3 - (KeyHandling.SheetData.Wys_plyty_A3 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 3 And BruttoH_A3 < BruttoV_A3 Then xd = BruttoH_A3 - (KeyHandling.SheetData.Szer_plyty_A3 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 4 And BruttoH_A4 >= BruttoV_A4 Then xd = BruttoH_A4 - (KeyHandling.SheetData.Szer_plyty_A4 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 4 And BruttoH_A4 < BruttoV_A4 Then xd = BruttoH_A4 - (KeyHandling.SheetData.Wys_plyty_A4 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 5 And BruttoH_A5 >= BruttoV_A5 Then xd = BruttoH_A5 - (KeyHandling.SheetData.Wys_plyty_A5 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 5 And BruttoH_A5 < BruttoV_A5 Then xd = BruttoH_A5 - (KeyHandling.SheetData.Szer_plyty_A5 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 6 And BruttoH_A6 >= BruttoV_A6 Then xd = BruttoH_A6 - (KeyHandling.SheetData.Szer_plyty_A6 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 6 And BruttoH_A6 < BruttoV_A6 Then xd = BruttoH_A6 - (KeyHandling.SheetData.Wys_plyty_A6 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 7 And BruttoH_A7 >= BruttoV_A7 Then xd = BruttoH_A7 - (KeyHandling.SheetData.Wys_plyty_A7 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 7 And BruttoH_A7 < BruttoV_A7 Then xd = BruttoH_A7 - (KeyHandling.SheetData.Szer_plyty_A7 + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 8 And BruttoH_DL >= BruttoV_DL Then xd = BruttoH_DL - (KeyHandling.SheetData.Szer_plyty_DL + 2 * Form_Glowna.NUD_Sl_i.Value)
        If szereg_temp = 8 And BruttoH_DL < BruttoV_DL Then xd = BruttoH_DL - (KeyHandling.SheetData.Wys_plyty_DL + 2 * Form_Glowna.NUD_Sl_i.Value)

        ' The sizes above are in the form's units. Scaling here puts the offsets in the same page
        ' units as _cellOriginX/_cellOriginY.
        yd *= SettingsExport.SettingsExporter.UnitScale
        xd *= SettingsExport.SettingsExporter.UnitScale
        ' Only cells in even rows or columns keep the offset; odd ones sit at the cell origin.
        ' VB's Mod keeps the sign, so a negative odd index gives -1 and keeps the offset.
        If wiersz Mod 2 = 1 Then yd = 0
        If kolumna Mod 2 = 1 Then xd = 0

        ' Format 1 is gated by SheetData.A1_jest and has a single side order. Its width is the
        ' plate height plus bleed, and its height is the plate width plus bleed.
        If szereg_temp = 1 And KeyHandling.SheetData.A1_jest Then
            Dim ss As String = KeyHandling.SheetData.TYP_plyty + StringTable.StringTable.LookupString(49008)

            ' The arguments are x, y, width, height, border colour K_sum_b, no fill, border width
            ' and line style. Bleed NUD_Sl_i is added on both sides before scaling.
            Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Wys_plyty_A1 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Szer_plyty_A1 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            ' The gross rectangle is built even when its outline is hidden, because the net and
            ' margin rectangles are derived from it.
            If form_Opcje.SB_RysujBruttoLine.Value Then App.Geometry.ImpositionState.SourcePage.Elements.Add(Rect_Brutto)
        End If
        ' Formats 2 to 8 use one side order for A_polozenie 1 or 3 and the swapped order for 2.
        ' Format 1 checks A1_jest instead of A_jest and has a single order.
        If szereg_temp = 2 And A_jest Then
            Dim ss As String = KeyHandling.SheetData.TYP_plyty + StringTable.StringTable.LookupString(49028)
            If KeyHandling.SheetData.A_polozenie = 3 Or KeyHandling.SheetData.A_polozenie = 1 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Wys_plyty_A2 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Szer_plyty_A2 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If KeyHandling.SheetData.A_polozenie = 2 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Szer_plyty_A2 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Wys_plyty_A2 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If form_Opcje.SB_RysujBruttoLine.Value Then App.Geometry.ImpositionState.SourcePage.Elements.Add(Rect_Brutto)
        End If
        If szereg_temp = 3 And A_jest Then
            Dim ss As String = KeyHandling.SheetData.TYP_plyty + StringTable.StringTable.LookupString(49048)
            If KeyHandling.SheetData.A_polozenie = 3 Or KeyHandling.SheetData.A_polozenie = 1 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Wys_plyty_A3 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Szer_plyty_A3 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If KeyHandling.SheetData.A_polozenie = 2 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Szer_plyty_A3 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Wys_plyty_A3 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If form_Opcje.SB_RysujBruttoLine.Value Then App.Geometry.ImpositionState.SourcePage.Elements.Add(Rect_Brutto)
        End If
        If szereg_temp = 4 And A_jest Then
            Dim ss As String = KeyHandling.SheetData.TYP_plyty + StringTable.StringTable.LookupString(49068)
            If KeyHandling.SheetData.A_polozenie = 3 Or KeyHandling.SheetData.A_polozenie = 1 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Wys_plyty_A4 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Szer_plyty_A4 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If KeyHandling.SheetData.A_polozenie = 2 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Szer_plyty_A4 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Wys_plyty_A4 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If form_Opcje.SB_RysujBruttoLine.Value Then App.Geometry.ImpositionState.SourcePage.Elements.Add(Rect_Brutto)
        End If
        If szereg_temp = 5 And A_jest Then
            Dim ss As String = KeyHandling.SheetData.TYP_plyty + StringTable.StringTable.LookupString(49088)
            If KeyHandling.SheetData.A_polozenie = 3 Or KeyHandling.SheetData.A_polozenie = 1 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Wys_plyty_A5 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Szer_plyty_A5 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If KeyHandling.SheetData.A_polozenie = 2 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Szer_plyty_A5 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Wys_plyty_A5 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If form_Opcje.SB_RysujBruttoLine.Value Then App.Geometry.ImpositionState.SourcePage.Elements.Add(Rect_Brutto)
        End If
        If szereg_temp = 6 And A_jest Then
            Dim ss As String = KeyHandling.SheetData.TYP_plyty + StringTable.StringTable.LookupString(49108)
            If KeyHandling.SheetData.A_polozenie = 3 Or KeyHandling.SheetData.A_polozenie = 1 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Wys_plyty_A6 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Szer_plyty_A6 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If KeyHandling.SheetData.A_polozenie = 2 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Szer_plyty_A6 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Wys_plyty_A6 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If form_Opcje.SB_RysujBruttoLine.Value Then App.Geometry.ImpositionState.SourcePage.Elements.Add(Rect_Brutto)
        End If
        If szereg_temp = 7 And A_jest Then
            Dim ss As String = KeyHandling.SheetData.TYP_plyty + StringTable.StringTable.LookupString(49128)
            If KeyHandling.SheetData.A_polozenie = 3 Or KeyHandling.SheetData.A_polozenie = 1 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Wys_plyty_A7 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Szer_plyty_A7 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If KeyHandling.SheetData.A_polozenie = 2 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Szer_plyty_A7 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Wys_plyty_A7 + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If form_Opcje.SB_RysujBruttoLine.Value Then App.Geometry.ImpositionState.SourcePage.Elements.Add(Rect_Brutto)
        End If
        If szereg_temp = 8 And A_jest Then
            Dim ss As String = KeyHandling.SheetData.TYP_plyty + StringTable.StringTable.LookupString(94492)
            ' DL takes its sides in the opposite order from A2–A7: width is Szer for position 1 or
            ' 3, and Wys for position 2.
            If KeyHandling.SheetData.A_polozenie = 3 Or KeyHandling.SheetData.A_polozenie = 1 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Szer_plyty_DL + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Wys_plyty_DL + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If KeyHandling.SheetData.A_polozenie = 2 Then Rect_Brutto = New DynamicPDF.PageElements.Rectangle(_cellOriginX + xd, _cellOriginY + yd, (KeyHandling.SheetData.Wys_plyty_DL + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, (KeyHandling.SheetData.Szer_plyty_DL + 2 * Form_Glowna.NUD_Sl_i.Value) * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_b, Nothing, form_Opcje.Nud_BruttoLineSize.Value, form_Opcje.BStyle)
            If form_Opcje.SB_RysujBruttoLine.Value Then App.Geometry.ImpositionState.SourcePage.Elements.Add(Rect_Brutto)
        End If
        ' The net rectangle is the gross one shrunk by the scaled bleed on every side. Example:
        ' gross 100 x 60 with a scaled bleed of 3 gives a net rectangle at +3,+3, size 94 x 54.
        Rect_Netto = New DynamicPDF.PageElements.Rectangle(Rect_Brutto.X + form_Glowna.NUD_Sl_i.Value * SettingsExport.SettingsExporter.UnitScale, Rect_Brutto.Y + form_Glowna.NUD_Sl_i.Value * SettingsExport.SettingsExporter.UnitScale, Rect_Brutto.Width - 2 * form_Glowna.NUD_Sl_i.Value * SettingsExport.SettingsExporter.UnitScale, Rect_Brutto.Height - 2 * form_Glowna.NUD_Sl_i.Value * SettingsExport.SettingsExporter.UnitScale, form_Opcje.K_sum_n, Nothing, form_Opcje.Nud_NettoLineSize.Value, form_Opcje.NStyle)
        ' The net rectangle is computed regardless of this toggle, because the margin rectangle
        ' needs it.
        If form_Opcje.SB_RysujNettoLine.Value Then App.Geometry.ImpositionState.SourcePage.Elements.Add(Rect_Netto)
        ' Held as Integer, so the scaled margin is rounded to a whole number of page units before
        ' insetting. For example, a product of 14.175 becomes 14.
        Dim margines As Integer = form_Opcje.Nud_Margines.Value * SettingsExport.SettingsExporter.UnitScale
        ' A further inset of the net rectangle by the margin on each side. All text, the barcode
        ' and the caption are placed relative to this rectangle.
        Rect_Marginesy = New DynamicPDF.PageElements.Rectangle(Rect_Netto.X + margines, Rect_Netto.Y + margines, Rect_Netto.Width - 2 * margines, Rect_Netto.Height - 2 * margines, form_Opcje.K_sum_m, Nothing, form_Opcje.Nud_MargLineSize.Value, form_Opcje.MStyle)
        If form_Opcje.SB_RysujMargLine.Value Then App.Geometry.ImpositionState.SourcePage.Elements.Add(Rect_Marginesy)

        ' PagesPerSheet is compared with Nothing, which for a number means zero. Its value is the
        ' label text, and minus one it is the grid row, so a value of 1 reads row 0.
        If App.Geometry.ImpositionState.PagesPerSheet <> Nothing Then
            'numery
            If Obrot_sym = 0 Then delta_poz_numeru = 0 : delta_poz_numeru_y = 0
            ' Each rotation puts the anchor at a different corner of the margin rectangle: 180
            ' uses the opposite corner, 90 the top-right and 270 the bottom-left. After the
            ' element is turned by Obrot_sym, its box then lies back over the margin area.
            If Obrot_sym = 180 Then delta_poz_numeru = Rect_Marginesy.Width : delta_poz_numeru_y = Rect_Marginesy.Height
            If Obrot_sym = 90 Then delta_poz_numeru = Rect_Marginesy.Width : delta_poz_numeru_y = 0
            If Obrot_sym = 270 Then delta_poz_numeru = 0 : delta_poz_numeru_y = Rect_Marginesy.Height
            ' Unrotated and upside-down labels span the margin rectangle as-is. Text is centred
            ' horizontally here and vertically just below.
            If Obrot_sym = 0 Or Obrot_sym = 180 Then
                Label_Numer = New DynamicPDF.PageElements.Label(App.Geometry.ImpositionState.PagesPerSheet, Rect_Marginesy.X + delta_poz_numeru, Rect_Marginesy.Y + delta_poz_numeru_y, Rect_Marginesy.Width, Rect_Marginesy.Height, form_Glowna.MyFontBoldH, form_Opcje.Nud_TekstSize.Value, DynamicPDF.TextAlign.Center, form_Opcje.K_sum_txt)
            End If
            ' For quarter turns the label's width and height are swapped, so that after rotation
            ' it covers the margin rectangle instead of sticking out of it.
            If Obrot_sym = 90 Or Obrot_sym = 270 Then
                Label_Numer = New DynamicPDF.PageElements.Label(App.Geometry.ImpositionState.PagesPerSheet, Rect_Marginesy.X + delta_poz_numeru, Rect_Marginesy.Y + delta_poz_numeru_y, Rect_Marginesy.Height, Rect_Marginesy.Width, form_Glowna.MyFontBoldH, form_Opcje.Nud_TekstSize.Value, DynamicPDF.TextAlign.Center, form_Opcje.K_sum_txt)
            End If
            ' Outline colour and width come from the contour settings, and the text is drawn with
            ' an outline.
            Label_Numer.TextOutlineColor = form_Opcje.K_sum_cnt
            Label_Numer.TextOutlineWidth = form_Opcje.Nud_KonturLineSize.Value
            Label_Numer.VAlign = DynamicPDF.VAlign.Center

            ' NUD_PolozenieNumeru shifts the number along the text's own vertical axis. The sign
            ' and axis change with the rotation so that one setting moves the number the same way
            ' relative to the turned text. Example: 180 subtracts from Y, which after the half
            ' turn is "down" for the text.
            If Obrot_sym = 0 Then Label_Numer.Y += form_Opcje.NUD_PolozenieNumeru.Value * SettingsExport.SettingsExporter.UnitScale
            If Obrot_sym = 180 Then Label_Numer.Y -= form_Opcje.NUD_PolozenieNumeru.Value * SettingsExport.SettingsExporter.UnitScale
            If Obrot_sym = 90 Then Label_Numer.X -= form_Opcje.NUD_PolozenieNumeru.Value * SettingsExport.SettingsExporter.UnitScale
            If Obrot_sym = 270 Then Label_Numer.X += form_Opcje.NUD_PolozenieNumeru.Value * SettingsExport.SettingsExporter.UnitScale
            ' The angle is applied last, after all position adjustments, so those adjustments act
            ' on the anchor point the element turns about.
            Label_Numer.Angle = Obrot_sym
            ' The label is built even when hidden, because the barcode centring below reads
            ' Label_Numer.Width and Height.
            If form_Opcje.SB_RysujNr.Value Then App.Geometry.ImpositionState.SourcePage.Elements.Add(Label_Numer)

            ' The barcode content is the file name without folder or extension, read from column 2
            ' of grid row PagesPerSheet - 1. The position passed to the constructor is replaced
            ' below; 48 is the bar height, which the backing box also uses.
            If form_Opcje.SB_RysujKod.Value Then
                Dim Barcode As New DynamicPDF.PageElements.BarCoding.Code128(System.IO.Path.GetFileNameWithoutExtension(form_Glowna.DGW_ListaPlikowI(2, App.Geometry.ImpositionState.PagesPerSheet - 1).Value.ToString), _pageAnchorX, _pageAnchorY, 48, 0.75)
                Barcode.Color = DefaultTextColor
                Barcode.Font = form_Glowna.MyFontNormalH
                Barcode.FontSize = 10
                Barcode.TextColor = DefaultTextColor
                With Barcode
                    ' In the unrotated case the code is centred in the label box. Example: label
                    ' width 200, symbol width 80, label height 100 and barcode height 48 give
                    ' offsets 100 - 40 = 60 and 50 - 24 = 26. The box offsets -6 and -1 make the
                    ' white box start 6 units left of and 1 unit above the code.
                    If Obrot_sym = 0 Then delta_poz_kodu_kreskowego = Label_Numer.Width / 2 - .GetSymbolWidth() / 2 : delta_poz_kodu_kreskowego_y = Label_Numer.Height / 2 - Barcode.Height / 2 : delta_poz_ramki = -6 * SettingsExport.SettingsExporter.UnitScale : delta_poz_ramki_y = -1 * SettingsExport.SettingsExporter.UnitScale
                    ' At 180 the anchor is the opposite corner, so every offset is negated and
                    ' points back into the box.
                    If Obrot_sym = 180 Then delta_poz_kodu_kreskowego = -(Label_Numer.Width / 2) + .GetSymbolWidth() / 2 : delta_poz_kodu_kreskowego_y = -(Label_Numer.Height / 2) + Barcode.Height / 2 : delta_poz_ramki = 6 * SettingsExport.SettingsExporter.UnitScale : delta_poz_ramki_y = 1 * SettingsExport.SettingsExporter.UnitScale
                    ' For quarter turns the label's height and the barcode height act along page
                    ' X, and the widths along Y, because the box is turned. The sign depends on
                    ' which corner the anchor sits in.
                    If Obrot_sym = 90 Then delta_poz_kodu_kreskowego = -(Label_Numer.Height / 2) + Barcode.Height / 2 : delta_poz_kodu_kreskowego_y = Label_Numer.Width / 2 - .GetSymbolWidth() / 2 : delta_poz_ramki = 1 * SettingsExport.SettingsExporter.UnitScale : delta_poz_ramki_y = -6 * SettingsExport.SettingsExporter.UnitScale
                    If Obrot_sym = 270 Then delta_poz_kodu_kreskowego = Label_Numer.Height / 2 - Barcode.Height / 2 : delta_poz_kodu_kreskowego_y = -(Label_Numer.Width / 2) + .GetSymbolWidth() / 2 : delta_poz_ramki = -1 * SettingsExport.SettingsExporter.UnitScale : delta_poz_ramki_y = 6 * SettingsExport.SettingsExporter.UnitScale
                    ' The final position is the rotation anchor plus the centring offset. This
                    ' overwrites the _pageAnchorX/_pageAnchorY given to the constructor.
                    .X = Rect_Marginesy.X + delta_poz_numeru + delta_poz_kodu_kreskowego
                    .Y = Rect_Marginesy.Y + delta_poz_numeru_y + delta_poz_kodu_kreskowego_y
                    ' NUD_PolozenieKodu shifts the barcode along the text's vertical axis, with
                    ' the same sign rules as the number shift.
                    If Obrot_sym = 0 Then .Y += form_Opcje.NUD_PolozenieKodu.Value * SettingsExport.SettingsExporter.UnitScale
                    If Obrot_sym = 180 Then .Y -= form_Opcje.NUD_PolozenieKodu.Value * SettingsExport.SettingsExporter.UnitScale
                    If Obrot_sym = 90 Then .X -= form_Opcje.NUD_PolozenieKodu.Value * SettingsExport.SettingsExporter.UnitScale
                    If Obrot_sym = 270 Then .X += form_Opcje.NUD_PolozenieKodu.Value * SettingsExport.SettingsExporter.UnitScale
                    ' The white box is the symbol width plus 6 units on each side, and the bar
                    ' height plus 1 unit above and below, matching the ramki offsets. It has
                    ' border width 0 and a cmykWhite fill. It is turned with the barcode, so both
                    ' stay aligned at every angle.
                    Dim rct As New DynamicPDF.PageElements.Rectangle(.X + delta_poz_ramki, .Y + delta_poz_ramki_y, .GetSymbolWidth() + 12 * SettingsExport.SettingsExporter.UnitScale, 48 + 2 * SettingsExport.SettingsExporter.UnitScale, 0, cmykWhite)
                    rct.Angle = Obrot_sym
                    .Angle = Obrot_sym
                    ' The box is added before the barcode, so it is painted underneath and blanks
                    ' out the artwork behind the code.
                    App.Geometry.ImpositionState.SourcePage.Elements.Add(rct)
                    App.Geometry.ImpositionState.SourcePage.Elements.Add(Barcode)
                End With
            End If
            ' The caption is a table nested inside another table. The inner table t holds the text
            ' line with a border. The outer table T_1 fills the margin area and centres t
            ' vertically, and it is the only one that is positioned and rotated.
            If form_Opcje.SB_RysujRamkeZNazwa.Value Then
                ' t needs no position or size because it is placed as a cell of T_1. Its single
                ' column takes the margin width, or the margin height for quarter turns, so it
                ' spans the rotated area.
                Dim t As New DynamicPDF.PageElements.Table2(0.0F, 0.0F, 0.0F, 0.0F)
                t.Border.Width = 1
                If Obrot_sym = 0 Or Obrot_sym = 180 Then t.Columns.Add(Rect_Marginesy.Width)
                If Obrot_sym = 90 Or Obrot_sym = 270 Then t.Columns.Add(Rect_Marginesy.Height)
                ' The first row sets Helvetica 12 with black text on white, so the caption stays
                ' readable over the artwork. It holds the only text cell.
                Dim tr As DynamicPDF.PageElements.Row2 = t.Rows.Add(0, DynamicPDF.Font.Helvetica, 12, DynamicPDF.Grayscale.Black, DynamicPDF.Grayscale.White)
                Dim tr1 As DynamicPDF.PageElements.Row2 = t.Rows.Add()
                tr1.CellDefault.Align = DynamicPDF.TextAlign.Center
                tr1.CellDefault.VAlign = DynamicPDF.VAlign.Center
                tr1.CellDefault.Padding = 2
                tr1.CellDefault.Border.Width = 0
                tr1.CellDefault.Border.LineStyle = DynamicPDF.LineStyle.None
                ' The caption joins the file name from column 2 and the value in column 1 of the
                ' same grid row, each followed by a string-table entry.
                tr.Cells.Add(Path.GetFileNameWithoutExtension(form_Glowna.DGW_ListaPlikowI(2, App.Geometry.ImpositionState.PagesPerSheet - 1).Value.ToString) & StringTable.StringTable.LookupString(43368) & form_Glowna.DGW_ListaPlikowI(1, App.Geometry.ImpositionState.PagesPerSheet - 1).Value.ToString & StringTable.StringTable.LookupString(39978))

                Dim T_1 As DynamicPDF.PageElements.Table2 = Nothing
                ' The outer table sits at the same rotation anchor as the number label, with width
                ' and height swapped for quarter turns. For any other angle T_1 stays Nothing and
                ' the next line throws.
                If Obrot_sym = 0 Or Obrot_sym = 180 Then T_1 = New DynamicPDF.PageElements.Table2(Rect_Marginesy.X + delta_poz_numeru, Rect_Marginesy.Y + delta_poz_numeru_y, Rect_Marginesy.Width, Rect_Marginesy.Height)
                If Obrot_sym = 90 Or Obrot_sym = 270 Then T_1 = New DynamicPDF.PageElements.Table2(Rect_Marginesy.X + delta_poz_numeru, Rect_Marginesy.Y + delta_poz_numeru_y, Rect_Marginesy.Height, Rect_Marginesy.Width)
                T_1.Border.Width = 0
                If Obrot_sym = 0 Or Obrot_sym = 180 Then T_1.Columns.Add(Rect_Marginesy.Width)
                If Obrot_sym = 90 Or Obrot_sym = 270 Then T_1.Columns.Add(Rect_Marginesy.Height)


                ' NUD_PolozenieRamki moves the caption along the text's vertical axis with the
                ' same sign rules as the number and barcode shifts. This applies before the table
                ' is rotated.
                If Obrot_sym = 0 Then T_1.Y += form_Opcje.NUD_PolozenieRamki.Value * SettingsExport.SettingsExporter.UnitScale
                If Obrot_sym = 180 Then T_1.Y -= form_Opcje.NUD_PolozenieRamki.Value * SettingsExport.SettingsExporter.UnitScale
                If Obrot_sym = 90 Then T_1.X -= form_Opcje.NUD_PolozenieRamki.Value * SettingsExport.SettingsExporter.UnitScale
                If Obrot_sym = 270 Then T_1.X += form_Opcje.NUD_PolozenieRamki.Value * SettingsExport.SettingsExporter.UnitScale
                ' The single row is as tall as the margin area, so VAlign Center places the inner
                ' table halfway down it. Border and padding are zeroed, so only t's own border
                ' shows.
                If Obrot_sym = 0 Or Obrot_sym = 180 Then
                    Dim AltingTR1 As DynamicPDF.PageElements.Row2 = T_1.Rows.Add(Rect_Marginesy.Height)
                    AltingTR1.CellDefault.Align = DynamicPDF.TextAlign.Right
                    AltingTR1.CellDefault.VAlign = DynamicPDF.VAlign.Center
                    AltingTR1.CellDefault.Padding = 0
                    AltingTR1.CellDefault.Border.Width = 0
                    AltingTR1.CellDefault.Border.LineStyle = DynamicPDF.LineStyle.None
                    AltingTR1.Cells.Add(t)
                End If
                ' For quarter turns the margin width becomes the row height, because the rotated
                ' table's vertical axis runs along the page's X axis.
                If Obrot_sym = 90 Or Obrot_sym = 270 Then
                    Dim AltingTR1 As DynamicPDF.PageElements.Row2 = T_1.Rows.Add(Rect_Marginesy.Width)
                    AltingTR1.CellDefault.Align = DynamicPDF.TextAlign.Right
                    AltingTR1.CellDefault.VAlign = DynamicPDF.VAlign.Center
                    AltingTR1.CellDefault.Padding = 0
                    AltingTR1.CellDefault.Border.Width = 0
                    AltingTR1.CellDefault.Border.LineStyle = DynamicPDF.LineStyle.None
                    AltingTR1.Cells.Add(t)
                End If

                ' Rotating only the outer table also turns the nested caption table it contains.
                ' It is added last, so it paints over the number and the barcode.
                T_1.Angle = Obrot_sym
                App.Geometry.ImpositionState.SourcePage.Elements.Add(T_1)
            End If
        End If
    End Sub
End Class
End Namespace
