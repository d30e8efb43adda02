' Builds the descriptive label strip for a horizontal cut-out on the working PDF page as two
' borderless DynamicPDF tables placed at the same spot. DodajOpisNaWycincePoziomej first picks
' strip size and row/column counts in the shared ImpositionState, according to the active source
' tab. It then derives the table's top and left offsets from those values and the exporter
' margins, and fills one row with the enabled ink, spot-colour, file and extra-info labels. A
' second, right-aligned table carries the sheet/page text. Both tables are appended to
' ImpositionState.SourcePage, so that page must exist before the call.
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

#Region "Rozmiary Pasków"
#End Region

#Region "Zmienne do Rozmiaru inf dodatkowych FO - szerokosc"
#End Region

#Region "Zmienne do rozmiaru inf dodatkowych FO - wysokosc"
#End Region

#Region "Kolory"
#End Region

#Region "Tekst OPISY"
    ' Opisy K1, K2, K3, K4
#End Region

#Region "Tekst informacje dodatkowe"
#End Region

#Region "Ustawienie roboczego płótna PDF - układ poziomy i pionowy"
    ' Ustawienia płótna Pdf układ poziomy 
#End Region

    ''' <summary>
    ''' rozmiar_liter is the font size used both to measure each column's width and to draw its
    ''' cell, so larger values widen every column proportionally.
    ''' </summary>
    Public Sub DodajOpisNaWycincePoziomej(rozmiar_liter As Single)
        'W poziomie C1
        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            ' In the non-single-gripper case the strip size comes from the guide offsets and the
            ' counts from the plate grid; the two If blocks are exclusive, so exactly one of them
            ' runs for this tab.
            If App.Geometry.ImpositionState.IsGripperSingleMode = False Then
                App.Geometry.ImpositionState.StripWidth = App.Geometry.ImpositionState.GuideOffsetG
                App.Geometry.ImpositionState.StripHeight = App.Geometry.ImpositionState.GuideOffsetH
                App.Geometry.ImpositionState.ProcessedPageCount = App.Geometry.ImpositionState.PlateColumnsCount
                App.Geometry.ImpositionState.RemainingPageCount = App.Geometry.ImpositionState.PlateRowCount
            End If
            ' Single-gripper mode treats the sheet as one strip (counts 1 and 1) sized from the
            ' gross dimensions picked by StripSizeIndex; for any index other than 1, 2 or 3 the
            ' previous StripWidth and StripHeight stay in place.
            If App.Geometry.ImpositionState.IsGripperSingleMode = True Then
                App.Geometry.ImpositionState.ProcessedPageCount = 1
                App.Geometry.ImpositionState.RemainingPageCount = 1
                If KeyHandling.SheetData.StripSizeIndex = 1 Then App.Geometry.ImpositionState.StripWidth = BruttoH_A1
                If KeyHandling.SheetData.StripSizeIndex = 2 Then App.Geometry.ImpositionState.StripWidth = BruttoH_A2
                If KeyHandling.SheetData.StripSizeIndex = 3 Then App.Geometry.ImpositionState.StripWidth = BruttoH_A3

                If KeyHandling.SheetData.StripSizeIndex = 1 Then App.Geometry.ImpositionState.StripHeight = BruttoV_A1
                If KeyHandling.SheetData.StripSizeIndex = 2 Then App.Geometry.ImpositionState.StripHeight = BruttoV_A2
                If KeyHandling.SheetData.StripSizeIndex = 3 Then App.Geometry.ImpositionState.StripHeight = BruttoV_A3
            End If
        End If

        'W pionie C4 
        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            ' Orientation of the first half-layout cell decides whether the guide offsets map
            ' straight (0 or 180 degrees) or swapped (90 or 270 degrees) onto width and height;
            ' any other value leaves the earlier strip size unchanged.
            If Imposition.LayoutCalculator.HalfLayoutA(1, 1) = 0 Or Imposition.LayoutCalculator.HalfLayoutA(1, 1) = 180 Then
                App.Geometry.ImpositionState.StripWidth = App.Geometry.ImpositionState.GuideOffsetG
                App.Geometry.ImpositionState.StripHeight = App.Geometry.ImpositionState.GuideOffsetH
            End If
            If Imposition.LayoutCalculator.HalfLayoutA(1, 1) = 90 Or Imposition.LayoutCalculator.HalfLayoutA(1, 1) = 270 Then
                App.Geometry.ImpositionState.StripWidth = App.Geometry.ImpositionState.GuideOffsetH
                App.Geometry.ImpositionState.StripHeight = App.Geometry.ImpositionState.GuideOffsetG
            End If
            ' These counts are written after the size, and both are read by the TableHeight
            ' formula below, so this block must stay ahead of it.
            App.Geometry.ImpositionState.ProcessedPageCount = Imposition.LayoutCalculator.CurrentMode
            App.Geometry.ImpositionState.RemainingPageCount = Imposition.LayoutCalculator.ColumnCount
        End If
        ' Maps the left margin to a small downward nudge of the text baseline; for a margin not in
        ' this list FontSizeAdjustment keeps whatever value the field already held.
        If SettingsExport.SettingsExporter.MarginLeft = 5.0F Then FontSizeAdjustment = -0.035F
        If SettingsExport.SettingsExporter.MarginLeft = 7.0F Then FontSizeAdjustment = -0.07F
        If SettingsExport.SettingsExporter.MarginLeft = 10.0F Then FontSizeAdjustment = -0.1F
        If SettingsExport.SettingsExporter.MarginLeft = 12.0F Then FontSizeAdjustment = -0.15F
        If SettingsExport.SettingsExporter.MarginLeft = 14.0F Then FontSizeAdjustment = -0.15F
        ' Example with MarginesGorny 10, ExtraOffsetTop 5, RemainingPageCount 2, StripHeight 100,
        ' StripHeightLimit 6 and adjustment -0.1: 10 + 5 + 2/2*100 + 6/2 - 0.1 = 117.9.
        TableHeight = My.Settings.MarginesGorny + App.Geometry.ImpositionState.ExtraOffsetTop + App.Geometry.ImpositionState.RemainingPageCount / 2.0R * App.Geometry.ImpositionState.StripHeight + SettingsExport.SettingsExporter.StripHeightLimit / 2.0F + FontSizeAdjustment
        ' Converts to page units and pulls back by half the left margin; continuing the example
        ' with UnitScale 2 and MarginLeft 10 gives 117.9*2 - 10/2 = 230.8.
        TableHeight = (TableHeight * SettingsExport.SettingsExporter.UnitScale) - (SettingsExport.SettingsExporter.MarginLeft / 2.0F)
        ' LeftPosition is also used as the right inset when computing Rozmiar, so changing it
        ' narrows or widens the table on both sides.
        LeftPosition = (My.Settings.MarginesLewy + LeftLabelOffset + najdluzszy_znacznik + App.Geometry.ImpositionState.ScaleX + 3) * SettingsExport.SettingsExporter.UnitScale

        ' Rozmiar formatu
        Dim Rozmiar As Single = SettingsExport.SettingsExporter.PaddingTop * SettingsExport.SettingsExporter.UnitScale - (2 * LeftPosition)

        ' formatka do listy kolorów  wybrania nazwy koloru ma byc po PARSOWANIU KOLORU PLIK
        My.Forms.Form_Kolor.ComboBoxEx2.DataSource = New BindingSource(SettingsExport.SettingsExporter.FontCache, Nothing)
        ' The combo box must be bound before the loops below, because they walk its Items and read
        ' each SelectedItem's text.
        My.Forms.Form_Kolor.ComboBoxEx2.DisplayMember = StringTable.StringTable.LookupString(41542)

        ' wszystkie opisy maja te sama wysokosc takze dlugosc ramki dla wszystkich opisow moze byc taka sama
        Dim Znaczniki_Knt As Integer = 0
        ' Each loop pass sets SelectedIndex, so the combo box selection moves (and any selection
        ' handlers run) while counting; it is left on the last item.
        Dim Spot_Knt As Integer = 0
        'zliczanie znaczników
        If SettingsExport.SettingsExporter.FontCache.Count > 0 Then
            For Spot_Knt = 0 To My.Forms.Form_Kolor.ComboBoxEx2.Items.Count - 1
                My.Forms.Form_Kolor.ComboBoxEx2.SelectedIndex = Spot_Knt
                ' Counts entries whose first comma-separated field differs from the lookup string.
                If My.Forms.Form_Kolor.ComboBoxEx2.SelectedItem.ToString.Split(",")(0) <> StringTable.StringTable.LookupString(112056) Then Znaczniki_Knt += 1
            Next
        End If
        ' Ustawienia ramek na ktorych są opisy CMYK 
        Dim wysokoscKostki As Single = Rozmiar
        ' The table is square, Rozmiar wide and high, anchored at LeftPosition and TableHeight;
        ' with VAlign Bottom the single row's text sits at the box's bottom.
        Dim tabela = New ceTe.DynamicPDF.PageElements.Table2(LeftPosition, TableHeight, wysokoscKostki, wysokoscKostki)
        ' All label cells go into this one row; columns and cells are added in matching pairs
        ' below, and the order of those additions fixes their left-to-right order.
        Dim Wiersz_tab = tabela.Rows.Add(0, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, DefaultTextColor, Nothing)
        Wiersz_tab.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Left
        Wiersz_tab.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Bottom
        Wiersz_tab.CellDefault.Border.Color = Nothing
        Wiersz_tab.CellDefault.Border.Left.Width = 0
        Wiersz_tab.CellDefault.Border.LineStyle = ceTe.DynamicPDF.LineStyle.None

        ' CMYK Opis Plikow
        If My.Forms.Znaczniki_Opis.InkSwitch1.Value = True Then
            ' Each column is exactly as wide as its text at rozmiar_liter, with padding and
            ' spacing set to zero later, so labels butt up against one another.
            tabela.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label1Text, rozmiar_liter))
            Wiersz_tab.Cells.Add(Label1Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, Category1Color, Nothing, 0)
        End If
        If My.Forms.Znaczniki_Opis.InkSwitch2.Value = True Then
            tabela.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label2Text, rozmiar_liter))
            Wiersz_tab.Cells.Add(Label2Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, Category2Color, Nothing, 0)
        End If
        If My.Forms.Znaczniki_Opis.InkSwitch3.Value = True Then
            tabela.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label3Text, rozmiar_liter))
            Wiersz_tab.Cells.Add(Label3Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, Category3Color, Nothing, 0)
        End If
        If My.Forms.Znaczniki_Opis.InkSwitch4.Value = True Then
            tabela.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label4Text, rozmiar_liter))
            Wiersz_tab.Cells.Add(Label4Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, DefaultTextColor, Nothing, 0)
        End If

        ' Opis Kolorow Spotowych
        Dim Label_Spot(My.Forms.Form_Kolor.ComboBoxEx2.Items.Count) As ceTe.DynamicPDF.PageElements.Label

        ' Skipped entirely when the font cache is empty, so no spot-colour columns are added.
        If SettingsExport.SettingsExporter.FontCache.Count > 0 Then
            For Spot_Counter = 1 To My.Forms.Form_Kolor.ComboBoxEx2.Items.Count
                My.Forms.Form_Kolor.ComboBoxEx2.SelectedIndex = Spot_Counter - 1
                ' Only the first comma-separated field of the entry is used, after a lookup
                ' substring is stripped; that cleaned name is both the cache key and the spot ink
                ' name.
                Dim Nazwa_koloru = My.Forms.Form_Kolor.ComboBoxEx2.SelectedItem.ToString.Split(",")
                Nazwa_koloru(0) = Nazwa_koloru(0).Replace(StringTable.StringTable.LookupString(112098), "")
                If Nazwa_koloru(0) <> StringTable.StringTable.LookupString(41502) Then
                    ' The cache value must hold at least four parts separated by the lookup
                    ' separator, or indexing below fails; CInt also throws on a non-numeric part.
                    Dim tmp As String = SettingsExport.SettingsExporter.FontCache(Nazwa_koloru(0)).ToString.Replace(StringTable.StringTable.LookupString(112104), "")
                    Dim wartoscCMCS() As String
                    wartoscCMCS = Split(tmp, StringTable.StringTable.LookupString(40490))
                    Dim C = CInt(wartoscCMCS(0))
                    Dim M = CInt(wartoscCMCS(1))
                    Dim Y = CInt(wartoscCMCS(2))
                    Dim K = CInt(wartoscCMCS(3))

                    ' Each part is a percentage turned into the 0–1 range DynamicPDF expects, e.g.
                    ' "50" becomes 0.5.
                    Dim colorCMYK = New ceTe.DynamicPDF.CmykColor((wartoscCMCS(0) / 100), (wartoscCMCS(1) / 100), (wartoscCMCS(2) / 100), (wartoscCMCS(3) / 100))
                    Dim spot = New ceTe.DynamicPDF.SpotColorInk(Nazwa_koloru(0), colorCMYK)
                    ' The spot ink is used at full tint (1.0), with the CMYK values serving as its
                    ' alternate colour.
                    Dim colorSpot = New ceTe.DynamicPDF.SpotColor(1.0F, spot)

                    ' The column is measured on the upper-cased name plus a suffix, so it may be
                    ' wider than the drawn name alone.
                    tabela.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth((spot.Name & StringTable.StringTable.LookupString(40474)).ToUpper(), rozmiar_liter))
                    Wiersz_tab.Cells.Add(spot.Name, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, colorSpot, Nothing, 0)
                End If
            Next
        End If

        ' Plik opis
        If My.Forms.Znaczniki_Opis.sb_OpisPlik.Value = True Then
            ' The file-description column follows the spot colours, so it appears to their right
            ' in the row.
            tabela.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(FileDescriptionText, rozmiar_liter))
            Wiersz_tab.Cells.Add(FileDescriptionText, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, My.Forms.Znaczniki_Opis.KIPlik, Nothing, 0)
        End If

        ' Dodatkowe informacje OD1,OD2, OD3, OD4, OD5, OD6
        If My.Forms.Znaczniki_Opis.sb_OpisDod.Value = True Then
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD1_OK.Checked = True Then
                tabela.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition1Text, rozmiar_liter))
                ' Width is measured with the bold font while the cell is drawn with the regular
                ' one; the same pattern holds for all six extra-info entries.
                Wiersz_tab.Cells.Add(ExtraDefinition1Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD2_OK.Checked = True Then
                tabela.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition2Text, rozmiar_liter))
                Wiersz_tab.Cells.Add(ExtraDefinition2Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD3_OK.Checked = True Then
                tabela.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition3Text, rozmiar_liter))
                Wiersz_tab.Cells.Add(ExtraDefinition3Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD4_OK.Checked = True Then
                tabela.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition4Text, rozmiar_liter))
                Wiersz_tab.Cells.Add(ExtraDefinition4Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD5_OK.Checked = True Then
                tabela.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition5Text, rozmiar_liter))
                Wiersz_tab.Cells.Add(ExtraDefinition5Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD6_OK.Checked = True Then
                tabela.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition6Text, rozmiar_liter))
                Wiersz_tab.Cells.Add(ExtraDefinition6Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If
        End If

        ' Ostateczne Ustawienie Tabeli z opisami
        tabela.CellDefault.Padding.Value = 0
        ' Zero padding, spacing and borders make the text sit exactly at the column widths
        ' computed above.
        tabela.CellSpacing = 0
        tabela.CellDefault.Border.Width = 0
        tabela.Border.Top.Width = 0
        tabela.Border.Bottom.Width = 0
        tabela.Border.Left.Width = 0
        tabela.Border.Right.Width = 0
        ' Dodanie do PAsp Pdf
        App.Geometry.ImpositionState.SourcePage.Elements.Add(tabela)

        ' Opis Numer Planszy
        Dim tabelaP = New ceTe.DynamicPDF.PageElements.Table2(LeftPosition, TableHeight, wysokoscKostki, wysokoscKostki)
        ' The second table has the same origin and size as the first; right alignment places its
        ' text at the box's right edge while the first table's labels start at the left.
        Dim Wiersz_tabP = tabelaP.Rows.Add(0, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing)
        Wiersz_tabP.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Right
        Wiersz_tabP.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Bottom
        Wiersz_tabP.CellDefault.Border.Color = Nothing
        Wiersz_tabP.CellDefault.Border.Left.Width = 0
        Wiersz_tabP.CellDefault.Border.LineStyle = ceTe.DynamicPDF.LineStyle.None

        ' When the switch is off the table gets a row but no columns, yet is still added to the
        ' page below.
        If My.Forms.Znaczniki_Opis.sb_OpisP_ArkuszStrona.Value = True Then
            ' This single column spans the full box width, which is what lets right alignment push
            ' the text to the far edge.
            tabelaP.Columns.Add(wysokoscKostki)
            Wiersz_tabP.Cells.Add(SheetPageText, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KIP, Nothing, 0)
        End If
        tabelaP.CellDefault.Padding.Value = 0
        tabelaP.CellSpacing = 0
        tabelaP.CellDefault.Border.Width = 0
        tabelaP.Border.Top.Width = 0
        tabelaP.Border.Bottom.Width = 0
        tabelaP.Border.Left.Width = 0
        tabelaP.Border.Right.Width = 0
        ' Added after the first table, so it is drawn over it where the two overlap.
        App.Geometry.ImpositionState.SourcePage.Elements.Add(tabelaP)

    End Sub
End Class
End Namespace
