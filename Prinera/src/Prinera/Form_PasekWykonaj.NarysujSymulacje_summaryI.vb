' Draws the preview outlines for one cell of an imposed sheet onto ImpositionState.SourcePage: a
' gross box from the SettingsExporter column and row grid, a net box inset by four side values,
' and a margin box inset again by one margin. Which inset goes on which side depends on the
' rotation. When PagesPerSheet is set, it also places a page-number label, a Code128 barcode of
' the file name over a white box, and a framed name table, all positioned in the margin box's
' rotated frame. Each drawn element is added only when its Form_Opcje switch is on. The gross
' box's corner is stored in _pageAnchorX/_pageAnchorY and later positions derive from it, so the
' gross box must be built first.
Imports System.IO
Imports Prinera.Form_Opcje
Imports ceTe.DynamicPDF.PageElement
Imports ceTe.DynamicPDF.PageElements.RotatingPageElement
Imports Prinera.Form_Glowna
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.PageElements.BarCoding
Imports App.Geometry
Imports SettingsExport


Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Called once per cell. kolumna and wiersz index the offset, size and label arrays
    ''' (CellLabelGrid takes the column first), Strona_arkusza picks the sheet side in the
    ''' SettingsExporter arrays, and Obrot_sym is the rotation in degrees. Only 0, 90, 180 and 270
    ''' are tested below, and each rotation-dependent step has one branch per value.
    ''' </summary>
    Public Sub NarysujSymulacje_summaryI(ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal Obrot_sym As Integer, ByVal Strona_arkusza As Integer)


' Three offset pairs: N_sym is the corner of the margin box that rotated elements pivot on, B_sym
' centres the barcode within the label area, and M_sym places the white box behind the barcode.
Dim N_sym_x_i As Single = 0
Dim N_sym_y_i As Single = 0
Dim B_sym_x_i As Single = 0
Dim B_sym_y_i As Single = 0
Dim M_sym_x_i As Single = 0
Dim M_sym_y_i As Single = 0
Dim B_sym_Rect As ceTe.DynamicPDF.PageElements.Rectangle = Nothing
Dim N_sym_Rect As ceTe.DynamicPDF.PageElements.Rectangle = Nothing
Dim M_sym_Rect As ceTe.DynamicPDF.PageElements.Rectangle = Nothing
Dim L_symetriaO As ceTe.DynamicPDF.PageElements.Label = Nothing
Dim parts() As String

' With IsProcessingCanceled set, the gross box is shifted by a per-cell offset read from
' CellLabelGrid as "X:Y" text; for example, "2:3" shifts it 2 right and 3 down before scaling.
If ImpositionState.IsProcessingCanceled Then
    ' An empty cell gets a placeholder written back into the grid, so later reads of that cell see
    ' it too. The placeholder has no colon and so yields zero offsets below.
    If ImpositionState.CellLabelGrid(kolumna, wiersz, 0) = Nothing Then ImpositionState.CellLabelGrid(kolumna, wiersz, 0) = "Brak Informacji Wydruku"
    parts = ImpositionState.CellLabelGrid(kolumna, wiersz, 0).Split(":")
    ' Text without a colon splits into one part and falls back to zero offsets. Each part must
    ' still convert to Single, or CType throws.
    If parts.Length < 2 Then parts = New String() {"0", "0"}
    ' All terms are summed in sheet units and scaled once. For example, ColumnOffsets 10, label
    ' X 2, MarginesLewy 5 and both offsets 0 give 17, so with UnitScale 2 the box starts at X 34.
    B_sym_Rect = New ceTe.DynamicPDF.PageElements.Rectangle(((SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + CType(parts(0), Single) + My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + _gapShiftX) * SettingsExporter.UnitScale), (SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + CType(parts(1), Single) + My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + _gapShiftY) * SettingsExporter.UnitScale, SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, Form_Opcje.K_sum_b, Nothing, System.Convert.ToSingle(Form_Opcje.Nud_BruttoLineSize.Value), Form_Opcje.BStyle)

End If


