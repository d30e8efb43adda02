' Draws cutting guides onto the page held in ImpositionState.SourcePage: a row of short green
' diagonal ticks along one margin and, when sb_OstatniaScinka is on, a dashed line marking the
' last cut. RysowanieOstatniejScinki reads all its inputs from controls on Form_Glowna and from
' SettingsExporter, so those controls and ImpositionState.SourcePage must already hold the current
' job's values before it is called. Coordinates are written in layout units and multiplied by
' SettingsExporter.UnitScale. In every branch, PaddingTop acts as the extent along x and
' PaddingLeft as the extent along y. Each edge has two mirrored variants, and Bottom and Right
' reuse the Top and Left geometry with the meaning of aktualna swapped.
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements

Imports System.Management
Imports Prinera.ModulePliki
Imports SettingsExport
Imports App.Geometry


Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' Adds cut ticks and an optional dashed last-cut line to ImpositionState.SourcePage on the
    ''' edge chosen by Form_Glowna.KeyPoint. The parameter aktualna, not the field of the same name, picks
    ''' one of two mirrored layouts, and only 1 and 2 draw anything.
    ''' </summary>
    Public Sub RysowanieOstatniejScinki(ByVal aktualna As Integer)
        'NOWA PROCEDURA W CELU RYSOWANIA NOWYCH SCINEK

        If Form_Glowna.RB_TrybOffsetowy.Value = True Then Exit Sub
        ' Both guards must pass, RB_TrybOffsetowy off and SB_PZ_CyfraPapier on; otherwise the page
        ' is left untouched.
        If Form_Glowna.SB_PZ_CyfraPapier.Value <> True Then Exit Sub

        ' CMYK components 0, 1, 1, 0; every line added below uses this colour with width 1.
        Dim GreenCol As New ceTe.DynamicPDF.CmykColor(0.0F, 1.0F, 1.0F, 0.0F)
        Dim LIGHTGREYCol As New ceTe.DynamicPDF.CmykColor(0.0F, 0.0F, 0.0F, 0.5F)

        ' The four edge checks are separate Ifs, and a KeyPoint.Symbol that matches none of the
        ' four items draws nothing.
        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemTop.Symbol Then
            If aktualna = 1 Then
                ' The counter i runs from -10 to CInt(PaddingTop) in steps of 5, and each tick
                ' goes from (i+5, 0) to (i, 5). Example: PaddingTop 12 gives i = -10, -5, 0, 5,
                ' 10, so there are five ticks, the last from (15,0) to (10,5) before scaling. If
                ' CInt(PaddingTop) is below -10, the loop draws nothing.
                For ImpositionState.OutputPageCount = -10 To CInt(SettingsExporter.PaddingTop) Step 5
                    'tnij na marginesie
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((5 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale, 0 * SettingsExporter.UnitScale, (0 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale, 5 * SettingsExporter.UnitScale, 1, GreenCol))
                Next

                ' Horizontal dashed line spanning x 0 to PaddingTop at y = PaddingLeft minus the
                ' nud_OstatniaScinka value, measured back from the far y edge; PaddingLeft 20 and
                ' value 3 put it at y 17.
                If Form_Glowna.sb_OstatniaScinka.Value = True Then
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0 * SettingsExporter.UnitScale, (SettingsExporter.PaddingLeft - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * SettingsExporter.UnitScale, SettingsExporter.PaddingTop * SettingsExporter.UnitScale, (SettingsExporter.PaddingLeft - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * SettingsExporter.UnitScale, 1, GreenCol, ceTe.DynamicPDF.LineStyle.DashLarge))
                End If
            End If
            ' Mirror of the layout above: ticks run from (i, PaddingLeft) to (i+5, PaddingLeft-5),
            ' and the dashed line is measured from y 0, so value 3 puts it at y 3.
            If aktualna = 2 Then
                For ImpositionState.OutputPageCount = -10 To CInt(SettingsExporter.PaddingTop) Step 5
                    'tnij na marginesie
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(((0 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale), SettingsExporter.PaddingLeft * SettingsExporter.UnitScale, (5 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale, (SettingsExporter.PaddingLeft - 5) * SettingsExporter.UnitScale, 1, GreenCol))
                Next

                If Form_Glowna.sb_OstatniaScinka.Value = True Then
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0 * SettingsExporter.UnitScale, Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value) * SettingsExporter.UnitScale, SettingsExporter.PaddingTop * SettingsExporter.UnitScale, Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value) * SettingsExporter.UnitScale, 1, GreenCol, ceTe.DynamicPDF.LineStyle.DashLarge))
                End If
            End If

        End If

        ' Bottom reuses Top's geometry with the variants swapped: aktualna 1 here draws what
        ' aktualna 2 draws for Top, and aktualna 2 here draws what aktualna 1 draws there.
        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemBottom.Symbol Then

            If aktualna = 1 Then
                ' Same ticks as Top with aktualna 2, hanging from y = PaddingLeft; with
                ' PaddingLeft 20 and i = 0 the tick runs from (0,20) to (5,15).
                For ImpositionState.OutputPageCount = -10 To CInt(SettingsExporter.PaddingTop) Step 5
                    'tnij na marginesie
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(((0 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale), SettingsExporter.PaddingLeft * SettingsExporter.UnitScale, (5 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale, (SettingsExporter.PaddingLeft - 5) * SettingsExporter.UnitScale, 1, GreenCol))
                Next

                If Form_Glowna.sb_OstatniaScinka.Value = True Then
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0 * SettingsExporter.UnitScale, Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value) * SettingsExporter.UnitScale, SettingsExporter.PaddingTop * SettingsExporter.UnitScale, Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value) * SettingsExporter.UnitScale, 1, GreenCol, ceTe.DynamicPDF.LineStyle.DashLarge))
                End If
            End If
            If aktualna = 2 Then
                ' Same ticks as Top with aktualna 1, along y 0 to 5.
                For ImpositionState.OutputPageCount = -10 To CInt(SettingsExporter.PaddingTop) Step 5
                    'tnij na marginesie
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(((5 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale), 0 * SettingsExporter.UnitScale, (0 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale, (5 * SettingsExporter.UnitScale), 1, GreenCol))
                Next

                ' Dashed line at y = PaddingLeft minus the value, as in Top with aktualna 1.
                If Form_Glowna.sb_OstatniaScinka.Value = True Then
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0 * SettingsExporter.UnitScale, (SettingsExporter.PaddingLeft - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * SettingsExporter.UnitScale, SettingsExporter.PaddingTop * SettingsExporter.UnitScale, (SettingsExporter.PaddingLeft - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * SettingsExporter.UnitScale, 1, GreenCol, ceTe.DynamicPDF.LineStyle.DashLarge))
                End If

            End If

        End If



        ' Left and Right step the ticks along y up to CInt(PaddingLeft) and draw the dashed line
        ' vertically, spanning y 0 to PaddingLeft.
        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemLeft.Symbol Then
            If aktualna = 1 Then
                ' Each tick runs from (5, i+5) to (0, i). With PaddingLeft 20 the counter takes
                ' -10, -5, 0, 5, 10, 15, 20, giving seven ticks.
                For ImpositionState.OutputPageCount = -10 To CInt(SettingsExporter.PaddingLeft) Step 5
                    'tnij poziom na marginesie
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(5 * SettingsExporter.UnitScale, (5 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale, 0 * SettingsExporter.UnitScale, (0 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale, 1, GreenCol))
                Next

                ' Vertical dashed line at x = PaddingTop minus the value, measured back from the
                ' far x edge; PaddingTop 30 and value 4 put it at x 26.
                If Form_Glowna.sb_OstatniaScinka.Value = True Then
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((SettingsExporter.PaddingTop - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * SettingsExporter.UnitScale, 0 * SettingsExporter.UnitScale, (SettingsExporter.PaddingTop - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * SettingsExporter.UnitScale, SettingsExporter.PaddingLeft * SettingsExporter.UnitScale, 1, GreenCol, ceTe.DynamicPDF.LineStyle.DashLarge))
                End If
            End If
            If aktualna = 2 Then
                ' Ticks sit against x = PaddingTop, each from (PaddingTop-5, i) to (PaddingTop,
                ' i+5).
                For ImpositionState.OutputPageCount = -10 To CInt(SettingsExporter.PaddingLeft) Step 5
                    'tnij poziom na marginesie
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((SettingsExporter.PaddingTop - 5) * SettingsExporter.UnitScale, (0 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale, SettingsExporter.PaddingTop * SettingsExporter.UnitScale, (5 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale, 1, GreenCol))
                Next

                ' Here the dashed line is measured from x 0, so value 4 puts it at x 4.
                If Form_Glowna.sb_OstatniaScinka.Value = True Then
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value) * SettingsExporter.UnitScale, 0 * SettingsExporter.UnitScale, Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value) * SettingsExporter.UnitScale, SettingsExporter.PaddingLeft * SettingsExporter.UnitScale, 1, GreenCol, ceTe.DynamicPDF.LineStyle.DashLarge))
                End If
            End If

        End If

        ' Right mirrors Left the way Bottom mirrors Top: aktualna 1 matches Left's aktualna 2, and
        ' aktualna 2 matches Left's aktualna 1.
        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemRight.Symbol Then

            If aktualna = 1 Then
                ' Same ticks as Left with aktualna 2, against x = PaddingTop.
                For ImpositionState.OutputPageCount = -10 To CInt(SettingsExporter.PaddingLeft) Step 5
                    'tnij poziom na marginesie
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((SettingsExporter.PaddingTop - 5) * SettingsExporter.UnitScale, (0 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale, SettingsExporter.PaddingTop * SettingsExporter.UnitScale, (5 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale, 1, GreenCol))
                Next

                If Form_Glowna.sb_OstatniaScinka.Value = True Then
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value) * SettingsExporter.UnitScale, 0 * SettingsExporter.UnitScale, Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value) * SettingsExporter.UnitScale, SettingsExporter.PaddingLeft * SettingsExporter.UnitScale, 1, GreenCol, ceTe.DynamicPDF.LineStyle.DashLarge))
                End If
            End If
            If aktualna = 2 Then
                ' Same ticks as Left with aktualna 1, along x 0 to 5.
                For ImpositionState.OutputPageCount = -10 To CInt(SettingsExporter.PaddingLeft) Step 5
                    'tnij poziom na marginesie
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(5 * SettingsExporter.UnitScale, (5 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale, 0 * SettingsExporter.UnitScale, (0 + ImpositionState.OutputPageCount) * SettingsExporter.UnitScale, 1, GreenCol))
                Next

                ' Dashed line at x = PaddingTop minus the value, as in Left with aktualna 1.
                If Form_Glowna.sb_OstatniaScinka.Value = True Then
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((SettingsExporter.PaddingTop - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * SettingsExporter.UnitScale, 0 * SettingsExporter.UnitScale, (SettingsExporter.PaddingTop - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * SettingsExporter.UnitScale, SettingsExporter.PaddingLeft * SettingsExporter.UnitScale, 1, GreenCol, ceTe.DynamicPDF.LineStyle.DashLarge))
                End If
            End If

        End If

    End Sub



End Class
End Namespace
