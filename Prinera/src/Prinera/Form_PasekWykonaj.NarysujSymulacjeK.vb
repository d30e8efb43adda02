' Draws the preview simulation of one imposition cell onto ImpositionState.SourcePage and records
' that cell's bounds for later use; the cell is picked by 1-based column, row and sheet side. The
' series number in szereg_temp first selects the cell's colour, its caption prefix and its gross
' size, taken from the per-series SheetData arrays and Brutto fields, and writes that size into
' ImpositionState.GuideOffsetG and GuideOffsetH. Unless the true-image preview button is checked,
' a tinted rectangle and a rotated caption are added. When PagesPerSheet is nonzero, a net
' rectangle and a cut-corner outline are added too, shaped by the rotation and by whether
' PagesPerSheet is odd or even. Both captions can pass their geometry to NarysujSymulacjeSpadK
' when the bleed button is checked. Last, with PagesPerSheet zero, the unrotated rectangle's edges
' are written back into the series' Bounds arrays.
Option Explicit On
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports App.Geometry
Imports KeyHandling
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' kolumna, wiersz and Strona_arkusza are 1-based: every array access subtracts 1, so a value
    ''' of 0 would index -1. Obrot_sym is compared only against 0, 90, 180 and 270. ipa may be
    ''' Nothing, and it matters only when PagesPerSheet is nonzero. The method also reads the shared
    ''' fields szereg_temp, _pageAnchorX, _pageAnchorY and the SZ_*_prev margins, so these must be
    ''' set before it is called.
    ''' </summary>
    Sub NarysujSymulacjeK(ByVal ipa As ceTe.DynamicPDF.Merger.ImportedPageArea, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal Obrot_sym As Integer, ByVal Strona_arkusza As Integer)
        ' J and L are offsets added to drawn coordinates according to the rotation. They start at
        ' 0, so an angle outside the four handled values leaves every element unshifted.
        Dim J As Single = 0
        Dim L As Single = 0
        ' Caption prefix for the cell. It stays empty when no series block below matches
        ' szereg_temp.
        Dim j_tmp As String = ""

        ' max1..max3 hold a darker variant of the cell colour: each byte component minus 35, then
        ' scaled like r, g and b. They are clamped at zero after the series blocks.
        Dim max1, max2, max3 As Single
        ' r, g and b are 0..1 fractions for DynamicPDF's RgbColor. If no series block runs they
        ' stay 0, giving black.
        Dim r, g, b As Single
        r = 0
        g = 0
        b = 0
        max1 = 0
        max2 = 0
        max3 = 0

        ' The eight series blocks are mutually exclusive on szereg_temp (1 to 7 for the A arrays,
        ' 8 for DL). Series 1 is gated by SeriesA1Enabled and the others by A_jest. Because VB's
        ' And does not short-circuit, both operands are always evaluated.
        If (szereg_temp = 1) And (SheetData.SeriesA1Enabled) Then
            j_tmp = SheetData.LabelPrefix & StringTable.StringTable.LookupString(49008)
            ' Dividing by 256 maps a 0..255 byte into 0..0.996, so a pure 255 never reaches
            ' exactly 1.0. Example: R = 200 gives r = 0.78125.
            r = SheetData.ColorsA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R / 256
            g = SheetData.ColorsA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G / 256
            b = SheetData.ColorsA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B / 256

            ' Example: R = 200 gives (200 - 35) / 256 = 0.6445. R = 20 gives -15 / 256, which is
            ' negative and is clamped to 0 below.
            max1 = (SheetData.ColorsA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R - 35) / 256
            max2 = (SheetData.ColorsA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G - 35) / 256
            max3 = (SheetData.ColorsA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B - 35) / 256

            ' These writes change shared state that outlives the call. If no block matches, the
            ' previous call's GuideOffsetG and GuideOffsetH stay in place and size the rectangles
            ' below.
            ImpositionState.GuideOffsetG = BruttoH_A1
            ImpositionState.GuideOffsetH = BruttoV_A1

        End If
        ' Series 2 follows the same pattern with the ColorsA2 array, its own caption string and
        ' the BruttoH_A2 and BruttoV_A2 size.
        If (szereg_temp = 2) And A_jest Then
            j_tmp = SheetData.LabelPrefix & StringTable.StringTable.LookupString(49028)
            r = SheetData.ColorsA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R / 256
            g = SheetData.ColorsA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G / 256
            b = SheetData.ColorsA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B / 256

            max1 = (SheetData.ColorsA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R - 35) / 256
            max2 = (SheetData.ColorsA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G - 35) / 256
            max3 = (SheetData.ColorsA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B - 35) / 256

            ImpositionState.GuideOffsetG = BruttoH_A2
            ImpositionState.GuideOffsetH = BruttoV_A2
        End If
        ' Series 3 follows the same pattern with its own colour array, caption string and gross
        ' size fields.
        If (szereg_temp = 3) And A_jest Then
            j_tmp = SheetData.LabelPrefix & StringTable.StringTable.LookupString(49048)
            r = SheetData.ColorsA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R / 256
            g = SheetData.ColorsA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G / 256
            b = SheetData.ColorsA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B / 256

            max1 = (SheetData.ColorsA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R - 35) / 256
            max2 = (SheetData.ColorsA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G - 35) / 256
            max3 = (SheetData.ColorsA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B - 35) / 256

            ImpositionState.GuideOffsetG = BruttoH_A3
            ImpositionState.GuideOffsetH = BruttoV_A3
        End If
        If (szereg_temp = 4) And A_jest Then
            j_tmp = SheetData.LabelPrefix & StringTable.StringTable.LookupString(49068)
            r = SheetData.ColorsA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R / 256
            g = SheetData.ColorsA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G / 256
            b = SheetData.ColorsA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B / 256

            max1 = (SheetData.ColorsA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R - 35) / 256
            max2 = (SheetData.ColorsA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G - 35) / 256
            max3 = (SheetData.ColorsA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B - 35) / 256

            ImpositionState.GuideOffsetG = BruttoH_A4
            ImpositionState.GuideOffsetH = BruttoV_A4
        End If
        If (szereg_temp = 5) And A_jest Then
            j_tmp = SheetData.LabelPrefix & StringTable.StringTable.LookupString(49088)
            r = SheetData.ColorsA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R / 256
            g = SheetData.ColorsA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G / 256
            b = SheetData.ColorsA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B / 256

            max1 = (SheetData.ColorsA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R - 35) / 256
            max2 = (SheetData.ColorsA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G - 35) / 256
            max3 = (SheetData.ColorsA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B - 35) / 256

            ImpositionState.GuideOffsetG = BruttoH_A5
            ImpositionState.GuideOffsetH = BruttoV_A5
        End If
        If (szereg_temp = 6) And A_jest Then
            j_tmp = SheetData.LabelPrefix & StringTable.StringTable.LookupString(49108)
            r = SheetData.ColorsA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R / 256
            g = SheetData.ColorsA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G / 256
            b = SheetData.ColorsA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B / 256

            max1 = (SheetData.ColorsA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R - 35) / 256
            max2 = (SheetData.ColorsA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G - 35) / 256
            max3 = (SheetData.ColorsA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B - 35) / 256

            ImpositionState.GuideOffsetG = BruttoH_A6
            ImpositionState.GuideOffsetH = BruttoV_A6
        End If
        If (szereg_temp = 7) And A_jest Then
            j_tmp = SheetData.LabelPrefix & StringTable.StringTable.LookupString(49128)
            r = SheetData.ColorsA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R / 256
            g = SheetData.ColorsA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G / 256
            b = SheetData.ColorsA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B / 256

            max1 = (SheetData.ColorsA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R - 35) / 256
            max2 = (SheetData.ColorsA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G - 35) / 256
            max3 = (SheetData.ColorsA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B - 35) / 256

            ImpositionState.GuideOffsetG = BruttoH_A7
            ImpositionState.GuideOffsetH = BruttoV_A7
        End If
        ' Series 8 uses the DL colour array, its own caption string and the DL gross size fields.
        If (szereg_temp = 8) And A_jest Then
            j_tmp = SheetData.LabelPrefix & StringTable.StringTable.LookupString(94492)
            r = SheetData.ColorsDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R / 256
            g = SheetData.ColorsDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G / 256
            b = SheetData.ColorsDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B / 256

            max1 = (SheetData.ColorsDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).R - 35) / 256
            max2 = (SheetData.ColorsDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).G - 35) / 256
            max3 = (SheetData.ColorsDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex).B - 35) / 256

            ImpositionState.GuideOffsetG = BruttoH_DL
            ImpositionState.GuideOffsetH = BruttoV_DL
        End If


        ' Gross size plus the previous margins on both sides, still in user units until multiplied
        ' by UnitScale. Example: GuideOffsetG 210 with left and right margins of 3 gives aaW =
        ' 216.
        Dim aaW As Single = ImpositionState.GuideOffsetG + SZ_prawy_prev + SZ_lewy_prev
        Dim aaH As Single = ImpositionState.GuideOffsetH + SZ_gorny_prev + SZ_dolny_prev
        ' The base colour is built before the clamping below because it uses r, g and b, which
        ' need no clamping: they are never negative.
        Dim RGB_kolor As ceTe.DynamicPDF.RgbColor = New ceTe.DynamicPDF.RgbColor(r, g, b)
        ' Clamping keeps the darker components at or above zero for dark input colours.
        If max1 < 0 Then max1 = 0
        If max2 < 0 Then max2 = 0
        If max3 < 0 Then max3 = 0
        Dim RGB_kolor_max As ceTe.DynamicPDF.RgbColor = New ceTe.DynamicPDF.RgbColor(max1, max2, max3)
        ' mprostokat is built only when PagesPerSheet is 0 and is never added to the page. It
        ' supplies the unrotated, scaled edges that the final block stores into the Bounds arrays.
        ' That block also runs only when PagesPerSheet is 0, so mprostokat is never Nothing there.
        Dim mprostokat As PageElements.Rectangle = Nothing
        If (ImpositionState.PagesPerSheet = 0) Then
            mprostokat = New PageElements.Rectangle(_pageAnchorX, _pageAnchorY, aaW * SettingsExporter.UnitScale, aaH * SettingsExporter.UnitScale, RGB_kolor, Category1Color, 2)
        End If

        ' With the true-image preview checked, nothing is drawn at all; only the bounds recording
        ' at the end still runs.
        If Form_Glowna.btn_PreviewTrueI.Checked = False Then
            Dim mprostokat_max As PageElements.Rectangle = Nothing

            ' The three conditions cover every combination of PagesPerSheet and ipa, so
            ' mprostokat_max is always assigned before its Angle is set. With PagesPerSheet 0,
            ' DynamicPDF's argument order makes the border the darker colour and the fill the base
            ' colour, with a border width of 2.
            If ImpositionState.PagesPerSheet = 0 Then
                mprostokat_max = New PageElements.Rectangle(_pageAnchorX, _pageAnchorY, aaW * SettingsExporter.UnitScale, aaH * SettingsExporter.UnitScale, RGB_kolor_max, RGB_kolor, 2)
            End If
            ' Multi-page cell with no imported page area: the border and fill both use the base
            ' colour at the aaW by aaH size.
            If ImpositionState.PagesPerSheet <> 0 And ipa Is Nothing Then
                mprostokat_max = New PageElements.Rectangle(_pageAnchorX, _pageAnchorY, aaW * SettingsExporter.UnitScale, aaH * SettingsExporter.UnitScale, RGB_kolor, RGB_kolor, 2)
            End If
            ' With an imported page area, the box takes ipa's own width and height instead of aaW
            ' and aaH. It uses the darker colour for border and fill, with a zero border width.
            If ImpositionState.PagesPerSheet <> 0 And Not ipa Is Nothing Then
                mprostokat_max = New PageElements.Rectangle(_pageAnchorX, _pageAnchorY, ipa.Width, ipa.Height, RGB_kolor_max, RGB_kolor_max, 0)
            End If
            mprostokat_max.Angle = Obrot_sym
            ImpositionState.SourcePage.Elements.Add(mprostokat_max)
            ' This caption is drawn only for single-page cells; multi-page cells get podpis2
            ' further down.
            If ImpositionState.PagesPerSheet = 0 Then
                Dim wys_podpis As Single
                ' The font size is one eighth of the box's shorter side. Example: a 216 by 303 box
                ' gives 27.
                If (mprostokat_max.Width > mprostokat_max.Height) Then
                    wys_podpis = mprostokat_max.Height / 8
                Else
                    wys_podpis = mprostokat_max.Width / 8
                End If
                ' The label origin is shifted by the box's width and/or height depending on the
                ' angle: 0 gives no shift, 180 shifts by both, 90 by width only, and 270 by height
                ' only.
                If Obrot_sym = 0 Then J = 0 : L = 0
                If Obrot_sym = 180 Then J = mprostokat_max.Width : L = mprostokat_max.Height
                If Obrot_sym = 90 Then J = mprostokat_max.Width : L = 0
                If Obrot_sym = 270 Then J = 0 : L = mprostokat_max.Height

                Dim podpis As PageElements.Label = Nothing
                ' For 0 and 180 the label box spans width by height. For 90 and 270 the two are
                ' swapped so the text runs along the rotated side. Only these four angles create a
                ' label.
                If Obrot_sym = 0 Or Obrot_sym = 180 Then
                    podpis = New PageElements.Label(j_tmp, mprostokat_max.X + J, mprostokat_max.Y + L, mprostokat_max.Width, mprostokat_max.Height, Form_Glowna.MyFontBoldH, wys_podpis, TextAlign.Left, DefaultTextColor)
                End If

                If Obrot_sym = 90 Or Obrot_sym = 270 Then
                    podpis = New PageElements.Label(j_tmp, mprostokat_max.X + J, mprostokat_max.Y + L, mprostokat_max.Height, mprostokat_max.Width, Form_Glowna.MyFontBoldH, wys_podpis, TextAlign.Left, DefaultTextColor)
                End If
                ' The caption is centred vertically within its box, with left horizontal alignment
                ' from the constructor.
                podpis.VAlign = VAlign.Center

                podpis.Angle = Obrot_sym
                ImpositionState.SourcePage.Elements.Add(podpis)


                ' The label's rotation, origin and size are passed, the size twice, together with
                ' the scaled left bleed from NUD_Sl_i.
                If Form_Glowna.btn_PokazSpadyI.Checked = True Then
                    NarysujSymulacjeSpadK(Strona_arkusza, kolumna, wiersz, j_tmp, CInt(podpis.Angle), podpis.X, podpis.Y, podpis.Width, podpis.Height, podpis.Width, podpis.Height, Form_Glowna.NUD_Sl_i.Value * SettingsExporter.UnitScale)
                End If
            End If
            ' Multi-page cells also get a net rectangle inset by the bleeds, a cut-corner outline
            ' with two tick marks, and a caption that includes the page count and angle.
            If ImpositionState.PagesPerSheet <> 0 Then
                Dim aX, aY As Single
                aX = 0 : aY = 0
                ' The net rectangle's origin is the anchor moved inward by the left (Sl) and top
                ' (Sg) bleeds, with direction and axis chosen by the rotation. Example: anchor
                ' (100,100), Sl 3, Sg 5, scale 1 gives (103,105) at 0, (97,95) at 180, (95,103) at
                ' 90 and (105,97) at 270.
                If Obrot_sym = 0 Then aX = _pageAnchorX + Form_Glowna.NUD_Sl_i.Value * SettingsExporter.UnitScale : aY = _pageAnchorY + Form_Glowna.NUD_Sg_i.Value * SettingsExporter.UnitScale
                If Obrot_sym = 180 Then aX = _pageAnchorX - Form_Glowna.NUD_Sl_i.Value * SettingsExporter.UnitScale : aY = _pageAnchorY - Form_Glowna.NUD_Sg_i.Value * SettingsExporter.UnitScale
                If Obrot_sym = 90 Then aX = _pageAnchorX - Form_Glowna.NUD_Sg_i.Value * SettingsExporter.UnitScale : aY = _pageAnchorY + Form_Glowna.NUD_Sl_i.Value * SettingsExporter.UnitScale
                If Obrot_sym = 270 Then aX = _pageAnchorX + Form_Glowna.NUD_Sg_i.Value * SettingsExporter.UnitScale : aY = _pageAnchorY - Form_Glowna.NUD_Sl_i.Value * SettingsExporter.UnitScale

                Dim netto As ceTe.DynamicPDF.PageElements.Rectangle
                ' The net size is the box minus the left and right bleeds horizontally and the top
                ' and bottom bleeds vertically. Example: a 216 by 303 box with 3-unit bleeds on
                ' every side gives 210 by 297.
                netto = New PageElements.Rectangle(aX, aY, mprostokat_max.Width - (Form_Glowna.NUD_Sl_i.Value * SettingsExporter.UnitScale) - (Form_Glowna.NUD_Sp_i.Value * SettingsExporter.UnitScale), mprostokat_max.Height - (Form_Glowna.NUD_Sg_i.Value * SettingsExporter.UnitScale) - (Form_Glowna.NUD_Sd_i.Value * SettingsExporter.UnitScale), 0, RGB_kolor)

                ' The net rectangle takes the box's rotation, so the angle tests below can read it
                ' from n2n.
                netto.Angle = mprostokat_max.Angle
                Dim n2n As ceTe.DynamicPDF.PageElements.Rectangle
                ' n2n refers to the same Rectangle object as netto. All later size and angle reads
                ' use it, whether or not the option below adds it to the page.
                n2n = netto
                If Form_Opcje.SB_RysujNettoLine.Value = True Then ImpositionState.SourcePage.Elements.Add(n2n)

                ' The outline colour starts as white. It switches to DefaultTextColor when the
                ' cell's orientation state for its series differs from the base value for that
                ' orientation.
                Dim kolor_rami As ceTe.DynamicPDF.CmykColor = cmykWhite
                ' These initial values are always replaced, because the two orientation branches
                ' below test complementary conditions.
                Dim U1 As Integer = CInt(mprostokat_max.Width / 15)
                Dim U2 As Integer = CInt(mprostokat_max.Height / 15)
                ' The outline, triangle and tick elements stay Nothing unless n2n.Angle is one of
                ' 0, 90, 180 or 270.
                Dim sciecie As ceTe.DynamicPDF.PageElements.Path = Nothing
                Dim otwor As ceTe.DynamicPDF.PageElements.Path = Nothing
                Dim sciecie2 As ceTe.DynamicPDF.PageElements.Line = Nothing
                Dim sciecie3 As ceTe.DynamicPDF.PageElements.Line = Nothing

                ' Portrait branch, where width is at most height. U1 is the net width / 15 and U2
                ' the net height / 9. Example: 210 by 297 gives U1 = 14 and U2 = 33. The state
                ' arrays carry the sheet index but the base arrays do not. AndAlso ensures only
                ' the current series' arrays are read.
                If mprostokat_max.Width <= mprostokat_max.Height Then
                    U1 = CInt(n2n.Width / 15)
                    U2 = CInt(n2n.Height / 9)

                    If (szereg_temp = 1) AndAlso (SheetData.PortraitStateA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.PortraitBaseA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 2) AndAlso (SheetData.PortraitStateA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.PortraitBaseA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 3) AndAlso (SheetData.PortraitStateA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.PortraitBaseA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 4) AndAlso (SheetData.PortraitStateA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.PortraitBaseA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 5) AndAlso (SheetData.PortraitStateA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.PortraitBaseA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 6) AndAlso (SheetData.PortraitStateA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.PortraitBaseA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 7) AndAlso (SheetData.PortraitStateA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.PortraitBaseA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 8) AndAlso (SheetData.PortraitStateDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.PortraitBaseDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If

                End If
                ' Landscape branch: U1 and U2 are both derived from the net height. Example: 297
                ' by 210 gives U1 = 14 and U2 = CInt(23.33) = 23, since CInt rounds to the nearest
                ' integer with ties to even. The Landscape state and base arrays replace the
                ' Portrait ones.
                If mprostokat_max.Width > mprostokat_max.Height Then

                    U1 = CInt(n2n.Height / 15)
                    U2 = CInt(n2n.Height / 9)
                    If (szereg_temp = 1) AndAlso (SheetData.LandscapeStateA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.LandscapeBaseA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 2) AndAlso (SheetData.LandscapeStateA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.LandscapeBaseA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 3) AndAlso (SheetData.LandscapeStateA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.LandscapeBaseA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 4) AndAlso (SheetData.LandscapeStateA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.LandscapeBaseA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 5) AndAlso (SheetData.LandscapeStateA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.LandscapeBaseA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 6) AndAlso (SheetData.LandscapeStateA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.LandscapeBaseA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 7) AndAlso (SheetData.LandscapeStateA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.LandscapeBaseA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If
                    If (szereg_temp = 8) AndAlso (SheetData.LandscapeStateDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1, ImpositionState.ActiveSheetIndex) <> SheetData.LandscapeBaseDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                        kolor_rami = DefaultTextColor
                    End If

                End If
                ' Angle 0: the figure is laid out directly from aX and aY. With odd PagesPerSheet
                ' the outline is inset U1 from the net edges and the top-right corner is cut
                ' diagonally. It is stroked only, since the fill is Nothing, at width U1/2, and
                ' the final True closes it. Example: U1 14 and width 210 give a cut from (aX+154,
                ' aY+14) to (aX+196, aY+56).
                If n2n.Angle = 0 Then
                    J = 0 : L = 0
                    If ImpositionState.PagesPerSheet Mod 2 = 1 Then
                        sciecie = New PageElements.Path(aX + U1 + J, aY + U1 + L, kolor_rami, Nothing, U1 / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + J, aY + n2n.Height - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Width - U1 + J, aY + n2n.Height - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Width - U1 + J, aY + U1 + U1 + U1 + U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Width - U1 - U1 - U1 - U1 + J, aY + U1 + L))

                        ' A filled triangle with zero border, set inside the cut corner. Its
                        ' vertices are (W-4U1, U1), (W-4U1, 4U1) and (W-U1, 4U1). It exists only
                        ' for odd PagesPerSheet, matching the group step below.
                        otwor = New PageElements.Path(aX + n2n.Width - U1 - U1 - U1 - U1 + J, aY + U1 + L, kolor_rami, kolor_rami, 0, LineStyle.Solid, True)
                        otwor.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Width - U1 - U1 - U1 - U1 + J, aY + U1 + U1 + U1 + U1 + L))
                        otwor.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Width - U1 + J, aY + U1 + U1 + U1 + U1 + L))
                        otwor.ClosePath = True

                        ' Two short vertical strokes at 2·U1 from the left net edge, spanning
                        ' 3–4·U2 and 5–6·U2 down, at width U1/3. Example: U2 33 gives y offsets
                        ' 99–132 and 165–198.
                        sciecie2 = New PageElements.Line(aX + 2 * U1 + J, aY + 3 * U2 + L, aX + 2 * U1 + J, aY + 4 * U2 + L, U1 / 3, kolor_rami)
                        sciecie3 = New PageElements.Line(aX + 2 * U1 + J, aY + 5 * U2 + L, aX + 2 * U1 + J, aY + 6 * U2 + L, U1 / 3, kolor_rami)

                    End If
                    ' Even PagesPerSheet at angle 0: the cut moves to the top-left corner, no
                    ' triangle is built, and the two strokes move to 2·U1 from the right edge.
                    If ImpositionState.PagesPerSheet Mod 2 = 0 Then
                        sciecie = New PageElements.Path(aX + U1 + J, aY + U1 + U1 + U1 + U1 + L, kolor_rami, Nothing, U1 / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + J, aY + n2n.Height - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Width - U1 + J, aY + n2n.Height - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Width - U1 + J, aY + U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + U1 + U1 + U1 + J, aY + U1 + L))
                        sciecie2 = New PageElements.Line(aX + (n2n.Width - 2 * U1) + J, aY + 3 * U2 + L, aX + (n2n.Width - 2 * U1) + J, aY + 4 * U2 + L, U1 / 3, kolor_rami)
                        sciecie3 = New PageElements.Line(aX + (n2n.Width - 2 * U1) + J, aY + 5 * U2 + L, aX + (n2n.Width - 2 * U1) + J, aY + 6 * U2 + L, U1 / 3, kolor_rami)

                    End If
                End If
                ' Angle 180: J and L are minus the net width and height, which shifts the figure
                ' up and left of aX and aY. The odd case cuts the bottom-left corner, adds the
                ' triangle there and places the strokes on the right. The even case cuts the
                ' bottom-right corner and places the strokes on the left.
                If n2n.Angle = 180 Then
                    J = -n2n.Width : L = -n2n.Height
                    If ImpositionState.PagesPerSheet Mod 2 = 1 Then
                        sciecie = New PageElements.Path(aX + U1 + J, aY + U1 + L, kolor_rami, Nothing, U1 / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + J, aY + n2n.Height - U1 - U1 - U1 - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + U1 + U1 + U1 + J, aY + n2n.Height - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Width - U1 + J, aY + n2n.Height - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Width - U1 + J, aY + U1 + L))

                        otwor = New PageElements.Path(aX + U1 + J, aY + n2n.Height - U1 - U1 - U1 - U1 + L, kolor_rami, kolor_rami, 0, LineStyle.Solid, True)
                        otwor.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + U1 + U1 + U1 + J, aY + n2n.Height - U1 - U1 - U1 - U1 + L))
                        otwor.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + U1 + U1 + U1 + J, aY + n2n.Height - U1 + L))
                        otwor.ClosePath = True

                        sciecie2 = New PageElements.Line(aX + (n2n.Width - 2 * U1) + J, aY + 3 * U2 + L, aX + (n2n.Width - 2 * U1) + J, aY + 4 * U2 + L, U1 / 3, kolor_rami)
                        sciecie3 = New PageElements.Line(aX + (n2n.Width - 2 * U1) + J, aY + 5 * U2 + L, aX + (n2n.Width - 2 * U1) + J, aY + 6 * U2 + L, U1 / 3, kolor_rami)
                    End If
                    If ImpositionState.PagesPerSheet Mod 2 = 0 Then
                        sciecie = New PageElements.Path(aX + U1 + J, aY + U1 + L, kolor_rami, Nothing, U1 / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + J, aY + n2n.Height - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Width - U1 - U1 - U1 - U1 + J, aY + n2n.Height - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Width - U1 + J, aY + n2n.Height - U1 - U1 - U1 - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Width - U1 + J, aY + U1 + L))

                        sciecie2 = New PageElements.Line(aX + 2 * U1 + J, aY + 3 * U2 + L, aX + 2 * U1 + J, aY + 4 * U2 + L, U1 / 3, kolor_rami)
                        sciecie3 = New PageElements.Line(aX + 2 * U1 + J, aY + 5 * U2 + L, aX + 2 * U1 + J, aY + 6 * U2 + L, U1 / 3, kolor_rami)
                    End If

                End If
                ' Angle 90: the net height runs along x and the net width along y, and J shifts
                ' the figure left by the net height. The odd case cuts the bottom-right corner
                ' with the triangle, and the strokes become horizontal at 2·U1 from the top. The
                ' even case cuts the top-right corner, with the strokes near the bottom.
                If n2n.Angle = 90 Then
                    J = -n2n.Height : L = 0
                    If ImpositionState.PagesPerSheet Mod 2 = 1 Then
                        sciecie = New PageElements.Path(aX + U1 + J, aY + U1 + L, kolor_rami, Nothing, U1 / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + J, aY + n2n.Width - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Height - U1 - U1 - U1 - U1 + J, aY + n2n.Width - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Height - U1 + J, aY + n2n.Width - U1 - U1 - U1 - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Height - U1 + J, aY + U1 + L))


                        otwor = New PageElements.Path(aX + n2n.Height - U1 + J, aY + n2n.Width - U1 - U1 - U1 - U1 + L, kolor_rami, kolor_rami, 0, LineStyle.Solid, True)
                        otwor.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Height - U1 - U1 - U1 - U1 + J, aY + n2n.Width - U1 - U1 - U1 - U1 + L))
                        otwor.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Height - U1 - U1 - U1 - U1 + J, aY + n2n.Width - U1 + L))
                        otwor.ClosePath = True

                        sciecie2 = New PageElements.Line(aX + 3 * U2 + J, aY + 2 * U1 + L, aX + 4 * U2 + J, aY + 2 * U1 + L, U1 / 3, kolor_rami)
                        sciecie3 = New PageElements.Line(aX + 5 * U2 + J, aY + 2 * U1 + L, aX + 6 * U2 + J, aY + 2 * U1 + L, U1 / 3, kolor_rami)

                    End If
                    If ImpositionState.PagesPerSheet Mod 2 = 0 Then
                        sciecie = New PageElements.Path(aX + U1 + J, aY + U1 + L, kolor_rami, Nothing, U1 / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + J, aY + n2n.Width - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Height - U1 + J, aY + n2n.Width - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Height - U1 + J, aY + U1 + U1 + U1 + U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Height - U1 - U1 - U1 - U1 + J, aY + U1 + L))
                        sciecie2 = New PageElements.Line(aX + 3 * U2 + J, aY + (n2n.Width - 2 * U1) + L, aX + 4 * U2 + J, aY + (n2n.Width - 2 * U1) + L, U1 / 3, kolor_rami)
                        sciecie3 = New PageElements.Line(aX + 5 * U2 + J, aY + (n2n.Width - 2 * U1) + L, aX + 6 * U2 + J, aY + (n2n.Width - 2 * U1) + L, U1 / 3, kolor_rami)

                    End If
                End If
                ' Angle 270: the axes are swapped as at 90, and L shifts the figure up by the net
                ' width. The odd case cuts the top-left corner with the triangle and puts
                ' horizontal strokes near the bottom. The even case cuts the bottom-left corner
                ' and puts the strokes at 2·U1 from the top.
                If n2n.Angle = 270 Then
                    J = 0 : L = -n2n.Width

                    If ImpositionState.PagesPerSheet Mod 2 = 1 Then
                        sciecie = New PageElements.Path(aX + U1 + J, aY + U1 + U1 + U1 + U1 + L, kolor_rami, Nothing, U1 / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + J, aY + n2n.Width - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Height - U1 + J, aY + n2n.Width - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Height - U1 + J, aY + U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + U1 + U1 + U1 + J, aY + U1 + L))

                        otwor = New PageElements.Path(aX + U1 + J, aY + U1 + U1 + U1 + U1 + L, kolor_rami, kolor_rami, 0, LineStyle.Solid, True)
                        otwor.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + U1 + U1 + U1 + J, aY + U1 + U1 + U1 + U1 + L))
                        otwor.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + U1 + U1 + U1 + J, aY + U1 + L))
                        otwor.ClosePath = True

                        sciecie2 = New PageElements.Line(aX + 3 * U2 + J, aY + (n2n.Width - 2 * U1) + L, aX + 4 * U2 + J, aY + (n2n.Width - 2 * U1) + L, U1 / 3, kolor_rami)
                        sciecie3 = New PageElements.Line(aX + 5 * U2 + J, aY + (n2n.Width - 2 * U1) + L, aX + 6 * U2 + J, aY + (n2n.Width - 2 * U1) + L, U1 / 3, kolor_rami)

                    End If
                    If ImpositionState.PagesPerSheet Mod 2 = 0 Then
                        sciecie = New PageElements.Path(aX + U1 + J, aY + U1 + L, kolor_rami, Nothing, U1 / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + J, aY + n2n.Width - U1 - U1 - U1 - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + U1 + U1 + U1 + U1 + J, aY + n2n.Width - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Height - U1 + J, aY + n2n.Width - U1 + L))
                        sciecie.SubPaths.Add(New PageElements.LineSubPath(aX + n2n.Height - U1 + J, aY + U1 + L))
                        sciecie2 = New PageElements.Line(aX + 3 * U2 + J, aY + 2 * U1 + L, aX + 4 * U2 + J, aY + 2 * U1 + L, U1 / 3, kolor_rami)
                        sciecie3 = New PageElements.Line(aX + 5 * U2 + J, aY + 2 * U1 + L, aX + 6 * U2 + J, aY + 2 * U1 + L, U1 / 3, kolor_rami)

                    End If
                End If
                ' The outline and both strokes go in one group. The triangle is added only for odd
                ' PagesPerSheet, the same condition under which it was built.
                Dim sciecie_group As New ceTe.DynamicPDF.PageElements.Group
                sciecie_group.Add(sciecie)
                sciecie_group.Add(sciecie2)
                sciecie_group.Add(sciecie3)
                If (ImpositionState.PagesPerSheet Mod 2 = 1) Then
                    sciecie_group.Add(otwor)
                End If
                ImpositionState.SourcePage.Elements.Add(sciecie_group)


                ' The same font rule as the single-page caption applies: one eighth of the box's
                ' shorter side.
                Dim wys_podpis As Single
                If (mprostokat_max.Width > mprostokat_max.Height) Then
                    wys_podpis = mprostokat_max.Height / 8
                Else
                    wys_podpis = mprostokat_max.Width / 8
                End If
                Dim podpis2 As PageElements.Label
                ' The caption joins the prefix, looked-up strings, the page count and the box
                ' angle. It is placed at the anchor over the full box rather than the net one,
                ' with no J or L shift, and rotated with the box.
                podpis2 = New PageElements.Label(j_tmp & StringTable.StringTable.LookupString(46014) & CStr(ImpositionState.PagesPerSheet) & StringTable.StringTable.LookupString(39972) & CStr(mprostokat_max.Angle) & StringTable.StringTable.LookupString(68500), _pageAnchorX, _pageAnchorY, mprostokat_max.Width, mprostokat_max.Height, Form_Glowna.MyFontBoldH, wys_podpis, TextAlign.Left, DefaultTextColor) With {.VAlign = VAlign.Center}
                podpis2.Angle = mprostokat_max.Angle
                ImpositionState.SourcePage.Elements.Add(podpis2)
                ' This passes the same geometry to the bleed routine as the single-page branch,
                ' here taken from podpis2.
                If Form_Glowna.btn_PokazSpadyI.Checked = True Then
                    NarysujSymulacjeSpadK(Strona_arkusza, kolumna, wiersz, j_tmp, CInt(podpis2.Angle), podpis2.X, podpis2.Y, podpis2.Width, podpis2.Height, podpis2.Width, podpis2.Height, Form_Glowna.NUD_Sl_i.Value * SettingsExporter.UnitScale)
                End If
            End If
        End If
        ' Bounds are stored only for single-page cells, from mprostokat, which has no Angle set,
        ' so they are the unrotated scaled edges. CInt rounds, so X 72.4 with width 425.2 stores
        ' 72 and 498. The Bounds arrays lack the sheet index, so each call overwrites the cell's
        ' entry. This runs even when preview drawing was skipped.
        If ImpositionState.PagesPerSheet = 0 Then
            ' Bounds are written only when the series' HasBounds flag is set for this cell.
            ' Otherwise the stored values are left unchanged.
            If (szereg_temp = 1) AndAlso (SheetData.HasBoundsA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1)) Then
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsLeftA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsRightA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X + mprostokat.Width)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsTopA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsBottomA1(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y + mprostokat.Height)
            End If

            If (szereg_temp = 2) AndAlso SheetData.HasBoundsA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsLeftA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsRightA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X + mprostokat.Width)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsTopA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsBottomA2(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y + mprostokat.Height)
            End If

            If (szereg_temp = 3) AndAlso SheetData.HasBoundsA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsLeftA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsRightA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X + mprostokat.Width)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsTopA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsBottomA3(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y + mprostokat.Height)
            End If

            If (szereg_temp = 4) AndAlso SheetData.HasBoundsA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsLeftA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsRightA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X + mprostokat.Width)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsTopA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsBottomA4(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y + mprostokat.Height)
            End If


            If (szereg_temp = 5) AndAlso SheetData.HasBoundsA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsLeftA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsRightA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X + mprostokat.Width)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsTopA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsBottomA5(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y + mprostokat.Height)
            End If

            ' Series 6 differs from the others: when its HasBounds flag is false, all four edges
            ' are reset to 0 instead of being left unchanged.
            If (szereg_temp = 6) Then
                If SheetData.HasBoundsA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then
                    If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsLeftA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X)
                    If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsRightA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X + mprostokat.Width)
                    If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsTopA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y)
                    If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsBottomA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y + mprostokat.Height)
                Else
                    SheetData.BoundsLeftA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = 0
                    SheetData.BoundsRightA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = 0
                    SheetData.BoundsTopA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = 0
                    SheetData.BoundsBottomA6(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = 0
                End If

            End If

            ' Series 7 stores bounds only when its HasBounds flag is set.
            If (szereg_temp = 7) AndAlso SheetData.HasBoundsA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsLeftA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsRightA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X + mprostokat.Width)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsTopA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsBottomA7(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y + mprostokat.Height)
            End If
            ' Series 8 uses the DL bounds arrays, under the same HasBounds rule.
            If (szereg_temp = 8) AndAlso SheetData.HasBoundsDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsLeftDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsRightDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.X + mprostokat.Width)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsTopDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y)
                If ImpositionState.PagesPerSheet = 0 Then SheetData.BoundsBottomDL(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(mprostokat.Y + mprostokat.Height)
            End If
        End If
    End Sub
End Class
End Namespace
