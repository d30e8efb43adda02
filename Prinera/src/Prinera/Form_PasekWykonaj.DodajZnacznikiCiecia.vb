Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    'Znaczniki ciecia
    Public Function DodajZnacznikiCiecia(ByVal nazwa_pliku As String, ByVal strona_pliku As Integer, ByVal wiersz_tabeli As Integer) As String

        ' This document only ever receives the single page built below.
        Dim doc As New ceTe.DynamicPDF.Document() 'Plik PDF tymczasowy
        Dim angle As Integer
        Dim W As Single
        Dim H As Single
        Dim page As Page 'Utworzenie pustej strony na podstawie jednej z przetwarzanych stron
        Dim oImportedPage As ceTe.DynamicPDF.Merger.ImportedPageArea
        Dim x_pos As Single
        Dim y_pos As Single
        Dim Format_1_W As Single
        Dim Format_1_H As Single
        Dim pd As PageDimensions
        Dim epd As ExtendedPageDimensions
        Dim sciezka_temp As String

        'Sprawdz czy istnieje strona pliku PDF
        Try
            'Sprawdz czy istnieje strona
            If SettingsExporter.TryMeasureFilePage(nazwa_pliku, strona_pliku, True) = False Then Return ("")
        Catch ex As Exception
            'Jesli plik jest uszkodzony to zapytaj o pominiecie strony
            If SettingsExporter.ShowMessageDialog(My.Resources.mmsg.txtWiersz & vbTab & ImpositionState.PagesPerSheet & vbTab & My.Resources.mmsg.txtBlad_wyswietlania1 & vbCrLf & My.Resources.mmsg.txtMozesz_pominac_strone, My.Resources.mmsg.txtKomunikat, My.Resources.mmsg.txtPomin_strone, My.Resources.mmsg.txtPrzerwij, "", "!"c, False) = DialogResult.Cancel Then
                'Przerwij wykonywanie instrukcji
                ImpositionState.IsRotated = True
                'Odznacz wszystkie pozycje
                My.Forms.Form_Glowna.DGW_ListaPlikowI.ClearSelection()
                ' Only the failing row is left selected in the main list, so the user can see
                ' which row stopped the run.
                My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows(ImpositionState.PagesPerSheet - 1).Selected = True 'Zaznacz żądany wiersz, poniewwaz indexy liczone sa od zera
                Me.Close()
            End If
            Return ("")
        End Try
        'Pobierz wymiary strony
        Format_1_W = SettingsExporter.CurrentPage.CropBox.Width 'Szerokosc strony formatu 1
        Format_1_H = SettingsExporter.CurrentPage.CropBox.Height 'Wysokosc strony formatu 1
        'Utworzenie pustej strony na podstawie jednej z przetwarzanych stron
        W = Format_1_W
        H = Format_1_H
        ' The new page is exactly the source crop box with a zero margin. The cut-mark coordinates
        ' below assume the page has no margin.
        page = New ceTe.DynamicPDF.Page(W, H, 0)
        'Parametry dla importowanych stron
        angle = 0
        ' The source page is placed at the page origin, unrotated and at scale 1. Its content
        ' therefore keeps its own coordinates on the new page.
        y_pos = 0
        x_pos = 0
        'Importuj strone
        oImportedPage = New ceTe.DynamicPDF.Merger.ImportedPageArea(nazwa_pliku, strona_pliku, x_pos, y_pos, 1)
        'Zdefiniuj wielkosci stron
        pd = page.Dimensions 'czyli wymiary pustej strony sa pobierane
        ' The page's Edge and Body are wrapped so the trim, bleed and media boxes can be set one
        ' by one. The margins are zeroed so the body covers the whole edge.
        epd = New ExtendedPageDimensions(pd.Edge, pd.Body) 'Rozmiar Edge i Body jest inny! A czy Bleed itp?..Sa takie same
        epd.TopMargin = 0
        epd.BottomMargin = 0
        epd.LeftMargin = 0
        epd.RightMargin = 0
        'Zmiana rozmiarow
        epd.TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
        epd.TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
        ' The trim box is pushed down by PageGapTop and right by PageGapLeft. Bottom
        ' and Right are derived from the source trim size. For example, with PageGapTop 20 and
        ' a trim height of 800, Top is 20 and Bottom is 820.
        epd.TrimBox.Top = ImpositionState.PageGapTop
        epd.TrimBox.Bottom = epd.TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
        epd.TrimBox.Left = ImpositionState.PageGapLeft
        epd.TrimBox.Right = epd.TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width
        'Ustawienie BleedBox na rozmiar krawedzi strony
        epd.BleedBox.Width = pd.Edge.Width
        epd.BleedBox.Height = pd.Edge.Height
        epd.BleedBox.Left = pd.Edge.Left
        epd.BleedBox.Top = pd.Edge.Top
        epd.BleedBox.Right = pd.Edge.Right
        epd.BleedBox.Bottom = pd.Edge.Bottom
        'Ustawienie klasycznego Media Box
        epd.MediaBox.Width = epd.BleedBox.Width
        epd.MediaBox.Height = epd.BleedBox.Height
        epd.MediaBox.Top = epd.BleedBox.Top
        epd.MediaBox.Bottom = epd.BleedBox.Bottom
        epd.MediaBox.Left = epd.BleedBox.Left
        epd.MediaBox.Right = epd.BleedBox.Right
        'Utworzenie nowych wymiarow stron i nadpisanie cropbleedmedia
        epd = New ExtendedPageDimensions(pd.Edge, epd.BleedBox, epd.TrimBox, epd.TrimBox, pd.Body)
        'Ustaw pole rozmiaru jako to ktore stworzyles
        page.Dimensions = epd
        'Umieszczenie strony PDF na pustej stronie
        oImportedPage.Angle = angle
        ' The imported page is added before any mark line, so every mark comes after it in drawing
        ' order.
        page.Elements.Add(oImportedPage)

        'Na podanej stronie zostana wyrysowane znaczniki ciecia
        '####LEWY GORNY RYS
        page.Elements.Add(New Line(ImpositionState.PageGapLeft, 0, ImpositionState.PageGapLeft, ImpositionState.PageGapTop - (CSng(My.Forms.Form_Opcje.ZnacznikiCieciaOdleglosc.Value) * SettingsExporter.UnitScale), CSng(My.Forms.Form_Opcje.ZnacznikiCieciaGrubosc.Value), My.Forms.Form_Opcje.CutMarkColor))
        '####LEWY DOLNY RYS
        page.Elements.Add(New Line(ImpositionState.PageGapLeft, pd.Edge.Height - ImpositionState.PageGapBottom + (CSng(My.Forms.Form_Opcje.ZnacznikiCieciaOdleglosc.Value) * SettingsExporter.UnitScale), ImpositionState.PageGapLeft, pd.Edge.Height, CSng(My.Forms.Form_Opcje.ZnacznikiCieciaGrubosc.Value), My.Forms.Form_Opcje.CutMarkColor))
        '####PRAWY GORNY RYS
        page.Elements.Add(New Line(ImpositionState.PageGapLeft + SettingsExporter.CurrentPage.TrimBox.Width, 0, ImpositionState.PageGapLeft + SettingsExporter.CurrentPage.TrimBox.Width, ImpositionState.PageGapTop - (CSng(My.Forms.Form_Opcje.ZnacznikiCieciaOdleglosc.Value) * SettingsExporter.UnitScale), CSng(My.Forms.Form_Opcje.ZnacznikiCieciaGrubosc.Value), My.Forms.Form_Opcje.CutMarkColor))
        '####PRAWY DOLNY RYS
        page.Elements.Add(New Line(ImpositionState.PageGapLeft + SettingsExporter.CurrentPage.TrimBox.Width, pd.Edge.Height - ImpositionState.PageGapBottom + (CSng(My.Forms.Form_Opcje.ZnacznikiCieciaOdleglosc.Value) * SettingsExporter.UnitScale), ImpositionState.PageGapLeft + SettingsExporter.CurrentPage.TrimBox.Width, pd.Edge.Height, CSng(My.Forms.Form_Opcje.ZnacznikiCieciaGrubosc.Value), My.Forms.Form_Opcje.CutMarkColor))

        '####LEWY GORNY RYS
        page.Elements.Add(New Line(0, ImpositionState.PageGapTop, ImpositionState.PageGapLeft - (CSng(My.Forms.Form_Opcje.ZnacznikiCieciaOdleglosc.Value) * SettingsExporter.UnitScale), ImpositionState.PageGapTop, CSng(My.Forms.Form_Opcje.ZnacznikiCieciaGrubosc.Value), My.Forms.Form_Opcje.CutMarkColor))
        '####PRAWY GORNY RYS
        page.Elements.Add(New Line(pd.Edge.Width - ImpositionState.PageGapRight + (CSng(My.Forms.Form_Opcje.ZnacznikiCieciaOdleglosc.Value) * SettingsExporter.UnitScale), ImpositionState.PageGapTop, pd.Edge.Width, ImpositionState.PageGapTop, CSng(My.Forms.Form_Opcje.ZnacznikiCieciaGrubosc.Value), My.Forms.Form_Opcje.CutMarkColor))
        '####LEWY DOLNY RYS
        page.Elements.Add(New Line(0, ImpositionState.PageGapTop + SettingsExporter.CurrentPage.TrimBox.Height, ImpositionState.PageGapLeft - (CSng(My.Forms.Form_Opcje.ZnacznikiCieciaOdleglosc.Value) * SettingsExporter.UnitScale), ImpositionState.PageGapTop + SettingsExporter.CurrentPage.TrimBox.Height, CSng(My.Forms.Form_Opcje.ZnacznikiCieciaGrubosc.Value), My.Forms.Form_Opcje.CutMarkColor))
        '####PRAWY DOLNY RYS
        page.Elements.Add(New Line(pd.Edge.Width - ImpositionState.PageGapRight + (CSng(My.Forms.Form_Opcje.ZnacznikiCieciaOdleglosc.Value) * SettingsExporter.UnitScale), ImpositionState.PageGapTop + SettingsExporter.CurrentPage.TrimBox.Height, pd.Edge.Width, ImpositionState.PageGapTop + SettingsExporter.CurrentPage.TrimBox.Height, CSng(My.Forms.Form_Opcje.ZnacznikiCieciaGrubosc.Value), My.Forms.Form_Opcje.CutMarkColor))
        'Dodaj strone do pliku tymczasowego
        doc.Pages.Add(page)

        '######################SCIEZKA TYMCZASOWA DO PLIKOW###########################################
        sciezka_temp = SettingsExporter.BasePath & ParNr & wiersz_tabeli & ParaNumerPliku
        '#############################################################################################

        'Zapisz plik tymczasowy w temp
        Dim BT As Boolean
        ' The temporary file goes to a path built from the table row number. Each row therefore
        ' gets its own file, and rerunning the same row reuses the same path.
        BT = SettingsExporter.SaveDocument(doc, sciezka_temp, My.Forms.Form_Glowna.ChB_Optymalizacja.Value)

        ' A False result from SavingDynamicPDF closes this form.
        If BT = False Then Me.Close()
        ' An empty string is returned only when the page check reports no page or fails. Otherwise this
        ' path is returned whatever SavingDynamicPDF reported.
        Return sciezka_temp
    End Function
End Class
End Namespace
