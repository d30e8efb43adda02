' Draws the guide rectangles, page number, barcode and file-name frame for one imposed page cell
' onto ImpositionState.SourcePage, rotated by Obrot_sym. The outer rectangle RectP comes from the
' guide offsets at _cellOriginX/_cellOriginY. RectN is RectP inset by the four bleed values from
' Form_Glowna, and RectM is RectN inset by the margin, so they must be built in that order. The
' number label, barcode and frame are all anchored to a corner of RectM chosen by the rotation.
' The barcode is sized from the label, so the label is always created first, even when it is not
' drawn.
Imports App.Geometry
Imports SettingsExport
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.PageElements.BarCoding

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

#Region "NarysujSymulacje - Sumowanie Marginesów"
    ''' <summary>
    ''' Obrot_sym must be 0, 90, 180 or 270. Any other value leaves RectP as Nothing, and
    ''' RectP.Width then fails when RectN is built.
    ''' </summary>
    Public Sub NarysujSymulacje_summaryM(Obrot_sym As Integer)
        ' Lbl_f/Lbl_g pick the corner of RectM used as the rotation origin; Lbl_X..Lbl_H position
        ' the barcode and its white backing rectangle relative to that corner.
        Dim Lbl_f As Single = 0.0!
        Dim Lbl_g As Single = 0.0!
        Dim Lbl_X As Single = 0.0!
        Dim Lbl_Y As Single = 0.0!
        Dim Lbl_W As Single = 0.0!
        Dim Lbl_H As Single = 0.0!

        Dim RectP As Rectangle = Nothing            ' Rectangle - granice strony
        Dim RectN As Rectangle                      ' Rectangle - pomniejszony o spady
        Dim RectM As Rectangle                      ' Rectangle - pomniejszony o spady i margines
        Dim Nr As Label = Nothing                   ' Numer strony

        'ustawiam prostokąty dla stron
        If (Obrot_sym = 0) Or (Obrot_sym = 180) Then
            ' Upright or upside-down cells use GuideOffsetG as width and GuideOffsetH as height,
            ' both converted by UnitScale.
            RectP = New Rectangle(_cellOriginX, _cellOriginY, ImpositionState.GuideOffsetG * SettingsExporter.UnitScale, ImpositionState.GuideOffsetH * SettingsExporter.UnitScale, Form_Opcje.K_sum_b, Nothing, CType(Form_Opcje.Nud_BruttoLineSize.Value, Single), Form_Opcje.BStyle)
        End If

        If (Obrot_sym = 90) Or (Obrot_sym = 270) Then
            ' Quarter-turn cells swap the two offsets, so RectP is the same cell lying on its
            ' side.
            RectP = New Rectangle(_cellOriginX, _cellOriginY, ImpositionState.GuideOffsetH * SettingsExporter.UnitScale, ImpositionState.GuideOffsetG * SettingsExporter.UnitScale, Form_Opcje.K_sum_b, Nothing, CType(Form_Opcje.Nud_BruttoLineSize.Value, Single), Form_Opcje.BStyle)
        End If

        ' ustawiam umiejscowienie numeru strony
        Dim Lbl0_x = 0.0!       'przesuniecia numeru -x
        ' Lbl0_x/Lbl0_y become the top-left of RectN: the cell origin plus the bleed on the side
        ' that ends up left and on top after rotation.
        Dim Lbl0_y = 0.0!       'przesuniecia numeru -y

        ' The parity of PagesPerSheet mirrors the side bleeds. For example, at 0° with Sz=3, Sw=5
        ' and UnitScale=1, an even count gives x = origin+3 and an odd count gives x = origin+5.
        If ImpositionState.PagesPerSheet Mod 2 = 0 Then
            If Obrot_sym = 0 Then
                Lbl0_x = _cellOriginX + CType(Form_Glowna.NUD_Sz_m.Value, Single) * SettingsExporter.UnitScale
                Lbl0_y = _cellOriginY + CType(Form_Glowna.NUD_Sg_m.Value, Single) * SettingsExporter.UnitScale
            End If
            If Obrot_sym = 180 Then
                Lbl0_x = _cellOriginX + CType(Form_Glowna.NUD_Sw_m.Value, Single) * SettingsExporter.UnitScale
                Lbl0_y = _cellOriginY + CType(Form_Glowna.NUD_Sd_m.Value, Single) * SettingsExporter.UnitScale
            End If
            If Obrot_sym = 90 Then
                Lbl0_x = _cellOriginX + CType(Form_Glowna.NUD_Sd_m.Value, Single) * SettingsExporter.UnitScale
                Lbl0_y = _cellOriginY + CType(Form_Glowna.NUD_Sz_m.Value, Single) * SettingsExporter.UnitScale
            End If
            If Obrot_sym = 270 Then
                Lbl0_x = _cellOriginX + CType(Form_Glowna.NUD_Sg_m.Value, Single) * SettingsExporter.UnitScale
                Lbl0_y = _cellOriginY + CType(Form_Glowna.NUD_Sw_m.Value, Single) * SettingsExporter.UnitScale
            End If
        Else
            If Obrot_sym = 0 Then
                Lbl0_x = _cellOriginX + CType(Form_Glowna.NUD_Sw_m.Value, Single) * SettingsExporter.UnitScale
                Lbl0_y = _cellOriginY + CType(Form_Glowna.NUD_Sg_m.Value, Single) * SettingsExporter.UnitScale
            End If
            If Obrot_sym = 180 Then
                Lbl0_x = _cellOriginX + CType(Form_Glowna.NUD_Sz_m.Value, Single) * SettingsExporter.UnitScale
                Lbl0_y = _cellOriginY + CType(Form_Glowna.NUD_Sd_m.Value, Single) * SettingsExporter.UnitScale
            End If
            If Obrot_sym = 90 Then
                Lbl0_x = _cellOriginX + CType(Form_Glowna.NUD_Sd_m.Value, Single) * SettingsExporter.UnitScale
                Lbl0_y = _cellOriginY + CType(Form_Glowna.NUD_Sw_m.Value, Single) * SettingsExporter.UnitScale
            End If
            If Obrot_sym = 270 Then
                Lbl0_x = _cellOriginX + CType(Form_Glowna.NUD_Sg_m.Value, Single) * SettingsExporter.UnitScale
                Lbl0_y = _cellOriginY + CType(Form_Glowna.NUD_Sz_m.Value, Single) * SettingsExporter.UnitScale
            End If
        End If
        'ustawiam na stronie prostokąt Nettu ze spadami
        If (Obrot_sym = 90) Or (Obrot_sym = 270) Then
            ' Quarter-turn widths subtract Sg and Sd, and heights subtract Sw and Sz, matching the
            ' swapped RectP. For example, with RectP.Width 100, Sg 4, Sd 6 and UnitScale 1, the
            ' width is 90.
            RectN = New Rectangle(Lbl0_x, Lbl0_y, RectP.Width - CType(Form_Glowna.NUD_Sg_m.Value, Single) * SettingsExporter.UnitScale - CType(Form_Glowna.NUD_Sd_m.Value, Single) * SettingsExporter.UnitScale, RectP.Height - CType(Form_Glowna.NUD_Sw_m.Value, Single) * SettingsExporter.UnitScale - CType(Form_Glowna.NUD_Sz_m.Value, Single) * SettingsExporter.UnitScale, Form_Opcje.K_sum_n, Nothing, CType(Form_Opcje.Nud_NettoLineSize.Value, Single), Form_Opcje.NStyle)
        Else
            ' Upright widths subtract Sw and Sz, and heights subtract Sg and Sd. For example, with
            ' RectP.Width 100, Sw 5, Sz 3 and UnitScale 1, the width is 92.
            RectN = New Rectangle(Lbl0_x, Lbl0_y, RectP.Width - CType(Form_Glowna.NUD_Sw_m.Value, Single) * SettingsExporter.UnitScale - CType(Form_Glowna.NUD_Sz_m.Value, Single) * SettingsExporter.UnitScale, RectP.Height - CType(Form_Glowna.NUD_Sg_m.Value, Single) * SettingsExporter.UnitScale - CType(Form_Glowna.NUD_Sd_m.Value, Single) * SettingsExporter.UnitScale, Form_Opcje.K_sum_n, Nothing, CType(Form_Opcje.Nud_NettoLineSize.Value, Single), Form_Opcje.NStyle)
        End If

        'ustawiam na stronie prostokąt marginesów ze spadami
        Dim RS_Margines As Integer = CType(CType(Form_Opcje.Nud_Margines.Value, Single) * SettingsExporter.UnitScale, Integer)
        ' The margin is converted to Integer, which rounds, and is removed on all four sides. For
        ' example, RectN 92×120 with RS_Margines 7 gives RectM 78×106, offset by 7 from RectN's
        ' corner.
        RectM = New Rectangle(Lbl0_x + RS_Margines, Lbl0_y + RS_Margines, RectN.Width - 2 * RS_Margines, RectN.Height - 2 * RS_Margines, Form_Opcje.K_sum_m, Nothing, CType(Form_Opcje.Nud_MargLineSize.Value, Single), Form_Opcje.MStyle)

        ' Adding in the order P, N, M means later rectangles are painted over earlier ones where
        ' their lines meet.
        If Form_Opcje.SB_RysujBruttoLine.Value = True Then ImpositionState.SourcePage.Elements.Add(RectP)
        If Form_Opcje.SB_RysujNettoLine.Value = True Then ImpositionState.SourcePage.Elements.Add(RectN)
        If Form_Opcje.SB_RysujMargLine.Value = True Then ImpositionState.SourcePage.Elements.Add(RectM)
        ' ' OPCJA RYSOWANIA NUMERU  - Zależnie od kierunku rysowania opcje rysowania numeru sie różnią
        '***************************************************************
        If ImpositionState.PagesPerSheet <> 0 Then
            ' At 0° the anchor is RectM's top-left, at 180° its bottom-right, at 90° its
            ' top-right, and at 270° its bottom-left. Rotating about that point keeps the element
            ' over RectM.
            If Obrot_sym = 0 Then
                Lbl_f = 0.0!
                Lbl_g = 0.0!
            End If
            If Obrot_sym = 180 Then
                Lbl_f = RectM.Width
                Lbl_g = RectM.Height
            End If
            If Obrot_sym = 90 Then
                Lbl_f = RectM.Width
                Lbl_g = 0.0!
            End If
            If Obrot_sym = 270 Then
                Lbl_f = 0.0!
                Lbl_g = RectM.Height
            End If

            If (Obrot_sym = 0) Or (Obrot_sym = 180) Then
                ' The label's text is PagesPerSheet itself, and its box has RectM's size, so
                ' center alignment puts the number in the middle of the margin area.
                Nr = New Label(CStr(ImpositionState.PagesPerSheet), RectM.X + Lbl_f, RectM.Y + Lbl_g, RectM.Width, RectM.Height, Form_Glowna.MyFontBoldH, CType(Form_Opcje.Nud_TekstSize.Value, Single), TextAlign.Center, Form_Opcje.K_sum_txt)
            End If
            If (Obrot_sym = 90) Or (Obrot_sym = 270) Then
                ' Width and height are swapped so that the box, once turned a quarter, again
                ' covers RectM.
                Nr = New Label(CStr(ImpositionState.PagesPerSheet), RectM.X + Lbl_f, RectM.Y + Lbl_g, RectM.Height, RectM.Width, Form_Glowna.MyFontBoldH, CType(Form_Opcje.Nud_TekstSize.Value, Single), TextAlign.Center, Form_Opcje.K_sum_txt)
            End If
            ' The outline colour and width give the number a contour, separate from its fill
            ' colour K_sum_txt.
            Nr.TextOutlineColor = Form_Opcje.K_sum_cnt
            Nr.TextOutlineWidth = CType(Form_Opcje.Nud_KonturLineSize.Value, Single)
            Nr.VAlign = VAlign.Center

            ' NUD_PolozenieNumeru moves the label along the rotated vertical: +Y at 0°, −Y at
            ' 180°, −X at 90° and +X at 270°. A positive value therefore always shifts it downward
            ' in reading direction.
            If Obrot_sym = 0 Then
                Nr.Y += CType(Form_Opcje.NUD_PolozenieNumeru.Value, Single) * SettingsExporter.UnitScale
            End If
            If Obrot_sym = 180 Then
                Nr.Y -= CType(Form_Opcje.NUD_PolozenieNumeru.Value, Single) * SettingsExporter.UnitScale
            End If
            If Obrot_sym = 90 Then
                Nr.X -= CType(Form_Opcje.NUD_PolozenieNumeru.Value, Single) * SettingsExporter.UnitScale
            End If
            If Obrot_sym = 270 Then
                Nr.X += CType(Form_Opcje.NUD_PolozenieNumeru.Value, Single) * SettingsExporter.UnitScale
            End If
            ' The angle is set after all shifts, so X/Y stay the rotation origin.
            Nr.Angle = Obrot_sym

            ' The label exists even when SB_RysujNr is off, because the barcode below reads
            ' Nr.Width and Nr.Height.
            If Form_Opcje.SB_RysujNr.Value = True Then ImpositionState.SourcePage.Elements.Add(Nr)
            '************************************************************
            'OPCJA RYSOWANIA KODU KRESKOWEGO I PRZEDROSTKA - Zależnie od kierunku rysowania opcje rysowania kodu się różnia
            '***************************************************************
            If Form_Opcje.SB_RysujKod.Value = True Then
                ' The barcode encodes the extension-less file name from column 2, row
                ' PagesPerSheet−1, of DGW_ListaPlikowM, so that row must exist. It is 48 units
                ' high with 0.75 bar width, and its starting X/Y are replaced below.
                Dim Kod As New Code128(System.IO.Path.GetFileNameWithoutExtension(Form_Glowna.DGW_ListaPlikowM(2, ImpositionState.PagesPerSheet - 1).Value.ToString()), _pageAnchorX, _pageAnchorY, 48.0!, 0.75!) With {
                    .Color = DefaultTextColor,
                    .Font = Form_Glowna.MyFontNormalH,
                    .FontSize = 10.0!,
                    .TextColor = DefaultTextColor
                }

                ' Lbl_X/Lbl_Y center the symbol inside the label box in reading direction. For
                ' example, Nr.Width 200 and a symbol width of 80 give Lbl_X 60. Lbl_W/Lbl_H move
                ' the backing rectangle 6 units back horizontally and 1 unit vertically in the
                ' rotated frame.
                If Obrot_sym = 0 Then
                    Lbl_X = Nr.Width / 2 - Kod.GetSymbolWidth() / 2
                    Lbl_Y = Nr.Height / 2 - Kod.Height / 2
                    Lbl_W = -(6 * SettingsExporter.UnitScale)
                    Lbl_H = -(1 * SettingsExporter.UnitScale)
                End If
                ' At 180° the same centering offsets are negated, because the anchor is the
                ' opposite corner.
                If Obrot_sym = 180 Then
                    Lbl_X = -(Nr.Width / 2) + Kod.GetSymbolWidth() / 2
                    Lbl_Y = -(Nr.Height / 2) + Kod.Height / 2
                    Lbl_W = 6 * SettingsExporter.UnitScale
                    Lbl_H = 1 * SettingsExporter.UnitScale
                End If
                ' For quarter turns the symbol's width runs along Y and its height along X, so the
                ' roles of Nr.Width and Nr.Height swap.
                If Obrot_sym = 90 Then
                    Lbl_X = -(Nr.Height / 2) + Kod.Height / 2
                    Lbl_Y = Nr.Width / 2 - Kod.GetSymbolWidth() / 2
                    Lbl_W = 1 * SettingsExporter.UnitScale
                    Lbl_H = -(6 * SettingsExporter.UnitScale)
                End If
                If Obrot_sym = 270 Then
                    Lbl_X = Nr.Height / 2 - Kod.Height / 2
                    Lbl_Y = -(Nr.Width / 2) + Kod.GetSymbolWidth() / 2
                    Lbl_W = -(1 * SettingsExporter.UnitScale)
                    Lbl_H = 6 * SettingsExporter.UnitScale
                End If
                ' The final position is RectM's corner, plus the rotation anchor offset, plus the
                ' centering offset.
                Kod.X = RectM.X + Lbl_f + Lbl_X
                Kod.Y = RectM.Y + Lbl_g + Lbl_Y

                Dim RectKod As Rectangle
                ' NUD_PolozenieKodu follows the same sign pattern as the number shift, moving the
                ' barcode downward in reading direction.
                If Obrot_sym = 0 Then
                    Kod.Y += CType(Form_Opcje.NUD_PolozenieKodu.Value, Single) * SettingsExporter.UnitScale
                End If
                If Obrot_sym = 180 Then
                    Kod.Y -= CType(Form_Opcje.NUD_PolozenieKodu.Value, Single) * SettingsExporter.UnitScale
                End If
                If Obrot_sym = 90 Then
                    Kod.X -= CType(Form_Opcje.NUD_PolozenieKodu.Value, Single) * SettingsExporter.UnitScale
                End If
                If Obrot_sym = 270 Then
                    Kod.X += CType(Form_Opcje.NUD_PolozenieKodu.Value, Single) * SettingsExporter.UnitScale
                End If
                ' The white rectangle is 12 units wider and 2 units taller than the 48-high
                ' symbol. With Lbl_W/Lbl_H it overhangs 6 units on each side and 1 unit above and
                ' below, with no border.
                RectKod = New Rectangle(Kod.X + Lbl_W, Kod.Y + Lbl_H, Kod.GetSymbolWidth() + 12 * SettingsExporter.UnitScale, 48.0! + 2 * SettingsExporter.UnitScale, 0.0!, cmykWhite) With {
                    .Angle = Obrot_sym
                }
                Kod.Angle = Obrot_sym
                ' The backing rectangle is added before the barcode so that it lies underneath and
                ' blanks the guide lines behind the bars.
                ImpositionState.SourcePage.Elements.Add(RectKod)
                ImpositionState.SourcePage.Elements.Add(Kod)
            End If

            ' The frame is an inner bordered table holding the name text, placed inside an outer
            ' borderless table that spans RectM.
            If Form_Opcje.SB_RysujRamkeZNazwa.Value = True Then
                Dim TabNazwa As New Table2(0.0!, 0.0!, 0.0!, 0.0!)
                TabNazwa.Border.Width = 1.0!
                ' The single column spans RectM's width in reading direction, which is its height
                ' for quarter turns.
                If (Obrot_sym = 0) Or (Obrot_sym = 180) Then
                    TabNazwa.Columns.Add(RectM.Width)
                End If
                If (Obrot_sym = 90) Or (Obrot_sym = 270) Then
                    TabNazwa.Columns.Add(RectM.Height)
                End If
                Dim WierszNazwa As Row2 = TabNazwa.Rows.Add(0.0!, ceTe.DynamicPDF.Font.Helvetica, 12.0!, Grayscale.Black, Grayscale.White)
                WierszNazwa.CellDefault.Align = TextAlign.Center
                WierszNazwa.CellDefault.VAlign = VAlign.Center
                WierszNazwa.CellDefault.Padding = 2.0!
                WierszNazwa.CellDefault.Border.Width = 0.0!
                WierszNazwa.CellDefault.Border.LineStyle = LineStyle.None
                ' The text joins the extension-less file name, a looked-up string, column 1 of the
                ' same grid row, and another looked-up string.
                WierszNazwa.Cells.Add(System.IO.Path.GetFileNameWithoutExtension(Form_Glowna.DGW_ListaPlikowM(2, ImpositionState.PagesPerSheet - 1).Value.ToString()) & StringTable.StringTable.LookupString(43368) & Form_Glowna.DGW_ListaPlikowM(1, ImpositionState.PagesPerSheet - 1).Value.ToString() & StringTable.StringTable.LookupString(39978))

                ' The outer table takes the same anchor point and swapped size rules as the number
                ' label, so it covers RectM after rotation.
                Dim TabRamka As Table2 = Nothing
                If (Obrot_sym = 0) Or (Obrot_sym = 180) Then
                    TabRamka = New Table2(RectM.X + Lbl_f, RectM.Y + Lbl_g, RectM.Width, RectM.Height)
                End If
                If (Obrot_sym = 90) Or (Obrot_sym = 270) Then
                    TabRamka = New Table2(RectM.X + Lbl_f, RectM.Y + Lbl_g, RectM.Height, RectM.Width)
                End If
                ' The outer table has no border; only TabNazwa's 1-unit border shows.
                TabRamka.Border.Width = 0.0!
                If (Obrot_sym = 0) Or (Obrot_sym = 180) Then
                    TabRamka.Columns.Add(RectM.Width)
                End If
                If (Obrot_sym = 90) Or (Obrot_sym = 270) Then
                    TabRamka.Columns.Add(RectM.Height)
                End If

                ' NUD_PolozenieRamki shifts the frame with the same sign pattern as the number and
                ' barcode.
                If Obrot_sym = 0 Then
                    TabRamka.Y += CType(Form_Opcje.NUD_PolozenieRamki.Value, Single) * SettingsExporter.UnitScale
                End If
                If Obrot_sym = 180 Then
                    TabRamka.Y -= CType(Form_Opcje.NUD_PolozenieRamki.Value, Single) * SettingsExporter.UnitScale
                End If
                If Obrot_sym = 90 Then
                    TabRamka.X -= CType(Form_Opcje.NUD_PolozenieRamki.Value, Single) * SettingsExporter.UnitScale
                End If
                If Obrot_sym = 270 Then
                    TabRamka.X += CType(Form_Opcje.NUD_PolozenieRamki.Value, Single) * SettingsExporter.UnitScale
                End If

                If (Obrot_sym = 0) Or (Obrot_sym = 180) Then
                    ' A single row as tall as RectM, with vertical centering, places the name box
                    ' in the middle of the margin area.
                    Dim WierszRamka As Row2 = TabRamka.Rows.Add(RectM.Height, Nothing, Nothing, Nothing, Nothing)
                    WierszRamka.CellDefault.Align = TextAlign.Right
                    WierszRamka.CellDefault.VAlign = VAlign.Center
                    WierszRamka.CellDefault.Padding = 0.0!
                    WierszRamka.CellDefault.Border.Width = 0.0!
                    WierszRamka.CellDefault.Border.LineStyle = LineStyle.None
                    WierszRamka.Cells.Add(TabNazwa)
                End If
                If (Obrot_sym = 90) Or (Obrot_sym = 270) Then
                    ' For quarter turns the row height is RectM.Width, because the table's own
                    ' axes are turned.
                    Dim WierszRamka As Row2 = TabRamka.Rows.Add(RectM.Width, Nothing, Nothing, Nothing, Nothing)
                    WierszRamka.CellDefault.Align = TextAlign.Right
                    WierszRamka.CellDefault.VAlign = VAlign.Center
                    WierszRamka.CellDefault.Padding = 0.0!
                    WierszRamka.CellDefault.Border.Width = 0.0!
                    WierszRamka.CellDefault.Border.LineStyle = LineStyle.None
                    WierszRamka.Cells.Add(TabNazwa)
                End If
                ' Rotating the outer table turns the nested name table with it, about the chosen
                ' corner of RectM.
                TabRamka.Angle = Obrot_sym
                ImpositionState.SourcePage.Elements.Add(TabRamka)
            End If
        End If
    End Sub
#End Region

End Class
End Namespace
