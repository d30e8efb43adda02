Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF.PageElements

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' wiersz selects the grid row (only 1 and 2 change the column offset) and kolumna the column.
    ''' Obrot_sym is the rotation in degrees; 0, 90, 180 and 270 get position bounds. Kompletm is
    ''' the row of DataGridView_Skladka_M used for colour and placeholder text. Strona_arkusza is a
    ''' 1-based row into DataGridView_Obroty_M. Whether ipa is Nothing decides which of the two
    ''' drawings is made.
    ''' </summary>
    Public Sub NarysujSymulacjeM(ByVal ipa As ImportedPageArea, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal Obrot_sym As Integer, ByVal Kompletm As Integer, ByVal Strona_arkusza As Integer)

        ' WTemp is the column offset for this slot; every grid cell read below sits at column
        ' WTemp + 4. It stays 0 when wiersz is neither 1 nor 2, so such calls read column 4.
        Dim WTemp As Integer
        Dim wsp_fontsize As Single
        Dim tmp_x As Single
        Dim tmp_y As Single
        Dim RotRect As Rectangle

        If wiersz = 1 Then
            WTemp = kolumna
        End If
        ' In the second row the column is shifted by LayoutCalculator.CurrentMode, so with
        ' CurrentMode 4 and kolumna 2 WTemp is 6 and the cells come from column 10.
        If wiersz = 2 Then
            WTemp = Imposition.LayoutCalculator.CurrentMode + kolumna
        End If

        Dim r_ As Single = 0
        Dim g_ As Single = 0
        Dim b_ As Single = 0

        ' Each 0–255 channel of the cell's back colour is divided by 256 to get DynamicPDF's 0–1
        ' fractions, so 255 gives about 0.996 rather than 1. If reading the cell throws, the
        ' exception is swallowed and the channels stay 0, giving black.
        Try

            r_ = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(WTemp + 4, Kompletm).Style.BackColor.R / 256
            g_ = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(WTemp + 4, Kompletm).Style.BackColor.G / 256
            b_ = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(WTemp + 4, Kompletm).Style.BackColor.B / 256

        Catch ex As Exception

        End Try

        Dim shadeColor_ As RgbColor = New RgbColor(r_, g_, b_)

        Dim r_R As Single = 0
        Dim g_G As Single = 0
        Dim b_B As Single = 0

        ' The preview colour is the same cell colour darkened by 35 on each channel. For example,
        ' (200, 20, 100) becomes 165/256 ≈ 0.645, a negative value, and 65/256 ≈ 0.254.
        Try

            r_R = (My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(WTemp + 4, Kompletm).Style.BackColor.R - 35) / 256
            g_G = (My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(WTemp + 4, Kompletm).Style.BackColor.G - 35) / 256
            b_B = (My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(WTemp + 4, Kompletm).Style.BackColor.B - 35) / 256

        Catch ex As Exception

        End Try

        ' Channels below 35 give negative fractions, which are clamped to 0 here, so the 20 in the
        ' example above ends as 0.
        If r_R < 0 Then
            r_R = 0
        End If
        If g_G < 0 Then
            g_G = 0
        End If
        If b_B < 0 Then
            b_B = 0
        End If

        Dim shadeColorPreview As RgbColor = New RgbColor(r_R, g_G, b_B)

        ' When Strona_wylaczona is False both colours are replaced by a uniform grey of 0.7 per
        ' channel, so the grid colour only shows when it is True.
        If Strona_wylaczona = False Then
            shadeColorPreview = New RgbColor(0.7, 0.7, 0.7)
            shadeColor_ = New RgbColor(0.7, 0.7, 0.7)
        End If


        If ipa Is Nothing Then
            ' The placeholder is the net page plus bleeds from the form's controls. Its width is
            ' HNetto + Sw + Sz and its height is Sg + Sd + VNetto, each scaled by UnitScale. For
            ' example HNetto 100, Sw 3 and Sz 5 give 108 × UnitScale. It is filled and bordered
            ' with the shade colour at border width 0.
            Dim rectangle As New Rectangle(_pageAnchorX, _pageAnchorY, CSng(My.Forms.Form_Glowna.NUD_HNetto_m.Value + My.Forms.Form_Glowna.NUD_Sw_m.Value + My.Forms.Form_Glowna.NUD_Sz_m.Value) * SettingsExport.SettingsExporter.UnitScale, CSng(My.Forms.Form_Glowna.NUD_Sg_m.Value + My.Forms.Form_Glowna.NUD_Sd_m.Value + My.Forms.Form_Glowna.NUD_VNetto_m.Value) * SettingsExport.SettingsExporter.UnitScale, shadeColor_, shadeColor_, 0)
            rectangle.Angle = Obrot_sym

            RotRect = rectangle

            ' Font size is an eighth of the shorter side of the unrotated box, so a 400 × 300 box
            ' gets 37.5 whatever the angle.
            If RotRect.Width > RotRect.Height Then
                wsp_fontsize = RotRect.Height / 8
            Else
                wsp_fontsize = RotRect.Width / 8
            End If

            App.Geometry.ImpositionState.SourcePage.Elements.Add(RotRect)

            Dim tt5 As String = ""
            ' The label suffix depends on this column's value in DataGridView_Obroty_M at row
            ' Strona_arkusza - 1. Only the values 0, 18, 91 and 27 map to a glyph; any other value
            ' leaves the suffix empty.
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(WTemp + 4, Strona_arkusza - 1).Value = 0 Then
                tt5 = "°"
            End If
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(WTemp + 4, Strona_arkusza - 1).Value = 18 Then
                tt5 = "£"
            End If
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(WTemp + 4, Strona_arkusza - 1).Value = 91 Then
                tt5 = "©"
            End If
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(WTemp + 4, Strona_arkusza - 1).Value = 27 Then
                tt5 = "ş"
            End If




            Dim t5 As String
            ' The label is empty unless the cell in row _signatureRowIndex of this column is greater than
            ' zero. The text itself comes from row Kompletm.
            If My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(WTemp + 4, _signatureRowIndex).Value > 0 Then
                ' The cell value and suffix are joined with &, so a cell holding 5 with suffix "°"
                ' yields "5°".
                t5 = My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(WTemp + 4, Kompletm).Value & tt5
            Else
                t5 = ""
            End If

            ' The label covers exactly the placeholder's box at the same anchor and angle and is
            ' centred both ways, so the text turns with the rectangle.
            Dim RotLabel As Label = New Label(t5, _pageAnchorX, _pageAnchorY, RotRect.Width, RotRect.Height, My.Forms.Form_Glowna.MyFontBoldH, wsp_fontsize, TextAlign.Center, DefaultTextColor) With {.VAlign = VAlign.Center}
            RotLabel.Angle = Obrot_sym

            App.Geometry.ImpositionState.SourcePage.Elements.Add(RotLabel)
        Else
            ' With an imported area, the outer rectangle takes the area's own width and height
            ' instead of the form's dimensions. It is drawn with the darkened preview colour and
            ' the same Obrot_sym rotation.
            Dim rectangle_preview As New Rectangle(_pageAnchorX, _pageAnchorY, ipa.Width, ipa.Height, 0, shadeColorPreview)
            rectangle_preview.Angle = Obrot_sym
            RotRect = rectangle_preview
            App.Geometry.ImpositionState.SourcePage.Elements.Add(RotRect)

        End If

        ' Each block stores the box that the rotated RotRect covers for slot (kolumna, wiersz) at
        ' index aktualna - 1. PositionValues and PositionWeights take its lower and upper x,
        ' PositionDeltas and PositionLimits its lower and upper y. At 0 degrees this is X..X+Width
        ' and Y..Y+Height. Any other angle leaves the entries unchanged.
        If Obrot_sym = 0 Then

            tmp_x = 0
            tmp_y = 0
            Imposition.LayoutCalculator.PositionValues(kolumna, wiersz, aktualna - 1) = RotRect.X + tmp_x
            Imposition.LayoutCalculator.PositionWeights(kolumna, wiersz, aktualna - 1) = RotRect.X + RotRect.Width + tmp_x
            Imposition.LayoutCalculator.PositionDeltas(kolumna, wiersz, aktualna - 1) = RotRect.Y + tmp_y
            Imposition.LayoutCalculator.PositionLimits(kolumna, wiersz, aktualna - 1) = RotRect.Y + RotRect.Height + tmp_y

        End If
        ' At 180 degrees both offsets are negative. For X 100, Y 50, Width 40 and Height 60 this
        ' gives x 60..100 and y -10..50.
        If Obrot_sym = 180 Then

            tmp_x = -RotRect.Width
            tmp_y = -RotRect.Height
            Imposition.LayoutCalculator.PositionValues(kolumna, wiersz, aktualna - 1) = RotRect.X + tmp_x
            Imposition.LayoutCalculator.PositionWeights(kolumna, wiersz, aktualna - 1) = RotRect.X + RotRect.Width + tmp_x
            Imposition.LayoutCalculator.PositionDeltas(kolumna, wiersz, aktualna - 1) = RotRect.Y + tmp_y
            Imposition.LayoutCalculator.PositionLimits(kolumna, wiersz, aktualna - 1) = RotRect.Y + RotRect.Height + tmp_y

        End If
        ' At 90 degrees width and height swap and the box extends left of the anchor. With the
        ' same numbers, x runs 40..100 and y 50..90.
        If Obrot_sym = 90 Then

            tmp_x = -RotRect.Height
            tmp_y = 0
            Imposition.LayoutCalculator.PositionValues(kolumna, wiersz, aktualna - 1) = RotRect.X + tmp_x
            Imposition.LayoutCalculator.PositionWeights(kolumna, wiersz, aktualna - 1) = RotRect.X + RotRect.Height + tmp_x
            Imposition.LayoutCalculator.PositionDeltas(kolumna, wiersz, aktualna - 1) = RotRect.Y + tmp_y
            Imposition.LayoutCalculator.PositionLimits(kolumna, wiersz, aktualna - 1) = RotRect.Y + RotRect.Width + tmp_y

        End If
        ' At 270 degrees the sides swap and the box extends to lower y. With the same numbers, x
        ' runs 100..160 and y 10..50.
        If Obrot_sym = 270 Then

            tmp_x = 0
            tmp_y = -RotRect.Width
            Imposition.LayoutCalculator.PositionValues(kolumna, wiersz, aktualna - 1) = RotRect.X + tmp_x
            Imposition.LayoutCalculator.PositionWeights(kolumna, wiersz, aktualna - 1) = RotRect.X + RotRect.Height + tmp_x
            Imposition.LayoutCalculator.PositionDeltas(kolumna, wiersz, aktualna - 1) = RotRect.Y + tmp_y
            Imposition.LayoutCalculator.PositionLimits(kolumna, wiersz, aktualna - 1) = RotRect.Y + RotRect.Width + tmp_y

        End If

        ' tmp_x_ and tmp_y_ become the corner of the net page, found by moving from the anchor by
        ' the bleeds on the leading edges of the rotated frame.
        If ipa IsNot Nothing Then
            Dim tmp_x_ As Single = 0
            Dim tmp_y_ As Single = 0
            ' For an even PagesPerSheet the horizontal inset uses Sz, for an odd one Sw; the
            ' vertical inset uses Sg in both. At 90 and 270 degrees the x and y roles of the
            ' bleeds swap and the signs follow the rotation; at 90, x decreases by Sg and y
            ' increases by Sz. An angle outside the four, or a negative odd PagesPerSheet (Mod
            ' returns -1 in Visual Basic), leaves the corner at 0, 0.
            If (App.Geometry.ImpositionState.PagesPerSheet Mod 2) = 0 Then
                If ipa.Angle = 0 Then
                    tmp_x_ = _pageAnchorX + My.Forms.Form_Glowna.NUD_Sz_m.Value * SettingsExport.SettingsExporter.UnitScale
                    tmp_y_ = _pageAnchorY + My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If
                If ipa.Angle = 180 Then
                    tmp_x_ = _pageAnchorX - My.Forms.Form_Glowna.NUD_Sz_m.Value * SettingsExport.SettingsExporter.UnitScale
                    tmp_y_ = _pageAnchorY - My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If
                If ipa.Angle = 90 Then
                    tmp_x_ = _pageAnchorX - My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                    tmp_y_ = _pageAnchorY + My.Forms.Form_Glowna.NUD_Sz_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If
                If ipa.Angle = 270 Then
                    tmp_x_ = _pageAnchorX + My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                    tmp_y_ = _pageAnchorY - My.Forms.Form_Glowna.NUD_Sz_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If
            End If
            If (App.Geometry.ImpositionState.PagesPerSheet Mod 2) = 1 Then
                If ipa.Angle = 0 Then
                    tmp_x_ = _pageAnchorX + My.Forms.Form_Glowna.NUD_Sw_m.Value * SettingsExport.SettingsExporter.UnitScale
                    tmp_y_ = _pageAnchorY + My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If
                If ipa.Angle = 180 Then
                    tmp_x_ = _pageAnchorX - My.Forms.Form_Glowna.NUD_Sw_m.Value * SettingsExport.SettingsExporter.UnitScale
                    tmp_y_ = _pageAnchorY - My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If
                If ipa.Angle = 90 Then
                    tmp_x_ = _pageAnchorX - My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                    tmp_y_ = _pageAnchorY + My.Forms.Form_Glowna.NUD_Sw_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If
                If ipa.Angle = 270 Then
                    tmp_x_ = _pageAnchorX + My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale
                    tmp_y_ = _pageAnchorY - My.Forms.Form_Glowna.NUD_Sw_m.Value * SettingsExport.SettingsExporter.UnitScale
                End If
            End If

            ' The net rectangle is the imported area minus the side bleeds (Sw + Sz) in width and
            ' minus the top and bottom bleeds (Sg + Sd) in height. A 220 × 300 area with every
            ' scaled bleed 10 gives 200 × 280. It is turned by ipa.Angle, not Obrot_sym.
            Dim rectangle_preview1 As New Rectangle(tmp_x_, tmp_y_, ipa.Width - My.Forms.Form_Glowna.NUD_Sw_m.Value * SettingsExport.SettingsExporter.UnitScale - My.Forms.Form_Glowna.NUD_Sz_m.Value * SettingsExport.SettingsExporter.UnitScale, ipa.Height - My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale - My.Forms.Form_Glowna.NUD_Sd_m.Value * SettingsExport.SettingsExporter.UnitScale, 0, shadeColor_)
            rectangle_preview1.Angle = ipa.Angle
            Dim RotRect_preview1 As Rectangle = rectangle_preview1

            App.Geometry.ImpositionState.SourcePage.Elements.Add(RotRect)
            App.Geometry.ImpositionState.SourcePage.Elements.Add(RotRect_preview1)

            ' These first values are replaced by one of the two tests below, since <= and >
            ' between them cover both orderings of width and height.
            Dim width As Integer = ipa.Width / 15
            Dim height As Integer = ipa.Height / 15


            Dim sub_path8_ As Path = Nothing
            Dim sub_path9_ As Path = Nothing
            Dim sub_path10_ As Line = Nothing
            Dim sub_path11_ As Line = Nothing


            ' The mark is drawn white unless double-sided mode is on, in which case it takes
            ' DefaultTextColor.
            Dim kolor_znaczka As CmykColor = cmykWhite
            If Imposition.LayoutCalculator.IsDoubleSidedOn Then
                kolor_znaczka = DefaultTextColor
            End If

            ' width is the mark's inset and stroke unit, and height is its step along the side.
            ' For a portrait area both come from the net rectangle, so 150 × 270 gives width 10
            ' and height 30. For a landscape area both are taken from the net height. Assigning
            ' the Single quotients to Integer rounds them.
            If ipa.Width <= ipa.Height Then
                width = RotRect_preview1.Width / 15
                height = RotRect_preview1.Height / 9
            End If
            If ipa.Width > ipa.Height Then
                width = RotRect_preview1.Height / 15
                height = RotRect_preview1.Height / 9
            End If

            ' The paths and lines get no Angle. Instead, each angle branch places the figure
            ' straight in sheet coordinates. tmp_x and tmp_y move the origin to the corner of the
            ' box the rotated net rectangle covers, and the net width and height swap at 90 and
            ' 270 degrees.
            If RotRect_preview1.Angle = 0 Then


                tmp_x = 0
                tmp_y = 0

                If (App.Geometry.ImpositionState.PagesPerSheet Mod 2) = 1 Then
                    ' For an odd PagesPerSheet the outline runs inset by width from every edge and
                    ' is closed. Its top-right corner is cut by a diagonal from (W - 4·width,
                    ' width) to (W - width, 4·width), where W is the net width.
                    sub_path8_ = New Path(tmp_x_ + width + tmp_x, tmp_y_ + width + tmp_y, kolor_znaczka, Nothing, width / 2, LineStyle.Solid, True)
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + width + tmp_x, tmp_y_ + RotRect_preview1.Height - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + rectangle_preview1.Width - width + tmp_x, tmp_y_ + RotRect_preview1.Height - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + rectangle_preview1.Width - width + tmp_x, tmp_y_ + width + width + width + width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + rectangle_preview1.Width - width - width - width - width + tmp_x, tmp_y_ + width + tmp_y))

                    ' This filled triangle lies against the diagonal, with corners (W - 4·width,
                    ' width), (W - 4·width, 4·width) and (W - width, 4·width). It is built only in
                    ' the odd branches.
                    sub_path9_ = New Path(tmp_x_ + rectangle_preview1.Width - width - width - width - width + tmp_x, tmp_y_ + width + tmp_y, kolor_znaczka, kolor_znaczka, 0, LineStyle.Solid, True)
                    sub_path9_.SubPaths.Add(New LineSubPath(tmp_x_ + rectangle_preview1.Width - width - width - width - width + tmp_x, tmp_y_ + width + width + width + width + tmp_y))
                    sub_path9_.SubPaths.Add(New LineSubPath(tmp_x_ + rectangle_preview1.Width - width + tmp_x, tmp_y_ + width + width + width + width + tmp_y))
                    sub_path9_.ClosePath = True

                    ' Two strokes, width/3 thick, stand at x = 2·width on the side opposite the
                    ' cut and span height-steps 3 to 4 and 5 to 6. With height 30 they cover y
                    ' 90..120 and 150..180 from the net top.
                    sub_path10_ = New Line(tmp_x_ + 2 * width + tmp_x, tmp_y_ + 3 * height + tmp_y, tmp_x_ + 2 * width + tmp_x, tmp_y_ + 4 * height + tmp_y, width / 3, kolor_znaczka)
                    sub_path11_ = New Line(tmp_x_ + 2 * width + tmp_x, tmp_y_ + 5 * height + tmp_y, tmp_x_ + 2 * width + tmp_x, tmp_y_ + 6 * height + tmp_y, width / 3, kolor_znaczka)

                End If
                ' The even case mirrors the odd one: the cut moves to the top-left corner, no
                ' triangle is made, and the strokes move to x = W - 2·width.
                If (App.Geometry.ImpositionState.PagesPerSheet Mod 2) = 0 Then
                    sub_path8_ = New Path(tmp_x_ + width + tmp_x, tmp_y_ + width + width + width + width + tmp_y, kolor_znaczka, Nothing, width / 2, LineStyle.Solid, True)
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + width + tmp_x, tmp_y_ + RotRect_preview1.Height - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + rectangle_preview1.Width - width + tmp_x, tmp_y_ + RotRect_preview1.Height - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + rectangle_preview1.Width - width + tmp_x, tmp_y_ + width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + width + width + width + width + tmp_x, tmp_y_ + width + tmp_y))

                    sub_path10_ = New Line(tmp_x_ + (rectangle_preview1.Width - 2 * width) + tmp_x, tmp_y_ + 3 * height + tmp_y, tmp_x_ + (rectangle_preview1.Width - 2 * width) + tmp_x, tmp_y_ + 4 * height + tmp_y, width / 3, kolor_znaczka)
                    sub_path11_ = New Line(tmp_x_ + (rectangle_preview1.Width - 2 * width) + tmp_x, tmp_y_ + 5 * height + tmp_y, tmp_x_ + (rectangle_preview1.Width - 2 * width) + tmp_x, tmp_y_ + 6 * height + tmp_y, width / 3, kolor_znaczka)


                End If
            End If
            ' At 180 degrees the origin moves back by the net width and height, and the figure is
            ' the 0-degree one turned half a turn. The odd cut lies at the bottom-left with its
            ' strokes near the right edge, and the even cut at the bottom-right with its strokes
            ' near the left.
            If RotRect_preview1.Angle = 180 Then


                tmp_x = -rectangle_preview1.Width
                tmp_y = -RotRect_preview1.Height

                If (App.Geometry.ImpositionState.PagesPerSheet Mod 2) = 1 Then
                    sub_path8_ = New Path(tmp_x_ + width + tmp_x, tmp_y_ + width + tmp_y, kolor_znaczka, Nothing, width / 2, LineStyle.Solid, True)
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + width + tmp_x, tmp_y_ + RotRect_preview1.Height - width - width - width - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + width + width + width + width + tmp_x, tmp_y_ + RotRect_preview1.Height - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + rectangle_preview1.Width - width + tmp_x, tmp_y_ + RotRect_preview1.Height - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + rectangle_preview1.Width - width + tmp_x, tmp_y_ + width + tmp_y))

                    sub_path9_ = New Path(tmp_x_ + width + tmp_x, tmp_y_ + RotRect_preview1.Height - width - width - width - width + tmp_y, kolor_znaczka, kolor_znaczka, 0, LineStyle.Solid, True)
                    sub_path9_.SubPaths.Add(New LineSubPath(tmp_x_ + width + width + width + width + tmp_x, tmp_y_ + RotRect_preview1.Height - width - width - width - width + tmp_y))
                    sub_path9_.SubPaths.Add(New LineSubPath(tmp_x_ + width + width + width + width + tmp_x, tmp_y_ + RotRect_preview1.Height - width + tmp_y))
                    sub_path9_.ClosePath = True

                    sub_path10_ = New Line(tmp_x_ + (rectangle_preview1.Width - 2 * width) + tmp_x, tmp_y_ + 3 * height + tmp_y, tmp_x_ + (rectangle_preview1.Width - 2 * width) + tmp_x, tmp_y_ + 4 * height + tmp_y, width / 3, kolor_znaczka)
                    sub_path11_ = New Line(tmp_x_ + (rectangle_preview1.Width - 2 * width) + tmp_x, tmp_y_ + 5 * height + tmp_y, tmp_x_ + (rectangle_preview1.Width - 2 * width) + tmp_x, tmp_y_ + 6 * height + tmp_y, width / 3, kolor_znaczka)

                End If
                If (App.Geometry.ImpositionState.PagesPerSheet Mod 2) = 0 Then
                    sub_path8_ = New Path(tmp_x_ + width + tmp_x, tmp_y_ + width + tmp_y, kolor_znaczka, Nothing, width / 2, LineStyle.Solid, True)
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + width + tmp_x, tmp_y_ + RotRect_preview1.Height - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + rectangle_preview1.Width - width - width - width - width + tmp_x, tmp_y_ + RotRect_preview1.Height - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + rectangle_preview1.Width - width + tmp_x, tmp_y_ + RotRect_preview1.Height - width - width - width - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + rectangle_preview1.Width - width + tmp_x, tmp_y_ + width + tmp_y))

                    sub_path10_ = New Line(tmp_x_ + 2 * width + tmp_x, tmp_y_ + 3 * height + tmp_y, tmp_x_ + 2 * width + tmp_x, tmp_y_ + 4 * height + tmp_y, width / 3, kolor_znaczka)
                    sub_path11_ = New Line(tmp_x_ + 2 * width + tmp_x, tmp_y_ + 5 * height + tmp_y, tmp_x_ + 2 * width + tmp_x, tmp_y_ + 6 * height + tmp_y, width / 3, kolor_znaczka)

                End If
            End If
            ' At 90 degrees the origin moves back by the net height, and the figure spans the net
            ' height across and the net width down. The strokes turn horizontal and step along x
            ' by height. When odd, the cut is at the bottom-right and the strokes are at y =
            ' 2·width. When even, the cut is at the top-right and the strokes are at y = W -
            ' 2·width.
            If RotRect_preview1.Angle = 90 Then


                tmp_x = -RotRect_preview1.Height
                tmp_y = 0

                If (App.Geometry.ImpositionState.PagesPerSheet Mod 2) = 1 Then
                    sub_path8_ = New Path(tmp_x_ + width + tmp_x, tmp_y_ + width + tmp_y, kolor_znaczka, Nothing, width / 2, LineStyle.Solid, True)
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + width + tmp_x, tmp_y_ + rectangle_preview1.Width - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + RotRect_preview1.Height - width - width - width - width + tmp_x, tmp_y_ + rectangle_preview1.Width - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + RotRect_preview1.Height - width + tmp_x, tmp_y_ + rectangle_preview1.Width - width - width - width - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + RotRect_preview1.Height - width + tmp_x, tmp_y_ + width + tmp_y))

                    sub_path9_ = New Path(tmp_x_ + RotRect_preview1.Height - width + tmp_x, tmp_y_ + rectangle_preview1.Width - width - width - width - width + tmp_y, kolor_znaczka, kolor_znaczka, 0, LineStyle.Solid, True)
                    sub_path9_.SubPaths.Add(New LineSubPath(tmp_x_ + RotRect_preview1.Height - width - width - width - width + tmp_x, tmp_y_ + rectangle_preview1.Width - width - width - width - width + tmp_y))
                    sub_path9_.SubPaths.Add(New LineSubPath(tmp_x_ + RotRect_preview1.Height - width - width - width - width + tmp_x, tmp_y_ + rectangle_preview1.Width - width + tmp_y))
                    sub_path9_.ClosePath = True

                    sub_path10_ = New Line(tmp_x_ + 3 * height + tmp_x, tmp_y_ + 2 * width + tmp_y, tmp_x_ + 4 * height + tmp_x, tmp_y_ + 2 * width + tmp_y, width / 3, kolor_znaczka)
                    sub_path11_ = New Line(tmp_x_ + 5 * height + tmp_x, tmp_y_ + 2 * width + tmp_y, tmp_x_ + 6 * height + tmp_x, tmp_y_ + 2 * width + tmp_y, width / 3, kolor_znaczka)

                End If
                If (App.Geometry.ImpositionState.PagesPerSheet Mod 2) = 0 Then
                    sub_path8_ = New Path(tmp_x_ + width + tmp_x, tmp_y_ + width + tmp_y, kolor_znaczka, Nothing, width / 2, LineStyle.Solid, True)
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + width + tmp_x, tmp_y_ + rectangle_preview1.Width - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + RotRect_preview1.Height - width + tmp_x, tmp_y_ + rectangle_preview1.Width - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + RotRect_preview1.Height - width + tmp_x, tmp_y_ + width + width + width + width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + RotRect_preview1.Height - width - width - width - width + tmp_x, tmp_y_ + width + tmp_y))

                    sub_path10_ = New Line(tmp_x_ + 3 * height + tmp_x, tmp_y_ + (rectangle_preview1.Width - 2 * width) + tmp_y, tmp_x_ + 4 * height + tmp_x, tmp_y_ + (rectangle_preview1.Width - 2 * width) + tmp_y, width / 3, kolor_znaczka)
                    sub_path11_ = New Line(tmp_x_ + 5 * height + tmp_x, tmp_y_ + (rectangle_preview1.Width - 2 * width) + tmp_y, tmp_x_ + 6 * height + tmp_x, tmp_y_ + (rectangle_preview1.Width - 2 * width) + tmp_y, width / 3, kolor_znaczka)

                End If
            End If
            ' At 270 degrees the origin moves back by the net width in y. When odd, the cut is at
            ' the top-left with the triangle inside it and the strokes at y = W - 2·width. When
            ' even, the cut is at the bottom-left and the strokes are at y = 2·width.
            If RotRect_preview1.Angle = 270 Then


                tmp_x = 0
                tmp_y = -rectangle_preview1.Width

                If (App.Geometry.ImpositionState.PagesPerSheet Mod 2) = 1 Then
                    sub_path8_ = New Path(tmp_x_ + width + tmp_x, tmp_y_ + width + width + width + width + tmp_y, kolor_znaczka, Nothing, width / 2, LineStyle.Solid, True)
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + width + tmp_x, tmp_y_ + rectangle_preview1.Width - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + RotRect_preview1.Height - width + tmp_x, tmp_y_ + rectangle_preview1.Width - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + RotRect_preview1.Height - width + tmp_x, tmp_y_ + width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + width + width + width + width + tmp_x, tmp_y_ + width + tmp_y))

                    sub_path9_ = New Path(tmp_x_ + width + tmp_x, tmp_y_ + width + width + width + width + tmp_y, kolor_znaczka, kolor_znaczka, 0, LineStyle.Solid, True)
                    sub_path9_.SubPaths.Add(New LineSubPath(tmp_x_ + width + width + width + width + tmp_x, tmp_y_ + width + width + width + width + tmp_y))
                    sub_path9_.SubPaths.Add(New LineSubPath(tmp_x_ + width + width + width + width + tmp_x, tmp_y_ + width + tmp_y))
                    sub_path9_.ClosePath = True

                    sub_path10_ = New Line(tmp_x_ + 3 * height + tmp_x, tmp_y_ + (rectangle_preview1.Width - 2 * width) + tmp_y, tmp_x_ + 4 * height + tmp_x, tmp_y_ + (rectangle_preview1.Width - 2 * width) + tmp_y, width / 3, kolor_znaczka)
                    sub_path11_ = New Line(tmp_x_ + 5 * height + tmp_x, tmp_y_ + (rectangle_preview1.Width - 2 * width) + tmp_y, tmp_x_ + 6 * height + tmp_x, tmp_y_ + (rectangle_preview1.Width - 2 * width) + tmp_y, width / 3, kolor_znaczka)

                End If
                If (App.Geometry.ImpositionState.PagesPerSheet Mod 2) = 0 Then
                    sub_path8_ = New Path(tmp_x_ + width + tmp_x, tmp_y_ + width + tmp_y, kolor_znaczka, Nothing, width / 2, LineStyle.Solid, True)
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + width + tmp_x, tmp_y_ + rectangle_preview1.Width - width - width - width - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + width + width + width + width + tmp_x, tmp_y_ + rectangle_preview1.Width - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + RotRect_preview1.Height - width + tmp_x, tmp_y_ + rectangle_preview1.Width - width + tmp_y))
                    sub_path8_.SubPaths.Add(New LineSubPath(tmp_x_ + RotRect_preview1.Height - width + tmp_x, tmp_y_ + width + tmp_y))

                    sub_path10_ = New Line(tmp_x_ + 3 * height + tmp_x, tmp_y_ + 2 * width + tmp_y, tmp_x_ + 4 * height + tmp_x, tmp_y_ + 2 * width + tmp_y, width / 3, kolor_znaczka)
                    sub_path11_ = New Line(tmp_x_ + 5 * height + tmp_x, tmp_y_ + 2 * width + tmp_y, tmp_x_ + 6 * height + tmp_x, tmp_y_ + 2 * width + tmp_y, width / 3, kolor_znaczka)

                End If
            End If


            ' The outline and both strokes go into one group so they are added to the page as a
            ' single element.
            Dim GR As Group = New Group
            GR.Add(sub_path8_)
            GR.Add(sub_path10_)
            GR.Add(sub_path11_)

            Dim shadeLineSubP As Group = GR

            ' The triangle is added only for an odd PagesPerSheet, because the even branches never
            ' build it and leave it Nothing.
            If (App.Geometry.ImpositionState.PagesPerSheet Mod 2) = 1 Then
                shadeLineSubP.Add(sub_path9_)
            End If

            App.Geometry.ImpositionState.SourcePage.Elements.Add(shadeLineSubP)


            ' The font size is recomputed from RotRect, which in this branch is the outer
            ' rectangle sized from ipa.
            If RotRect.Width > RotRect.Height Then
                wsp_fontsize = RotRect.Height / 8
            Else
                wsp_fontsize = RotRect.Width / 8
            End If

            Dim tt5 As String = ""
            ' The suffix lookup matches the placeholder branch: the same cell and the same four
            ' values.
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(WTemp + 4, Strona_arkusza - 1).Value = 0 Then
                tt5 = "°"
            End If
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(WTemp + 4, Strona_arkusza - 1).Value = 18 Then
                tt5 = "£"
            End If
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(WTemp + 4, Strona_arkusza - 1).Value = 91 Then
                tt5 = "©"
            End If
            If My.Forms.Form_Glowna.DataGridView_Obroty_M.Item(WTemp + 4, Strona_arkusza - 1).Value = 27 Then
                tt5 = "ş"
            End If


            Dim t5 As String
            ' Unlike the placeholder, this label shows PagesPerSheet plus the suffix, and is blank
            ' when PagesPerSheet is 0 or less; 4 with suffix "©" gives "4©".
            If App.Geometry.ImpositionState.PagesPerSheet > 0 Then
                t5 = App.Geometry.ImpositionState.PagesPerSheet & tt5
            Else
                t5 = ""
            End If

            ' The label covers the outer rectangle at the anchor and turns by Obrot_sym, not by
            ' ipa.Angle.
            Dim RotLabel As Label = New Label(t5, _pageAnchorX, _pageAnchorY, RotRect.Width, RotRect.Height, My.Forms.Form_Glowna.MyFontBoldH, wsp_fontsize, TextAlign.Center, DefaultTextColor) With {.VAlign = VAlign.Center}
            RotLabel.Angle = Obrot_sym
            App.Geometry.ImpositionState.SourcePage.Elements.Add(RotLabel)

            ' szerokosc and wysokosc copy the label's size and are passed alongside RotLabel.Width
            ' and RotLabel.Height, so each call below receives that size twice.
            Dim szerokosc As Single = RotLabel.Width
            Dim wysokosc As Single = RotLabel.Height


            ' The four bleed drawings are added only while btn_PokazSpadyM is checked. Each gets
            ' the label text, angle, position and size plus one scaled bleed: Sw, Sz, Sg and Sd in
            ' that order. The last three also receive Strona_arkusza, kolumna and wiersz.
            If My.Forms.Form_Glowna.btn_PokazSpadyM.Checked = True Then
                NarysujSymulacjeSpadWewnetrznyM(t5, RotLabel.Angle, RotLabel.X, RotLabel.Y, RotLabel.Width, RotLabel.Height, szerokosc, wysokosc, My.Forms.Form_Glowna.NUD_Sw_m.Value * SettingsExport.SettingsExporter.UnitScale)
                NarysujSymulacjeSpadZewnetrznyM(Strona_arkusza, kolumna, wiersz, t5, RotLabel.Angle, RotLabel.X, RotLabel.Y, RotLabel.Width, RotLabel.Height, szerokosc, wysokosc, My.Forms.Form_Glowna.NUD_Sz_m.Value * SettingsExport.SettingsExporter.UnitScale)
                NarysujSymulacjeSpadGornyM(Strona_arkusza, kolumna, wiersz, t5, RotLabel.Angle, RotLabel.X, RotLabel.Y, RotLabel.Width, RotLabel.Height, szerokosc, wysokosc, My.Forms.Form_Glowna.NUD_Sg_m.Value * SettingsExport.SettingsExporter.UnitScale)
                NarysujSymulacjeSpadDolnyM(Strona_arkusza, kolumna, wiersz, t5, RotLabel.Angle, RotLabel.X, RotLabel.Y, RotLabel.Width, RotLabel.Height, szerokosc, wysokosc, My.Forms.Form_Glowna.NUD_Sd_m.Value * SettingsExport.SettingsExporter.UnitScale)
            End If

        End If

        ' This runs in both branches, appending PagesPerSheet and a comma on every call, so three
        ' calls with PagesPerSheet 4 add "4,4,4,".
        _pageDescription += App.Geometry.ImpositionState.PagesPerSheet & ","

    End Sub

End Class
End Namespace
