' Draws one page slot of a fold mockup onto the shared imposition source page and records where
' that slot ended up. The method first turns the row and column into a column of the fold grids on
' the main form. It takes two fill colours from that column's cell background. With no imported
' page it draws a placeholder box the size of the page plus bleeds, with a centred label. With an
' imported page it draws the page box, a net-area box, orientation marks and the label, and
' optionally hands the label geometry to the four bleed-simulation methods. Along the way it
' writes the slot's bounding box into the LayoutCalculator position arrays and appends to
' _pageDescription.
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds elements to App.Geometry.ImpositionState.SourcePage in paint order: background box,
    ''' then net box and marks, then the label last so the text sits on top. It reads _pageAnchorX
    ''' and _pageAnchorY as the slot's top-left corner, so those must be set before the call.
    ''' Obrot_sym and ipa.Angle are only acted on for 0, 90, 180 and 270.
    ''' </summary>
    Public Sub NarysujSymulacjeMMakieta(ByVal ipa As ceTe.DynamicPDF.Merger.ImportedPageArea, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal Obrot_sym As Integer, ByVal arkusz As Integer)
        ' Grid column for this slot, before the fixed offset of 4 is added when reading cells; if
        ' wiersz is neither 1 nor 2 it keeps its default of 0.
        Dim _kolumna As Integer
        Dim kolor1, kolor2, kolor3 As Single

        If wiersz = 1 Then
            _kolumna = kolumna
        End If

        If wiersz = 2 Then
            ' Second-row slots follow the first row in the grid, so they are shifted by
            ' CurrentMode columns.
            _kolumna = Imposition.LayoutCalculator.CurrentMode + kolumna
        End If

        ' When aktualna is 2 the slot is shifted again by FoldCount2, unless ForceSecondaryGrid is
        ' set. For example, wiersz 2, kolumna 1, CurrentMode 4 and FoldCount2 8 give column 13,
        ' read from grid column 17.
        If aktualna = 2 And Not Imposition.LayoutCalculator.ForceSecondaryGrid Then
            _kolumna += Imposition.LayoutCalculator.FoldCount2
        End If

        If aktualna = 2 And Imposition.LayoutCalculator.ForceSecondaryGrid Then
            _kolumna = _kolumna
        End If

        ' System.Drawing colour channels run 0 to 255, and dividing by 256 maps them into the 0 to
        ' 1 range RgbColor expects. For example, R 200 gives 0.78125; 255 gives about 0.996, never
        ' quite 1.
        kolor1 = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(_kolumna + 4, arkusz).Style.BackColor.R / 256
        kolor2 = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(_kolumna + 4, arkusz).Style.BackColor.G / 256
        kolor3 = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(_kolumna + 4, arkusz).Style.BackColor.B / 256

        Dim rgbOuterColor As New ceTe.DynamicPDF.RgbColor(kolor1, kolor2, kolor3)


        ' The inner colour is the same cell colour darkened by 35 per channel, so a channel of 200
        ' becomes 165/256, about 0.645.
        kolor1 = (My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(_kolumna + 4, arkusz).Style.BackColor.R - 35) / 256


        kolor2 = (My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(_kolumna + 4, arkusz).Style.BackColor.G - 35) / 256
        kolor3 = (My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(_kolumna + 4, arkusz).Style.BackColor.B - 35) / 256

        ' Channels below 35 would go negative, for example 20 - 35 gives -15/256, so they are
        ' clamped to 0.
        If kolor1 < 0 Then kolor1 = 0
        If kolor2 < 0 Then kolor2 = 0
        If kolor3 < 0 Then kolor3 = 0


        Dim rgbInnerColor As New ceTe.DynamicPDF.RgbColor(kolor1, kolor2, kolor3)

        ' Unless Strona_wylaczona is True, both colours are replaced by the same mid grey. The
        ' cell colours therefore only show when that flag is True.
        If Strona_wylaczona = False Then
            rgbInnerColor = New ceTe.DynamicPDF.RgbColor(0.7, 0.7, 0.7)
            rgbOuterColor = New ceTe.DynamicPDF.RgbColor(0.7, 0.7, 0.7)
        End If

        Dim rec As ceTe.DynamicPDF.PageElements.Rectangle
        Dim wielkosc_cz As Single
        Dim lbl As ceTe.DynamicPDF.PageElements.Label

        ' Without an imported page only a sized placeholder and its label are drawn; the marks and
        ' bleed simulations belong to the other branch.
        If ipa Is Nothing Then
            ' Width is net width plus both side bleeds and height is net height plus top and
            ' bottom bleeds, all scaled by UnitScale. Fill and outline both use the outer colour.
            rec = New ceTe.DynamicPDF.PageElements.Rectangle(_pageAnchorX, _pageAnchorY, (My.Forms.Form_Glowna.NUD_HNetto_m.Value + My.Forms.Form_Glowna.NUD_Sw_m.Value + My.Forms.Form_Glowna.NUD_Sz_m.Value) * SettingsExport.SettingsExporter.UnitScale, (My.Forms.Form_Glowna.NUD_Sg_m.Value + My.Forms.Form_Glowna.NUD_Sd_m.Value + My.Forms.Form_Glowna.NUD_VNetto_m.Value) * SettingsExport.SettingsExporter.UnitScale, rgbOuterColor, rgbOuterColor, 0)


            ' The box is turned by Obrot_sym about its anchor corner. The bounding-box code below
            ' depends on this to know which way the box extends from the anchor.
            rec.Angle = Obrot_sym

            ' Font size is one eighth of the shorter side, so a 400 by 600 box gets size 50 text
            ' whatever its orientation.
            If rec.Width > rec.Height Then
                wielkosc_cz = rec.Height / 8
            Else
                wielkosc_cz = rec.Width / 8
            End If

            App.Geometry.ImpositionState.SourcePage.Elements.Add(rec)

            Dim _opis As String
            Dim _label As String = ""
            ' The suffix depends on the rotation grid's cell value. Only 0, 18, 91 and 27 pick a
            ' string; any other value leaves the suffix empty.
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(_kolumna + 4, arkusz).Value = 0 Then _label = StringTable.StringTable.LookupString(112488)
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(_kolumna + 4, arkusz).Value = 18 Then _label = StringTable.StringTable.LookupString(112498)
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(_kolumna + 4, arkusz).Value = 91 Then _label = StringTable.StringTable.LookupString(112512)
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(_kolumna + 4, arkusz).Value = 27 Then _label = StringTable.StringTable.LookupString(112524)

            'LABEL
            If My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(_kolumna + 4, arkusz).Value > 0 Then
                ' The label is the fold grid's cell value followed by the rotation suffix. A value
                ' of zero or less gives an empty label, which is still added.
                _opis = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(_kolumna + 4, arkusz).Value & _label
            Else
                _opis = ""
            End If
            ' The label box matches the rectangle at the same anchor and is turned by the same
            ' angle, so the centred text rotates with the box.
            lbl = New ceTe.DynamicPDF.PageElements.Label(_opis, _pageAnchorX, _pageAnchorY, rec.Width, rec.Height, My.Forms.Form_Glowna.MyFontBoldH, wielkosc_cz, ceTe.DynamicPDF.TextAlign.Center, DefaultTextColor)

            lbl.VAlign = ceTe.DynamicPDF.VAlign.Center
            lbl.Angle = Obrot_sym


            'RYSOWANIE TEKSTU
            App.Geometry.ImpositionState.SourcePage.Elements.Add(lbl)
        Else
            ' With an imported page the background box takes the imported page's size and the
            ' inner colour.
            rec = New ceTe.DynamicPDF.PageElements.Rectangle(_pageAnchorX, _pageAnchorY, ipa.Width, ipa.Height, 0, rgbInnerColor)

            rec.Angle = Obrot_sym
            App.Geometry.ImpositionState.SourcePage.Elements.Add(rec)

        End If

        ' dod_x and dod_y move the anchor corner to the visual top-left of the turned box, so the
        ' stored extents are true page coordinates.
        Dim dod_x, dod_y As Single


        ' Stores left x, right x, top y and bottom y in PositionValues, PositionWeights,
        ' PositionDeltas and PositionLimits. They are indexed by the incoming kolumna, not the
        ' grid column _kolumna, and any angle other than these four leaves the arrays untouched.
        If Obrot_sym = 0 Then
            dod_x = 0
            dod_y = 0
            Imposition.LayoutCalculator.PositionValues(kolumna, wiersz, 1) = rec.X + dod_x
            Imposition.LayoutCalculator.PositionWeights(kolumna, wiersz, 1) = rec.X + rec.Width + dod_x

            Imposition.LayoutCalculator.PositionDeltas(kolumna, wiersz, 1) = rec.Y + dod_y
            Imposition.LayoutCalculator.PositionLimits(kolumna, wiersz, 1) = rec.Y + rec.Height + dod_y
        End If

        ' Turned by 180, the box extends left and up from its anchor. X 100 with width 300 stores
        ' -200 to 100.
        If Obrot_sym = 180 Then
            dod_x = -rec.Width
            dod_y = -rec.Height
            Imposition.LayoutCalculator.PositionValues(kolumna, wiersz, 1) = rec.X + dod_x
            Imposition.LayoutCalculator.PositionWeights(kolumna, wiersz, 1) = rec.X + rec.Width + dod_x

            Imposition.LayoutCalculator.PositionDeltas(kolumna, wiersz, 1) = rec.Y + dod_y
            Imposition.LayoutCalculator.PositionLimits(kolumna, wiersz, 1) = rec.Y + rec.Height + dod_y
        End If

        ' Turned by 90, width and height swap roles: x runs from X - Height to X and y runs from Y
        ' to Y + Width.
        If Obrot_sym = 90 Then
            dod_x = -rec.Height
            dod_y = 0
            Imposition.LayoutCalculator.PositionValues(kolumna, wiersz, 1) = rec.X + dod_x
            Imposition.LayoutCalculator.PositionWeights(kolumna, wiersz, 1) = rec.X + rec.Height + dod_x

            Imposition.LayoutCalculator.PositionDeltas(kolumna, wiersz, 1) = rec.Y + dod_y
            Imposition.LayoutCalculator.PositionLimits(kolumna, wiersz, 1) = rec.Y + rec.Width + dod_y
        End If

        ' Turned by 270, x runs from X to X + Height and y runs from Y - Width to Y.
        If Obrot_sym = 270 Then
            dod_x = 0
            dod_y = -rec.Width
            Imposition.LayoutCalculator.PositionValues(kolumna, wiersz, 1) = rec.X + dod_x
            Imposition.LayoutCalculator.PositionWeights(kolumna, wiersz, 1) = rec.X + rec.Height + dod_x

            Imposition.LayoutCalculator.PositionDeltas(kolumna, wiersz, 1) = rec.Y + dod_y
            Imposition.LayoutCalculator.PositionLimits(kolumna, wiersz, 1) = rec.Y + rec.Width + dod_y
        End If


        ' Imported-page branch: draws the net area, the orientation marks, the label and
        ' optionally the bleed simulations.
        If Not (ipa Is Nothing) Then

            Dim pX As Single = 0
            Dim pY As Single = 0

            ' pX and pY are the net area's anchor, moved in from the page anchor by the bleeds
            ' along the directions the turned page extends. An even PagesPerSheet uses the Sz
            ' bleed horizontally, an odd one uses Sw. An angle outside the four handled leaves pX
            ' and pY at 0.
            If App.Geometry.ImpositionState.PagesPerSheet Mod 2 = 0 Then
                If ipa.Angle = 0 Then
                    pX = _pageAnchorX + My.Forms.Form_Glowna.NUD_Sz_m.Value * SettingsExport.SettingsExporter.UnitScale
                    pY = _pageAnchorY + My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If

                If ipa.Angle = 180 Then
                    pX = _pageAnchorX - My.Forms.Form_Glowna.NUD_Sz_m.Value * SettingsExport.SettingsExporter.UnitScale
                    pY = _pageAnchorY - My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If

                ' At 90 the page extends left and down, so the top bleed moves x left and the side
                ' bleed moves y down. Anchor (500, 100) with Sg 10 and Sz 5 at scale 1 gives (490,
                ' 105).
                If ipa.Angle = 90 Then
                    pX = _pageAnchorX - My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                    pY = _pageAnchorY + My.Forms.Form_Glowna.NUD_Sz_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If

                If ipa.Angle = 270 Then
                    pX = _pageAnchorX + My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                    pY = _pageAnchorY - My.Forms.Form_Glowna.NUD_Sz_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If
            End If

            ' The odd-count cases mirror the even ones, with Sw in place of Sz.
            If App.Geometry.ImpositionState.PagesPerSheet Mod 2 = 1 Then
                If ipa.Angle = 0 Then
                    pX = _pageAnchorX + My.Forms.Form_Glowna.NUD_Sw_m.Value * SettingsExport.SettingsExporter.UnitScale
                    pY = _pageAnchorY + My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If

                If ipa.Angle = 180 Then
                    pX = _pageAnchorX - My.Forms.Form_Glowna.NUD_Sw_m.Value * SettingsExport.SettingsExporter.UnitScale
                    pY = _pageAnchorY - My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If

                If ipa.Angle = 90 Then
                    pX = _pageAnchorX - My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                    pY = _pageAnchorY + My.Forms.Form_Glowna.NUD_Sw_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If

                If ipa.Angle = 270 Then
                    pX = _pageAnchorX + My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                    pY = _pageAnchorY - My.Forms.Form_Glowna.NUD_Sw_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If
            End If

            ' The net area is the imported page minus both side bleeds in width and minus top and
            ' bottom bleeds in height. For example, 320 by 470 with bleeds of 10 each and scale 1
            ' gives 300 by 450. It is turned by the imported page's own angle, not Obrot_sym.
            Dim rec_obroty As ceTe.DynamicPDF.PageElements.Rectangle = New ceTe.DynamicPDF.PageElements.Rectangle(pX, pY, ipa.Width - My.Forms.Form_Glowna.NUD_Sw_m.Value * SettingsExport.SettingsExporter.UnitScale - My.Forms.Form_Glowna.NUD_Sz_m.Value * SettingsExport.SettingsExporter.UnitScale, ipa.Height - My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale - My.Forms.Form_Glowna.NUD_Sd_m.Value * SettingsExport.SettingsExporter.UnitScale, 0, rgbOuterColor)
            rec_obroty.Angle = ipa.Angle
            ' The background box is added before the net box, so the net box paints over it and
            ' leaves only the bleed margins showing the background colour.
            App.Geometry.ImpositionState.SourcePage.Elements.Add(rec)
            App.Geometry.ImpositionState.SourcePage.Elements.Add(rec_obroty)

            'paski spadowe
            Dim int_x As Integer = CInt(ipa.Width / 15)
            ' These starting values are always replaced below, because the two size tests cover
            ' every width and height comparison.
            Dim int_y As Integer = CInt(ipa.Height / 15)
            Dim path As ceTe.DynamicPDF.PageElements.Path = Nothing
            Dim path2 As ceTe.DynamicPDF.PageElements.Path = Nothing
            Dim line As ceTe.DynamicPDF.PageElements.Line = Nothing
            Dim line2 As ceTe.DynamicPDF.PageElements.Line = Nothing
            ' Marks are white by default and take DefaultTextColor when IsDoubleSidedOn is set.
            Dim _kolor As ceTe.DynamicPDF.CmykColor = cmykWhite
            If Imposition.LayoutCalculator.IsDoubleSidedOn Then _kolor = DefaultTextColor
            ' On a portrait page the mark unit int_x is one fifteenth of the net width and int_y
            ' one ninth of its height. For 300 by 450 that gives int_x 20 and int_y 50. CInt
            ' rounds to the nearest integer, with halves going to the even number.
            If ipa.Width <= ipa.Height Then
                int_x = CInt(rec_obroty.Width / 15)
                int_y = CInt(rec_obroty.Height / 9)
            End If

            ' On a landscape page both units come from the net height, so the mark size follows
            ' the shorter side.
            If ipa.Width > ipa.Height Then
                int_x = CInt(rec_obroty.Height / 15)
                int_y = CInt(rec_obroty.Height / 9)
            End If

            ' Each angle case builds the same marks in page coordinates, with dod_x and dod_y and
            ' swapped width and height putting them inside the turned net box. The marks are an
            ' outline inset by int_x with one corner cut off diagonally over 4*int_x, two short
            ' ticks, and for odd counts a filled triangle at the cut.
            If rec_obroty.Angle = 0 Then
                dod_x = 0
                dod_y = 0
                If App.Geometry.ImpositionState.PagesPerSheet Mod 2 = 1 Then
                    ' Odd count at 0: the outline runs down the left side, along the bottom, and
                    ' up the right side to 4*int_x. It then cuts diagonally to the top edge and
                    ' closes along the top. With 300 by 450 and int_x 20 the points are (20,20),
                    ' (20,430), (280,430), (280,80) and (220,20), relative to pX and pY.
                    path = New ceTe.DynamicPDF.PageElements.Path(pX + int_x + dod_x, pY + int_x + dod_y, _kolor, Nothing, int_x / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + dod_x, pY + rec_obroty.Height - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Width - int_x + dod_x, pY + rec_obroty.Height - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Width - int_x + dod_x, pY + int_x + int_x + int_x + int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Width - int_x - int_x - int_x - int_x + dod_x, pY + int_x + dod_y))
                    ' The filled triangle sits just inside the cut corner. In the example its
                    ' corners are (220,20), (220,80) and (280,80), and it has no outline width.
                    path2 = New ceTe.DynamicPDF.PageElements.Path(pX + rec_obroty.Width - int_x - int_x - int_x - int_x + dod_x, pY + int_x + dod_y, _kolor, _kolor, 0, ceTe.DynamicPDF.LineStyle.Solid, True)
                    path2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Width - int_x - int_x - int_x - int_x + dod_x, pY + int_x + int_x + int_x + int_x + dod_y))
                    path2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Width - int_x + dod_x, pY + int_x + int_x + int_x + int_x + dod_y))
                    path2.ClosePath = True
                    ' Two vertical ticks of width int_x/3 run 2*int_x in from the left edge, from
                    ' 3 to 4 and from 5 to 6 units of int_y down. In the example that is x 40, y
                    ' 150 to 200 and y 250 to 300.
                    line = New ceTe.DynamicPDF.PageElements.Line(pX + 2 * int_x + dod_x, pY + 3 * int_y + dod_y, pX + 2 * int_x + dod_x, pY + 4 * int_y + dod_y, int_x / 3, _kolor)
                    line2 = New ceTe.DynamicPDF.PageElements.Line(pX + 2 * int_x + dod_x, pY + 5 * int_y + dod_y, pX + 2 * int_x + dod_x, pY + 6 * int_y + dod_y, int_x / 3, _kolor)
                End If

                ' An even count mirrors the odd marks: the cut is at the top-left corner, the
                ' ticks sit 2*int_x in from the right edge, and no triangle is built.
                If App.Geometry.ImpositionState.PagesPerSheet Mod 2 = 0 Then
                    path = New ceTe.DynamicPDF.PageElements.Path(pX + int_x + dod_x, pY + int_x + int_x + int_x + int_x + dod_y, _kolor, Nothing, int_x / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + dod_x, pY + rec_obroty.Height - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Width - int_x + dod_x, pY + rec_obroty.Height - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Width - int_x + dod_x, pY + int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + int_x + int_x + int_x + dod_x, pY + int_x + dod_y))
                    line = New ceTe.DynamicPDF.PageElements.Line(pX + (rec_obroty.Width - 2 * int_x) + dod_x, pY + 3 * int_y + dod_y, pX + (rec_obroty.Width - 2 * int_x) + dod_x, pY + 4 * int_y + dod_y, int_x / 3, _kolor)
                    line2 = New ceTe.DynamicPDF.PageElements.Line(pX + (rec_obroty.Width - 2 * int_x) + dod_x, pY + 5 * int_y + dod_y, pX + (rec_obroty.Width - 2 * int_x) + dod_x, pY + 6 * int_y + dod_y, int_x / 3, _kolor)
                End If
            End If

            ' At 180 the net box extends left and up from pX and pY. The odd-count cut moves to
            ' the bottom-left and the ticks to the right edge, matching the 0-degree marks turned
            ' half a circle.
            If rec_obroty.Angle = 180 Then
                dod_x = -rec_obroty.Width
                dod_y = -rec_obroty.Height
                If App.Geometry.ImpositionState.PagesPerSheet Mod 2 = 1 Then
                    path = New ceTe.DynamicPDF.PageElements.Path(pX + int_x + dod_x, pY + int_x + dod_y, _kolor, Nothing, int_x / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + dod_x, pY + rec_obroty.Height - int_x - int_x - int_x - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + int_x + int_x + int_x + dod_x, pY + rec_obroty.Height - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Width - int_x + dod_x, pY + rec_obroty.Height - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Width - int_x + dod_x, pY + int_x + dod_y))
                    path2 = New ceTe.DynamicPDF.PageElements.Path(pX + int_x + dod_x, pY + rec_obroty.Height - int_x - int_x - int_x - int_x + dod_y, _kolor, _kolor, 0, ceTe.DynamicPDF.LineStyle.Solid, True)
                    path2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + int_x + int_x + int_x + dod_x, pY + rec_obroty.Height - int_x - int_x - int_x - int_x + dod_y))
                    path2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + int_x + int_x + int_x + dod_x, pY + rec_obroty.Height - int_x + dod_y))
                    path2.ClosePath = True
                    line = New ceTe.DynamicPDF.PageElements.Line(pX + (rec_obroty.Width - 2 * int_x) + dod_x, pY + 3 * int_y + dod_y, pX + (rec_obroty.Width - 2 * int_x) + dod_x, pY + 4 * int_y + dod_y, int_x / 3, _kolor)
                    line2 = New ceTe.DynamicPDF.PageElements.Line(pX + (rec_obroty.Width - 2 * int_x) + dod_x, pY + 5 * int_y + dod_y, pX + (rec_obroty.Width - 2 * int_x) + dod_x, pY + 6 * int_y + dod_y, int_x / 3, _kolor)
                End If
                ' Even count at 180: the cut is at the bottom-right and the ticks sit on the left
                ' edge.
                If App.Geometry.ImpositionState.PagesPerSheet Mod 2 = 0 Then
                    path = New ceTe.DynamicPDF.PageElements.Path(pX + int_x + dod_x, pY + int_x + dod_y, _kolor, Nothing, int_x / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + dod_x, pY + rec_obroty.Height - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Width - int_x - int_x - int_x - int_x + dod_x, pY + rec_obroty.Height - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Width - int_x + dod_x, pY + rec_obroty.Height - int_x - int_x - int_x - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Width - int_x + dod_x, pY + int_x + dod_y))
                    line = New ceTe.DynamicPDF.PageElements.Line(pX + 2 * int_x + dod_x, pY + 3 * int_y + dod_y, pX + 2 * int_x + dod_x, pY + 4 * int_y + dod_y, int_x / 3, _kolor)
                    line2 = New ceTe.DynamicPDF.PageElements.Line(pX + 2 * int_x + dod_x, pY + 5 * int_y + dod_y, pX + 2 * int_x + dod_x, pY + 6 * int_y + dod_y, int_x / 3, _kolor)
                End If
            End If

            ' At 90 the box extends left of pX, with rec_obroty.Height across and rec_obroty.Width
            ' down. The odd-count cut is at the bottom-right and the ticks lie horizontally
            ' 2*int_x below the top edge, spaced by int_y.
            If rec_obroty.Angle = 90 Then
                dod_x = -rec_obroty.Height
                dod_y = 0
                If App.Geometry.ImpositionState.PagesPerSheet Mod 2 = 1 Then
                    path = New ceTe.DynamicPDF.PageElements.Path(pX + int_x + dod_x, pY + int_x + dod_y, _kolor, Nothing, int_x / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + dod_x, pY + rec_obroty.Width - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Height - int_x - int_x - int_x - int_x + dod_x, pY + rec_obroty.Width - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Height - int_x + dod_x, pY + rec_obroty.Width - int_x - int_x - int_x - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Height - int_x + dod_x, pY + int_x + dod_y))
                    path2 = New ceTe.DynamicPDF.PageElements.Path(pX + rec_obroty.Height - int_x + dod_x, pY + rec_obroty.Width - int_x - int_x - int_x - int_x + dod_y, _kolor, _kolor, 0, ceTe.DynamicPDF.LineStyle.Solid, True)
                    path2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Height - int_x - int_x - int_x - int_x + dod_x, pY + rec_obroty.Width - int_x - int_x - int_x - int_x + dod_y))
                    path2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Height - int_x - int_x - int_x - int_x + dod_x, pY + rec_obroty.Width - int_x + dod_y))
                    path2.ClosePath = True
                    line = New ceTe.DynamicPDF.PageElements.Line(pX + 3 * int_y + dod_x, pY + 2 * int_x + dod_y, pX + 4 * int_y + dod_x, pY + 2 * int_x + dod_y, int_x / 3, _kolor)
                    line2 = New ceTe.DynamicPDF.PageElements.Line(pX + 5 * int_y + dod_x, pY + 2 * int_x + dod_y, pX + 6 * int_y + dod_x, pY + 2 * int_x + dod_y, int_x / 3, _kolor)
                End If
                ' Even count at 90: the cut is at the top-right and the ticks lie horizontally
                ' 2*int_x above the bottom edge.
                If App.Geometry.ImpositionState.PagesPerSheet Mod 2 = 0 Then
                    path = New ceTe.DynamicPDF.PageElements.Path(pX + int_x + dod_x, pY + int_x + dod_y, _kolor, Nothing, int_x / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + dod_x, pY + rec_obroty.Width - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Height - int_x + dod_x, pY + rec_obroty.Width - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Height - int_x + dod_x, pY + int_x + int_x + int_x + int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Height - int_x - int_x - int_x - int_x + dod_x, pY + int_x + dod_y))
                    line = New ceTe.DynamicPDF.PageElements.Line(pX + 3 * int_y + dod_x, pY + (rec_obroty.Width - 2 * int_x) + dod_y, pX + 4 * int_y + dod_x, pY + (rec_obroty.Width - 2 * int_x) + dod_y, int_x / 3, _kolor)
                    line2 = New ceTe.DynamicPDF.PageElements.Line(pX + 5 * int_y + dod_x, pY + (rec_obroty.Width - 2 * int_x) + dod_y, pX + 6 * int_y + dod_x, pY + (rec_obroty.Width - 2 * int_x) + dod_y, int_x / 3, _kolor)
                End If
            End If

            ' At 270 the box extends up from pY. The odd-count cut is at the top-left, with the
            ' ticks near the bottom edge.
            If rec_obroty.Angle = 270 Then
                dod_x = 0
                dod_y = -rec_obroty.Width
                If App.Geometry.ImpositionState.PagesPerSheet Mod 2 = 1 Then
                    path = New ceTe.DynamicPDF.PageElements.Path(pX + int_x + dod_x, pY + int_x + int_x + int_x + int_x + dod_y, _kolor, Nothing, int_x / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + dod_x, pY + rec_obroty.Width - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Height - int_x + dod_x, pY + rec_obroty.Width - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Height - int_x + dod_x, pY + int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + int_x + int_x + int_x + dod_x, pY + int_x + dod_y))
                    path2 = New ceTe.DynamicPDF.PageElements.Path(pX + int_x + dod_x, pY + int_x + int_x + int_x + int_x + dod_y, _kolor, _kolor, 0, ceTe.DynamicPDF.LineStyle.Solid, True)
                    path2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + int_x + int_x + int_x + dod_x, pY + int_x + int_x + int_x + int_x + dod_y))
                    path2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + int_x + int_x + int_x + dod_x, pY + int_x + dod_y))
                    path2.ClosePath = True
                    line = New ceTe.DynamicPDF.PageElements.Line(pX + 3 * int_y + dod_x, pY + (rec_obroty.Width - 2 * int_x) + dod_y, pX + 4 * int_y + dod_x, pY + (rec_obroty.Width - 2 * int_x) + dod_y, int_x / 3, _kolor)
                    line2 = New ceTe.DynamicPDF.PageElements.Line(pX + 5 * int_y + dod_x, pY + (rec_obroty.Width - 2 * int_x) + dod_y, pX + 6 * int_y + dod_x, pY + (rec_obroty.Width - 2 * int_x) + dod_y, int_x / 3, _kolor)
                End If
                ' Even count at 270: the cut is at the bottom-left and the ticks lie near the top
                ' edge.
                If App.Geometry.ImpositionState.PagesPerSheet Mod 2 = 0 Then
                    path = New ceTe.DynamicPDF.PageElements.Path(pX + int_x + dod_x, pY + int_x + dod_y, _kolor, Nothing, int_x / 2, ceTe.DynamicPDF.LineStyle.Solid, True)
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + dod_x, pY + rec_obroty.Width - int_x - int_x - int_x - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + int_x + int_x + int_x + int_x + dod_x, pY + rec_obroty.Width - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Height - int_x + dod_x, pY + rec_obroty.Width - int_x + dod_y))
                    path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(pX + rec_obroty.Height - int_x + dod_x, pY + int_x + dod_y))
                    line = New ceTe.DynamicPDF.PageElements.Line(pX + 3 * int_y + dod_x, pY + 2 * int_x + dod_y, pX + 4 * int_y + dod_x, pY + 2 * int_x + dod_y, int_x / 3, _kolor)
                    line2 = New ceTe.DynamicPDF.PageElements.Line(pX + 5 * int_y + dod_x, pY + 2 * int_x + dod_y, pX + 6 * int_y + dod_x, pY + 2 * int_x + dod_y, int_x / 3, _kolor)
                End If
            End If

            ' The marks are grouped so they are added to the page as one element after the net
            ' box.
            Dim g As New ceTe.DynamicPDF.PageElements.Group
            g.Add(path)
            g.Add(line)
            g.Add(line2)
            ' Only odd counts built a triangle, so only then is path2 part of the group.
            If App.Geometry.ImpositionState.PagesPerSheet Mod 2 = 1 Then g.Add(path2)

            App.Geometry.ImpositionState.SourcePage.Elements.Add(g)

            ' The font size is worked out again from the imported-page-sized box, one eighth of
            ' its shorter side.
            If rec.Width > rec.Height Then
                wielkosc_cz = rec.Height / 8
            Else
                wielkosc_cz = rec.Width / 8
            End If

            Dim _opis As String
            Dim _label As String = ""
            ' Same suffix choice as in the placeholder branch, read from the same rotation grid
            ' cell.
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(_kolumna + 4, arkusz).Value = 0 Then _label = StringTable.StringTable.LookupString(112488)
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(_kolumna + 4, arkusz).Value = 18 Then _label = StringTable.StringTable.LookupString(112498)
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(_kolumna + 4, arkusz).Value = 91 Then _label = StringTable.StringTable.LookupString(112512)
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(_kolumna + 4, arkusz).Value = 27 Then _label = StringTable.StringTable.LookupString(112524)

            'LABEL
            If My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(_kolumna + 4, arkusz).Value > 0 Then
                _opis = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(_kolumna + 4, arkusz).Value & _label
            Else
                _opis = ""
            End If
            ' The label spans the whole imported-page box at the page anchor, bleeds included, and
            ' is added last so it prints over the marks.
            lbl = New ceTe.DynamicPDF.PageElements.Label(_opis, _pageAnchorX, _pageAnchorY, rec.Width, rec.Height, My.Forms.Form_Glowna.MyFontBoldH, wielkosc_cz, ceTe.DynamicPDF.TextAlign.Center, DefaultTextColor)

            lbl.VAlign = ceTe.DynamicPDF.VAlign.Center
            lbl.Angle = Obrot_sym


            'RYSOWANIE TEKSTU
            App.Geometry.ImpositionState.SourcePage.Elements.Add(lbl)

            ' wl and hl are taken from the label before the bleed calls and passed to them next to
            ' the label's own width and height.
            Dim wl, hl As Single
            wl = lbl.Width
            hl = lbl.Height

            ' When the bleed toggle is checked, each bleed edge is simulated from the label's
            ' placement. Inner uses Sw, outer Sz, top Sg and bottom Sd, each scaled by UnitScale.
            ' The outer, top and bottom calls also get _mockupSheetSide and the original kolumna
            ' and wiersz.
            If My.Forms.Form_Glowna.btn_PokazSpadyM.Checked = True Then
                NarysujSymulacjeSpadWewnetrznyM(_opis, lbl.Angle, lbl.X, lbl.Y, lbl.Width, lbl.Height, wl, hl, My.Forms.Form_Glowna.NUD_Sw_m.Value * SettingsExport.SettingsExporter.UnitScale)
                NarysujSymulacjeSpadZewnetrznyM(_mockupSheetSide, kolumna, wiersz, _opis, lbl.Angle, lbl.X, lbl.Y, lbl.Width, lbl.Height, wl, hl, My.Forms.Form_Glowna.NUD_Sz_m.Value * SettingsExport.SettingsExporter.UnitScale)
                NarysujSymulacjeSpadGornyM(_mockupSheetSide, kolumna, wiersz, _opis, lbl.Angle, lbl.X, lbl.Y, lbl.Width, lbl.Height, wl, hl, My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale)
                NarysujSymulacjeSpadDolnyM(_mockupSheetSide, kolumna, wiersz, _opis, lbl.Angle, lbl.X, lbl.Y, lbl.Width, lbl.Height, wl, hl, My.Forms.Form_Glowna.NUD_Sd_m.Value * SettingsExport.SettingsExporter.UnitScale)

            End If

        End If

        ' Runs for both branches, so every call appends the per-sheet page count and a looked-up
        ' string to _pageDescription.
        _pageDescription += App.Geometry.ImpositionState.PagesPerSheet & StringTable.StringTable.LookupString(39972)

    End Sub

End Class
End Namespace