' Normal path: the same gross box from the column and row grid, margins and crop offsets, but with
' no per-cell offset.
If ImpositionState.IsProcessingCanceled = False Then
    B_sym_Rect = New ceTe.DynamicPDF.PageElements.Rectangle(((SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + _gapShiftX) * SettingsExporter.UnitScale), (SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + _gapShiftY) * SettingsExporter.UnitScale, SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, Form_Opcje.K_sum_b, Nothing, System.Convert.ToSingle(Form_Opcje.Nud_BruttoLineSize.Value), Form_Opcje.BStyle)


End If


' The gross box is never rotated. Its top-left corner becomes the anchor from which the net box
' and the barcode's first position are measured.
B_sym_Rect.Angle = 0
_pageAnchorX = B_sym_Rect.X : _pageAnchorY = B_sym_Rect.Y

' Sl_i ends up as the X and Sp_i as the Y of the net box's corner: the anchor plus one scaled side
' inset per axis. Which inset goes on which axis depends on Obrot_sym and on whether EmptyCellText
' equals DefaultCellText; for example, anchor X 100, inset 3 and UnitScale 2 give 106. Any other
' angle leaves both at 0.
Dim Sl_i As Single = 0
Dim Sp_i As Single = 0

If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
    If Obrot_sym = 0 Then
        Sl_i = _pageAnchorX + NUD_Sl_i_Value * SettingsExporter.UnitScale
        Sp_i = _pageAnchorY + NUD_Sg_i_Value * SettingsExporter.UnitScale

    End If
    If Obrot_sym = 180 Then
        Sl_i = _pageAnchorX + NUD_Sp_i_Value * SettingsExporter.UnitScale
        Sp_i = _pageAnchorY + NUD_Sd_i_Value * SettingsExporter.UnitScale

    End If
    If Obrot_sym = 90 Then
        Sl_i = _pageAnchorX + NUD_Sd_i_Value * SettingsExporter.UnitScale
        Sp_i = _pageAnchorY + NUD_Sl_i_Value * SettingsExporter.UnitScale

    End If
    If Obrot_sym = 270 Then
        Sl_i = _pageAnchorX + NUD_Sg_i_Value * SettingsExporter.UnitScale
        Sp_i = _pageAnchorY + NUD_Sp_i_Value * SettingsExporter.UnitScale
    End If
Else
    ' The second mapping pairs the insets differently: rotation 0 here takes the pair used for 90
    ' above, and 90 here takes the pair used for 0 above.
    If Obrot_sym = 0 Then
        Sl_i = _pageAnchorX + NUD_Sd_i_Value * SettingsExporter.UnitScale
        Sp_i = _pageAnchorY + NUD_Sl_i_Value * SettingsExporter.UnitScale

    End If
    If Obrot_sym = 180 Then
        Sl_i = _pageAnchorX + NUD_Sg_i_Value * SettingsExporter.UnitScale
        Sp_i = _pageAnchorY + NUD_Sp_i_Value * SettingsExporter.UnitScale

    End If
    If Obrot_sym = 90 Then
        Sl_i = _pageAnchorX + NUD_Sl_i_Value * SettingsExporter.UnitScale
        Sp_i = _pageAnchorY + NUD_Sg_i_Value * SettingsExporter.UnitScale
    End If
    If Obrot_sym = 270 Then
        Sl_i = _pageAnchorX + NUD_Sp_i_Value * SettingsExporter.UnitScale
        Sp_i = _pageAnchorY + NUD_Sg_i_Value * SettingsExporter.UnitScale
    End If

End If






' Net size is the gross size less two scaled insets per axis, read from the Form_Glowna controls.
' The four insets trade axes when the rotation parity or the EmptyCellText test flips; for
' example, gross width 200, insets 5 and 5 and UnitScale 2 give width 180.
If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
    If Obrot_sym = 90 Or Obrot_sym = 270 Then
        N_sym_Rect = New ceTe.DynamicPDF.PageElements.Rectangle(Sl_i, Sp_i, B_sym_Rect.Width - System.Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) * SettingsExporter.UnitScale, B_sym_Rect.Height - System.Convert.ToSingle(Form_Glowna.NUD_Sl_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value) * SettingsExporter.UnitScale, Form_Opcje.K_sum_n, Nothing, System.Convert.ToSingle(Form_Opcje.Nud_NettoLineSize.Value), Form_Opcje.NStyle)
    Else
        N_sym_Rect = New ceTe.DynamicPDF.PageElements.Rectangle(Sl_i, Sp_i, B_sym_Rect.Width - System.Convert.ToSingle(Form_Glowna.NUD_Sl_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value) * SettingsExporter.UnitScale, B_sym_Rect.Height - System.Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) * SettingsExporter.UnitScale, Form_Opcje.K_sum_n, Nothing, System.Convert.ToSingle(Form_Opcje.Nud_NettoLineSize.Value), Form_Opcje.NStyle)
    End If
