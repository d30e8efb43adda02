' Draws axis lines onto the current imposition source page whose size, in points, is H1pt by V1pt.
' When its condition holds, it adds a light solid crosshair shifted by the odd- or even-page X/Y
' offsets, then a darker dashed crosshair through the exact centre, then calls
' RysujPozycjonowanie.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements


Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

#Region "Rysowanie osi"

    Public Sub RysowanieOsiPrzesuniecia(ByVal H1pt As Single, ByVal V1pt As Single, ByVal aktual_page As Integer)

        ' Not applies only to the offset-mode value, so drawing needs offset mode off and both the
        ' paper and paper-axes options on.
        If Not Form_Glowna.RB_TrybOffsetowy.Value And Form_Glowna.SB_PZ_CyfraPapier.Value AndAlso Form_Glowna.sb_OsiePapieru.Value Then

            Dim czarnyDlugaKreska As Global.ceTe.DynamicPDF.CmykColor = New Global.ceTe.DynamicPDF.CmykColor(0.0!, 0.0!, 0.0!, 0.25!)

            ' Only pages 1 and 2 get a shifted crosshair; any other value skips both blocks but
            ' still gets the dashed centre lines.
            If aktual_page = 1 Then
                'strona nieparzysta

                ImpositionState.SourcePage.Elements.Add(New Line(H1pt / 2 + Convert.ToSingle(Form_Glowna.DI_X_Nieparzysta.Value) * SettingsExporter.UnitScale, 0, H1pt / 2 + Convert.ToSingle(Form_Glowna.DI_X_Nieparzysta.Value) * SettingsExporter.UnitScale, V1pt, 0.5, czarnyDlugaKreska, LineStyle.Solid))
                ' Horizontal line: with V1pt 800, a Y offset of 2 and a UnitScale of 10, it runs
                ' at y = 400 + 20 = 420.
                ImpositionState.SourcePage.Elements.Add(New Line(0, V1pt / 2 + Convert.ToSingle(Form_Glowna.DI_Y_Nieparzysta.Value) * SettingsExporter.UnitScale, H1pt, V1pt / 2 + Convert.ToSingle(Form_Glowna.DI_Y_Nieparzysta.Value) * SettingsExporter.UnitScale, 0.5, czarnyDlugaKreska, LineStyle.Solid))

            End If
            If aktual_page = 2 Then


                ImpositionState.SourcePage.Elements.Add(New Line(H1pt / 2 + Convert.ToSingle(Form_Glowna.DI_X_Parzysta.Value) * SettingsExporter.UnitScale, 0, H1pt / 2 + Convert.ToSingle(Form_Glowna.DI_X_Parzysta.Value) * SettingsExporter.UnitScale, V1pt, 0.5, czarnyDlugaKreska, LineStyle.Solid))
                ImpositionState.SourcePage.Elements.Add(New Line(0, V1pt / 2 + Convert.ToSingle(Form_Glowna.DI_Y_Parzysta.Value) * SettingsExporter.UnitScale, H1pt, V1pt / 2 + Convert.ToSingle(Form_Glowna.DI_Y_Parzysta.Value) * SettingsExporter.UnitScale, 0.5, czarnyDlugaKreska, LineStyle.Solid))

            End If

            Dim gray As Global.ceTe.DynamicPDF.CmykColor = New Global.ceTe.DynamicPDF.CmykColor(0.0!, 0.0!, 0.0!, _
                    0.5!)

            ' The dashed centre lines are added after the shifted ones, so the offset can be read
            ' against the true centre.
            ImpositionState.SourcePage.Elements.Add(New Line(H1pt / 2, 0, H1pt / 2, V1pt, 0.5, gray, LineStyle.DashLarge))
            ImpositionState.SourcePage.Elements.Add(New Line(0, V1pt / 2, H1pt, V1pt / 2, 0.5, gray, LineStyle.DashLarge))

            Call RysujPozycjonowanie()

        End If
    End Sub

#End Region

End Class
End Namespace
