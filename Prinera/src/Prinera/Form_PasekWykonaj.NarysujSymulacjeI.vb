' Builds the preview of one imposition cell on a PDF page by appending rectangles, labels, paths
' and groups to ImpositionState.SourcePage.Elements. Layout comes from SettingsExporter (offsets,
' widths, heights, UnitScale), the shared ImpositionState grids, the My.Settings margins and
' controls on Form_Glowna. Without an ImportedPageArea the cell becomes a coloured block placed
' from the column and row offsets. With one, a frame at _pageAnchorX/_pageAnchorY is turned by the
' requested angle, and an inset trim rectangle, a group of orientation marks and a centred label
' are laid over it. Either path can pass the drawn label's box to the four bleed-simulation
' methods, and unless true preview is checked, bars showing trim sizes are added along locked
' outer columns and rows. Before a call with a page area, callers must set the anchor, the *_prev
' inset fields and the NUD_*_i_Value fields; every call appends to _pageDescription.
Imports System.IO
Imports System.Math
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF.PageElements
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws the preview of one sheet cell at column kolumna, row wiersz on side Strona_arkusza.
    ''' Indices are 1-based: column 1 and PlateColumnsCount, and row 1 and PlateRowCount, are treated
    ''' as the sheet edges. With ipa Nothing the cell is a coloured block with a centred
    ''' description. Otherwise a frame sized to ipa is drawn, turned by Obrot_sym, with trim area,
    ''' orientation marks and description. Everything is appended to
    ''' ImpositionState.SourcePage.Elements, and later additions paint over earlier ones.
    ''' </summary>
    Sub NarysujSymulacjeI(ByVal ipa As ImportedPageArea, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal Obrot_sym As Integer, ByVal Strona_arkusza As Integer)

        ' Shift added to an element's origin for a given angle so that the turned element still
        ' covers the cell. Each branch below sets it per angle, and it stays 0 for any angle a
        ' branch does not list.
        Dim roznica_x As Single = 0.0F
        Dim roznica_y As Single = 0.0F

        ' Each channel of the cell's grid colour is divided by 256, which maps 0–255 into 0 to
        ' just under 1 for RgbColor. A channel of 128 becomes 0.5, and 255 becomes about 0.996.
        Dim R As Single = ImpositionState.ColorGrid(kolumna, wiersz, Strona_arkusza).R / 256
        Dim G As Single = ImpositionState.ColorGrid(kolumna, wiersz, Strona_arkusza).G / 256
        Dim B As Single = ImpositionState.ColorGrid(kolumna, wiersz, Strona_arkusza).B / 256
        Dim KolorParametryczny As RgbColor = New RgbColor(R, G, B)

        ' The border colour is the cell colour made darker by subtracting 35 from each channel
        ' before scaling: a channel of 200 gives 165 / 256 ≈ 0.645.
        Dim R_br As Single = (ImpositionState.ColorGrid(kolumna, wiersz, Strona_arkusza).R - 35) / 256
        Dim G_br As Single = (ImpositionState.ColorGrid(kolumna, wiersz, Strona_arkusza).G - 35) / 256
        Dim B_br As Single = (ImpositionState.ColorGrid(kolumna, wiersz, Strona_arkusza).B - 35) / 256

        ' A channel below 35 would go negative after the subtraction, so it is held at 0. A colour
        ' whose every channel is 35 or less therefore yields an all-zero border, which is the case
        ' the first test of the Nothing branch looks for.
        If R_br < 0 Then R_br = 0.0F
        If G_br < 0 Then G_br = 0.0F
        If B_br < 0 Then B_br = 0.0F

        Dim KolorBrzeg As RgbColor = New RgbColor(R_br, G_br, B_br)

        ' Holds the cell's base rectangle in both branches. The text size, the trim rectangle's
        ' angle and the label placement are all read back from it later.
        Dim wspolrzedneI As PageElements.Rectangle = Nothing

        Dim opis As String
        ' The description joins three per-cell grids for the active sheet with two string-table
        ' separators. It is the label text in both branches.
        opis = ImpositionState.FoldMarkFlagGrid(kolumna, wiersz, ImpositionState.ActiveSheetIndex, Strona_arkusza) & _
               StringTable.StringTable.LookupString(39972) & _
               ImpositionState.CutMarkFlagGrid(kolumna, wiersz, ImpositionState.ActiveSheetIndex, Strona_arkusza) & _
               StringTable.StringTable.LookupString(112478) & _
               ImpositionState.MarkLabelGrid(kolumna, wiersz, ImpositionState.ActiveSheetIndex, Strona_arkusza)

        ' Without a page area the cell is placed from the layout grids alone. The sub-cases below
        ' differ only in colours, border width and an optional extra x:y shift.
        If ipa Is Nothing Then

            Dim modyfikator_rozmiaru_opisu As Single
            Dim ObliczenieWielkosciTekstu As PageElements.Label

            ' An all-zero border means every channel of the cell colour was 35 or less. Such a
            ' cell gets the border colour for both colour arguments and a last argument of 0,
            ' giving a solid black block. Other colours get a darker edge of width 3 around the
            ' cell colour.
            If KolorBrzeg.R = 0.0F And KolorBrzeg.G = 0.0F And KolorBrzeg.B = 0.0F Then
                ' When processing is flagged as cancelled, the cell is shifted by an extra x:y
                ' pair taken from CellLabelGrid at index 0. Otherwise the block below places it
                ' without that shift.
                If ImpositionState.IsProcessingCanceled Then

                    ' An unset entry first gets the default pair from the string table. VB string
                    ' equality treats an empty string as equal to Nothing, so an empty entry is
                    ' replaced too.
                    If ImpositionState.CellLabelGrid(kolumna, wiersz, 0) = Nothing Then
                        ImpositionState.CellLabelGrid(kolumna, wiersz, 0) = StringTable.StringTable.LookupString(112450)
                    End If

                    ' The entry must split on ':' into at least two parts, each convertible by
                    ' CSng under the current culture. The first part adds to x and the second to
                    ' y, both in sheet units before the UnitScale multiply. Fewer than two parts
                    ' make the WSP_T(1) index throw.
                    Dim WSP_T() As String = ImpositionState.CellLabelGrid(kolumna, wiersz, 0).Split(":")
                    ' The position is the grid origin plus margins and offsets, summed in sheet
                    ' units and only then multiplied by UnitScale. ColumnWidths by column gives
                    ' the width and RowHeights by row gives the height.
                    wspolrzedneI = New PageElements.Rectangle( _
                        (SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + CSng(WSP_T(0)) + My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + _gapShiftX) * SettingsExporter.UnitScale, _
                        (SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + CSng(WSP_T(1)) + My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + _gapShiftY) * SettingsExporter.UnitScale, _
                        SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, _
                        SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, _
                        KolorBrzeg, _
                        KolorBrzeg, _
                        0.0F)
                End If


                ' The two IsProcessingCanceled tests are complementary, so exactly one rectangle
                ' is built and wspolrzedneI is never left Nothing in this branch.
                If ImpositionState.IsProcessingCanceled = False Then
                    wspolrzedneI = New PageElements.Rectangle( _
                        (SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + _gapShiftX) * SettingsExporter.UnitScale, _
                        (SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + _gapShiftY) * SettingsExporter.UnitScale, _
                        SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, _
                        SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, _
                        KolorBrzeg, _
                        KolorBrzeg, _
                        0.0F)
                End If
            Else
                ' These are the same two placements as in the flat case, but the border is darker
                ' than the fill.
                If ImpositionState.IsProcessingCanceled Then

                    If ImpositionState.CellLabelGrid(kolumna, wiersz, 0) = Nothing Then
                        ImpositionState.CellLabelGrid(kolumna, wiersz, 0) = StringTable.StringTable.LookupString(112450)
                    End If

                    Dim WSP_T() As String = ImpositionState.CellLabelGrid(kolumna, wiersz, 0).Split(":")
                    wspolrzedneI = New PageElements.Rectangle( _
                        (SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + CSng(WSP_T(0)) + My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + _gapShiftX) * SettingsExporter.UnitScale, _
                        (SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + CSng(WSP_T(1)) + My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + _gapShiftY) * SettingsExporter.UnitScale, _
                        SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, _
                        SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, _
                        KolorBrzeg, _
                        KolorParametryczny, _
                        3.0F)
                End If


                ' As in the flat case, the uncancelled placement leaves out the x:y pair from
                ' CellLabelGrid.
                If ImpositionState.IsProcessingCanceled = False Then
                    wspolrzedneI = New PageElements.Rectangle( _
                        (SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + _gapShiftX) * SettingsExporter.UnitScale, _
                        (SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + _gapShiftY) * SettingsExporter.UnitScale, _
                        SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, _
                        SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, _
                        KolorBrzeg, _
                        KolorParametryczny, _
                        3.0F)
                End If
            End If


            ' The block is pinned at angle 0. In this branch only the label is turned, never the
            ' cell rectangle.
            DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Angle = 0.0F


            ' Added before the label, so the label, appended later, paints on top.
            ImpositionState.SourcePage.Elements.Add(wspolrzedneI)

            ' The font size is one eighth of the shorter side: a block 300 wide and 200 tall gives
            ' 200 / 8 = 25.
            If wspolrzedneI.Width > DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Height Then
                modyfikator_rozmiaru_opisu = DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Height / 8
            Else
                modyfikator_rozmiaru_opisu = wspolrzedneI.Width / 8
            End If

            ' The offsets per angle move the label's origin to the corner from which the turned
            ' label covers the block. For a block at (50, 40) sized 300 × 200, angle 90 puts the
            ' label at (350, 40) with width 200 and height 300. Angle 180 puts it at (350, 240),
            ' and angle 270 at (50, 240).
            If Obrot_sym = 0 Then
                roznica_x = 0
                roznica_y = 0
            End If
            If Obrot_sym = 180 Then
                roznica_x = wspolrzedneI.Width
                roznica_y = DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Height
            End If
            If Obrot_sym = 90 Then
                roznica_x = wspolrzedneI.Width
                roznica_y = 0
            End If
            If Obrot_sym = 270 Then
                roznica_x = 0
                roznica_y = DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Height
            End If

            ' Obrot_sym must be 0, 90, 180 or 270 here. Any other value leaves the label Nothing,
            ' and setting VAlign below then throws.
            ObliczenieWielkosciTekstu = Nothing

            ' For 0 and 180 the label keeps the block's width and height. For 90 and 270 they are
            ' swapped, so after turning the label spans the same block.
            If Obrot_sym = 0 Or Obrot_sym = 180 Then
                ObliczenieWielkosciTekstu = New PageElements.Label(opis, DirectCast(wspolrzedneI, PageElements.RotatingPageElement).X + roznica_x, DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Y + roznica_y, wspolrzedneI.Width, DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Height, My.Forms.Form_Glowna.MyFontBoldH, modyfikator_rozmiaru_opisu, TextAlign.Center, DefaultTextColor)
            End If

            If Obrot_sym = 90 Or Obrot_sym = 270 Then
                ObliczenieWielkosciTekstu = New PageElements.Label(opis, DirectCast(wspolrzedneI, PageElements.RotatingPageElement).X + roznica_x, DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Y + roznica_y, DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Height, wspolrzedneI.Width, My.Forms.Form_Glowna.MyFontBoldH, modyfikator_rozmiaru_opisu, TextAlign.Center, DefaultTextColor)
            End If

            ' Centred both ways, so the text sits in the middle of the block whatever the angle.
            ObliczenieWielkosciTekstu.VAlign = VAlign.Center
            DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Angle = Obrot_sym

            ImpositionState.SourcePage.Elements.Add(ObliczenieWielkosciTekstu)


            ' When bleeds are shown, each of the four side methods gets the label's angle and box,
            ' and the cell's layout width and height in page units. Each also gets one bleed
            ' control value scaled by UnitScale. For 90 and 270 the box passed is the swapped one.
            If My.Forms.Form_Glowna.btn_PokazSpadyI.Checked = True Then
                NarysujSymulacjeSpadLewy(Strona_arkusza, kolumna, wiersz, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Angle, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).X, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Y, ObliczenieWielkosciTekstu.Width, ObliczenieWielkosciTekstu.Height, SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, My.Forms.Form_Glowna.NUD_Sl_i.Value * SettingsExporter.UnitScale)
                NarysujSymulacjeSpadPrawy(Strona_arkusza, kolumna, wiersz, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Angle, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).X, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Y, ObliczenieWielkosciTekstu.Width, ObliczenieWielkosciTekstu.Height, SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, My.Forms.Form_Glowna.NUD_Sp_i.Value * SettingsExporter.UnitScale)
                NarysujSymulacjeSpadGorny(Strona_arkusza, kolumna, wiersz, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Angle, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).X, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Y, ObliczenieWielkosciTekstu.Width, ObliczenieWielkosciTekstu.Height, SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, My.Forms.Form_Glowna.NUD_Sg_i.Value * SettingsExporter.UnitScale)
                NarysujSymulacjeSpadDolny(Strona_arkusza, kolumna, wiersz, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Angle, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).X, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Y, ObliczenieWielkosciTekstu.Width, ObliczenieWielkosciTekstu.Height, SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, My.Forms.Form_Glowna.NUD_Sd_i.Value * SettingsExporter.UnitScale)
            End If

        Else


            ' This frame is sized to ipa and placed at _pageAnchorX/_pageAnchorY, then turned by
            ' Obrot_sym. The trim rectangle, marks anchor and label below all derive from it.
            Dim wspolrzedne As PageElements.Rectangle = New PageElements.Rectangle( _
                _pageAnchorX, _
                _pageAnchorY, _
                ipa.Width, ipa.Height, _
                0.0F, _
                KolorBrzeg)
            ' The angle is set after construction, and every element that must turn with the frame
            ' copies it from here.
            DirectCast(wspolrzedne, PageElements.RotatingPageElement).Angle = Obrot_sym
            ' The code after both branches reads wspolrzedneI, so the frame is stored there as
            ' well.
            wspolrzedneI = wspolrzedne


            ' Added first so the trim rectangle, marks and label added afterwards paint over it.
            ImpositionState.SourcePage.Elements.Add(wspolrzedneI)

        End If

        ' PrZSl_x/PrZSl_y become the corner of the trim rectangle. That corner is the anchor moved
        ' inward by the bleed and by the *_prev insets. The angle picks each shift's sign and axis
        ' so that the shift points into the frame after turning.
        If ipa IsNot Nothing Then

            ' Both start at 0. If no side test below matches, for example side 1 with neither full
            ' double-sided option checked, they stay 0 and only the *_prev shift is added. The
            ' trim rectangle then starts near the page origin.
            Dim PrZSl_x As Single = 0.0F
            Dim PrZSl_y As Single = 0.0F

            ' Every side test below sets the same values, so when several match, the last one wins
            ' with the same numbers. Example with UnitScale 2, Sl 3, Sg 5 and anchor (100, 50):
            ' angle 0 gives (106, 60), 180 gives (94, 40), 90 gives (90, 56) and 270 gives (110,
            ' 44).
            If Strona_arkusza = 0 Then
                ' The default text selects the Sl/Sg insets. This matches the trim size that
                ' subtracts Sl and Sp from the width and Sg and Sd from the height.
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    If Obrot_sym = 0 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 180 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 90 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sg_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 270 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                Else
                    ' Otherwise the inset pairs change: Sd on x and Sl on y at angle 0, and Sp
                    ' with Sg or Sd at 90 and 270. This mirrors the other trim size, which
                    ' subtracts Sg and Sd from the width and Sp and Sl from the height.
                    If Obrot_sym = 0 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sd_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 180 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sd_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 90 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sp_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 270 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sp_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sd_i_Value * SettingsExporter.UnitScale)
                    End If
                End If
            End If

            ' Side 1 gets insets only when one of the full double-sided options is checked. VB And
            ' evaluates both operands, so the control is read even for side 0.
            If Strona_arkusza = 1 And My.Forms.Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Then
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    If Obrot_sym = 0 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 180 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 90 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sg_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 270 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                Else
                    If Obrot_sym = 0 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sd_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 180 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sd_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 90 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sp_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 270 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sp_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sd_i_Value * SettingsExporter.UnitScale)
                    End If
                End If
            End If

            ' If both full options are checked, this block overwrites the previous result with
            ' identical values.
            If Strona_arkusza = 1 And My.Forms.Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    If Obrot_sym = 0 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 180 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 90 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sg_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 270 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                Else
                    If Obrot_sym = 0 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sd_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 180 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sd_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 90 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sp_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 270 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sp_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sd_i_Value * SettingsExporter.UnitScale)
                    End If
                End If
            End If

            ' For side 0 with partial option B, only columns past half of ProcessedPageCount take
            ' this path. The / operator gives a floating result: with 5 pages the bound is 3.5, so
            ' columns 4 and up qualify, and with 6 it is 4. The values equal those of the side 0
            ' block, so the result is unchanged.
            If Strona_arkusza = 0 And My.Forms.Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True And kolumna >= ImpositionState.ProcessedPageCount / 2 + 1 Then
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    If Obrot_sym = 0 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 180 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 90 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sg_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 270 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                Else
                    If Obrot_sym = 0 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sd_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 180 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sd_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 90 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sp_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 270 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sp_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sd_i_Value * SettingsExporter.UnitScale)
                    End If
                End If
            End If

            ' Partial option C applies the same bound to rows using RemainingPageCount: with 4 the
            ' bound is 3, so rows 3 and up qualify.
            If Strona_arkusza = 0 And My.Forms.Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True And wiersz >= ImpositionState.RemainingPageCount / 2 + 1 Then
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    If Obrot_sym = 0 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 180 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 90 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sg_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 270 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                Else
                    If Obrot_sym = 0 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sd_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 180 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sd_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sl_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 90 Then
                        PrZSl_x = (_pageAnchorX - NUD_Sp_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY + NUD_Sg_i_Value * SettingsExporter.UnitScale)
                    End If
                    If Obrot_sym = 270 Then
                        PrZSl_x = (_pageAnchorX + NUD_Sp_i_Value * SettingsExporter.UnitScale)
                        PrZSl_y = (_pageAnchorY - NUD_Sd_i_Value * SettingsExporter.UnitScale)
                    End If
                End If
            End If


            ' The *_prev insets follow the same rotation rule as the bleed: left and top at 0,
            ' negated at 180, and swapped into the other axis at 90 and 270. Example with
            ' UnitScale 2, SZ_lewy_prev 1, SZ_gorny_prev 4 and angle 90: x shrinks by 8 and y
            ' grows by 2.
            If Obrot_sym = 0 Then
                PrZSl_x = PrZSl_x + (SZ_lewy_prev * SettingsExporter.UnitScale)
                PrZSl_y = PrZSl_y + (SZ_gorny_prev * SettingsExporter.UnitScale)
            End If
            If Obrot_sym = 180 Then
                PrZSl_x = PrZSl_x - (SZ_lewy_prev * SettingsExporter.UnitScale)
                PrZSl_y = PrZSl_y - (SZ_gorny_prev * SettingsExporter.UnitScale)
            End If
            If Obrot_sym = 90 Then
                PrZSl_x = PrZSl_x - (SZ_gorny_prev * SettingsExporter.UnitScale)
                PrZSl_y = PrZSl_y + (SZ_lewy_prev * SettingsExporter.UnitScale)
            End If
            If Obrot_sym = 270 Then
                PrZSl_x = PrZSl_x + (SZ_gorny_prev * SettingsExporter.UnitScale)
                PrZSl_y = PrZSl_y - (SZ_lewy_prev * SettingsExporter.UnitScale)
            End If

            ' The trim rectangle is the frame minus both *_prev insets and both bleeds on each
            ' axis. It is placed at PrZSl and turned with the frame.
            Dim kreska_na_przyciecie As PageElements.Rectangle = Nothing

            ' With the default text, the width loses Sl + Sp and the height loses Sg + Sd. Example
            ' with UnitScale 2, ipa 600 × 850, all *_prev 0 and all bleeds 3: 600 − 6 − 6 = 588
            ' wide and 850 − 6 − 6 = 838 tall.
            If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                kreska_na_przyciecie = New PageElements.Rectangle(PrZSl_x, PrZSl_y, _
                (ipa.Width - ((SZ_lewy_prev + SZ_prawy_prev) * SettingsExporter.UnitScale) - (My.Forms.Form_Glowna.NUD_Sl_i.Value * SettingsExporter.UnitScale) - (My.Forms.Form_Glowna.NUD_Sp_i.Value * SettingsExporter.UnitScale)), _
                (ipa.Height - ((SZ_gorny_prev + SZ_dolny_prev) * SettingsExporter.UnitScale) - (My.Forms.Form_Glowna.NUD_Sg_i.Value * SettingsExporter.UnitScale) - (My.Forms.Form_Glowna.NUD_Sd_i.Value * SettingsExporter.UnitScale)), _
                0.0F, _
                KolorParametryczny)
            Else
                ' With other text, the width loses Sg + Sd and the height loses Sp + Sl, matching
                ' the inset pairs chosen above for that case.
                kreska_na_przyciecie = New PageElements.Rectangle(PrZSl_x, PrZSl_y, _
                (ipa.Width - ((SZ_lewy_prev + SZ_prawy_prev) * SettingsExporter.UnitScale) - (My.Forms.Form_Glowna.NUD_Sg_i.Value * SettingsExporter.UnitScale) - (My.Forms.Form_Glowna.NUD_Sd_i.Value * SettingsExporter.UnitScale)), _
                (ipa.Height - ((SZ_gorny_prev + SZ_dolny_prev) * SettingsExporter.UnitScale) - (My.Forms.Form_Glowna.NUD_Sp_i.Value * SettingsExporter.UnitScale) - (My.Forms.Form_Glowna.NUD_Sl_i.Value * SettingsExporter.UnitScale)), _
                0.0F, _
                KolorParametryczny)
            End If
            ' The mark blocks below test this copied angle rather than Obrot_sym; here the two are
            ' equal.
            DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Angle = DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Angle
            ImpositionState.SourcePage.Elements.Add(kreska_na_przyciecie)


            ' Marks start white. They switch to DefaultTextColor when the column or row is locked,
            ' or when the cell's side grids disagree with the active sheet's grids.
            Dim CmykKolor_oczka As CmykColor = cmykWhite

            ' oczko is the inset outline with one corner cut, oczkoS is a filled triangle built
            ' only for odd PagesPerSheet, and lineS1/lineS2 are two short dashes. All of them stay
            ' Nothing for an angle outside 0, 90, 180 and 270.
            Dim oczko As PageElements.Path = Nothing
            Dim oczkoS As PageElements.Path = Nothing

            Dim lineS1 As PageElements.Line = Nothing
            Dim lineS2 As PageElements.Line = Nothing

            ' i is the inset and corner size, and j is the step for the dashes. By default each is
            ' one fifteenth of the frame side: a 600 × 850 frame gives i = 40 and j ≈ 56.7.
            Dim i As Single = ipa.Width / 15.0F
            Dim j As Single = ipa.Height / 15.0F

            ' The grid row is FoldMarkFlagGrid − 1, so that grid holds 1-based row numbers of
            ' DGW_ListaPlikowI, and a 0 there gives row index −1. For this table value, i is the
            ' trim width / 15 and j is the trim height / 9: 588 × 838 gives i ≈ 39.2 and j ≈ 93.1.
            If My.Forms.Form_Glowna.DGW_ListaPlikowI(16, ImpositionState.FoldMarkFlagGrid(kolumna, wiersz, ImpositionState.ActiveSheetIndex, Strona_arkusza) - 1).Value = StringTable.StringTable.LookupString(6392) Then
                i = kreska_na_przyciecie.Width / 15.0F
                j = DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height / 9.0F
            End If
            ' For this other value both sizes come from the trim height: i = height / 15 and j =
            ' height / 9. If neither value matches, the frame-based defaults stay.
            If My.Forms.Form_Glowna.DGW_ListaPlikowI(16, ImpositionState.FoldMarkFlagGrid(kolumna, wiersz, ImpositionState.ActiveSheetIndex, Strona_arkusza) - 1).Value = StringTable.StringTable.LookupString(6296) Then
                i = DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height / 15.0F
                j = DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height / 9.0F
            End If


            ' '=' binds tighter than Or, so this reads as ColumnLockedGrid Or (CellLockedGrid =
            ' True). Either lock darkens the marks and skips the grid comparisons.
            If ImpositionState.ColumnLockedGrid(kolumna, Strona_arkusza) Or ImpositionState.CellLockedGrid(wiersz, Strona_arkusza) = True Then
                CmykKolor_oczka = DefaultTextColor
            Else

                ' When column 16 holds the default text, the cell's side-1 flag and label are
                ' compared with the active sheet's cut-mark flag and mark label. Any mismatch
                ' darkens the marks.
                If My.Forms.Form_Glowna.DGW_ListaPlikowI(16, ImpositionState.FoldMarkFlagGrid(kolumna, wiersz, ImpositionState.ActiveSheetIndex, Strona_arkusza) - 1).Value = ImpositionState.DefaultCellText Then

                    If ImpositionState.SideFlagGrid(kolumna, wiersz, 1, Strona_arkusza) <> ImpositionState.CutMarkFlagGrid(kolumna, wiersz, ImpositionState.ActiveSheetIndex, Strona_arkusza) Then
                        CmykKolor_oczka = DefaultTextColor
                    End If

                    If ImpositionState.SideLabelGrid(kolumna, wiersz, 1, Strona_arkusza) <> ImpositionState.MarkLabelGrid(kolumna, wiersz, ImpositionState.ActiveSheetIndex, Strona_arkusza) Then
                        CmykKolor_oczka = DefaultTextColor
                    End If

                End If

                ' The opposite case compares SideOrderGrid instead of SideFlagGrid. The two tests
                ' are complementary, so exactly one of them runs.
                If My.Forms.Form_Glowna.DGW_ListaPlikowI(16, ImpositionState.FoldMarkFlagGrid(kolumna, wiersz, ImpositionState.ActiveSheetIndex, Strona_arkusza) - 1).Value <> ImpositionState.DefaultCellText Then

                    If ImpositionState.SideOrderGrid(kolumna, wiersz, 1, Strona_arkusza) <> ImpositionState.CutMarkFlagGrid(kolumna, wiersz, ImpositionState.ActiveSheetIndex, Strona_arkusza) Then
                        CmykKolor_oczka = DefaultTextColor
                    End If

                    If ImpositionState.SideLabelGrid(kolumna, wiersz, 1, Strona_arkusza) <> ImpositionState.MarkLabelGrid(kolumna, wiersz, ImpositionState.ActiveSheetIndex, Strona_arkusza) Then
                        CmykKolor_oczka = DefaultTextColor
                    End If

                End If


            End If


            ' At angle 0 the trim rectangle is not turned, so the marks use PrZSl directly with no
            ' offset.
            If DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Angle = 0 Then
                roznica_x = 0.0F
                roznica_y = 0.0F

                ' With odd PagesPerSheet, the closed outline runs inset by i on all sides and is
                ' stroked with width i / 2. Its top-right corner is cut by a diagonal from 3i
                ' along the top to 3i down the right edge. With i = 40 on a 588-wide trim, the cut
                ' spans x offsets 428 to 548.
                If ImpositionState.PagesPerSheet Mod 2 = 1 Then
                    oczko = New PageElements.Path(PrZSl_x + i + roznica_x, PrZSl_y + i + roznica_y, _
                    CmykKolor_oczka, Nothing, i / 2.0F, ceTe.DynamicPDF.LineStyle.Solid, True)
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + i + roznica_x, PrZSl_y + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + kreska_na_przyciecie.Width - i + roznica_x, PrZSl_y + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + kreska_na_przyciecie.Width - i + roznica_x, PrZSl_y + i + i + i + i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + kreska_na_przyciecie.Width - i - i - i - i + roznica_x, PrZSl_y + i + roznica_y))

                    ' The filled triangle sits inside the cut, under the diagonal, with its right
                    ' angle at (W − 4i, 4i) from the trim corner.
                    oczkoS = New PageElements.Path(PrZSl_x + kreska_na_przyciecie.Width - i - i - i - i + roznica_x, PrZSl_y + i + roznica_y, _
                     CmykKolor_oczka, CmykKolor_oczka, 0, ceTe.DynamicPDF.LineStyle.Solid, True)
                    oczkoS.SubPaths.Add(New LineSubPath(PrZSl_x + kreska_na_przyciecie.Width - i - i - i - i + roznica_x, PrZSl_y + i + i + i + i + roznica_y))
                    oczkoS.SubPaths.Add(New LineSubPath(PrZSl_x + kreska_na_przyciecie.Width - i + roznica_x, PrZSl_y + i + i + i + i + roznica_y))
                    oczkoS.ClosePath = True

                    ' Two vertical dashes at x = 2i span 3j–4j and 5j–6j down from the top. They
                    ' are stroked with width i / 3 and sit on the side away from the cut.
                    lineS1 = New PageElements.Line(PrZSl_x + 2.0F * i + roznica_x, PrZSl_y + 3.0F * j + roznica_y, PrZSl_x + 2.0F * i + roznica_x, PrZSl_y + 4.0F * j + roznica_y, i / 3.0F, CmykKolor_oczka)
                    lineS2 = New PageElements.Line(PrZSl_x + 2.0F * i + roznica_x, PrZSl_y + 5.0F * j + roznica_y, PrZSl_x + 2.0F * i + roznica_x, PrZSl_y + 6.0F * j + roznica_y, i / 3.0F, CmykKolor_oczka)

                End If
                ' With even PagesPerSheet, the cut moves to the top-left corner and no triangle is
                ' built. The dashes move to x = W − 2i, again opposite the cut.
                If ImpositionState.PagesPerSheet Mod 2 = 0 Then
                    oczko = New PageElements.Path(PrZSl_x + i + roznica_x, PrZSl_y + i + i + i + i + roznica_y, _
                    CmykKolor_oczka, Nothing, i / 2.0F, ceTe.DynamicPDF.LineStyle.Solid, True)
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + i + roznica_x, PrZSl_y + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + kreska_na_przyciecie.Width - i + roznica_x, PrZSl_y + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + kreska_na_przyciecie.Width - i + roznica_x, PrZSl_y + i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + i + i + i + i + roznica_x, PrZSl_y + i + roznica_y))

                    lineS1 = New PageElements.Line(PrZSl_x + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_x, PrZSl_y + 3.0F * j + roznica_y, PrZSl_x + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_x, PrZSl_y + 4.0F * j + roznica_y, i / 3.0F, CmykKolor_oczka)
                    lineS2 = New PageElements.Line(PrZSl_x + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_x, PrZSl_y + 5.0F * j + roznica_y, PrZSl_x + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_x, PrZSl_y + 6.0F * j + roznica_y, i / 3.0F, CmykKolor_oczka)

                End If
            End If
            ' At 180 the area the turned trim rectangle covers ends at PrZSl. The origin therefore
            ' moves back by the full width and height, and the marks are drawn unturned in that
            ' area.
            If DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Angle = 180 Then
                roznica_x = -kreska_na_przyciecie.Width
                roznica_y = -DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height
                ' Odd: the cut is at the bottom-left, the 180° image of the top-right cut at angle
                ' 0. The triangle sits inside it and the dashes are at W − 2i.
                If ImpositionState.PagesPerSheet Mod 2 = 1 Then
                    oczko = New PageElements.Path(PrZSl_x + i + roznica_x, PrZSl_y + i + roznica_y, _
                    CmykKolor_oczka, Nothing, i / 2.0F, ceTe.DynamicPDF.LineStyle.Solid, True)
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + i + roznica_x, PrZSl_y + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i - i - i - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + i + i + i + i + roznica_x, PrZSl_y + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + kreska_na_przyciecie.Width - i + roznica_x, PrZSl_y + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + kreska_na_przyciecie.Width - i + roznica_x, PrZSl_y + i + roznica_y))


                    oczkoS = New PageElements.Path(PrZSl_x + i + roznica_x, PrZSl_y + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i - i - i - i + roznica_y, _
                    CmykKolor_oczka, CmykKolor_oczka, 0, ceTe.DynamicPDF.LineStyle.Solid, True)

                    oczkoS.SubPaths.Add(New LineSubPath(PrZSl_x + i + i + i + i + roznica_x, PrZSl_y + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i - i - i - i + roznica_y))
                    oczkoS.SubPaths.Add(New LineSubPath(PrZSl_x + i + i + i + i + roznica_x, PrZSl_y + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_y))
                    oczkoS.ClosePath = True

                    lineS1 = New PageElements.Line(PrZSl_x + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_x, PrZSl_y + 3.0F * j + roznica_y, PrZSl_x + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_x, PrZSl_y + 4.0F * j + roznica_y, i / 3.0F, CmykKolor_oczka)
                    lineS2 = New PageElements.Line(PrZSl_x + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_x, PrZSl_y + 5.0F * j + roznica_y, PrZSl_x + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_x, PrZSl_y + 6.0F * j + roznica_y, i / 3.0F, CmykKolor_oczka)

                End If
                ' Even: the cut is at the bottom-right, the image of the top-left cut, and the
                ' dashes sit at 2i.
                If ImpositionState.PagesPerSheet Mod 2 = 0 Then
                    oczko = New PageElements.Path(PrZSl_x + i + roznica_x, PrZSl_y + i + roznica_y, _
                       CmykKolor_oczka, Nothing, i / 2.0F, ceTe.DynamicPDF.LineStyle.Solid, True)
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + i + roznica_x, PrZSl_y + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + kreska_na_przyciecie.Width - i - i - i - i + roznica_x, PrZSl_y + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + kreska_na_przyciecie.Width - i + roznica_x, PrZSl_y + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i - i - i - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + kreska_na_przyciecie.Width - i + roznica_x, PrZSl_y + i + roznica_y))

                    lineS1 = New PageElements.Line(PrZSl_x + 2.0F * i + roznica_x, PrZSl_y + 3.0F * j + roznica_y, PrZSl_x + 2.0F * i + roznica_x, PrZSl_y + 4.0F * j + roznica_y, i / 3.0F, CmykKolor_oczka)
                    lineS2 = New PageElements.Line(PrZSl_x + 2.0F * i + roznica_x, PrZSl_y + 5.0F * j + roznica_y, PrZSl_x + 2.0F * i + roznica_x, PrZSl_y + 6.0F * j + roznica_y, i / 3.0F, CmykKolor_oczka)

                End If
            End If


            ' At 90 the turned rectangle's height runs along x and its width along y. The origin
            ' moves left by the height, and coordinates use Height for x and Width for y.
            If DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Angle = 90 Then
                roznica_x = -DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height
                roznica_y = 0.0F
                ' Odd: the cut is at the bottom-right, a quarter turn of the top-right cut. The
                ' dashes run horizontally at y = 2i, with j stepping along x.
                If ImpositionState.PagesPerSheet Mod 2 = 1 Then
                    oczko = New PageElements.Path(PrZSl_x + i + roznica_x, PrZSl_y + i + roznica_y, _
                    CmykKolor_oczka, Nothing, i / 2.0F, ceTe.DynamicPDF.LineStyle.Solid, True)
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + i + roznica_x, PrZSl_y + kreska_na_przyciecie.Width - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i - i - i - i + roznica_x, PrZSl_y + kreska_na_przyciecie.Width - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_x, PrZSl_y + kreska_na_przyciecie.Width - i - i - i - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_x, PrZSl_y + i + roznica_y))

                    oczkoS = New PageElements.Path(PrZSl_x + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_x, PrZSl_y + kreska_na_przyciecie.Width - i - i - i - i + roznica_y, _
                    CmykKolor_oczka, CmykKolor_oczka, 0, ceTe.DynamicPDF.LineStyle.Solid, True)

                    oczkoS.SubPaths.Add(New LineSubPath(PrZSl_x + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i - i - i - i + roznica_x, PrZSl_y + kreska_na_przyciecie.Width - i - i - i - i + roznica_y))
                    oczkoS.SubPaths.Add(New LineSubPath(PrZSl_x + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i - i - i - i + roznica_x, PrZSl_y + kreska_na_przyciecie.Width - i + roznica_y))
                    oczkoS.ClosePath = True
                    lineS1 = New PageElements.Line(PrZSl_x + 3.0F * j + roznica_x, PrZSl_y + 2.0F * i + roznica_y, PrZSl_x + 4.0F * j + roznica_x, PrZSl_y + 2.0F * i + roznica_y, i / 3.0F, CmykKolor_oczka)
                    lineS2 = New PageElements.Line(PrZSl_x + 5.0F * j + roznica_x, PrZSl_y + 2.0F * i + roznica_y, PrZSl_x + 6.0F * j + roznica_x, PrZSl_y + 2.0F * i + roznica_y, i / 3.0F, CmykKolor_oczka)

                End If
                ' Even: the cut is at the top-right and the dashes move to y = W − 2i.
                If ImpositionState.PagesPerSheet Mod 2 = 0 Then
                    oczko = New PageElements.Path(PrZSl_x + i + roznica_x, PrZSl_y + i + roznica_y, _
                    CmykKolor_oczka, Nothing, i / 2.0F, ceTe.DynamicPDF.LineStyle.Solid, True)
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + i + roznica_x, PrZSl_y + kreska_na_przyciecie.Width - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_x, PrZSl_y + kreska_na_przyciecie.Width - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_x, PrZSl_y + i + i + i + i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i - i - i - i + roznica_x, PrZSl_y + i + roznica_y))

                    lineS1 = New PageElements.Line(PrZSl_x + 3.0F * j + roznica_x, PrZSl_y + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_y, PrZSl_x + 4.0F * j + roznica_x, PrZSl_y + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_y, i / 3.0F, CmykKolor_oczka)
                    lineS2 = New PageElements.Line(PrZSl_x + 5.0F * j + roznica_x, PrZSl_y + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_y, PrZSl_x + 6.0F * j + roznica_x, PrZSl_y + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_y, i / 3.0F, CmykKolor_oczka)

                End If
            End If

            ' At 270 the origin moves up by the width, and Height again runs along x and Width
            ' along y.
            If DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Angle = 270 Then
                roznica_x = 0.0F
                roznica_y = -kreska_na_przyciecie.Width

                ' Odd: the cut is at the top-left with the triangle under it, and the dashes lie
                ' at y = W − 2i.
                If ImpositionState.PagesPerSheet Mod 2 = 1 Then
                    oczko = New PageElements.Path(PrZSl_x + i + roznica_x, PrZSl_y + i + i + i + i + roznica_y, _
                    CmykKolor_oczka, Nothing, i / 2.0F, ceTe.DynamicPDF.LineStyle.Solid, True)
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + i + roznica_x, PrZSl_y + kreska_na_przyciecie.Width - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_x, PrZSl_y + kreska_na_przyciecie.Width - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_x, PrZSl_y + i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + i + i + i + i + roznica_x, PrZSl_y + i + roznica_y))

                    oczkoS = New PageElements.Path(PrZSl_x + i + roznica_x, PrZSl_y + i + i + i + i + roznica_y, _
                    CmykKolor_oczka, CmykKolor_oczka, 0, ceTe.DynamicPDF.LineStyle.Solid, True)
                    oczkoS.SubPaths.Add(New LineSubPath(PrZSl_x + i + i + i + i + roznica_x, PrZSl_y + i + i + i + i + roznica_y))
                    oczkoS.SubPaths.Add(New LineSubPath(PrZSl_x + i + i + i + i + roznica_x, PrZSl_y + i + roznica_y))
                    oczkoS.ClosePath = True

                    lineS1 = New PageElements.Line(PrZSl_x + 3.0F * j + roznica_x, PrZSl_y + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_y, PrZSl_x + 4.0F * j + roznica_x, PrZSl_y + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_y, i / 3.0F, CmykKolor_oczka)
                    lineS2 = New PageElements.Line(PrZSl_x + 5.0F * j + roznica_x, PrZSl_y + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_y, PrZSl_x + 6.0F * j + roznica_x, PrZSl_y + (kreska_na_przyciecie.Width - 2.0F * i) + roznica_y, i / 3.0F, CmykKolor_oczka)

                End If
                ' Even: the cut is at the bottom-left and the dashes lie at y = 2i.
                If ImpositionState.PagesPerSheet Mod 2 = 0 Then
                    oczko = New PageElements.Path(PrZSl_x + i + roznica_x, PrZSl_y + i + roznica_y, _
                    CmykKolor_oczka, Nothing, i / 2.0F, ceTe.DynamicPDF.LineStyle.Solid, True)
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + i + roznica_x, PrZSl_y + kreska_na_przyciecie.Width - i - i - i - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + i + i + i + i + roznica_x, PrZSl_y + kreska_na_przyciecie.Width - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_x, PrZSl_y + kreska_na_przyciecie.Width - i + roznica_y))
                    oczko.SubPaths.Add(New LineSubPath(PrZSl_x + DirectCast(kreska_na_przyciecie, PageElements.RotatingPageElement).Height - i + roznica_x, PrZSl_y + i + roznica_y))

                    lineS1 = New PageElements.Line(PrZSl_x + 3.0F * j + roznica_x, PrZSl_y + 2.0F * i + roznica_y, PrZSl_x + 4.0F * j + roznica_x, PrZSl_y + 2.0F * i + roznica_y, i / 3.0F, CmykKolor_oczka)
                    lineS2 = New PageElements.Line(PrZSl_x + 5.0F * j + roznica_x, PrZSl_y + 2.0F * i + roznica_y, PrZSl_x + 6.0F * j + roznica_x, PrZSl_y + 2.0F * i + roznica_y, i / 3.0F, CmykKolor_oczka)

                End If
            End If


            ' The marks are grouped so they are appended to the page as one element, after the
            ' trim rectangle.
            Dim kreski_do_przycinania As PageElements.Group
            kreski_do_przycinania = New PageElements.Group()


            kreski_do_przycinania.Add(oczko)
            kreski_do_przycinania.Add(lineS1)
            kreski_do_przycinania.Add(lineS2)


            ' CorelKreski refers to the same group object, so the triangle added through it lands
            ' in that group.
            Dim CorelKreski As PageElements.Group
            CorelKreski = kreski_do_przycinania

            ' The triangle exists only for odd PagesPerSheet. For even counts oczkoS stays Nothing
            ' and is not added.
            If ImpositionState.PagesPerSheet Mod 2 = 1 Then
                CorelKreski.Add(oczkoS)
            End If

            ImpositionState.SourcePage.Elements.Add(CorelKreski)

            ' The same one-eighth-of-shorter-side rule as in the Nothing branch, read from the
            ' frame's own width and height.
            Dim modyfikator_rozmiaru_opisu As Single

            If wspolrzedneI.Width > DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Height Then
                modyfikator_rozmiaru_opisu = DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Height / 8
            Else
                modyfikator_rozmiaru_opisu = wspolrzedneI.Width / 8
            End If

            ' Unlike the block case, the label takes the frame's anchor, size and angle unchanged.
            ' It turns together with the frame and needs no offset or swap.
            Dim ObliczenieWielkosciTekstu As PageElements.Label = _
             New PageElements.Label(opis, _pageAnchorX, _pageAnchorY, _
             wspolrzedneI.Width, DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Height, My.Forms.Form_Glowna.MyFontBoldH, modyfikator_rozmiaru_opisu, TextAlign.Center, DefaultTextColor)
            ObliczenieWielkosciTekstu.VAlign = VAlign.Center

            DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Angle = DirectCast(wspolrzedneI, PageElements.RotatingPageElement).Angle


            ImpositionState.SourcePage.Elements.Add(ObliczenieWielkosciTekstu)


            ' The bleed methods get the same arguments as in the Nothing branch; here the label's
            ' box equals the frame's.
            If My.Forms.Form_Glowna.btn_PokazSpadyI.Checked = True Then
                NarysujSymulacjeSpadLewy(Strona_arkusza, kolumna, wiersz, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Angle, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).X, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Y, ObliczenieWielkosciTekstu.Width, ObliczenieWielkosciTekstu.Height, SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, My.Forms.Form_Glowna.NUD_Sl_i.Value * SettingsExporter.UnitScale)
                NarysujSymulacjeSpadPrawy(Strona_arkusza, kolumna, wiersz, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Angle, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).X, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Y, ObliczenieWielkosciTekstu.Width, ObliczenieWielkosciTekstu.Height, SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, My.Forms.Form_Glowna.NUD_Sp_i.Value * SettingsExporter.UnitScale)
                NarysujSymulacjeSpadGorny(Strona_arkusza, kolumna, wiersz, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Angle, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).X, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Y, ObliczenieWielkosciTekstu.Width, ObliczenieWielkosciTekstu.Height, SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, My.Forms.Form_Glowna.NUD_Sg_i.Value * SettingsExporter.UnitScale)
                NarysujSymulacjeSpadDolny(Strona_arkusza, kolumna, wiersz, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Angle, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).X, DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Y, ObliczenieWielkosciTekstu.Width, ObliczenieWielkosciTekstu.Height, SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, My.Forms.Form_Glowna.NUD_Sd_i.Value * SettingsExporter.UnitScale)
            End If

            kreska_na_przyciecie = Nothing

        End If

        ' The edge bars are added only when true preview is off, in both branches alike. They are
        ' placed from the layout grids, not from ipa.
        If My.Forms.Form_Glowna.btn_PreviewTrueI.Checked = False Then


            ' Row 1 of a locked column gets a bar 8 units tall at the top margin, starting Sl in
            ' from the column edge and ScaleGrid wide. Its label spans the whole column width
            ' without the Sl shift and is drawn in white at a fixed size of 16.
            If wiersz = 1 And ImpositionState.ColumnLockedGrid(kolumna, Strona_arkusza) = True Then
                ImpositionState.SourcePage.Elements.Add( _
                             New PageElements.Rectangle( _
                            (SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + _gapShiftX + My.Forms.Form_Glowna.NUD_Sl_i.Value) * SettingsExporter.UnitScale, _
                            (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop) * SettingsExporter.UnitScale, _
                            ImpositionState.ScaleGrid(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, _
                            8.0F * SettingsExporter.UnitScale, _
                            Category1Color, Category1Color, 0.0F))
                ' The text is ColumnWidths minus the left and right bleed, passed as the Label
                ' text and so turned into a string under the current culture: 216 with 3 + 3 bleed
                ' shows "210". It sits 1 unit below the bar's top and is 6 units tall.
                ImpositionState.SourcePage.Elements.Add( _
                New PageElements.Label(SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) - My.Forms.Form_Glowna.NUD_Sl_i.Value - My.Forms.Form_Glowna.NUD_Sp_i.Value, _
                (SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + _gapShiftX) * SettingsExporter.UnitScale, _
                (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + 1) * SettingsExporter.UnitScale, _
                SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, _
                6.0F * SettingsExporter.UnitScale, _
                My.Forms.Form_Glowna.MyFontBoldH, 16.0F, TextAlign.Center, cmykWhite))

            End If

            ' The last row, PlateRowCount, repeats the bar 8 units up from the edge given by
            ' MarginesGorny + PaperHeightAdjust − ComputedBaseOffset. Its label sits 1 unit lower,
            ' at −7.
            If wiersz = ImpositionState.PlateRowCount And ImpositionState.ColumnLockedGrid(kolumna, Strona_arkusza) = True Then
                ImpositionState.SourcePage.Elements.Add( _
                             New PageElements.Rectangle( _
                            (SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + _gapShiftX + My.Forms.Form_Glowna.NUD_Sl_i.Value) * SettingsExporter.UnitScale, _
                            (My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.ComputedBaseOffset - 8.0F) * SettingsExporter.UnitScale, _
                            ImpositionState.ScaleGrid(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, _
                            8.0F * SettingsExporter.UnitScale, _
                            Category1Color, Category1Color, 0.0F))
                ' The text is the same as on the top bar. When PlateRowCount is 1, both the top
                ' and the bottom bars are drawn for that cell.
                ImpositionState.SourcePage.Elements.Add( _
                New PageElements.Label( _
                SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) - My.Forms.Form_Glowna.NUD_Sl_i.Value - My.Forms.Form_Glowna.NUD_Sp_i.Value, _
                (SettingsExporter.ColumnOffsets(kolumna, Strona_arkusza) + My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + _gapShiftX) * SettingsExporter.UnitScale, _
                (My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.ComputedBaseOffset - 7.0F) * SettingsExporter.UnitScale, _
                SettingsExporter.ColumnWidths(kolumna, Strona_arkusza) * SettingsExporter.UnitScale, _
                6.0F * SettingsExporter.UnitScale, _
                My.Forms.Form_Glowna.MyFontBoldH, 16.0F, TextAlign.Center, cmykWhite))
            End If

            ' Column 1 of a locked row gets a vertical bar 8 units wide at the left margin. It
            ' starts Sg below the row's top and is OffsetGrid tall.
            If kolumna = 1 And ImpositionState.CellLockedGrid(wiersz, Strona_arkusza) = True Then
                ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle((My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft) * SettingsExporter.UnitScale, (SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + My.Forms.Form_Glowna.NUD_Sg_i.Value) * SettingsExporter.UnitScale, 8.0F * SettingsExporter.UnitScale, ImpositionState.OffsetGrid(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, Category1Color, Category1Color, 0.0F))

                ' The row's trim height is RowHeights minus the top and bottom bleed. It is
                ' anchored at the bottom of the cell, RowOffsets + RowHeights, and turned 270,
                ' so it reads bottom to top across the full row height inside the 8-wide bar.
                Dim ObliczenieWielkosciTekstu As PageElements.Label = New PageElements.Label(SettingsExporter.RowHeights(wiersz, Strona_arkusza) - My.Forms.Form_Glowna.NUD_Sg_i.Value - My.Forms.Form_Glowna.NUD_Sd_i.Value, _
                (My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + 1) * SettingsExporter.UnitScale, _
                (SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowHeights(wiersz, Strona_arkusza)) * SettingsExporter.UnitScale, _
                 SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, 8.0F * SettingsExporter.UnitScale, _
                My.Forms.Form_Glowna.MyFontBoldH, 16.0F, TextAlign.Center, cmykWhite)

                DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Angle = 270


                ImpositionState.SourcePage.Elements.Add(ObliczenieWielkosciTekstu)

            End If


            ' The last column mirrors the left bar against the right edge given by
            ' PaperWidthAdjust − CropOffsetLeft + MarginesLewy. The bar starts 8 units in and its
            ' label 7, the same 1-unit inset as the left label. With PlateColumnsCount 1, both the
            ' left and right bars are drawn.
            If kolumna = ImpositionState.PlateColumnsCount And ImpositionState.CellLockedGrid(wiersz, Strona_arkusza) = True Then
                ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle((ImpositionState.PaperWidthAdjust - ImpositionState.CropOffsetLeft - 8.0F + My.Settings.MarginesLewy) * SettingsExporter.UnitScale, (SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + My.Forms.Form_Glowna.NUD_Sg_i.Value) * SettingsExporter.UnitScale, 8.0F * SettingsExporter.UnitScale, ImpositionState.OffsetGrid(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, Category1Color, Category1Color, 0.0F))
                Dim ObliczenieWielkosciTekstu As PageElements.Label = New PageElements.Label(SettingsExporter.RowHeights(wiersz, Strona_arkusza) - My.Forms.Form_Glowna.NUD_Sg_i.Value - My.Forms.Form_Glowna.NUD_Sd_i.Value, (ImpositionState.PaperWidthAdjust - ImpositionState.CropOffsetLeft - 7.0F + My.Settings.MarginesLewy) * SettingsExporter.UnitScale, (SettingsExporter.RowOffsets(wiersz, Strona_arkusza) + My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowHeights(wiersz, Strona_arkusza)) * SettingsExporter.UnitScale, SettingsExporter.RowHeights(wiersz, Strona_arkusza) * SettingsExporter.UnitScale, 8.0F * SettingsExporter.UnitScale, My.Forms.Form_Glowna.MyFontBoldH, 16.0F, TextAlign.Center, cmykWhite)

                DirectCast(ObliczenieWielkosciTekstu, PageElements.RotatingPageElement).Angle = 270
                ImpositionState.SourcePage.Elements.Add(ObliczenieWielkosciTekstu)
            End If


        End If


        wspolrzedneI = Nothing


        ' _pageDescription grows by PagesPerSheet and a separator on every call, whichever branch
        ' ran, so drawing n cells appends n such pieces.
        _pageDescription = _pageDescription & ImpositionState.PagesPerSheet & StringTable.StringTable.LookupString(39972)

    End Sub


End Class
End Namespace
