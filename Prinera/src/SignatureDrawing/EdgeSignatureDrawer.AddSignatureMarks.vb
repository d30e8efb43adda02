' Draws one signature mark as a filled bar on the current imposition page, and can put the
' signature number beside it. The bar's length and left edge are either worked out from the strip
' width, giving a staircase across signatures, or taken from fixed settings. Its top comes from
' the row, the colour-bar layout and the page's half-way split. The method also writes StripWidth
' and StripHeight into the shared ImpositionState, so later readers see the values set for the
' current stack orientation.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports SettingsExport
Imports App.Geometry
Imports Imposition

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' Positions are computed in millimetres and multiplied by SettingsExporter.UnitScale only when
    ''' the PDF elements are built; offsetX and offsetY are added before scaling.
    ''' </summary>
    Public Sub AddSignatureMarks(ByVal signatureNumber As Integer, ByVal signatureCount As Integer, ByVal column As Integer, ByVal row As Integer, ByVal mirrored As Boolean, ByVal markColor As Color, ByVal offsetX As Single, ByVal offsetY As Single, ByVal angle As Integer)
        Dim Grubosc_ramki As Single = Convert.ToSingle(Znaczniki_Sygnatura.SgUpDown.Value)
        ' A bar thickness of zero or less skips everything, including the number label.
        If Grubosc_ramki > 0 Then
            Dim SygnaturyLewa As Single, SygnaturyGora As Single, SygnaturyDol As Single
            ' For this brand on step 2 the label angle is flipped by 180 and wrapped back into 0
            ' to 359, so 180 becomes 0 and 0 becomes 180; only 0 and 180 produce a label below.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol And Form_PasekWykonaj.aktualna = 2 Then
                angle = angle + 180
                If angle >= 360 Then angle = angle - 360
            End If
            ' A colour bar on top only pushes marks down by its height plus the gap; when bars are
            ' on both sides, SygnaturyDol keeps its default of 0.
            If Znaczniki_Paski.SB_PasekNaGorze.Value = False And Znaczniki_Paski.SB_PasekNaDole.Value = False Then SygnaturyDol = 0
            If Znaczniki_Paski.SB_PasekNaGorze.Value = True And Znaczniki_Paski.SB_PasekNaDole.Value = False Then SygnaturyDol = SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
            If Znaczniki_Paski.SB_PasekNaGorze.Value = False And Znaczniki_Paski.SB_PasekNaDole.Value = True Then SygnaturyDol = -(SettingsExporter.ColorBarHeightMm + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
            ' The bottom-only case gives a negative shift, which is clamped here, so only a
            ' top-only bar moves the marks.
            If SygnaturyDol < 0 Then SygnaturyDol = 0
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = False Then SygnaturyDol = 0
            ' Other StackIndex values leave StripWidth and StripHeight as earlier code left them.
            If ImpositionState.StackIndex = 0 Or ImpositionState.StackIndex = 180 Then ImpositionState.StripWidth = ImpositionState.GuideOffsetG : ImpositionState.StripHeight = ImpositionState.GuideOffsetH
            If ImpositionState.StackIndex = 90 Or ImpositionState.StackIndex = 270 Then ImpositionState.StripWidth = ImpositionState.GuideOffsetH : ImpositionState.StripHeight = ImpositionState.GuideOffsetG
            Dim OffSetSygnatury As Single
            If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "XLL_12 SSTD" Then
                OffSetSygnatury = Convert.ToSingle(Form_Opcje.NUD_Odstep12.Value)
            Else
                OffSetSygnatury = 0
            End If
            Dim SygnaturyDlugosc As Single
            If Not Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value Then
                ' Automatic length leaves room for every signature plus two spare slots, e.g.
                ' StripWidth 300 and 4 signatures give a length of 50.
                SygnaturyDlugosc = ImpositionState.StripWidth / (signatureCount + 2)
            Else
                SygnaturyDlugosc = Convert.ToSingle(Znaczniki_Sygnatura.nud_DlugoscSygnatury.Value)
            End If
            If Not Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value Then
                If Not mirrored Then
                    ' Non-mirrored automatic bars end further right as the number rises: with
                    ' column 1, width 300, count 4 and length 50, number 1 starts at 300-5*50=50
                    ' and number 4 at 200, before margins. Columns past half of ProcessedPageCount
                    ' also get XPosition; with a count of 3 the split is 1.5.
                    If column > ImpositionState.ProcessedPageCount / 2 Then SygnaturyLewa = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + column * ImpositionState.StripWidth + SettingsExporter.XPosition - (signatureCount + 2 - signatureNumber) * SygnaturyDlugosc + OffSetSygnatury
                    If column <= ImpositionState.ProcessedPageCount / 2 Then SygnaturyLewa = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + column * ImpositionState.StripWidth - (signatureCount + 2 - signatureNumber) * SygnaturyDlugosc + OffSetSygnatury
                End If
                If mirrored Then
                    ' Mirrored automatic bars reverse the staircase: with the same figures, number
                    ' 1 starts at 300-2*50=200 and number 4 at 50.
                    If column > ImpositionState.ProcessedPageCount / 2 Then SygnaturyLewa = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + column * ImpositionState.StripWidth + SettingsExporter.XPosition - (signatureNumber + 1) * SygnaturyDlugosc + OffSetSygnatury
                    If column <= ImpositionState.ProcessedPageCount / 2 Then SygnaturyLewa = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + column * ImpositionState.StripWidth - (signatureNumber + 1) * SygnaturyDlugosc + OffSetSygnatury
                End If
            End If
            If Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value Then
                If Not mirrored Then
                    ' Fixed placement measures the start from the column's left edge,
                    ' (column-1)*StripWidth.
                    If column > ImpositionState.ProcessedPageCount / 2 Then SygnaturyLewa = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (column - 1) * ImpositionState.StripWidth + Convert.ToSingle(Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) + SettingsExporter.XPosition + OffSetSygnatury
                    If column <= ImpositionState.ProcessedPageCount / 2 Then SygnaturyLewa = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (column - 1) * ImpositionState.StripWidth + Convert.ToSingle(Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) + OffSetSygnatury
                End If
                If mirrored Then
                    ' Mirrored fixed placement measures the same start inward from the column's
                    ' right edge and subtracts the bar length, so the bar mirrors within the
                    ' column.
                    If column > ImpositionState.ProcessedPageCount / 2 Then SygnaturyLewa = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + column * ImpositionState.StripWidth - Convert.ToSingle(Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) - SygnaturyDlugosc + SettingsExporter.XPosition + OffSetSygnatury
                    If column <= ImpositionState.ProcessedPageCount / 2 Then SygnaturyLewa = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + column * ImpositionState.StripWidth - Convert.ToSingle(Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) - SygnaturyDlugosc + OffSetSygnatury
                End If
            End If
            ' Rows past half of RemainingPageCount get the full StripHeightLimit and the exact
            ' middle row gets half of it; with a count of 4, row 2 gets half and row 3 gets all of
            ' it. Half the thickness is subtracted to centre the bar on the row line.
            If row > ImpositionState.RemainingPageCount / 2 Then SygnaturyGora = ImpositionState.ComputedBaseOffset + My.Settings.MarginesGorny + SettingsExporter.StripHeightLimit + SygnaturyDol + ImpositionState.StripHeight * row - Grubosc_ramki / 2
            If row < ImpositionState.RemainingPageCount / 2 Then SygnaturyGora = ImpositionState.ComputedBaseOffset + My.Settings.MarginesGorny + SygnaturyDol + ImpositionState.StripHeight * row - Grubosc_ramki / 2
            If row = ImpositionState.RemainingPageCount / 2 Then SygnaturyGora = ImpositionState.ComputedBaseOffset + My.Settings.MarginesGorny + SettingsExporter.StripHeightLimit / 2 + SygnaturyDol + ImpositionState.StripHeight * row - Grubosc_ramki / 2
            ' The bar's height is the thickness and its width is the signature length, both scaled
            ' to page units.
            ImpositionState.SourcePage.Elements.Add(New Rectangle((SygnaturyLewa + offsetX) * SettingsExporter.UnitScale, (SygnaturyGora + offsetY) * SettingsExporter.UnitScale, SygnaturyDlugosc * SettingsExporter.UnitScale, Grubosc_ramki * SettingsExporter.UnitScale, 0, markColor))
            If Znaczniki_Sygnatura.sb_NumerowanieSygnatur.Value Then
                If mirrored Then
                    If angle = 180 Then
                        ' In mirrored layout the number sits 1 mm left of the bar. The label's
                        ' font size equals the scaled thickness, so the digits grow with the bar.
                        ' Its offsets differ from the upright case because the 100 by 100 box is
                        ' turned 180 degrees.
                        Dim NumerSygnaturyDruk As New Label(signatureNumber, (SygnaturyLewa + offsetX - 1) * SettingsExporter.UnitScale, (SygnaturyGora + offsetY + Grubosc_ramki / 2) * SettingsExporter.UnitScale + 50, 100, 100, Form_Glowna.MyFontNormalH, Grubosc_ramki * SettingsExporter.UnitScale, TextAlign.Center, markColor)
                        NumerSygnaturyDruk.Angle = 180
                        NumerSygnaturyDruk.VAlign = VAlign.Center
                        ImpositionState.SourcePage.Elements.Add(NumerSygnaturyDruk)
                    End If
                    If angle = 0 Then
                        ' Upright mirrored labels are right-aligned in a box moved 100 left, so
                        ' the text ends just before the bar; the 50 lift centres the box on the
                        ' bar's midline.
                        Dim NumerSygnaturyDruk As New Label(signatureNumber, (SygnaturyLewa + offsetX - 1) * SettingsExporter.UnitScale - 100, (SygnaturyGora + offsetY + Grubosc_ramki / 2) * SettingsExporter.UnitScale - 50, 100, 100, Form_Glowna.MyFontNormalH, Grubosc_ramki * SettingsExporter.UnitScale, TextAlign.Right, markColor)
                        NumerSygnaturyDruk.Angle = 0
                        NumerSygnaturyDruk.VAlign = VAlign.Center
                        ImpositionState.SourcePage.Elements.Add(NumerSygnaturyDruk)
                    End If
                End If
                If Not mirrored Then
                    If angle = 0 Then
                        ' In non-mirrored layout the number starts 1 mm past the bar's right end.
                        Dim NumerSygnaturyDruk As New Label(signatureNumber, (SygnaturyLewa + offsetX + SygnaturyDlugosc + 1) * SettingsExporter.UnitScale, (SygnaturyGora + offsetY + Grubosc_ramki / 2) * SettingsExporter.UnitScale - 50, 100, 100, Form_Glowna.MyFontNormalH, Grubosc_ramki * SettingsExporter.UnitScale, TextAlign.Center, markColor)
                        NumerSygnaturyDruk.Angle = 0
                        NumerSygnaturyDruk.VAlign = VAlign.Center
                        ImpositionState.SourcePage.Elements.Add(NumerSygnaturyDruk)
                    End If
                    If angle = 180 Then
                        ' The rotated non-mirrored label shifts 100 right and 50 down to make up
                        ' for the 180-degree turn of its box.
                        Dim NumerSygnaturyDruk As New Label(signatureNumber, (SygnaturyLewa + offsetX + SygnaturyDlugosc + 1) * SettingsExporter.UnitScale + 100, (SygnaturyGora + offsetY + Grubosc_ramki / 2) * SettingsExporter.UnitScale + 50, 100, 100, Form_Glowna.MyFontNormalH, Grubosc_ramki * SettingsExporter.UnitScale, TextAlign.Right, markColor)
                        NumerSygnaturyDruk.Angle = 180
                        NumerSygnaturyDruk.VAlign = VAlign.Center
                        ImpositionState.SourcePage.Elements.Add(NumerSygnaturyDruk)
                    End If
                End If
            End If
        End If
    End Sub
End Module
End Namespace
