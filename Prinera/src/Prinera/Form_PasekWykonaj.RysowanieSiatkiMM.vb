' Draws a light grey grid onto the current source page, but only when the grid button for the
' active unit tab ("cal" or "cm") is checked. Thin lines are drawn one unit apart and thicker ones
' every ten units, with every coordinate multiplied by UnitScale. The loops use the shared
' ImpositionState.OutputPageCount as their counter, so after this method it is left one step past
' the end of the last loop.
Imports Prinera.modCWyko
Imports Prinera.modPDF
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Forms
Imports ceTe.DynamicPDF.PageElements

Imports O2S.Components.PDFView4NET

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    Public Sub RysowanieSiatkiMM()
        Dim siatka As Boolean = False
        ' Either checked button only counts when its matching tab is active. If any other tab is
        ' active, nothing is drawn.
        If Form_Glowna.btn_SIATKA_I.Checked = True And SettingsExport.SettingsExporter.ActiveSourceTab = "cal" Then
            siatka = True
        End If
        If Form_Glowna.btn_SIATKA_M.Checked = True And SettingsExport.SettingsExporter.ActiveSourceTab = "cm" Then
            siatka = True
        End If
        'mozliwosc zrobienia siatki
        If siatka = True Then

            ' Pure 30% black tint, so the grid prints as grey on the black plate only.
            Dim My_color As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 30 / 100)
            ' Vertical lines run from x = 0 to CInt(PaddingTop). For example, PaddingTop = 25
            ' gives 26 thin lines at 0 through 25, each running from y = 0 to PaddingLeft. The
            ' bound is rounded by CInt, but the line length uses the unrounded value.
            For App.Geometry.ImpositionState.OutputPageCount = 0 To CInt(SettingsExport.SettingsExporter.PaddingTop)
                App.Geometry.ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, 0 * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, SettingsExport.SettingsExporter.PaddingLeft * SettingsExport.SettingsExporter.UnitScale, 0.05F, My_color))
            Next
            ' The same x positions are redrawn every ten units (0, 10, 20 for 25) with 0.3 width,
            ' so these lines stand out over the thin ones.
            For App.Geometry.ImpositionState.OutputPageCount = 0 To CInt(SettingsExport.SettingsExporter.PaddingTop) Step 10
                App.Geometry.ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, 0 * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, SettingsExport.SettingsExporter.PaddingLeft * SettingsExport.SettingsExporter.UnitScale, 0.3F, My_color))
            Next

            ' Horizontal lines mirror the vertical set, swapping the roles of PaddingTop and
            ' PaddingLeft.
            For App.Geometry.ImpositionState.OutputPageCount = 0 To CInt(SettingsExport.SettingsExporter.PaddingLeft)
                App.Geometry.ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0 * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, SettingsExport.SettingsExporter.PaddingTop * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, 0.05F, My_color))
            Next
            For App.Geometry.ImpositionState.OutputPageCount = 0 To CInt(SettingsExport.SettingsExporter.PaddingLeft) Step 10
                App.Geometry.ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0 * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, SettingsExport.SettingsExporter.PaddingTop * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, 0.3F, My_color))
            Next

        End If

    End Sub

End Class
End Namespace