Else
    If Obrot_sym = 90 Or Obrot_sym = 270 Then
        N_sym_Rect = New ceTe.DynamicPDF.PageElements.Rectangle(Sl_i, Sp_i, B_sym_Rect.Width - System.Convert.ToSingle(Form_Glowna.NUD_Sl_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value) * SettingsExporter.UnitScale, B_sym_Rect.Height - System.Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) * SettingsExporter.UnitScale, Form_Opcje.K_sum_n, Nothing, System.Convert.ToSingle(Form_Opcje.Nud_NettoLineSize.Value), Form_Opcje.NStyle)
    Else
        N_sym_Rect = New ceTe.DynamicPDF.PageElements.Rectangle(Sl_i, Sp_i, B_sym_Rect.Width - System.Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) * SettingsExporter.UnitScale, B_sym_Rect.Height - System.Convert.ToSingle(Form_Glowna.NUD_Sl_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value) * SettingsExporter.UnitScale, Form_Opcje.K_sum_n, Nothing, System.Convert.ToSingle(Form_Opcje.Nud_NettoLineSize.Value), Form_Opcje.NStyle)
    End If
End If

' Margin inset in scaled units. Assigning the Single to an Integer rounds it to a whole number;
' for example, Nud_Margines 1.7 with UnitScale 2 gives 3.4, stored as 3.
Dim czerwona_M_sym As Integer = System.Convert.ToSingle(Form_Opcje.Nud_Margines.Value) * SettingsExporter.UnitScale

' The margin box repeats the net box geometry, moved in by the margin on each side and shrunk by
' twice it; for example, net X 106 and width 180 with margin 3 give X 109 and width 174.
If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
    If Obrot_sym = 90 Or Obrot_sym = 270 Then
        M_sym_Rect = New ceTe.DynamicPDF.PageElements.Rectangle(Sl_i + czerwona_M_sym, Sp_i + czerwona_M_sym, B_sym_Rect.Width - System.Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) * SettingsExporter.UnitScale - 2 * czerwona_M_sym, B_sym_Rect.Height - System.Convert.ToSingle(Form_Glowna.NUD_Sl_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value) * SettingsExporter.UnitScale - 2 * czerwona_M_sym, Form_Opcje.K_sum_m, Nothing, System.Convert.ToSingle(Form_Opcje.Nud_MargLineSize.Value), Form_Opcje.MStyle)
    Else
        M_sym_Rect = New ceTe.DynamicPDF.PageElements.Rectangle(Sl_i + czerwona_M_sym, Sp_i + czerwona_M_sym, B_sym_Rect.Width - System.Convert.ToSingle(Form_Glowna.NUD_Sl_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value) * SettingsExporter.UnitScale - 2 * czerwona_M_sym, B_sym_Rect.Height - System.Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) * SettingsExporter.UnitScale - 2 * czerwona_M_sym, Form_Opcje.K_sum_m, Nothing, System.Convert.ToSingle(Form_Opcje.Nud_MargLineSize.Value), Form_Opcje.MStyle)
    End If
