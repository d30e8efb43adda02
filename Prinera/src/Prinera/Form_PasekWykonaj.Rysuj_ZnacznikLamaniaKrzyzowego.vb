' Draws a cross-shaped fold mark for one column onto ImpositionState.SourcePage: a white cross
' with a thinner cross in the requested colour on top. The horizontal position comes from the
' column index, the margins and a strip width chosen by ImpositionState.StackIndex. The vertical
' position comes from the paper height adjustment, the top margin and an offset for colour bars.
' The method writes StripWidth and StripHeight into ImpositionState before reading them, so those
' shared values stay changed for later callers.
Imports System.ComponentModel
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports SettingsExport
Imports App.Geometry
Imports Imposition

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

#Region "Deklaracje Zmiennych"

#End Region

#Region "ZnacznikiPaski"

    ''' <summary>
    ''' po_kolumnie is compared with half of ProcessedPageCount using floating division, so with an
    ''' odd count no column falls exactly on the middle case.
    ''' </summary>
    Public Sub Rysuj_ZnacznikLamaniaKrzyzowego(po_kolumnie As Integer, kolor As Color)

        Dim mm_xa As Single
        Dim mm_ya As Single
        ' This stays 0 unless only the top colour bar is on and the bar button on the main form is
        ' checked. In that case it pushes the marks down by the bar height plus the spacing.
        Dim ofsetbrodzik As Single = 0

        'Sprawdzenie czy paski sa na dole albo na gorze i odpowiednie ofsetowanie brodzikow.
        If Znaczniki_Paski.SB_PasekNaGorze.Value = False And Znaczniki_Paski.SB_PasekNaDole.Value = False Then ofsetbrodzik = 0
        If Znaczniki_Paski.SB_PasekNaGorze.Value = True And Znaczniki_Paski.SB_PasekNaDole.Value = False Then ofsetbrodzik = SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
        ' A bottom-only bar gives a negative value here, which the clamp below resets to zero.
        If Znaczniki_Paski.SB_PasekNaGorze.Value = False And Znaczniki_Paski.SB_PasekNaDole.Value = True Then ofsetbrodzik = -(SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)

        'Jezlei wyzej wyliczony ofset wyszedl na minusie to ustawienie tego na zero.
        If ofsetbrodzik < 0 Then ofsetbrodzik = 0

        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = False Then ofsetbrodzik = 0

        ' Any StackIndex other than 0, 90, 180 or 270 leaves StripWidth and StripHeight as they
        ' were before the call.
        If ImpositionState.StackIndex = 0 Or ImpositionState.StackIndex = 180 Then 'Pozycja 1 i 2 na tarczy 4.
            ImpositionState.StripWidth = ImpositionState.GuideOffsetG
            ImpositionState.StripHeight = ImpositionState.GuideOffsetH
        End If
        ' Quarter turns swap the two guide offsets, so the strip width and height follow the
        ' rotated sheet.
        If ImpositionState.StackIndex = 90 Or ImpositionState.StackIndex = 270 Then 'Pozycja 3 i 4 na tarczy 4.
            ImpositionState.StripWidth = ImpositionState.GuideOffsetH
            ' Example for the column x below: with ProcessedPageCount 4, left margin 10, crop
            ' offset 5, strip width 100 and XPosition 6, column 3 lands at 10+5+300+6 = 321 mm,
            ' column 1 at 115 mm, and column 2 at 10+5+200+3 = 218 mm.
            ImpositionState.StripHeight = ImpositionState.GuideOffsetG
        End If

        'Kolumny przed srodkiem
        If po_kolumnie > ImpositionState.ProcessedPageCount / 2 Then mm_xa = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + po_kolumnie * ImpositionState.StripWidth + SettingsExporter.XPosition

        'Kolumny za srodkiem
        If po_kolumnie < ImpositionState.ProcessedPageCount / 2 Then mm_xa = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + po_kolumnie * ImpositionState.StripWidth

        'Srodkowa linia falcowania.
        If po_kolumnie = ImpositionState.ProcessedPageCount / 2 Then mm_xa = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + po_kolumnie * ImpositionState.StripWidth + SettingsExporter.XPosition / 2

        'Ofsetowanie ze wzgledy na numery
        If LayoutCalculator.GroupSize = 12 Then
            ' For 12-page groups in mode "01" or "02", the mark moves right by half the
            ' NUD_Odstep12 gap.
            If LayoutCalculator.Mode = "01" Then mm_xa = mm_xa + Form_Opcje.NUD_Odstep12.Value / 2
            If LayoutCalculator.Mode = "02" Then mm_xa = mm_xa + Form_Opcje.NUD_Odstep12.Value / 2
        End If

