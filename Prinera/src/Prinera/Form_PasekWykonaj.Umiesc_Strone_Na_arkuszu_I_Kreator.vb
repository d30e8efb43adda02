' Places one source PDF page into one grid cell of the imposition sheet. It works out the cell
' size, the page's trims and optional bleed border, and the anchor point implied by the page's
' alignment and rotation. It then either adds a clipped, rotated ImportedPageArea to
' ImpositionState.SourcePage or hands the page to NarysujSymulacjeK for a simulated drawing. Input
' comes from the page's row in Form_Glowna.DGW_ListaPlikowI (row Strona - 1) and from shared
' ImpositionState and SettingsExporter values. Results go back into those shared objects and into
' the form fields _pageAnchorX/Y, _cellOriginX/Y, SZ_*_prev and _pageDescription. The stages must
' run in this order because each one reads values the previous stage stored in SettingsExporter
' and ImpositionState.
Imports System.Drawing.Printing
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports O2S.Components.PDFRender4NET
Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports App.Geometry
Imports SettingsExport
Imports KeyHandling


Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Strona is the 1-based row of DGW_ListaPlikowI holding the page, and 0 means the cell has no
    ''' page. wiersz and kolumna are 1-based grid positions, since every offset multiplies by
    ''' (kolumna - 1) and (wiersz - 1). obrot is the cell's angle in degrees, and Strona_arkusza = 2
    ''' selects the back-side label rules. A cell with no page or no existing plik_pdf still gets
    ''' its geometry computed and, on the drawing paths, an empty simulation.
    ''' </summary>
    Public Sub Umiesc_Strone_Na_arkuszu_I_Kreator(ByVal wywolanie As String, ByVal Strona_arkusza As Integer, ByVal Strona As Integer, ByVal plik_pdf As String, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal obrot As Integer)
        Dim strona_PDF As Integer = 0
        Dim Pozycja_Ai As Single
        Dim Pozycja_Bi As Single
        Dim Pozycja_Ci As Single
        Dim Pozycja_Di As Single
        Dim WymuszonyMarginesLewy As Single = 0
        Dim WymuszonyMarginesGorny As Single = 0
        ' Only one 360 is taken off, so 450 becomes 90, while a value of 720 or more stays at 360
        ' or above and matches none of the 0/90/180/270 branches below.
        If obrot >= 360 Then obrot -= 360

        ' The angle as passed is saved before obrot is zeroed, because the trim, bleed and clip
        ' steps branch on this saved value; for a real page it is overwritten with obrot at the
        ' SettingsExporter step further down.
        Dim obrot_oryginalny As Integer = obrot
        ' Outside single mode obrot drops to 0, so OBR_PDF later reduces to obrot_oryginalny.
        If ImpositionState.IsGripperSingleMode = False Then

            obrot = 0
        End If

        ' The forced left and top offsets come from ImpositionState and are added into every
        ' anchor and cell origin below.
        WymuszonyMarginesLewy = ImpositionState.CropOffsetLeft
        WymuszonyMarginesGorny = ImpositionState.ExtraOffsetTop
        'policz wielkosc Slimpozycjonowanej Strony PDF
        Dim ImportedPageWidth As Single
        Dim ImportedPageHeight As Single
        ImportedPageWidth = 0 : ImportedPageHeight = 0
        ' Cell size: a cell turned 90 or 270 swaps GuideOffsetG and GuideOffsetH so that the width
        ' follows the turned page.
        If obrot = 0 Or obrot = 180 Then
            ImportedPageWidth = ImpositionState.GuideOffsetG
            ImportedPageHeight = ImpositionState.GuideOffsetH
        End If
        If obrot = 90 Or obrot = 270 Then
            ImportedPageWidth = ImpositionState.GuideOffsetH
            ImportedPageHeight = ImpositionState.GuideOffsetG
        End If
        ' In single mode the cell is set back to GuideOffsetG wide and GuideOffsetH high whatever
        ' angle obrot holds, overriding the swap above.
        If ImpositionState.IsGripperSingleMode = True Then
            ImportedPageWidth = ImpositionState.GuideOffsetG
            ImportedPageHeight = ImpositionState.GuideOffsetH
        End If

        If Strona <> 0 Then
            If Form_Glowna.DGW_ListaPlikowI(3, Strona - 1).Value <= Form_Glowna.DGW_ListaPlikowI(4, Strona - 1).Value Then
            End If
            ' Column 1 of the page's row holds the page number inside the PDF file; Val gives 0
            ' for text that is not a number, and the next test turns such a 0 into page 1.
            strona_PDF = Val(Form_Glowna.DGW_ListaPlikowI(1, Strona - 1).Value)
        Else
            strona_PDF = 1
        End If

        If strona_PDF = 0 Then strona_PDF = 1
        Dim X_oryginal, Y_oryginal, X_cropowana, Y_cropowana As Single


        ' In single mode all four trims take the one NUD_Sl_i value, so a setting of 3 takes 3 off
        ' each side of the page; otherwise they keep their default of 0.
        If ImpositionState.IsGripperSingleMode = True Then
            X_oryginal = Form_Glowna.NUD_Sl_i.Value
            Y_oryginal = Form_Glowna.NUD_Sl_i.Value
            X_cropowana = Form_Glowna.NUD_Sl_i.Value
            Y_cropowana = Form_Glowna.NUD_Sl_i.Value
        Else
            ' Outside single mode the cell's position values go into shared per-edge arrays: first
            ' row into NineCellWidthsA, last row (StackCount) into NineCellWidthsB, first column
            ' into FiveCellWidths, and last column (PlateSequenceNumber) into NineCellWidthsC.
            ' Each uses slots 2n-1 and 2n for column or row n, so column 3 writes slots 5 and 6.
            If wiersz = 1 Then
                ImpositionState.NineCellWidthsA(kolumna * 2 - 1) = Pozycja_Ai
                ImpositionState.NineCellWidthsA(kolumna * 2) = Pozycja_Bi
            End If
            If wiersz = ImpositionState.StackCount Then
                ImpositionState.NineCellWidthsB(kolumna * 2 - 1) = Pozycja_Ai
                ImpositionState.NineCellWidthsB(kolumna * 2) = Pozycja_Bi
            End If
            If kolumna = 1 Then
                ImpositionState.FiveCellWidths(wiersz * 2) = Pozycja_Di
                ImpositionState.FiveCellWidths(wiersz * 2 - 1) = Pozycja_Ci
            End If
            If kolumna = ImpositionState.PlateSequenceNumber Then
                ImpositionState.NineCellWidthsC(wiersz * 2) = Pozycja_Di
                ImpositionState.NineCellWidthsC(wiersz * 2 - 1) = Pozycja_Ci
            End If
            ' Every cell also lands in the two-dimensional grids, indexed by its doubled slot and
            ' the other coordinate, so these arrays must cover twice the column (or row) count in
            ' their first dimension.
            ImpositionState.NineGridOffsetX(kolumna * 2 - 1, wiersz) = Pozycja_Ai
            ImpositionState.NineGridOffsetX(kolumna * 2, wiersz) = Pozycja_Bi
            ImpositionState.NineGridOffsetY(wiersz * 2, kolumna) = Pozycja_Di
            ImpositionState.NineGridOffsetY(wiersz * 2 - 1, kolumna) = Pozycja_Ci
        End If

        'policz wielkosc Slimpozycjonowanej Strony PDF
        If Strona <> 0 Then

            ' Columns 12 to 15 of the page's row are copied into the four SettingsExporter fields
            ' that the trim step below turns into clip amounts; CSng throws on a cell value that
            ' cannot convert to Single.
            SettingsExporter.WidthMm = CSng(Form_Glowna.DGW_ListaPlikowI(12, Strona - 1).Value)
            SettingsExporter.HeightMm = CSng(Form_Glowna.DGW_ListaPlikowI(13, Strona - 1).Value)
            SettingsExporter.MarginBottom = CSng(Form_Glowna.DGW_ListaPlikowI(14, Strona - 1).Value)
            SettingsExporter.MarginRight = CSng(Form_Glowna.DGW_ListaPlikowI(15, Strona - 1).Value)
            ' From here obrot_oryginalny equals obrot, which is 0 outside single mode, so a real
            ' page outside single mode takes the angle-0 branch in the trim, bleed and clip steps;
            ' a blank cell keeps the angle that was passed in.
            obrot_oryginalny = obrot
            ' ColumnGap and RowGap become the page's full width and height: columns 3 and 4 plus
            ' both trims on that axis. For example, 210 with trims of 3 and 3 gives 216, which is
            ' then compared with the cell width.
            SettingsExporter.ColumnGap = Form_Glowna.DGW_ListaPlikowI(3, Strona - 1).Value + X_oryginal + Y_oryginal
            SettingsExporter.RowGap = Form_Glowna.DGW_ListaPlikowI(4, Strona - 1).Value + X_cropowana + Y_cropowana
        Else
            ' A blank cell takes the cell size itself, so neither gap exceeds the cell and both
            ' surround values below stay 0; page 1 is used.
            SettingsExporter.ColumnGap = ImpositionState.GuideOffsetG
            SettingsExporter.RowGap = ImpositionState.GuideOffsetH
            SettingsExporter.WidthMm = 0
            SettingsExporter.HeightMm = 0
            SettingsExporter.MarginBottom = 0
            SettingsExporter.MarginRight = 0
            Dim P As Single = SettingsExporter.ColumnGap
            Dim Q As Single = SettingsExporter.RowGap
            strona_PDF = 1
        End If

        ' Single mode builds a position label from two parts: L for odd columns and P for even
        ' ones, then G for odd rows and D for even ones. For example, column 1, row 2 gives L
        ' followed by D. Outside single mode the label stays empty.
        Dim str_opis As String = ""
        Dim str_opis_P_L As String = ""
        Dim str_opis_D_G As String = ""

        If ImpositionState.IsGripperSingleMode = True Then
            If kolumna Mod 2 = 1 Then str_opis_P_L = My.Resources.ResourceStrings.LocalizedTextL Else str_opis_P_L = My.Resources.ResourceStrings.LocalizedTextP
            ' On the back side (Strona_arkusza = 2), an odd column becomes P when the sheet is
            ' DoubleSided and VerticalFlipMode equals FoldCountHorizontal at 1, 2 or 3. Mirrored
            ' is tested afterwards, so with both flags set the column goes back to L.
            If Strona_arkusza = 2 Then
                If SheetData.DoubleSided = True Then
                    If kolumna Mod 2 = 1 And (SheetData.VerticalFlipMode = 2) And ImpositionState.FoldCountHorizontal = 2 Then str_opis_P_L = My.Resources.ResourceStrings.LocalizedTextP
                    If kolumna Mod 2 = 1 And (SheetData.VerticalFlipMode = 1) And ImpositionState.FoldCountHorizontal = 1 Then str_opis_P_L = My.Resources.ResourceStrings.LocalizedTextP
                    If kolumna Mod 2 = 1 And (SheetData.VerticalFlipMode = 3) And ImpositionState.FoldCountHorizontal = 3 Then str_opis_P_L = My.Resources.ResourceStrings.LocalizedTextP
                End If
                If SheetData.Mirrored = True Then
                    If kolumna Mod 2 = 1 And (SheetData.VerticalFlipMode = 2) And ImpositionState.FoldCountHorizontal = 2 Then str_opis_P_L = My.Resources.ResourceStrings.LocalizedTextL
                    If kolumna Mod 2 = 1 And (SheetData.VerticalFlipMode = 1) And ImpositionState.FoldCountHorizontal = 1 Then str_opis_P_L = My.Resources.ResourceStrings.LocalizedTextL
                    If kolumna Mod 2 = 1 And (SheetData.VerticalFlipMode = 3) And ImpositionState.FoldCountHorizontal = 3 Then str_opis_P_L = My.Resources.ResourceStrings.LocalizedTextL
                End If
            End If
            If wiersz Mod 2 = 1 Then str_opis_D_G = My.Resources.ResourceStrings.LocalizedTextG Else str_opis_D_G = My.Resources.ResourceStrings.LocalizedTextD
            ' Rows use the same back-side tests: a matching odd row gets G from the DoubleSided
            ' test, and Mirrored, tested last, sets D instead.
            If Strona_arkusza = 2 Then
                If SheetData.DoubleSided = True Then
                    If wiersz Mod 2 = 1 And (SheetData.VerticalFlipMode = 2) And ImpositionState.FoldCountHorizontal = 2 Then str_opis_D_G = My.Resources.ResourceStrings.LocalizedTextG
                    If wiersz Mod 2 = 1 And (SheetData.VerticalFlipMode = 1) And ImpositionState.FoldCountHorizontal = 1 Then str_opis_D_G = My.Resources.ResourceStrings.LocalizedTextG
                    If wiersz Mod 2 = 1 And (SheetData.VerticalFlipMode = 3) And ImpositionState.FoldCountHorizontal = 3 Then str_opis_D_G = My.Resources.ResourceStrings.LocalizedTextG
                End If
                If SheetData.Mirrored = True Then
                    If wiersz Mod 2 = 1 And (SheetData.VerticalFlipMode = 2) And ImpositionState.FoldCountHorizontal = 2 Then str_opis_D_G = My.Resources.ResourceStrings.LocalizedTextD
                    If wiersz Mod 2 = 1 And (SheetData.VerticalFlipMode = 1) And ImpositionState.FoldCountHorizontal = 1 Then str_opis_D_G = My.Resources.ResourceStrings.LocalizedTextD
                    If wiersz Mod 2 = 1 And (SheetData.VerticalFlipMode = 3) And ImpositionState.FoldCountHorizontal = 3 Then str_opis_D_G = My.Resources.ResourceStrings.LocalizedTextD
                End If
            End If
            ' The combined label picks the anchor formula below by comparison with the CC, LG, PG,
            ' LD and PD resource strings.
            str_opis = str_opis_P_L + str_opis_D_G
        End If

        ' OtoczkaX and OtoczkaY hold half of the amount by which the page (ColumnGap, RowGap)
        ' exceeds the cell. A 226-wide page in a 220-wide cell gives 3, clipped from both the left
        ' and the right edge.
        Dim OtoczkaX As Single = 0
        Dim OtoczkaY As Single = 0
        ' The four ImpositionState fields set here become the clip amounts later: DocumentWidthPt
        ' feeds ClipLeft, PdfPageWidthPt ClipTop, DocumentHeightPt ClipRight and PdfPageHeightPt
        ' ClipBottom. Each starts from one of columns 12 to 15 less the matching trim. It grows by
        ' half the page's excess over the cell, so an oversized page is cut evenly: column 12 = 5,
        ' trim 3, a 226 page in a 220 cell gives 5 + 3 - 3 = 5.
        If obrot_oryginalny = 0 Then
            ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - X_oryginal
            ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - Y_oryginal
            ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - X_cropowana
            ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - Y_cropowana
            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + ((SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2) - X_oryginal
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + ((SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2) - Y_oryginal
            End If
            If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + ((SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2) - X_cropowana
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + ((SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2) - Y_cropowana
            End If

            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then OtoczkaX = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 Else OtoczkaX = 0
            If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then OtoczkaY = (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 Else OtoczkaY = 0

        End If
        ' At 180 each trim pair swaps between opposite edges: the left clip takes Y_oryginal and
        ' the right X_oryginal, the top Y_cropowana and the bottom X_cropowana.
        If obrot_oryginalny = 180 Then
            ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - Y_oryginal
            ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - X_oryginal
            ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - Y_cropowana
            ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - X_cropowana
            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + ((SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2) - Y_oryginal
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + ((SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2) - X_oryginal
            End If
            If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + ((SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2) - Y_cropowana
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + ((SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2) - X_cropowana
            End If

            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetG Then OtoczkaX = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetG) / 2 Else OtoczkaX = 0
            If SettingsExporter.RowGap > ImpositionState.GuideOffsetH Then OtoczkaY = (SettingsExporter.RowGap - ImpositionState.GuideOffsetH) / 2 Else OtoczkaY = 0

        End If
        ' At 270 the axes cross: the page width ColumnGap is compared with the cell height
        ' GuideOffsetH and RowGap with the cell width GuideOffsetG. The top and bottom trims also
        ' swap, while left and right stay as at 0.
        If obrot_oryginalny = 270 Then
            ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - X_oryginal
            ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - Y_oryginal
            ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - Y_cropowana
            ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - X_cropowana
            If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + ((SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2) - Y_cropowana
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + ((SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2) - X_cropowana
            End If
            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + ((SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2) - X_oryginal
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + ((SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2) - Y_oryginal
            End If
            If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then OtoczkaY = (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 Else OtoczkaY = 0
            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then OtoczkaX = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 Else OtoczkaX = 0
        End If
        ' At 90 the axes cross the same way as at 270, but every trim stays on the edge it has at
        ' angle 0.
        If obrot_oryginalny = 90 Then
            ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm - X_oryginal
            ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm - Y_oryginal
            ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom - X_cropowana
            ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight - Y_cropowana
            If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then
                ImpositionState.PdfPageWidthPt = SettingsExporter.MarginBottom + ((SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2) - X_cropowana
                ImpositionState.PdfPageHeightPt = SettingsExporter.MarginRight + ((SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2) - Y_cropowana
            End If
            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then
                ImpositionState.DocumentWidthPt = SettingsExporter.WidthMm + ((SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2) - X_oryginal
                ImpositionState.DocumentHeightPt = SettingsExporter.HeightMm + ((SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2) - Y_oryginal
            End If

            If SettingsExporter.RowGap > ImpositionState.GuideOffsetG Then OtoczkaY = (SettingsExporter.RowGap - ImpositionState.GuideOffsetG) / 2 Else OtoczkaY = 0
            If SettingsExporter.ColumnGap > ImpositionState.GuideOffsetH Then OtoczkaX = (SettingsExporter.ColumnGap - ImpositionState.GuideOffsetH) / 2 Else OtoczkaX = 0

        End If

        ' Bleed border widths per edge; a border moves the anchor outward and reduces the clip on
        ' that side, so that much extra page shows past the cell.
        Dim obramowanie_sz_gorne As Integer = 0
        Dim obramowanie_sz_dolne As Integer = 0
        Dim obramowanie_sz_lewe As Integer = 0
        Dim obramowanie_sz_prawe As Integer = 0
        'ile wyniesie siatka
        Dim czy_siatka As Boolean = True
        ' The border applies only when MarkOffsetMargin is above 0 and the sb_Spad_Zewnetrzne
        ' switch is both on and enabled; each line keeps the flag true only if it already was.
        If czy_siatka And ImpositionState.MarkOffsetMargin > 0 Then czy_siatka = True Else czy_siatka = False
        If czy_siatka And Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Value Then czy_siatka = True Else czy_siatka = False
        If czy_siatka And Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Enabled Then czy_siatka = True Else czy_siatka = False

        obramowanie_sz_gorne = 0
        obramowanie_sz_dolne = 0
        obramowanie_sz_lewe = 0
        obramowanie_sz_prawe = 0

        ' The SZ_*_prev fields are reset on every call, so a call with the border off leaves them
        ' at 0 rather than at the previous cell's widths.
        SZ_gorny_prev = 0 : SZ_dolny_prev = 0 : SZ_lewy_prev = 0 : SZ_prawy_prev = 0
        If czy_siatka = False Then
            obramowanie_sz_gorne = 0
            obramowanie_sz_dolne = 0
            obramowanie_sz_lewe = 0
            obramowanie_sz_prawe = 0
        Else
            Dim ilosc_ARK_wiersz_Z As Integer = 0
            Dim ilosc_ARK_kolumna_Z As Integer = 0
            ilosc_ARK_wiersz_Z = ImpositionState.StackCount
            ilosc_ARK_kolumna_Z = ImpositionState.PlateSequenceNumber
            ' Only cells on the sheet's outer edges get a border, and only on a side whose
            ' NUD_S*_i setting is 0; at angle 0, for example, a row-1 cell gets MarkOffsetMargin
            ' on its top.
            If obrot_oryginalny = 0 Then
                If wiersz = 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then obramowanie_sz_gorne = ImpositionState.MarkOffsetMargin

                If wiersz = ilosc_ARK_wiersz_Z And Form_Glowna.NUD_Sd_i.Value = 0 Then obramowanie_sz_dolne = ImpositionState.MarkOffsetMargin

                If kolumna = 1 And Form_Glowna.NUD_Sl_i.Value = 0 Then obramowanie_sz_lewe = ImpositionState.MarkOffsetMargin

                If kolumna = ilosc_ARK_kolumna_Z And Form_Glowna.NUD_Sp_i.Value = 0 Then obramowanie_sz_prawe = ImpositionState.MarkOffsetMargin

                ' With IsLoadComplete set and the vertical cut gap at least twice the margin, the
                ' columns on both sides of the middle also get a border: for 4 columns, 4 / 2 = 2
                ' and 4 / 2 + 1 = 3. The / operator yields a Double, so an odd count such as 5
                ' gives 2.5 and 3.5 and no column matches.
                If SettingsExporter.IsLoadComplete = True And Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= (2 * ImpositionState.MarkOffsetMargin) Then
                    If kolumna = ilosc_ARK_kolumna_Z / 2 + 1 And Form_Glowna.NUD_Sl_i.Value = 0 Then obramowanie_sz_lewe = ImpositionState.MarkOffsetMargin

                    If kolumna = ilosc_ARK_kolumna_Z / 2 And Form_Glowna.NUD_Sp_i.Value = 0 Then obramowanie_sz_prawe = ImpositionState.MarkOffsetMargin

                End If
                ' The same middle rule for rows, gated on IsDirty and the horizontal cut gap.
                If SettingsExporter.IsDirty = True And Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= (2 * ImpositionState.MarkOffsetMargin) Then
                    If wiersz = ilosc_ARK_wiersz_Z / 2 + 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then obramowanie_sz_gorne = ImpositionState.MarkOffsetMargin

                    If wiersz = ilosc_ARK_wiersz_Z / 2 And Form_Glowna.NUD_Sd_i.Value = 0 Then obramowanie_sz_dolne = ImpositionState.MarkOffsetMargin

                End If
            End If
            ' At 180 each grid edge maps to the opposite page side: the first row sets the bottom
            ' border tested against NUD_Sd_i, and the first column sets the right border tested
            ' against NUD_Sp_i.
            If obrot_oryginalny = 180 Then
                If wiersz = 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then obramowanie_sz_dolne = ImpositionState.MarkOffsetMargin

                If wiersz = ilosc_ARK_wiersz_Z And Form_Glowna.NUD_Sg_i.Value = 0 Then obramowanie_sz_gorne = ImpositionState.MarkOffsetMargin

                If kolumna = 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then obramowanie_sz_prawe = ImpositionState.MarkOffsetMargin

                If kolumna = ilosc_ARK_kolumna_Z And Form_Glowna.NUD_Sl_i.Value = 0 Then obramowanie_sz_lewe = ImpositionState.MarkOffsetMargin

                If SettingsExporter.IsLoadComplete = True And Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= (2 * ImpositionState.MarkOffsetMargin) Then
                    If kolumna = ilosc_ARK_kolumna_Z / 2 + 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then obramowanie_sz_prawe = ImpositionState.MarkOffsetMargin

                    If kolumna = ilosc_ARK_kolumna_Z / 2 And Form_Glowna.NUD_Sl_i.Value = 0 Then obramowanie_sz_lewe = ImpositionState.MarkOffsetMargin

                End If
                If SettingsExporter.IsDirty = True And Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= (2 * ImpositionState.MarkOffsetMargin) Then
                    If wiersz = ilosc_ARK_wiersz_Z / 2 + 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then obramowanie_sz_dolne = ImpositionState.MarkOffsetMargin

                    If wiersz = ilosc_ARK_wiersz_Z / 2 And Form_Glowna.NUD_Sg_i.Value = 0 Then obramowanie_sz_gorne = ImpositionState.MarkOffsetMargin

                End If

            End If
            ' At 90, rows map to the page's left and right sides and columns to its bottom and
            ' top: row 1 sets the left border, column 1 the bottom.
            If obrot_oryginalny = 90 Then
                If wiersz = 1 And Form_Glowna.NUD_Sl_i.Value = 0 Then obramowanie_sz_lewe = ImpositionState.MarkOffsetMargin

                If wiersz = ilosc_ARK_wiersz_Z And Form_Glowna.NUD_Sp_i.Value = 0 Then obramowanie_sz_prawe = ImpositionState.MarkOffsetMargin

                If kolumna = 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then obramowanie_sz_dolne = ImpositionState.MarkOffsetMargin

                If kolumna = ilosc_ARK_kolumna_Z And Form_Glowna.NUD_Sg_i.Value = 0 Then obramowanie_sz_gorne = ImpositionState.MarkOffsetMargin

                If SettingsExporter.IsLoadComplete = True And Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= (2 * ImpositionState.MarkOffsetMargin) Then
                    If kolumna = ilosc_ARK_kolumna_Z / 2 + 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then obramowanie_sz_dolne = ImpositionState.MarkOffsetMargin

                    If kolumna = ilosc_ARK_kolumna_Z / 2 And Form_Glowna.NUD_Sg_i.Value = 0 Then obramowanie_sz_gorne = ImpositionState.MarkOffsetMargin

                End If
                If SettingsExporter.IsDirty = True And Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= (2 * ImpositionState.MarkOffsetMargin) Then
                    If wiersz = ilosc_ARK_wiersz_Z / 2 + 1 And Form_Glowna.NUD_Sl_i.Value = 0 Then obramowanie_sz_lewe = ImpositionState.MarkOffsetMargin

                    If wiersz = ilosc_ARK_wiersz_Z / 2 And Form_Glowna.NUD_Sp_i.Value = 0 Then obramowanie_sz_prawe = ImpositionState.MarkOffsetMargin

                End If
            End If
            ' At 270 the mapping reverses that of 90: row 1 sets the right border and column 1 the
            ' top.
            If obrot_oryginalny = 270 Then
                If wiersz = 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then obramowanie_sz_prawe = ImpositionState.MarkOffsetMargin

                If wiersz = ilosc_ARK_wiersz_Z And Form_Glowna.NUD_Sl_i.Value = 0 Then obramowanie_sz_lewe = ImpositionState.MarkOffsetMargin

                If kolumna = 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then obramowanie_sz_gorne = ImpositionState.MarkOffsetMargin

                If kolumna = ilosc_ARK_kolumna_Z And Form_Glowna.NUD_Sd_i.Value = 0 Then obramowanie_sz_dolne = ImpositionState.MarkOffsetMargin

                If SettingsExporter.IsLoadComplete = True And Znaczniki_Wycinka.NUD_WycinkaPionowa.Value >= (2 * ImpositionState.MarkOffsetMargin) Then
                    If kolumna = ilosc_ARK_kolumna_Z / 2 + 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then obramowanie_sz_gorne = ImpositionState.MarkOffsetMargin

                    If kolumna = ilosc_ARK_kolumna_Z / 2 And Form_Glowna.NUD_Sd_i.Value = 0 Then obramowanie_sz_dolne = ImpositionState.MarkOffsetMargin

                End If
                If SettingsExporter.IsDirty = True And Znaczniki_Wycinka.nud_WycinkaPozioma.Value >= (2 * ImpositionState.MarkOffsetMargin) Then
                    If wiersz = ilosc_ARK_wiersz_Z / 2 + 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then obramowanie_sz_prawe = ImpositionState.MarkOffsetMargin

                    If wiersz = ilosc_ARK_wiersz_Z / 2 And Form_Glowna.NUD_Sl_i.Value = 0 Then obramowanie_sz_lewe = ImpositionState.MarkOffsetMargin

                End If
            End If
            ' The chosen widths stay in the form's SZ_*_prev fields after the call.
            SZ_gorny_prev = obramowanie_sz_gorne
            SZ_dolny_prev = obramowanie_sz_dolne
            SZ_lewy_prev = obramowanie_sz_lewe
            SZ_prawy_prev = obramowanie_sz_prawe
        End If

        'wylicz rotacje
        Dim OBR_PDF As Integer = 0
        ' Outside single mode the PDF angle adds the current angle to the saved one, which equals
        ' obrot_oryginalny because obrot was zeroed.
        If ImpositionState.IsGripperSingleMode = False Then
            OBR_PDF = obrot_oryginalny + obrot
        Else
            OBR_PDF = obrot_oryginalny
        End If
        ' A single wrap: 270 + 180 = 450 becomes 90.
        If OBR_PDF >= 360 Then OBR_PDF -= 360

        ' At angle 0 every formula starts at the cell corner, ImportedPageWidth × (kolumna - 1)
        ' plus _gapShiftX and the forced offset. It then adds an alignment term and subtracts the
        ' border so the bleed sticks out past the cell. When no label matches, _pageAnchorX and
        ' _pageAnchorY keep their previous values.
        If OBR_PDF = 0 Then
            ' CC centres the page: a 210 page in a 220 cell gets (220 - 210) / 2 = 5. For a 226
            ' page OtoczkaX offsets the clip: -3 + 3 = 0.
            If str_opis = My.Resources.ResourceStrings.LocalizedTextCC Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + (ImportedPageWidth - SettingsExporter.ColumnGap) / 2 + OtoczkaX -
                        (obramowanie_sz_lewe)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + (ImportedPageHeight - SettingsExporter.RowGap) / 2 + OtoczkaY -
                        (obramowanie_sz_gorne)
            End If
            ' LG sits at the cell's top-left corner with no alignment term.
            If str_opis = My.Resources.ResourceStrings.LocalizedTextLG Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy -
                        (obramowanie_sz_lewe)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny -
                        (obramowanie_sz_gorne)
            End If
            ' PG pushes the page right by the free width: 220 - 210 = 10 for a smaller page, and
            ' 220 - 226 + 3 + 3 = 0 for a larger one whose edges are each clipped by 3.
            If str_opis = My.Resources.ResourceStrings.LocalizedTextPG Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + ImportedPageWidth - SettingsExporter.ColumnGap + OtoczkaX + OtoczkaX -
                        (obramowanie_sz_lewe)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny -
                        (obramowanie_sz_gorne)
            End If
            ' LD applies the same shift downward using RowGap and OtoczkaY, keeping the left edge
            ' at the cell corner.
            If str_opis = My.Resources.ResourceStrings.LocalizedTextLD Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy -
                        (obramowanie_sz_lewe)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + ImportedPageHeight - SettingsExporter.RowGap + OtoczkaY + OtoczkaY -
                        (obramowanie_sz_gorne)
            End If
            ' PD applies both the horizontal and vertical shifts, placing the page in the
            ' bottom-right of the cell.
            If str_opis = My.Resources.ResourceStrings.LocalizedTextPD Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + ImportedPageWidth - SettingsExporter.ColumnGap + OtoczkaX + OtoczkaX -
                        (obramowanie_sz_lewe)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + ImportedPageHeight - SettingsExporter.RowGap + OtoczkaY + OtoczkaY -
                        (obramowanie_sz_gorne)
            End If
        End If


        ' At 180 the border terms are added rather than subtracted, and the anchor is moved a page
        ' size beyond the corner. For example, LG with a 210 page and no surround sits at origin +
        ' 210.
        If OBR_PDF = 180 Then
            If str_opis = My.Resources.ResourceStrings.LocalizedTextCC Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + SettingsExporter.ColumnGap + (ImportedPageWidth - SettingsExporter.ColumnGap) / 2 - OtoczkaX +
                        (obramowanie_sz_lewe)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + SettingsExporter.RowGap + (ImportedPageHeight - SettingsExporter.RowGap) / 2 - OtoczkaY +
                        (obramowanie_sz_gorne)
            End If
            If str_opis = My.Resources.ResourceStrings.LocalizedTextLG Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + SettingsExporter.ColumnGap - OtoczkaX - OtoczkaX +
                        (obramowanie_sz_lewe)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + SettingsExporter.RowGap - OtoczkaY - OtoczkaY +
                        (obramowanie_sz_gorne)
            End If
            ' PG and PD at 180 anchor at origin + ImportedPageWidth, the cell's far edge, with no
            ' page-size term on that axis.
            If str_opis = My.Resources.ResourceStrings.LocalizedTextPG Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + ImportedPageWidth +
                        (obramowanie_sz_lewe)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + SettingsExporter.RowGap - OtoczkaY - OtoczkaY +
                        (obramowanie_sz_gorne)
            End If
            If str_opis = My.Resources.ResourceStrings.LocalizedTextLD Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + SettingsExporter.ColumnGap - OtoczkaX - OtoczkaX +
                        (obramowanie_sz_lewe)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + ImportedPageHeight +
                        (obramowanie_sz_gorne)
            End If
            If str_opis = My.Resources.ResourceStrings.LocalizedTextPD Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + ImportedPageWidth +
                        (obramowanie_sz_lewe)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + ImportedPageHeight +
                        (obramowanie_sz_gorne)
            End If
        End If
        'PODMIANA programowa rozmiaru obr pdf  jeśli landscapw
        If OBR_PDF = 270 Then

            ' At 270 the axes cross: X uses RowGap, OtoczkaY and the top border, while Y uses
            ' ColumnGap, OtoczkaX and the left border.
            If str_opis = My.Resources.ResourceStrings.LocalizedTextCC Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + (ImportedPageWidth - SettingsExporter.RowGap) / 2 + OtoczkaY -
                        (obramowanie_sz_gorne)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + SettingsExporter.ColumnGap + (ImportedPageHeight - SettingsExporter.ColumnGap) / 2 - OtoczkaX +
                        (obramowanie_sz_lewe)
            End If
            If str_opis = My.Resources.ResourceStrings.LocalizedTextLG Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy - (obramowanie_sz_gorne)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + SettingsExporter.ColumnGap - OtoczkaX - OtoczkaX +
                        (obramowanie_sz_lewe)
            End If
            If str_opis = My.Resources.ResourceStrings.LocalizedTextPG Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + ImportedPageWidth - SettingsExporter.RowGap + OtoczkaY + OtoczkaY -
                        (obramowanie_sz_gorne)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + SettingsExporter.ColumnGap - OtoczkaX - OtoczkaX +
                        (obramowanie_sz_lewe)
            End If
            If str_opis = My.Resources.ResourceStrings.LocalizedTextLD Then
                ' This branch reads ImpositionState.CropOffsetLeft directly, the value
                ' WymuszonyMarginesLewy was copied from at the start.
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        ImpositionState.CropOffsetLeft -
                        (obramowanie_sz_gorne)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + ImportedPageHeight +
                        (obramowanie_sz_lewe)
            End If
            If str_opis = My.Resources.ResourceStrings.LocalizedTextPD Then

                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + ImportedPageWidth - SettingsExporter.RowGap + OtoczkaY + OtoczkaY -
                        (obramowanie_sz_gorne)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + ImportedPageHeight +
                        (obramowanie_sz_lewe)
            End If
        End If
        'PODMIANA programowa rozmiaru obr pdf  jeśli landscapw
        If OBR_PDF = 90 Then

            ' At 90, X takes the far-edge form (RowGap and border added) and Y the near-edge form
            ' (border subtracted), the reverse of the 270 pattern.
            If str_opis = My.Resources.ResourceStrings.LocalizedTextCC Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + SettingsExporter.RowGap + (ImportedPageWidth - SettingsExporter.RowGap) / 2 - OtoczkaY +
                        (obramowanie_sz_gorne)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + (ImportedPageHeight - SettingsExporter.ColumnGap) / 2 + OtoczkaX -
                        (obramowanie_sz_lewe)
            End If
            If str_opis = My.Resources.ResourceStrings.LocalizedTextLG Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + SettingsExporter.RowGap - OtoczkaY - OtoczkaY +
                        (obramowanie_sz_gorne)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny -
                        (obramowanie_sz_lewe)
            End If
            If str_opis = My.Resources.ResourceStrings.LocalizedTextPG Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + ImportedPageWidth +
                        (obramowanie_sz_gorne)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny -
                        (obramowanie_sz_lewe)
            End If
            If str_opis = My.Resources.ResourceStrings.LocalizedTextLD Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + SettingsExporter.RowGap - OtoczkaY - OtoczkaY +
                        (obramowanie_sz_gorne)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + ImportedPageHeight - SettingsExporter.ColumnGap + OtoczkaX + OtoczkaX -
                        (obramowanie_sz_lewe)
            End If
            If str_opis = My.Resources.ResourceStrings.LocalizedTextPD Then
                _pageAnchorX = ImportedPageWidth * (kolumna - 1) + _gapShiftX +
                        WymuszonyMarginesLewy + ImportedPageWidth +
                        (obramowanie_sz_gorne)
                _pageAnchorY = (ImportedPageHeight * (wiersz - 1)) + _gapShiftY +
                        WymuszonyMarginesGorny + ImportedPageHeight - SettingsExporter.ColumnGap + OtoczkaX + OtoczkaX -
                        (obramowanie_sz_lewe)
            End If
        End If


        'pokazuj obrys palet wydruku
        _pageAnchorX = (_pageAnchorX + My.Settings.MarginesLewy) * SettingsExporter.UnitScale
        _pageAnchorY = (_pageAnchorY + My.Settings.MarginesGorny) * SettingsExporter.UnitScale

        'pokaz numery stron
        _cellOriginX = ImportedPageWidth * (kolumna - 1) + _gapShiftX + WymuszonyMarginesLewy - obramowanie_sz_lewe
        _cellOriginY = ImportedPageHeight * (wiersz - 1) + _gapShiftY + WymuszonyMarginesGorny - obramowanie_sz_gorne

        'pokaz numery stron
        _cellOriginX = (_cellOriginX + My.Settings.MarginesLewy) * SettingsExporter.UnitScale
        _cellOriginY = (_cellOriginY + My.Settings.MarginesGorny) * SettingsExporter.UnitScale

        'na_podstawie znacznikow ciecia oblicz wydruk_pdf
        If SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(25860) Then
            'uzywaj znacznikow programowych
            If SettingsExporter.DecorationsEnabled = False Then
                'jeśli uzywaj znacznikow programowe aplikuj

                If Form_Opcje.SB_KreatorDodajZnacznikiCiecia.Value = True Then

                    ' With the cut-mark switch on, the page comes from a per-page file carrying
                    ' the marks, named from column 0 of the row. The file is reused if present,
                    ' otherwise DodajZnacznikiCiecia writes it, and page 1 of it is imported; the
                    ' output folder is created first when missing.
                    Dim iap As ImportedPageArea = Nothing
                    If Strona <> 0 And plik_pdf <> "" And File.Exists(plik_pdf) Then

                        Try
                            If Not Directory.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(73234)) Then
                                Directory.CreateDirectory(SettingsExporter.BasePath & StringTable.StringTable.LookupString(73234))
                            End If
                            If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(68246) & Form_Glowna.DGW_ListaPlikowI(0, Strona - 1).Value & ".pdf") Then
                                iap = New ImportedPageArea(SettingsExporter.BasePath & StringTable.StringTable.LookupString(68246) & Form_Glowna.DGW_ListaPlikowI(0, Strona - 1).Value & ".pdf", 1, _pageAnchorX, _pageAnchorY, 1)
                            Else
                                Dim plik_wyjsciowy As String = DodajZnacznikiCiecia(plik_pdf, strona_PDF, Form_Glowna.DGW_ListaPlikowI(0, Strona - 1).Value)
                                ' An empty path from DodajZnacznikiCiecia stops the run: the row
                                ' is left selected in the list, the form closes and the method
                                ' returns.
                                If plik_wyjsciowy <> "" Then
                                    iap = New ImportedPageArea(plik_wyjsciowy, 1, _pageAnchorX, _pageAnchorY, 1)
                                Else
                                    Form_Glowna.DGW_ListaPlikowI.ClearSelection()
                                    Form_Glowna.DGW_ListaPlikowI.Rows(Strona - 1).Selected = True
                                    Me.Close()
                                    Exit Sub
                                End If
                            End If

                            ' Clips are the trim-step values less the border, scaled like the
                            ' anchor. A trim of 3 with a border of 3 clips nothing, and the anchor
                            ' shifted 3 outward shows that bleed past the cell.
                            iap.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - obramowanie_sz_lewe) * SettingsExporter.UnitScale
                            iap.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - obramowanie_sz_gorne) * SettingsExporter.UnitScale
                            iap.Contents.ClipRight = (ImpositionState.DocumentHeightPt - obramowanie_sz_prawe) * SettingsExporter.UnitScale
                            iap.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - obramowanie_sz_dolne) * SettingsExporter.UnitScale
                            ' This path uses only obrot_oryginalny as the angle, wrapped once.
                            iap.Angle = obrot_oryginalny
                            If iap.Angle >= 360 Then
                                iap.Angle -= 360
                            End If
                            ' The page joins ImpositionState.SourcePage. The summary overlay is
                            ' drawn only when przebieg is 2, and the page number is appended to
                            ' _pageDescription as "n, ".
                            ImpositionState.SourcePage.Elements.Add(iap)
                            If Form_Glowna.sb_DodajSummary.Value = True And Form_Glowna.przebieg = 2 Then NarysujSymulacje_summaryK(wiersz, kolumna, obrot, Strona_arkusza)
                            iap = Nothing
                            _pageDescription = _pageDescription & Strona & ", "
                        Catch ex As Exception
                            ' On any exception a dialog offers to skip the page or stop. Cancel
                            ' sets ImpositionState.IsRotated, selects the row and closes the form;
                            ' skipping leaves this page off the sheet.
                            If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & " stron " & Strona & StringTable.StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtBlad_wyswietlania1 & StringTable.StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtMozesz_pominac_strone, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtPomin_strone, My.Resources.ResourceStrings.txtPrzerwij, "", "!"c, False) = DialogResult.Cancel Then
                                ImpositionState.IsRotated = True
                                Form_Glowna.DGW_ListaPlikowI.ClearSelection()
                                Form_Glowna.DGW_ListaPlikowI.Rows(Strona - 1).Selected = True
                                Me.Close()
                            End If
                        End Try

                    End If
                End If

                ' Without the cut-mark switch the page is imported straight from plik_pdf at
                ' strona_PDF, with the same clipping, angle and error handling as above.
                If Form_Opcje.SB_KreatorDodajZnacznikiCiecia.Value = False Then
                    Dim iap As ImportedPageArea = Nothing
                    If Strona <> 0 And plik_pdf <> "" And File.Exists(plik_pdf) Then
                        Try
                            iap = New ImportedPageArea(plik_pdf, strona_PDF, _pageAnchorX, _pageAnchorY, 1)
                            iap.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - obramowanie_sz_lewe) * SettingsExporter.UnitScale
                            iap.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - obramowanie_sz_gorne) * SettingsExporter.UnitScale
                            iap.Contents.ClipRight = (ImpositionState.DocumentHeightPt - obramowanie_sz_prawe) * SettingsExporter.UnitScale
                            iap.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - obramowanie_sz_dolne) * SettingsExporter.UnitScale
                            iap.Angle = obrot_oryginalny

                            If iap.Angle >= 360 Then
                                iap.Angle -= 360
                            End If

                            ImpositionState.SourcePage.Elements.Add(iap)
                            If Form_Glowna.sb_DodajSummary.Value = True And Form_Glowna.przebieg = 2 Then NarysujSymulacje_summaryK(wiersz, kolumna, obrot, Strona_arkusza)
                            iap = Nothing
                            _pageDescription = _pageDescription & Strona & ", "
                        Catch ex As Exception
                            If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & " stron " & Strona & StringTable.StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtBlad_wyswietlania1 & StringTable.StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtMozesz_pominac_strone, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtPomin_strone, My.Resources.ResourceStrings.txtPrzerwij, "", "!"c, False) = DialogResult.Cancel Then
                                ImpositionState.IsRotated = True
                                Form_Glowna.DGW_ListaPlikowI.ClearSelection()
                                Form_Glowna.DGW_ListaPlikowI.Rows(Strona - 1).Selected = True
                                Me.Close()
                            End If
                        End Try
                    End If
                End If

            End If
            'jesli uzywaj znacznikiow programowych
            If SettingsExporter.DecorationsEnabled = True Then
                ' With DecorationsEnabled the preview button decides: checked puts the real page
                ' on SourcePage, while unchecked only passes it to NarysujSymulacjeK.
                Dim iap As ImportedPageArea = Nothing
                If Form_Glowna.btn_PreviewTrueI.Checked = True Then
                    If Strona <> 0 And plik_pdf <> "" And File.Exists(plik_pdf) Then
                        Try
                            iap = New ImportedPageArea(plik_pdf, strona_PDF, _pageAnchorX, _pageAnchorY, 1)
                            iap.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - obramowanie_sz_lewe) * SettingsExporter.UnitScale
                            iap.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - obramowanie_sz_gorne) * SettingsExporter.UnitScale
                            iap.Contents.ClipRight = (ImpositionState.DocumentHeightPt - obramowanie_sz_prawe) * SettingsExporter.UnitScale
                            iap.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - obramowanie_sz_dolne) * SettingsExporter.UnitScale
                            ' Here the angle also adds obrot outside single mode, the same sum
                            ' used for OBR_PDF.
                            If ImpositionState.IsGripperSingleMode = False Then
                                iap.Angle = obrot + obrot_oryginalny
                            Else
                                iap.Angle = obrot_oryginalny
                            End If
                            If iap.Angle >= 360 Then
                                iap.Angle -= 360
                            End If
                            ImpositionState.SourcePage.Elements.Add(iap)
                            ' Unlike the paths above, the summary here is drawn whatever the pass
                            ' number.
                            If Form_Glowna.sb_DodajSummary.Value = True Then NarysujSymulacje_summaryK(wiersz, kolumna, obrot, Strona_arkusza)
                            iap = Nothing
                            _pageDescription = _pageDescription & Strona & ", "
                        Catch ex As Exception
                            If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & " stron " & Strona & StringTable.StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtBlad_wyswietlania1 & StringTable.StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtMozesz_pominac_strone, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtPomin_strone, My.Resources.ResourceStrings.txtPrzerwij, "", "!"c, False) = DialogResult.Cancel Then
                                ImpositionState.IsRotated = True
                                Form_Glowna.DGW_ListaPlikowI.ClearSelection()
                                Form_Glowna.DGW_ListaPlikowI.Rows(Strona - 1).Selected = True
                                Me.Close()
                            End If
                        End Try
                    Else
                        ' A cell without a page or an existing file still gets a simulated
                        ' drawing, with no page area and angle 0.
                        NarysujSymulacjeK(Nothing, wiersz, kolumna, 0, Strona_arkusza)
                        If Form_Glowna.sb_DodajSummary.Value = True Then NarysujSymulacje_summaryK(wiersz, kolumna, obrot, Strona_arkusza)
                    End If
                End If

                If Form_Glowna.btn_PreviewTrueI.Checked = False Then
                    If Strona <> 0 And plik_pdf <> "" And File.Exists(plik_pdf) Then
                        ' The page area is built, clipped and angled but never added to
                        ' SourcePage; NarysujSymulacjeK receives it with its final angle. No Try
                        ' surrounds this block, so an exception here leaves the method.
                        iap = New ImportedPageArea(plik_pdf, strona_PDF, _pageAnchorX, _pageAnchorY, 1)
                        iap.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - obramowanie_sz_lewe) * SettingsExporter.UnitScale
                        iap.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - obramowanie_sz_gorne) * SettingsExporter.UnitScale
                        iap.Contents.ClipRight = (ImpositionState.DocumentHeightPt - obramowanie_sz_prawe) * SettingsExporter.UnitScale
                        iap.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - obramowanie_sz_dolne) * SettingsExporter.UnitScale
                        If ImpositionState.IsGripperSingleMode = False Then
                            iap.Angle = obrot + obrot_oryginalny
                        Else
                            iap.Angle = obrot_oryginalny
                        End If
                        If iap.Angle >= 360 Then
                            iap.Angle -= 360
                        End If
                        _pageDescription = _pageDescription & Strona & ", "
                        NarysujSymulacjeK(iap, wiersz, kolumna, iap.Angle, Strona_arkusza)
                    Else
                        NarysujSymulacjeK(Nothing, wiersz, kolumna, 0, Strona_arkusza)
                    End If
                End If
            End If
        End If

        ' The second ErrorLevelSetting value takes the simulation route, building the page area
        ' the same way as the unchecked-preview branch above.
        If SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111748) Then
            Dim iap As ImportedPageArea = Nothing
            If Strona <> 0 And plik_pdf <> "" And File.Exists(plik_pdf) Then
                iap = New ImportedPageArea(plik_pdf, strona_PDF, _pageAnchorX, _pageAnchorY, 1)
                iap.Contents.ClipLeft = (ImpositionState.DocumentWidthPt - obramowanie_sz_lewe) * SettingsExporter.UnitScale
                iap.Contents.ClipTop = (ImpositionState.PdfPageWidthPt - obramowanie_sz_gorne) * SettingsExporter.UnitScale
                iap.Contents.ClipRight = (ImpositionState.DocumentHeightPt - obramowanie_sz_prawe) * SettingsExporter.UnitScale
                iap.Contents.ClipBottom = (ImpositionState.PdfPageHeightPt - obramowanie_sz_dolne) * SettingsExporter.UnitScale
                If ImpositionState.IsGripperSingleMode = False Then
                    iap.Angle = obrot + obrot_oryginalny
                Else
                    iap.Angle = obrot_oryginalny
                End If
                If iap.Angle >= 360 Then
                    iap.Angle -= 360
                End If
                _pageDescription = _pageDescription & Strona & ", "
                NarysujSymulacjeK(iap, wiersz, kolumna, iap.Angle, Strona_arkusza)
            Else
                NarysujSymulacjeK(Nothing, wiersz, kolumna, 0, Strona_arkusza)
            End If

        End If
    End Sub
End Class
End Namespace