Else
    If Obrot_sym = 90 Or Obrot_sym = 270 Then
        M_sym_Rect = New ceTe.DynamicPDF.PageElements.Rectangle(Sl_i + czerwona_M_sym, Sp_i + czerwona_M_sym, B_sym_Rect.Width - System.Convert.ToSingle(Form_Glowna.NUD_Sl_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value) * SettingsExporter.UnitScale - 2 * czerwona_M_sym, B_sym_Rect.Height - System.Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) * SettingsExporter.UnitScale - 2 * czerwona_M_sym, Form_Opcje.K_sum_m, Nothing, System.Convert.ToSingle(Form_Opcje.Nud_MargLineSize.Value), Form_Opcje.MStyle)
    Else
        M_sym_Rect = New ceTe.DynamicPDF.PageElements.Rectangle(Sl_i + czerwona_M_sym, Sp_i + czerwona_M_sym, B_sym_Rect.Width - System.Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) * SettingsExporter.UnitScale - 2 * czerwona_M_sym, B_sym_Rect.Height - System.Convert.ToSingle(Form_Glowna.NUD_Sl_i.Value) * SettingsExporter.UnitScale - System.Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value) * SettingsExporter.UnitScale - 2 * czerwona_M_sym, Form_Opcje.K_sum_m, Nothing, System.Convert.ToSingle(Form_Opcje.Nud_MargLineSize.Value), Form_Opcje.MStyle)
    End If
End If