#Region "Zalamanie znacznikow falcowania"

        'Na krechy przy brzegach arkusza...Tu musi byc krecha, wyznacza ona poczatek uciecia...
        Dim mm_xa_oryginal As Single = mm_xa
        'kreska1
        mm_ya = ImpositionState.PaperHeightAdjust - SettingsExporter.StripHeightLimit / 2 - ImpositionState.StripHeight + My.Settings.MarginesGorny - Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value / 2 - ImpositionState.ExtraOffsetTop + ofsetbrodzik
        ' The vertical stroke starts half a mark length above the horizontal stroke's y, so the
        ' two strokes cross at their midpoints. UnitScale converts the millimetre values into page
        ' units. This white stroke is twice as thick as the coloured one, so a white border shows
        ' around it.
        ImpositionState.SourcePage.Elements.Add(New Line(mm_xa * SettingsExporter.UnitScale, mm_ya * SettingsExporter.UnitScale, mm_xa * SettingsExporter.UnitScale, (mm_ya + Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value) * SettingsExporter.UnitScale, Znaczniki_Falcowanie.nud_ZnacznikFalcowanieGrubosc.Value * 2, cmykWhite))

        'kreska2
        mm_xa = mm_xa - Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value / 2
        ' The horizontal stroke starts half a length left of mm_xa, which is why mm_xa must be
        ' restored afterwards.
        mm_ya = ImpositionState.PaperHeightAdjust - SettingsExporter.StripHeightLimit / 2 - ImpositionState.StripHeight + My.Settings.MarginesGorny - ImpositionState.ExtraOffsetTop + ofsetbrodzik
        ImpositionState.SourcePage.Elements.Add(New Line(mm_xa * SettingsExporter.UnitScale, mm_ya * SettingsExporter.UnitScale, (mm_xa + Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value) * SettingsExporter.UnitScale, mm_ya * SettingsExporter.UnitScale, Znaczniki_Falcowanie.nud_ZnacznikFalcowanieGrubosc.Value * 2, cmykWhite))

#End Region

        ' Without this restore, the coloured cross would be shifted left by half a mark length
        ' from the white one.
        mm_xa = mm_xa_oryginal
#Region "Zalamanie wlasciwe czerwone ze standardowych ustawien"

        'kreska1
        mm_ya = ImpositionState.PaperHeightAdjust - SettingsExporter.StripHeightLimit / 2 - ImpositionState.StripHeight + My.Settings.MarginesGorny - Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value / 2 - ImpositionState.ExtraOffsetTop + ofsetbrodzik
        ' The coloured strokes are added after the white ones so they are drawn over them, with
        ' the same geometry at normal thickness.
        ImpositionState.SourcePage.Elements.Add(New Line(mm_xa * SettingsExporter.UnitScale, mm_ya * SettingsExporter.UnitScale, mm_xa * SettingsExporter.UnitScale, (mm_ya + Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value) * SettingsExporter.UnitScale, Znaczniki_Falcowanie.nud_ZnacznikFalcowanieGrubosc.Value, kolor))

        'kreska2
        mm_xa = mm_xa - Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value / 2
        mm_ya = ImpositionState.PaperHeightAdjust - SettingsExporter.StripHeightLimit / 2 - ImpositionState.StripHeight + My.Settings.MarginesGorny - ImpositionState.ExtraOffsetTop + ofsetbrodzik
        ImpositionState.SourcePage.Elements.Add(New Line(mm_xa * SettingsExporter.UnitScale, mm_ya * SettingsExporter.UnitScale, (mm_xa + Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value) * SettingsExporter.UnitScale, mm_ya * SettingsExporter.UnitScale, Znaczniki_Falcowanie.nud_ZnacznikFalcowanieGrubosc.Value, kolor))

#End Region


    End Sub

#End Region

End Class
End Namespace
