' Draws one page of a sheet simulation onto ImpositionState.SourcePage using DynamicPDF page
' elements. The method places a full-size page rectangle (net size plus the four bleeds) at
' _pageAnchorX/_pageAnchorY and rotates it by Obrot_sym. It records that rectangle's rotated
' bounds in the LayoutCalculator position arrays and overlays a net-size rectangle inset by the
' bleeds. It then draws a small page glyph whose cut corner depends on whether
' ImpositionState.PagesPerSheet is odd or even, and adds a centred label. It reads colours, texts
' and sizes from Form_Glowna grids and controls. It can also call the four bleed-drawing routines
' and appends to _pageDescription, so its result depends on _pageAnchorX, _pageAnchorY and
' aktualna as they stand at call time.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' wiersz selects the layout row (only 1 and 2 are handled) and kolumna the position in it.
    ''' Obrot_sym is matched against 0, 90, 180 and 270 only; any other angle leaves the bounds and
    ''' the net-rectangle offsets unset. Kompletm is a row of DataGridView_Skladka_M, and
    ''' Strona_arkusza - 1 is the row read from DataGridView_Obroty_M.
    ''' </summary>
    Public Sub NarysujSymulacjeMvirt(ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal Obrot_sym As Integer, ByVal Kompletm As Integer, ByVal Strona_arkusza As Integer)
        ' strona is the page number whose grid column is strona + 4. If wiersz is neither 1 nor 2
        ' it stays 0, and column 4 is read.
        Dim strona As Integer
        If wiersz = 1 Then
            strona = kolumna
        End If
        ' Row 2 continues numbering after LayoutCalculator.CurrentMode. For example, CurrentMode 4
        ' and kolumna 2 give strona 6, which is grid column 10.
        If wiersz = 2 Then
            strona = LayoutCalculator.CurrentMode + kolumna
        End If
        Dim R As Single = 0
        Dim G As Single = 0
        Dim B As Single = 0

        ' The cell's back colour becomes the fill colour. Each 0–255 channel is divided by 256 to
        ' fit RgbColor's 0–1 range, so 255 becomes about 0.996. If the cell lookup throws, the
        ' channels stay 0 and the colour is black.
        Try
            R = Form_Glowna.DataGridView_Skladka_M(strona + 4, Kompletm).Style.BackColor.R / 256
            G = Form_Glowna.DataGridView_Skladka_M(strona + 4, Kompletm).Style.BackColor.G / 256
            B = Form_Glowna.DataGridView_Skladka_M(strona + 4, Kompletm).Style.BackColor.B / 256
        Catch ex As Exception

        End Try
        ' Kolor1, the unmodified cell colour, is used for the net-size rectangle drawn later.
        Dim Kolor1 As New RgbColor(R, G, B)
        Dim myRgbRed = 0.0F
        Dim myRgbGreen = 0.0F
        Dim myRgbBlue = 0.0F
        Dim myRgbColor As RgbColor
        Try
            ' A darker shade is made by taking 35 off each channel. For example, R = 200 gives
            ' 165/256 ≈ 0.645.
            myRgbRed = (Form_Glowna.DataGridView_Skladka_M(strona + 4, Kompletm).Style.BackColor.R - 35) / 256
            myRgbGreen = (Form_Glowna.DataGridView_Skladka_M(strona + 4, Kompletm).Style.BackColor.G - 35) / 256
            myRgbBlue = (Form_Glowna.DataGridView_Skladka_M(strona + 4, Kompletm).Style.BackColor.B - 35) / 256
        Catch ex As Exception
        End Try
        ' Channels below 35 go negative, for example (20 - 35)/256. They are clamped to 0 so
        ' RgbColor gets a valid value.
        If myRgbRed < 0 Then myRgbRed = 0
        If myRgbGreen < 0 Then myRgbGreen = 0
        If myRgbBlue < 0 Then myRgbBlue = 0
        myRgbColor = New RgbColor(myRgbRed, myRgbGreen, myRgbBlue)

        ' When Strona_wylaczona is False, both shades are replaced by the same 0.7 grey, so the
        ' cell colour is ignored.
        If Strona_wylaczona = False Then
            myRgbColor = New RgbColor(0.7F, 0.7F, 0.7F)
            Kolor1 = New RgbColor(0.7F, 0.7F, 0.7F)
        End If

        ' The full page width is the net horizontal size plus the Sw and Sz bleeds; the height is
        ' the net vertical size plus Sg and Sd. Both are converted with
        ' SettingsExporter.UnitScale.
        Dim strona_bokiszer As Single = (Form_Glowna.NUD_HNetto_m.Value + Form_Glowna.NUD_Sw_m.Value + Form_Glowna.NUD_Sz_m.Value) * SettingsExporter.UnitScale
        Dim strona_bokidł As Single = (Form_Glowna.NUD_Sg_m.Value + Form_Glowna.NUD_Sd_m.Value + Form_Glowna.NUD_VNetto_m.Value) * SettingsExporter.UnitScale
        ' The rectangle is anchored at the page anchor and rotated about that point, so after
        ' rotation it can extend left of or above the anchor.
        Dim rectangle1 As New Rectangle(_pageAnchorX, _pageAnchorY, strona_bokiszer, strona_bokidł, 0, myRgbColor)
        rectangle1.Angle = Obrot_sym
        Dim Path1_ As Rectangle = rectangle1
        ImpositionState.SourcePage.Elements.Add(Path1_)
        Dim deltax As Single
        Dim deltay As Single
        ' The four arrays at (kolumna, wiersz, aktualna - 1) receive the axis-aligned box of the
        ' rotated rectangle. PositionValues holds the left edge, PositionWeights the right,
        ' PositionDeltas the top and PositionLimits the bottom.
        If Obrot_sym = 0 Then
            deltax = 0
            deltay = 0
            LayoutCalculator.PositionValues(kolumna, wiersz, aktualna - 1) = Path1_.X + deltax
            LayoutCalculator.PositionWeights(kolumna, wiersz, aktualna - 1) = Path1_.X + Path1_.Width + deltax
            LayoutCalculator.PositionDeltas(kolumna, wiersz, aktualna - 1) = Path1_.Y + deltay
            LayoutCalculator.PositionLimits(kolumna, wiersz, aktualna - 1) = Path1_.Y + Path1_.Height + deltay
        End If
        ' At 180° the rectangle lies up and to the left of the anchor, so both edges are shifted
        ' back by the full width and height.
        If Obrot_sym = 180 Then
            deltax = -Path1_.Width
            deltay = -Path1_.Height
            LayoutCalculator.PositionValues(kolumna, wiersz, aktualna - 1) = Path1_.X + deltax
            LayoutCalculator.PositionWeights(kolumna, wiersz, aktualna - 1) = Path1_.X + Path1_.Width + deltax
            LayoutCalculator.PositionDeltas(kolumna, wiersz, aktualna - 1) = Path1_.Y + deltay
            LayoutCalculator.PositionLimits(kolumna, wiersz, aktualna - 1) = Path1_.Y + Path1_.Height + deltay
        End If
        ' At 90° width and height swap places. For example, a 100 × 150 page at anchor (X, Y) gets
        ' left X - 150, right X, top Y and bottom Y + 100.
        If Obrot_sym = 90 Then
            deltax = -Path1_.Height
            deltay = 0
            LayoutCalculator.PositionValues(kolumna, wiersz, aktualna - 1) = Path1_.X + deltax
            LayoutCalculator.PositionWeights(kolumna, wiersz, aktualna - 1) = Path1_.X + Path1_.Height + deltax
            LayoutCalculator.PositionDeltas(kolumna, wiersz, aktualna - 1) = Path1_.Y + deltay
            LayoutCalculator.PositionLimits(kolumna, wiersz, aktualna - 1) = Path1_.Y + Path1_.Width + deltay
        End If
        ' At 270° the box runs right of the anchor by the height and above it by the width.
        If Obrot_sym = 270 Then
            deltax = 0
            deltay = -Path1_.Width
            LayoutCalculator.PositionValues(kolumna, wiersz, aktualna - 1) = Path1_.X + deltax
            LayoutCalculator.PositionWeights(kolumna, wiersz, aktualna - 1) = Path1_.X + Path1_.Height + deltax
            LayoutCalculator.PositionDeltas(kolumna, wiersz, aktualna - 1) = Path1_.Y + deltay
            LayoutCalculator.PositionLimits(kolumna, wiersz, aktualna - 1) = Path1_.Y + Path1_.Width + deltay
        End If

        Dim deltax_bruzda As Single = 0
        Dim deltay_bruzda As Single = 0
        Dim myRgbColor2_angle = Obrot_sym
        ' The net rectangle's origin is the anchor moved inward by the bleeds on its leading
        ' sides. With an even PagesPerSheet the horizontal inset is Sz; the vertical inset is
        ' always Sg. At 90° and 270° the two offsets swap axes, and at 180° both reverse sign,
        ' following the rotation about the anchor.
        If ImpositionState.PagesPerSheet Mod 2 = 0 Then
            If myRgbColor2_angle = 0 Then
                deltax_bruzda = _pageAnchorX + Convert.ToSingle(Form_Glowna.NUD_Sz_m.Value) * SettingsExporter.UnitScale
                deltay_bruzda = _pageAnchorY + Convert.ToSingle(Form_Glowna.NUD_Sg_m.Value) * SettingsExporter.UnitScale
            End If
            If myRgbColor2_angle = 180 Then
                deltax_bruzda = _pageAnchorX - Convert.ToSingle(Form_Glowna.NUD_Sz_m.Value) * SettingsExporter.UnitScale
                deltay_bruzda = _pageAnchorY - Convert.ToSingle(Form_Glowna.NUD_Sg_m.Value) * SettingsExporter.UnitScale
            End If
            If myRgbColor2_angle = 90 Then
                deltax_bruzda = _pageAnchorX - Convert.ToSingle(Form_Glowna.NUD_Sg_m.Value) * SettingsExporter.UnitScale
                deltay_bruzda = _pageAnchorY + Convert.ToSingle(Form_Glowna.NUD_Sz_m.Value) * SettingsExporter.UnitScale
            End If
            If myRgbColor2_angle = 270 Then
                deltax_bruzda = _pageAnchorX + Convert.ToSingle(Form_Glowna.NUD_Sg_m.Value) * SettingsExporter.UnitScale
                deltay_bruzda = _pageAnchorY - Convert.ToSingle(Form_Glowna.NUD_Sz_m.Value) * SettingsExporter.UnitScale
            End If
        End If
        ' With an odd PagesPerSheet the same pattern uses Sw instead of Sz as the horizontal
        ' inset.
        If ImpositionState.PagesPerSheet Mod 2 = 1 Then
            If myRgbColor2_angle = 0 Then
                deltax_bruzda = _pageAnchorX + Convert.ToSingle(Form_Glowna.NUD_Sw_m.Value) * SettingsExporter.UnitScale
                deltay_bruzda = _pageAnchorY + Convert.ToSingle(Form_Glowna.NUD_Sg_m.Value) * SettingsExporter.UnitScale
            End If
            If myRgbColor2_angle = 180 Then
                deltax_bruzda = _pageAnchorX - Convert.ToSingle(Form_Glowna.NUD_Sw_m.Value) * SettingsExporter.UnitScale
                deltay_bruzda = _pageAnchorY - Convert.ToSingle(Form_Glowna.NUD_Sg_m.Value) * SettingsExporter.UnitScale
            End If
            If myRgbColor2_angle = 90 Then
                deltax_bruzda = _pageAnchorX - Convert.ToSingle(Form_Glowna.NUD_Sg_m.Value) * SettingsExporter.UnitScale
                deltay_bruzda = _pageAnchorY + Convert.ToSingle(Form_Glowna.NUD_Sw_m.Value) * SettingsExporter.UnitScale
            End If
            If myRgbColor2_angle = 270 Then
                deltax_bruzda = _pageAnchorX + Convert.ToSingle(Form_Glowna.NUD_Sg_m.Value) * SettingsExporter.UnitScale
                deltay_bruzda = _pageAnchorY - Convert.ToSingle(Form_Glowna.NUD_Sw_m.Value) * SettingsExporter.UnitScale
            End If
        End If
        ' Subtracting the bleeds again leaves exactly the net size, HNetto by VNetto scaled. It is
        ' filled with the undarkened Kolor1 and given the same angle as the full rectangle.
        Dim rectangle2 As New Rectangle(deltax_bruzda, deltay_bruzda, strona_bokiszer - Convert.ToSingle(Form_Glowna.NUD_Sw_m.Value) * SettingsExporter.UnitScale - Convert.ToSingle(Form_Glowna.NUD_Sz_m.Value) * SettingsExporter.UnitScale, strona_bokidł - Convert.ToSingle(Form_Glowna.NUD_Sg_m.Value) * SettingsExporter.UnitScale - Convert.ToSingle(Form_Glowna.NUD_Sd_m.Value) * SettingsExporter.UnitScale, 0, Kolor1)
        rectangle2.Angle = myRgbColor2_angle
        Dim Path2_ As Rectangle = rectangle2

        ImpositionState.SourcePage.Elements.Add(Path1_)
        ' Path2_ is added after Path1_, so the net rectangle is drawn on top of the full-size one.
        ImpositionState.SourcePage.Elements.Add(Path2_)

        ' These first values are always replaced below, because exactly one of the two size
        ' comparisons holds for ordinary numbers.
        Dim cx As Integer = CInt(strona_bokiszer / 15)
        Dim cy As Integer = CInt(strona_bokidł / 15)
        Dim ob1c_1_cx As Path = Nothing
        Dim ob1c_1_cx2 As Path = Nothing
        Dim ob1c_1_c1 As Line = Nothing
        Dim ob1c_1_c2 As Line = Nothing

        ' The glyph unit cx is a fifteenth of one net side and cy a ninth of the net height. For a
        ' 210 × 297 net page, cx = CInt(14) = 14 and cy = CInt(33) = 33. CInt rounds to the
        ' nearest integer.
        If strona_bokiszer <= strona_bokidł Then
            cx = CInt(Path2_.Width / 15)
            cy = CInt(Path2_.Height / 9)
        End If
        If strona_bokiszer > strona_bokidł Then
            cx = CInt(Path2_.Height / 15)
            cy = CInt(Path2_.Height / 9)
        End If

        ' The glyph is built in unrotated page coordinates; the Path and Line elements get no
        ' Angle. Each rotation case therefore offsets the points by deltax/deltay and lays out a
        ' rotated copy of the shape by hand.
        If Path2_.Angle = 0 Then
            deltax = 0
            deltay = 0
            If ImpositionState.PagesPerSheet Mod 2 = 1 Then
                ' For odd PagesPerSheet the outline runs around the net area, inset by cx, with
                ' line width cx/2. It cuts the corner at the top right between (W - 4cx, cx) and
                ' (W - cx, 4cx).
                ob1c_1_cx = New Path(deltax_bruzda + cx + deltax, deltay_bruzda + cx + deltay, myRgbColor, Nothing, cx / 2, LineStyle.Solid, True)
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + deltax, deltay_bruzda + Path2_.Height - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Width - cx + deltax, deltay_bruzda + Path2_.Height - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Width - cx + deltax, deltay_bruzda + cx + cx + cx + cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Width - cx - cx - cx - cx + deltax, deltay_bruzda + cx + deltay))
                ' The filled triangle in the darker colour covers the cut corner, forming the
                ' folded flap. It is only created for odd PagesPerSheet.
                ob1c_1_cx2 = New Path(deltax_bruzda + Path2_.Width - cx - cx - cx - cx + deltax, deltay_bruzda + cx + deltay, myRgbColor, myRgbColor, 0, LineStyle.Solid, True)
                ob1c_1_cx2.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Width - cx - cx - cx - cx + deltax, deltay_bruzda + cx + cx + cx + cx + deltay))
                ob1c_1_cx2.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Width - cx + deltax, deltay_bruzda + cx + cx + cx + cx + deltay))
                ob1c_1_cx2.ClosePath = True
                ' Two short strokes of width cx/3 sit at x = 2cx, spanning 3cy–4cy and 5cy–6cy, on
                ' the side opposite the cut corner.
                ob1c_1_c1 = New Line(deltax_bruzda + 2 * cx + deltax, deltay_bruzda + 3 * cy + deltay, deltax_bruzda + 2 * cx + deltax, deltay_bruzda + 4 * cy + deltay, cx / 3, myRgbColor)
                ob1c_1_c2 = New Line(deltax_bruzda + 2 * cx + deltax, deltay_bruzda + 5 * cy + deltay, deltax_bruzda + 2 * cx + deltax, deltay_bruzda + 6 * cy + deltay, cx / 3, myRgbColor)
            End If
            ' For even PagesPerSheet the cut corner moves to the top left, starting at (cx, 4cx).
            ' The strokes move to x = W - 2cx, and no flap triangle is made.
            If ImpositionState.PagesPerSheet Mod 2 = 0 Then
                ob1c_1_cx = New Path(deltax_bruzda + cx + deltax, deltay_bruzda + cx + cx + cx + cx + deltay, myRgbColor, Nothing, cx / 2, LineStyle.Solid, True)
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + deltax, deltay_bruzda + Path2_.Height - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Width - cx + deltax, deltay_bruzda + Path2_.Height - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Width - cx + deltax, deltay_bruzda + cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + cx + cx + cx + deltax, deltay_bruzda + cx + deltay))
                ob1c_1_c1 = New Line(deltax_bruzda + (Path2_.Width - 2 * cx) + deltax, deltay_bruzda + 3 * cy + deltay, deltax_bruzda + (Path2_.Width - 2 * cx) + deltax, deltay_bruzda + 4 * cy + deltay, cx / 3, myRgbColor)
                ob1c_1_c2 = New Line(deltax_bruzda + (Path2_.Width - 2 * cx) + deltax, deltay_bruzda + 5 * cy + deltay, deltax_bruzda + (Path2_.Width - 2 * cx) + deltax, deltay_bruzda + 6 * cy + deltay, cx / 3, myRgbColor)
            End If
        End If
        ' At 180° the net rectangle occupies the area up and left of its origin, so every glyph
        ' point is shifted by -W and -H. The cut corner and strokes are mirrored to the opposite
        ' corner and side.
        If Path2_.Angle = 180 Then
            deltax = -Path2_.Width
            deltay = -Path2_.Height

            If ImpositionState.PagesPerSheet Mod 2 = 1 Then
                ob1c_1_cx = New Path(deltax_bruzda + cx + deltax, deltay_bruzda + cx + deltay, myRgbColor, Nothing, cx / 2, LineStyle.Solid, True)
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + deltax, deltay_bruzda + Path2_.Height - cx - cx - cx - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + cx + cx + cx + deltax, deltay_bruzda + Path2_.Height - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Width - cx + deltax, deltay_bruzda + Path2_.Height - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Width - cx + deltax, deltay_bruzda + cx + deltay))
                ob1c_1_cx2 = New Path(deltax_bruzda + cx + deltax, deltay_bruzda + Path2_.Height - cx - cx - cx - cx + deltay, myRgbColor, myRgbColor, 0, LineStyle.Solid, True)
                ob1c_1_cx2.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + cx + cx + cx + deltax, deltay_bruzda + Path2_.Height - cx - cx - cx - cx + deltay))
                ob1c_1_cx2.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + cx + cx + cx + deltax, deltay_bruzda + Path2_.Height - cx + deltay))
                ob1c_1_cx2.ClosePath = True
                ob1c_1_c1 = New Line(deltax_bruzda + (Path2_.Width - 2 * cx) + deltax, deltay_bruzda + 3 * cy + deltay, deltax_bruzda + (Path2_.Width - 2 * cx) + deltax, deltay_bruzda + 4 * cy + deltay, cx / 3, myRgbColor)
                ob1c_1_c2 = New Line(deltax_bruzda + (Path2_.Width - 2 * cx) + deltax, deltay_bruzda + 5 * cy + deltay, deltax_bruzda + (Path2_.Width - 2 * cx) + deltax, deltay_bruzda + 6 * cy + deltay, cx / 3, myRgbColor)
            End If
            If ImpositionState.PagesPerSheet Mod 2 = 0 Then
                ob1c_1_cx = New Path(deltax_bruzda + cx + deltax, deltay_bruzda + cx + deltay, myRgbColor, Nothing, cx / 2, LineStyle.Solid, True)
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + deltax, deltay_bruzda + Path2_.Height - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Width - cx - cx - cx - cx + deltax, deltay_bruzda + Path2_.Height - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Width - cx + deltax, deltay_bruzda + Path2_.Height - cx - cx - cx - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Width - cx + deltax, deltay_bruzda + cx + deltay))
                ob1c_1_c1 = New Line(deltax_bruzda + 2 * cx + deltax, deltay_bruzda + 3 * cy + deltay, deltax_bruzda + 2 * cx + deltax, deltay_bruzda + 4 * cy + deltay, cx / 3, myRgbColor)
                ob1c_1_c2 = New Line(deltax_bruzda + 2 * cx + deltax, deltay_bruzda + 5 * cy + deltay, deltax_bruzda + 2 * cx + deltax, deltay_bruzda + 6 * cy + deltay, cx / 3, myRgbColor)
            End If
        End If

        ' At 90° the rectangle spans x from origin - H to origin and y from origin to origin + W.
        ' Points therefore use Height along x and Width along y, and the strokes become horizontal
        ' lines at the 3cy–6cy positions.
        If Path2_.Angle = 90 Then
            deltax = -Path2_.Height
            deltay = 0
            If ImpositionState.PagesPerSheet Mod 2 = 1 Then
                ob1c_1_cx = New Path(deltax_bruzda + cx + deltax, deltay_bruzda + cx + deltay, myRgbColor, Nothing, cx / 2, LineStyle.Solid, True)
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + deltax, deltay_bruzda + Path2_.Width - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Height - cx - cx - cx - cx + deltax, deltay_bruzda + Path2_.Width - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Height - cx + deltax, deltay_bruzda + Path2_.Width - cx - cx - cx - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Height - cx + deltax, deltay_bruzda + cx + deltay))
                ob1c_1_cx2 = New Path(deltax_bruzda + Path2_.Height - cx + deltax, deltay_bruzda + Path2_.Width - cx - cx - cx - cx + deltay, myRgbColor, myRgbColor, 0, LineStyle.Solid, True)
                ob1c_1_cx2.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Height - cx - cx - cx - cx + deltax, deltay_bruzda + Path2_.Width - cx - cx - cx - cx + deltay))
                ob1c_1_cx2.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Height - cx - cx - cx - cx + deltax, deltay_bruzda + Path2_.Width - cx + deltay))
                ob1c_1_cx2.ClosePath = True
                ob1c_1_c1 = New Line(deltax_bruzda + 3 * cy + deltax, deltay_bruzda + 2 * cx + deltay, deltax_bruzda + 4 * cy + deltax, deltay_bruzda + 2 * cx + deltay, cx / 3, myRgbColor)
                ob1c_1_c2 = New Line(deltax_bruzda + 5 * cy + deltax, deltay_bruzda + 2 * cx + deltay, deltax_bruzda + 6 * cy + deltax, deltay_bruzda + 2 * cx + deltay, cx / 3, myRgbColor)
            End If
            If ImpositionState.PagesPerSheet Mod 2 = 0 Then
                ob1c_1_cx = New Path(deltax_bruzda + cx + deltax, deltay_bruzda + cx + deltay, myRgbColor, Nothing, cx / 2, LineStyle.Solid, True)
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + deltax, deltay_bruzda + Path2_.Width - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Height - cx + deltax, deltay_bruzda + Path2_.Width - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Height - cx + deltax, deltay_bruzda + cx + cx + cx + cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Height - cx - cx - cx - cx + deltax, deltay_bruzda + cx + deltay))
                ob1c_1_c1 = New Line(deltax_bruzda + 3 * cy + deltax, deltay_bruzda + (Path2_.Width - 2 * cx) + deltay, deltax_bruzda + 4 * cy + deltax, deltay_bruzda + (Path2_.Width - 2 * cx) + deltay, cx / 3, myRgbColor)
                ob1c_1_c2 = New Line(deltax_bruzda + 5 * cy + deltax, deltay_bruzda + (Path2_.Width - 2 * cx) + deltay, deltax_bruzda + 6 * cy + deltax, deltay_bruzda + (Path2_.Width - 2 * cx) + deltay, cx / 3, myRgbColor)
            End If

        End If
        ' At 270° the rectangle spans x from origin to origin + H and y from origin - W to origin,
        ' hence deltay = -Width.
        If Path2_.Angle = 270 Then
            deltax = 0
            deltay = -Path2_.Width
            If ImpositionState.PagesPerSheet Mod 2 = 1 Then
                ob1c_1_cx = New Path(deltax_bruzda + cx + deltax, deltay_bruzda + cx + cx + cx + cx + deltay, myRgbColor, Nothing, cx / 2, LineStyle.Solid, True)
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + deltax, deltay_bruzda + Path2_.Width - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Height - cx + deltax, deltay_bruzda + Path2_.Width - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Height - cx + deltax, deltay_bruzda + cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + cx + cx + cx + deltax, deltay_bruzda + cx + deltay))
                ob1c_1_cx2 = New Path(deltax_bruzda + cx + deltax, deltay_bruzda + cx + cx + cx + cx + deltay, myRgbColor, myRgbColor, 0, LineStyle.Solid, True)
                ob1c_1_cx2.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + cx + cx + cx + deltax, deltay_bruzda + cx + cx + cx + cx + deltay))
                ob1c_1_cx2.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + cx + cx + cx + deltax, deltay_bruzda + cx + deltay))
                ob1c_1_cx2.ClosePath = True
                ob1c_1_c1 = New Line(deltax_bruzda + 3 * cy + deltax, deltay_bruzda + (Path2_.Width - 2 * cx) + deltay, deltax_bruzda + 4 * cy + deltax, deltay_bruzda + (Path2_.Width - 2 * cx) + deltay, cx / 3, myRgbColor)
                ob1c_1_c2 = New Line(deltax_bruzda + 5 * cy + deltax, deltay_bruzda + (Path2_.Width - 2 * cx) + deltay, deltax_bruzda + 6 * cy + deltax, deltay_bruzda + (Path2_.Width - 2 * cx) + deltay, cx / 3, myRgbColor)
            End If
            If ImpositionState.PagesPerSheet Mod 2 = 0 Then
                ob1c_1_cx = New Path(deltax_bruzda + cx + deltax, deltay_bruzda + cx + deltay, myRgbColor, Nothing, cx / 2, LineStyle.Solid, True)
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + deltax, deltay_bruzda + Path2_.Width - cx - cx - cx - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + cx + cx + cx + cx + deltax, deltay_bruzda + Path2_.Width - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Height - cx + deltax, deltay_bruzda + Path2_.Width - cx + deltay))
                ob1c_1_cx.SubPaths.Add(New LineSubPath(deltax_bruzda + Path2_.Height - cx + deltax, deltay_bruzda + cx + deltay))
                ob1c_1_c1 = New Line(deltax_bruzda + 3 * cy + deltax, deltay_bruzda + 2 * cx + deltay, deltax_bruzda + 4 * cy + deltax, deltay_bruzda + 2 * cx + deltay, cx / 3, myRgbColor)
                ob1c_1_c2 = New Line(deltax_bruzda + 5 * cy + deltax, deltay_bruzda + 2 * cx + deltay, deltax_bruzda + 6 * cy + deltax, deltay_bruzda + 2 * cx + deltay, cx / 3, myRgbColor)
            End If

        End If

        ' Grouping keeps the glyph parts together as a single element on the source page.
        Dim groupElement1 As New Group()
        groupElement1.Add(ob1c_1_cx)
        groupElement1.Add(ob1c_1_c1)
        groupElement1.Add(ob1c_1_c2)
        Dim mygroupElement = groupElement1
        ' Only the odd-parity branches create ob1c_1_cx2, so the flap is added to the group only
        ' in that case.
        If ImpositionState.PagesPerSheet Mod 2 = 1 Then
            mygroupElement.Add(ob1c_1_cx2)
        End If
        ImpositionState.SourcePage.Elements.Add(mygroupElement)

        ' The label font size is one eighth of the shorter side of the full rectangle. A 100 × 150
        ' page gives 12.5.
        Dim dlugoscIgly As Single
        If Path1_.Width > Path1_.Height Then
            dlugoscIgly = Path1_.Height / 8
        Else
            dlugoscIgly = Path1_.Width / 8
        End If
        ' The DataGridView_Obroty_M cell for this page selects one of four suffix characters for
        ' the label. Any other value leaves the suffix empty.
        Dim staly_tekst As String = ""
        If Form_Glowna.DataGridView_Obroty_M(strona + 4, Strona_arkusza - 1).Value = 0 Then
            staly_tekst = "˚"
        End If
        If Form_Glowna.DataGridView_Obroty_M(strona + 4, Strona_arkusza - 1).Value = 18 Then
            staly_tekst = "°"
        End If
        If Form_Glowna.DataGridView_Obroty_M(strona + 4, Strona_arkusza - 1).Value = 91 Then
            staly_tekst = "o"
        End If
        If Form_Glowna.DataGridView_Obroty_M(strona + 4, Strona_arkusza - 1).Value = 27 Then
            staly_tekst = "*"
        End If

        Dim myKomplet As String
        ' The label gets text only when the cell in row _signatureRowIndex is positive. The text itself comes
        ' from row Kompletm.
        If Form_Glowna.DataGridView_Skladka_M(strona + 4, _signatureRowIndex).Value > 0 Then
            myKomplet = Form_Glowna.DataGridView_Skladka_M(strona + 4, Kompletm).Value & staly_tekst
        Else
            myKomplet = ""
        End If

        ' The label covers the whole full-size rectangle at the anchor and is centred both ways.
        ' It is rotated by Obrot_sym, so the text follows the page orientation.
        Dim setText1 As New Label(myKomplet, _pageAnchorX, _pageAnchorY, Path1_.Width, Path1_.Height, Form_Glowna.MyFontBoldH, dlugoscIgly, TextAlign.Center, DefaultTextColor)
        setText1.VAlign = VAlign.Center
        setText1.Angle = Obrot_sym
        Dim myLabels = setText1
        ImpositionState.SourcePage.Elements.Add(myLabels)
        Dim ob_calkow_w As Single = myLabels.Width
        Dim ob_calkow_h As Single = myLabels.Height
        ' When the bleed button is checked, each side routine receives the label's geometry and
        ' its own bleed size. The internal side gets Sw, the external Sz, the top Sg and the
        ' bottom Sd, each scaled by UnitScale.
        If Form_Glowna.btn_PokazSpadyM.Checked = True Then
            NarysujSymulacjeSpadWewnetrznyM(myKomplet, CInt(myLabels.Angle), myLabels.X, myLabels.Y, myLabels.Width, myLabels.Height, ob_calkow_w, ob_calkow_h, Convert.ToSingle(Form_Glowna.NUD_Sw_m.Value) * SettingsExporter.UnitScale)
            NarysujSymulacjeSpadZewnetrznyM(Strona_arkusza, kolumna, wiersz, myKomplet, CInt(myLabels.Angle), myLabels.X, myLabels.Y, myLabels.Width, myLabels.Height, ob_calkow_w, ob_calkow_h, Convert.ToSingle(Form_Glowna.NUD_Sz_m.Value) * SettingsExporter.UnitScale)
            NarysujSymulacjeSpadGornyM(Strona_arkusza, kolumna, wiersz, myKomplet, CInt(myLabels.Angle), myLabels.X, myLabels.Y, myLabels.Width, myLabels.Height, ob_calkow_w, ob_calkow_h, Convert.ToSingle(Form_Glowna.NUD_Sg_m.Value) * SettingsExporter.UnitScale)
            NarysujSymulacjeSpadDolnyM(Strona_arkusza, kolumna, wiersz, myKomplet, CInt(myLabels.Angle), myLabels.X, myLabels.Y, myLabels.Width, myLabels.Height, ob_calkow_w, ob_calkow_h, Convert.ToSingle(Form_Glowna.NUD_Sd_m.Value) * SettingsExporter.UnitScale)
        End If
        ' Every call appends the sheet's page count followed by a slash. Two calls with
        ' PagesPerSheet 3 add "3/3/".
        _pageDescription = _pageDescription + CStr(ImpositionState.PagesPerSheet) + "/"
    End Sub
End Class
End Namespace