' All three outlines are built every time but are added only when their switches are on, in the
' order net, gross, margin. The margin box is used below even when it is not drawn.
If Form_Opcje.SB_RysujNettoLine.Value = True Then ImpositionState.SourcePage.Elements.Add(N_sym_Rect)
If Form_Opcje.SB_RysujBruttoLine.Value = True Then ImpositionState.SourcePage.Elements.Add(B_sym_Rect)
If Form_Opcje.SB_RysujMargLine.Value = True Then ImpositionState.SourcePage.Elements.Add(M_sym_Rect)
' PagesPerSheet is the label text and, minus one, the row in DGW_ListaPlikowI whose file name
' feeds the barcode and name frame. These extras are skipped when it is Nothing.
If ImpositionState.PagesPerSheet <> Nothing Then


    ' Picks the corner of the margin box that each rotated element pivots on: top-left at 0, the
    ' opposite corner at 180, top-right at 90 and bottom-left at 270. After rotation about that
    ' corner, the element covers the margin box again, with width and height swapped at 90 and
    ' 270.
    If Obrot_sym = 0 Then
        N_sym_x_i = 0 : N_sym_y_i = 0

    End If
    If Obrot_sym = 180 Then
        N_sym_x_i = M_sym_Rect.Width : N_sym_y_i = M_sym_Rect.Height
    End If
    If Obrot_sym = 90 Then
        N_sym_x_i = M_sym_Rect.Width : N_sym_y_i = 0
    End If
    If Obrot_sym = 270 Then
        N_sym_x_i = 0 : N_sym_y_i = M_sym_Rect.Height
    End If


    ' At 0 and 180 the label has the margin box's own size. At 90 and 270 width and height are
    ' swapped because the label is turned on its side.
    If Obrot_sym = 0 Or Obrot_sym = 180 Then
        L_symetriaO = New ceTe.DynamicPDF.PageElements.Label(ImpositionState.PagesPerSheet, M_sym_Rect.X + N_sym_x_i, M_sym_Rect.Y + N_sym_y_i, M_sym_Rect.Width, DirectCast(M_sym_Rect, ceTe.DynamicPDF.PageElements.RotatingPageElement).Height, Form_Glowna.MyFontBoldH, System.Convert.ToSingle(Form_Opcje.Nud_TekstSize.Value), ceTe.DynamicPDF.TextAlign.Center, Form_Opcje.K_sum_txt)
    End If



    If Obrot_sym = 90 Or Obrot_sym = 270 Then
        L_symetriaO = New ceTe.DynamicPDF.PageElements.Label(ImpositionState.PagesPerSheet, M_sym_Rect.X + N_sym_x_i, M_sym_Rect.Y + N_sym_y_i, M_sym_Rect.Height, M_sym_Rect.Width, Form_Glowna.MyFontBoldH, System.Convert.ToSingle(Form_Opcje.Nud_TekstSize.Value), ceTe.DynamicPDF.TextAlign.Center, Form_Opcje.K_sum_txt)
    End If

    ' The number is drawn centred both ways, with an outline in K_sum_cnt at the
    ' Nud_KonturLineSize width.
    L_symetriaO.TextOutlineColor = Form_Opcje.K_sum_cnt
    L_symetriaO.TextOutlineWidth = System.Convert.ToSingle(Form_Opcje.Nud_KonturLineSize.Value)

    L_symetriaO.VAlign = ceTe.DynamicPDF.VAlign.Center

    ' NUD_PolozenieNumeru moves the label along its own downward direction: +Y at 0, -Y at 180, -X
    ' at 90 and +X at 270, matching the pivot corners chosen above. The shift is applied before
    ' Angle is set.
    If Obrot_sym = 0 Then
        L_symetriaO.Y += System.Convert.ToSingle(Form_Opcje.NUD_PolozenieNumeru.Value) * SettingsExporter.UnitScale

    End If
    If Obrot_sym = 180 Then
        L_symetriaO.Y -= System.Convert.ToSingle(Form_Opcje.NUD_PolozenieNumeru.Value) * SettingsExporter.UnitScale

    End If
    If Obrot_sym = 90 Then
        L_symetriaO.X -= System.Convert.ToSingle(Form_Opcje.NUD_PolozenieNumeru.Value) * SettingsExporter.UnitScale

    End If
    If Obrot_sym = 270 Then
        L_symetriaO.X += System.Convert.ToSingle(Form_Opcje.NUD_PolozenieNumeru.Value) * SettingsExporter.UnitScale

    End If

    L_symetriaO.Angle = Obrot_sym


    ' The label is added only with SB_RysujNr on, but the barcode and frame below still use its
    ' size.
    If Form_Opcje.SB_RysujNr.Value = True Then ImpositionState.SourcePage.Elements.Add(L_symetriaO)

    If Form_Opcje.SB_RysujKod.Value = True Then
        ' The barcode encodes the file name without extension from column 2 of the PagesPerSheet
        ' row. It starts at the anchor with bar height 48 and X-dimension 0.75, and its position
        ' is recomputed below.
        Dim barK_sym As Code128 = New Code128(IO.Path.GetFileNameWithoutExtension(Form_Glowna.DGW_ListaPlikowI.Item(2, ImpositionState.PagesPerSheet - 1).Value.ToString), _pageAnchorX, _pageAnchorY, 48, 0.75!)
        barK_sym.Color = DefaultTextColor
        barK_sym.Font = Form_Glowna.MyFontNormalH
        barK_sym.FontSize = 10
        barK_sym.TextColor = DefaultTextColor

        ' B_sym_TK and, further down, B_sym_TK_PN_N refer to this same Code128 object, so every
        ' change made through them moves the one barcode.
        Dim B_sym_TK = barK_sym
        ' Centring offsets in the rotated frame are half the label size minus half the symbol
        ' size, with signs and axes following the rotation; for example, at 0 a label 172 wide and
        ' a symbol 100 wide give B_sym_x_i 36. M_sym puts the white box 6 scaled units before the
        ' bars along the text and 1 unit outside them across it.
        If Obrot_sym = 0 Then
            B_sym_x_i = L_symetriaO.Width / 2 - B_sym_TK.GetSymbolWidth / 2
            B_sym_y_i = L_symetriaO.Height / 2 - B_sym_TK.Height / 2
            M_sym_x_i = -6 * SettingsExporter.UnitScale
            M_sym_y_i = -1 * SettingsExporter.UnitScale
        End If
        If Obrot_sym = 180 Then
            B_sym_x_i = -(L_symetriaO.Width / 2) + B_sym_TK.GetSymbolWidth / 2
            B_sym_y_i = -(L_symetriaO.Height / 2) + B_sym_TK.Height / 2
            M_sym_x_i = 6 * SettingsExporter.UnitScale
            M_sym_y_i = 1 * SettingsExporter.UnitScale
        End If
        If Obrot_sym = 90 Then
            B_sym_x_i = -(L_symetriaO.Height / 2) + B_sym_TK.Height / 2
            B_sym_y_i = L_symetriaO.Width / 2 - B_sym_TK.GetSymbolWidth / 2
            M_sym_x_i = 1 * SettingsExporter.UnitScale
            M_sym_y_i = -6 * SettingsExporter.UnitScale
        End If
        If Obrot_sym = 270 Then
            B_sym_x_i = L_symetriaO.Height / 2 - B_sym_TK.Height / 2
            B_sym_y_i = -(L_symetriaO.Width / 2) + B_sym_TK.GetSymbolWidth / 2
            M_sym_x_i = -1 * SettingsExporter.UnitScale
            M_sym_y_i = 6 * SettingsExporter.UnitScale
        End If

        ' The barcode corner is the margin box corner plus the pivot offset plus the centring
        ' offset.
        B_sym_TK.X = M_sym_Rect.X + N_sym_x_i + B_sym_x_i
        B_sym_TK.Y = M_sym_Rect.Y + N_sym_y_i + B_sym_y_i


        ' NUD_PolozenieKodu shifts the barcode along the label's downward direction, as
        ' NUD_PolozenieNumeru did for the number. Because this variable aliases B_sym_TK, the
        ' white box built next picks up the shift.
        Dim B_sym_TK_PN_N As BarCoding.Code128
        If Obrot_sym = 0 Then
            B_sym_TK_PN_N = B_sym_TK
            B_sym_TK_PN_N.Y += System.Convert.ToSingle(Form_Opcje.NUD_PolozenieKodu.Value) * SettingsExporter.UnitScale

        End If
        If Obrot_sym = 180 Then
            B_sym_TK_PN_N = B_sym_TK
            B_sym_TK_PN_N.Y -= System.Convert.ToSingle(Form_Opcje.NUD_PolozenieKodu.Value) * SettingsExporter.UnitScale

        End If
        If Obrot_sym = 90 Then
            B_sym_TK_PN_N = B_sym_TK
            B_sym_TK_PN_N.X -= System.Convert.ToSingle(Form_Opcje.NUD_PolozenieKodu.Value) * SettingsExporter.UnitScale

        End If
        If Obrot_sym = 270 Then
            B_sym_TK_PN_N = B_sym_TK
            B_sym_TK_PN_N.X += System.Convert.ToSingle(Form_Opcje.NUD_PolozenieKodu.Value) * SettingsExporter.UnitScale

        End If

        ' The white box spans the symbol width plus 12 scaled units (6 on each side) and the
        ' 48-high bars plus 2 scaled units. It is rotated by the same angle as the barcode.
        Dim M_sym_TK_O As Rectangle = New Rectangle(B_sym_TK.X + M_sym_x_i, B_sym_TK.Y + M_sym_y_i, B_sym_TK.GetSymbolWidth + 12 * SettingsExporter.UnitScale, 48 + 2 * SettingsExporter.UnitScale, 0, cmykWhite)
        M_sym_TK_O.Angle = Obrot_sym


        Dim M_sym_TK = M_sym_TK_O


        B_sym_TK.Angle = Obrot_sym
        ' The white box is added before the barcode, so the bars follow it in the page's element
        ' list.
        ImpositionState.SourcePage.Elements.Add(M_sym_TK)
        ImpositionState.SourcePage.Elements.Add(B_sym_TK)
    End If


    ' The name frame nests two tables. An inner one-cell table with border width 1 holds the file
    ' name, the column 1 value and slashes; an outer borderless table at the pivot corner holds it
    ' in a single row.
    If Form_Opcje.SB_RysujRamkeZNazwa.Value = True Then
        Dim Tabelka_nazwa As Table2 = New Table2(0, 0, 0, 0)
        Tabelka_nazwa.Border.Width = 1
        ' The inner column runs along the text: the margin width at 0 and 180, the margin height
        ' at 90 and 270.
        If Obrot_sym = 0 Or Obrot_sym = 180 Then Tabelka_nazwa.Columns.Add(M_sym_Rect.Width)
        If Obrot_sym = 90 Or Obrot_sym = 270 Then Tabelka_nazwa.Columns.Add(M_sym_Rect.Height)


        ' The row uses Helvetica 12 with Black and White colour arguments. Padding 2 and no cell
        ' border leave only the table's own border around the text.
        With Tabelka_nazwa.Rows.Add(Nothing, ceTe.DynamicPDF.Font.Helvetica, 12, ceTe.DynamicPDF.Grayscale.Black, ceTe.DynamicPDF.Grayscale.White)
            .CellDefault.Align = ceTe.DynamicPDF.TextAlign.Center
            .CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Center
            .CellDefault.Padding = 2
            .CellDefault.Border.Width = 0
            .CellDefault.Border.LineStyle = ceTe.DynamicPDF.LineStyle.None
            .Cells.Add(IO.Path.GetFileNameWithoutExtension(Form_Glowna.DGW_ListaPlikowI.Item(2, ImpositionState.PagesPerSheet - 1).Value.ToString) & " / " & Form_Glowna.DGW_ListaPlikowI.Item(1, ImpositionState.PagesPerSheet - 1).Value.ToString & " / ")
        End With

        Dim Tabelka_nazwaO As Table2 = Nothing
        ' The outer table has the margin box's size, swapped at 90 and 270, so that after rotation
        ' about the pivot corner it covers the box.
        If Obrot_sym = 0 Or Obrot_sym = 180 Then Tabelka_nazwaO = New Table2(M_sym_Rect.X + N_sym_x_i, M_sym_Rect.Y + N_sym_y_i, M_sym_Rect.Width, (M_sym_Rect.Height))
        If Obrot_sym = 90 Or Obrot_sym = 270 Then Tabelka_nazwaO = New Table2(M_sym_Rect.X + N_sym_x_i, M_sym_Rect.Y + N_sym_y_i, (M_sym_Rect.Height), M_sym_Rect.Width)

        Tabelka_nazwaO.Border.Width = 0
        If Obrot_sym = 0 Or Obrot_sym = 180 Then Tabelka_nazwaO.Columns.Add(M_sym_Rect.Width)
        If Obrot_sym = 90 Or Obrot_sym = 270 Then Tabelka_nazwaO.Columns.Add(M_sym_Rect.Height)

        ' Tabelka_nazwa1 is the same object as Tabelka_nazwaO. The NUD_PolozenieRamki shift moves
        ' it along the label's downward direction, like the number and the barcode.
        Dim Tabelka_nazwa1 = Tabelka_nazwaO


        If Obrot_sym = 0 Then
            Tabelka_nazwa1.Y += System.Convert.ToSingle(Form_Opcje.NUD_PolozenieRamki.Value) * SettingsExporter.UnitScale
        End If
        If Obrot_sym = 180 Then
            Tabelka_nazwa1.Y -= System.Convert.ToSingle(Form_Opcje.NUD_PolozenieRamki.Value) * SettingsExporter.UnitScale
        End If
        If Obrot_sym = 90 Then
            Tabelka_nazwa1.X -= System.Convert.ToSingle(Form_Opcje.NUD_PolozenieRamki.Value) * SettingsExporter.UnitScale
        End If
        If Obrot_sym = 270 Then
            Tabelka_nazwa1.X += System.Convert.ToSingle(Form_Opcje.NUD_PolozenieRamki.Value) * SettingsExporter.UnitScale
        End If

        ' The single outer row is as tall as the margin box measured across the text, and its cell
        ' centres the inner table vertically.
        If Obrot_sym = 0 Or Obrot_sym = 180 Then
            With Tabelka_nazwa1.Rows.Add(M_sym_Rect.Height)
                .CellDefault.Align = ceTe.DynamicPDF.TextAlign.Left
                .CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Center
                .CellDefault.Padding = 0
                .CellDefault.Border.Width = 0
                .CellDefault.Border.LineStyle = ceTe.DynamicPDF.LineStyle.None
                .Cells.Add(Tabelka_nazwa)
            End With
        End If
        If Obrot_sym = 90 Or Obrot_sym = 270 Then
            With Tabelka_nazwa1.Rows.Add(M_sym_Rect.Width)
                .CellDefault.Align = ceTe.DynamicPDF.TextAlign.Left
                .CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Center
                .CellDefault.Padding = 0
                .CellDefault.Border.Width = 0
                .CellDefault.Border.LineStyle = ceTe.DynamicPDF.LineStyle.None
                .Cells.Add(Tabelka_nazwa)
            End With
        End If
        ' Rotation is set last, after the shift and the row. The frame is added whatever the
        ' SB_RysujNr and SB_RysujKod switches say.
        DirectCast(Tabelka_nazwa1, ceTe.DynamicPDF.PageElements.RotatingPageElement).Angle = Obrot_sym
        ImpositionState.SourcePage.Elements.Add(Tabelka_nazwa1)
    End If
End If


End Sub
End Class
End Namespace
