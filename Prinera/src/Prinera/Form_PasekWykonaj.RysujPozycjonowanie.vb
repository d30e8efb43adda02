' Calculates the size of the imposed layout on the source page and adds a rectangle in cmykWhite
' over that area. First, per-strip dimensions, counts and an extra width value are taken from the
' "K" or "S" source tab settings into shared ImpositionState. Then width and height come from
' either summed grid cells or count × strip size. Fields of ImpositionState are overwritten as a
' side effect, so callers that read them later see these values.
Imports App.Geometry
Imports Imposition
Imports KeyHandling
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    Sub RysujPozycjonowanie()
        Dim Wielokartka As Integer = 0
        ' On the "K" tab the counts come from the plate grid, unless gripper single mode forces a
        ' single sheet-sized strip.
        If SettingsExporter.ActiveSourceTab = "K" Then
            If Not ImpositionState.IsGripperSingleMode Then
                ImpositionState.ProcessedPageCount = ImpositionState.PlateColumnsCount
                ImpositionState.RemainingPageCount = ImpositionState.PlateRowCount
                ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                ImpositionState.StripHeight = ImpositionState.GuideOffsetH
            End If

            Wielokartka = CInt(SettingsExporter.XPosition)

            If ImpositionState.IsGripperSingleMode Then
                ImpositionState.ProcessedPageCount = 1
                ImpositionState.RemainingPageCount = 1
                ' Only paper formats 1–3 are mapped; any other format leaves StripWidth and
                ' StripHeight at their previous values.
                If SheetData.PaperFormat = 1 Then ImpositionState.StripWidth = BruttoH_A1
                If SheetData.PaperFormat = 2 Then ImpositionState.StripWidth = BruttoH_A2
                If SheetData.PaperFormat = 3 Then ImpositionState.StripWidth = BruttoH_A3

                If SheetData.PaperFormat = 1 Then ImpositionState.StripHeight = BruttoV_A1
                If SheetData.PaperFormat = 2 Then ImpositionState.StripHeight = BruttoV_A2
                If SheetData.PaperFormat = 3 Then ImpositionState.StripHeight = BruttoV_A3
            End If
        End If


        If SettingsExporter.ActiveSourceTab = "S" Then

            ImpositionState.ProcessedPageCount = LayoutCalculator.CurrentMode
            ImpositionState.RemainingPageCount = LayoutCalculator.ColumnCount
            ' The rotation in HalfLayoutA(1,1) decides orientation: 90 or 270 swaps the G and H
            ' offsets into width and height. Any other angle leaves the strip size unchanged.
            If LayoutCalculator.HalfLayoutA(1, 1) = 0 Or LayoutCalculator.HalfLayoutA(1, 1) = 180 Then
                ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                ImpositionState.StripHeight = ImpositionState.GuideOffsetH
            End If
            If LayoutCalculator.HalfLayoutA(1, 1) = 90 Or LayoutCalculator.HalfLayoutA(1, 1) = 270 Then
                ImpositionState.StripWidth = ImpositionState.GuideOffsetH
                ImpositionState.StripHeight = ImpositionState.GuideOffsetG
            End If

            Wielokartka = CInt(SettingsExporter.XPosition)
            ' With groups of 12, only modes ST04 and ST07 get an extra width of 6. Any of the five
            ' duplication or binding checkboxes on the main form sets it back to 0.
            If LayoutCalculator.GroupSize = 12 Then
                If LayoutCalculator.Mode = "ST04" Then
                    Wielokartka = 6
                End If
                If LayoutCalculator.Mode = "ST07" Then
                    Wielokartka = 6
                End If

                If LayoutCalculator.Mode <> "ST07" And LayoutCalculator.Mode <> "ST04" Then
                    Wielokartka = 0
                End If

                If My.Forms.Form_Glowna.BI_4Powielone.Checked Or My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked Or My.Forms.Form_Glowna.BI_StronyPowielone.Checked Or My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then
                    Wielokartka = 0
                End If
            Else
                Wielokartka = CInt(SettingsExporter.XPosition)
            End If
        End If

        Dim szer As Single = 0
        Dim wys As Single = 0

        ' Here GuideOffsetG and GuideOffsetH are reused as per-cell scratch values. Their earlier
        ' values were already copied into StripWidth and StripHeight above. The grids are read
        ' from index 1 to the count in column 0.
        If SettingsExporter.ActiveSourceTab = "K" And ImpositionState.IsGripperSingleMode = False Then
            Dim elementyH As Integer = 0
            Dim elementyV As Integer = 0

            For elementyH = 1 To ImpositionState.PlateColumnsCount
                ImpositionState.GuideOffsetA = ImpositionState.ScaleGrid(elementyH, 0)

                ' Preview mode swaps which margin pairs go into the width: Sl+Sp normally, Sd+Sg
                ' in preview. The height loop below uses the opposite pair.
                If SettingsExporter.IsPreviewMode = False Then
                    ImpositionState.GuideOffsetG = ImpositionState.GuideOffsetA + CType(My.Forms.Form_Glowna.NUD_Sl_i.Value, Single) + CType(My.Forms.Form_Glowna.NUD_Sp_i.Value, Single) + ImpositionState.CellWidthGrid(elementyH, 0)
                End If
                If SettingsExporter.IsPreviewMode = True Then
                    ImpositionState.GuideOffsetG = ImpositionState.GuideOffsetA + CType(My.Forms.Form_Glowna.NUD_Sd_i.Value, Single) + CType(My.Forms.Form_Glowna.NUD_Sg_i.Value, Single) + ImpositionState.CellWidthGrid(elementyH, 0)
                End If
                szer += ImpositionState.GuideOffsetG
            Next elementyH

            ' The mark margin is added on both sides, because the rectangle's origin is shifted
            ' back by one margin below.
            szer = szer + Wielokartka + 2 * ImpositionState.MarkOffsetMargin

            For elementyV = 1 To ImpositionState.PlateRowCount
                ImpositionState.GuideOffsetB = ImpositionState.OffsetGrid(elementyV, 0)

                If SettingsExporter.IsPreviewMode = False Then
                    ImpositionState.GuideOffsetH = ImpositionState.GuideOffsetB + CType(My.Forms.Form_Glowna.NUD_Sd_i.Value, Single) + CType(My.Forms.Form_Glowna.NUD_Sg_i.Value, Single) + ImpositionState.CellHeightGrid(elementyV, 0)
                End If
                If SettingsExporter.IsPreviewMode = True Then
                    ImpositionState.GuideOffsetH = ImpositionState.GuideOffsetB + CType(My.Forms.Form_Glowna.NUD_Sl_i.Value, Single) + CType(My.Forms.Form_Glowna.NUD_Sp_i.Value, Single) + ImpositionState.CellHeightGrid(elementyV, 0)
                End If
                wys += ImpositionState.GuideOffsetH
            Next elementyV

            wys = wys + SettingsExporter.StripHeightLimit + 2 * ImpositionState.MarkOffsetMargin

        Else
            ' Uniform strips: for example, 2 strips of 100 with an extra width of 6 and a margin
            ' of 5 give 2*100+6+2*5 = 216. This branch is also used when the tab is neither "K"
            ' nor "S", with an extra width of 0.
            szer = ImpositionState.ProcessedPageCount * ImpositionState.StripWidth + Wielokartka + 2 * ImpositionState.MarkOffsetMargin

            wys = ImpositionState.RemainingPageCount * ImpositionState.StripHeight + SettingsExporter.StripHeightLimit + 2 * ImpositionState.MarkOffsetMargin
        End If

        ' Position and size are in layout units converted by UnitScale. The origin is offset from
        ' the configured margins and the crop or top offsets by minus MarkOffsetMargin, so the
        ' rectangle covers the marks on all sides.
        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft - ImpositionState.MarkOffsetMargin) * SettingsExporter.UnitScale, (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop - ImpositionState.MarkOffsetMargin) * SettingsExporter.UnitScale, szer * SettingsExporter.UnitScale, wys * SettingsExporter.UnitScale, 0.0F, cmykWhite))

    End Sub
End Class
End Namespace
