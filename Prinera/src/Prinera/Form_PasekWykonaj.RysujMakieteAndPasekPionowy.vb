' Draws template and calibration-strip layers onto the shared ImpositionState.SourcePage. It
' imports pages of PDF files through the DynamicPDF Merger and adds each one as a page area. Two
' template routines pick page 1 or page 2 of the selected template file by the parity of the page
' number; the digital variant also centers the template inside the padding. Two strip routines
' first derive the strip cell size and row and column counts from the active source tab, writing
' StripWidth and StripHeight into ImpositionState, then size, center and clip one imported strip
' page. Every routine only appends elements, so the caller must have SourcePage ready, and the
' layers stack in call order.
Imports O2S.Components.PDFRender4NET
Imports App.Geometry
Imports SettingsExport
Imports Imposition
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the selected template as a full-size, unclipped layer at the page origin. An even page
    ''' number takes page 2 of the template file when that template's enabled flag is set, otherwise
    ''' page 1. An odd number takes page 1. A negative odd number gives -1 for Mod 2, so it adds
    ''' nothing.
    ''' </summary>
    Sub RysujMakiete(ByVal strona As Integer)
        'rysuj makiete na podstawie blokow
        Dim pagecontent As ceTe.DynamicPDF.Merger.ImportedPageContents
        Dim pagearea As ceTe.DynamicPDF.Merger.ImportedPageArea

        If strona Mod 2 = 0 Then 'Reverse
            ' The combo index is zero-based, while the template arrays are read from index 1,
            ' hence the + 1 in every lookup.
            If ImpositionState.TemplateEnabledFlags(Form_Glowna.CB_template_I.SelectedIndex + 1) = True Then
                pagecontent = New ceTe.DynamicPDF.Merger.ImportedPageContents(ImpositionState.TemplateNamesE(Form_Glowna.CB_template_I.SelectedIndex + 1), 2)
                pagearea = New ceTe.DynamicPDF.Merger.ImportedPageArea(pagecontent, 0.0F, 0.0F, 1.0F)
                ' Zero clipping on all four sides keeps the whole imported page.
                pagearea.Contents.ClipLeft = 0
                pagearea.Contents.ClipRight = 0
                pagearea.Contents.ClipTop = 0
                pagearea.Contents.ClipBottom = 0
                ImpositionState.SourcePage.Elements.Add(pagearea)
            Else
                pagecontent = New ceTe.DynamicPDF.Merger.ImportedPageContents(ImpositionState.TemplateNamesE(Form_Glowna.CB_template_I.SelectedIndex + 1), 1)
                pagearea = New ceTe.DynamicPDF.Merger.ImportedPageArea(pagecontent, 0.0F, 0.0F, 1.0F)
                pagearea.Contents.ClipLeft = 0
                pagearea.Contents.ClipRight = 0
                pagearea.Contents.ClipTop = 0
                pagearea.Contents.ClipBottom = 0
                ImpositionState.SourcePage.Elements.Add(pagearea)
            End If
        End If

        If strona Mod 2 = 1 Then
            pagecontent = New ceTe.DynamicPDF.Merger.ImportedPageContents(ImpositionState.TemplateNamesE(Form_Glowna.CB_template_I.SelectedIndex + 1), 1)
            pagearea = New ceTe.DynamicPDF.Merger.ImportedPageArea(pagecontent, 0.0F, 0.0F, 1.0F)
            pagearea.Contents.ClipLeft = 0
            pagearea.Contents.ClipRight = 0
            pagearea.Contents.ClipTop = 0
            pagearea.Contents.ClipBottom = 0
            ImpositionState.SourcePage.Elements.Add(pagearea)
        End If
    End Sub

    ''' <summary>
    ''' Works like RysujMakiete, but reads the file from TemplateLabelsA for the digital template
    ''' combo, uses TemplateVisibleFlags to decide whether an even page takes page 2, and offsets
    ''' the layer instead of placing it at the origin.
    ''' </summary>
    Sub RysujMakiete_cyfra(ByVal strona As Integer)
        'rysuj makiete na podstawie blokow
        Dim pagecontent As ceTe.DynamicPDF.Merger.ImportedPageContents
        Dim pagearea As ceTe.DynamicPDF.Merger.ImportedPageArea

        If strona Mod 2 = 0 And ImpositionState.TemplateVisibleFlags(Form_Glowna.CB_template_cyfra.SelectedIndex + 1) = True Then
            pagecontent = New ceTe.DynamicPDF.Merger.ImportedPageContents(ImpositionState.TemplateLabelsA(Form_Glowna.CB_template_cyfra.SelectedIndex + 1), 2)
            ' x is half the gap between the scaled padding and the size held in TemplateLabelsB,
            ' which centers the template. For example, PaddingTop 100 with UnitScale 2 gives 200;
            ' subtracting 150 leaves 50, so x is 25. A template larger than the padding gives a
            ' negative offset.
            Dim x As Single = (CSng(SettingsExporter.PaddingTop * SettingsExporter.UnitScale) - CDbl(ImpositionState.TemplateLabelsB(Form_Glowna.CB_template_cyfra.SelectedIndex + 1))) / 2
            Dim y As Single = (CSng(SettingsExporter.PaddingLeft * SettingsExporter.UnitScale) - CDbl(ImpositionState.TemplateLabelsC(Form_Glowna.CB_template_cyfra.SelectedIndex + 1))) / 2
            pagearea = New ceTe.DynamicPDF.Merger.ImportedPageArea(pagecontent, x, y, 1.0F)
            pagearea.Contents.ClipLeft = 0
            pagearea.Contents.ClipRight = 0
            pagearea.Contents.ClipTop = 0
            pagearea.Contents.ClipBottom = 0
            ImpositionState.SourcePage.Elements.Add(pagearea)
        Else
            pagecontent = New ceTe.DynamicPDF.Merger.ImportedPageContents(ImpositionState.TemplateLabelsA(Form_Glowna.CB_template_cyfra.SelectedIndex + 1), 1)
            Dim x As Single = (CSng(SettingsExporter.PaddingTop * SettingsExporter.UnitScale) - CDbl(ImpositionState.TemplateLabelsB(Form_Glowna.CB_template_cyfra.SelectedIndex + 1))) / 2
            Dim y As Single = (CSng(SettingsExporter.PaddingLeft * SettingsExporter.UnitScale) - CDbl(ImpositionState.TemplateLabelsC(Form_Glowna.CB_template_cyfra.SelectedIndex + 1))) / 2
            pagearea = New ceTe.DynamicPDF.Merger.ImportedPageArea(pagecontent, x, y, 1.0F)
            pagearea.Contents.ClipLeft = 0
            pagearea.Contents.ClipRight = 0
            pagearea.Contents.ClipTop = 0
            pagearea.Contents.ClipBottom = 0
            ImpositionState.SourcePage.Elements.Add(pagearea)

        End If
        If strona Mod 2 = 1 Then
            pagecontent = New ceTe.DynamicPDF.Merger.ImportedPageContents(ImpositionState.TemplateLabelsA(Form_Glowna.CB_template_cyfra.SelectedIndex + 1), 1)
            Dim x As Single = (CSng(SettingsExporter.PaddingTop * SettingsExporter.UnitScale) - CDbl(ImpositionState.TemplateLabelsB(Form_Glowna.CB_template_cyfra.SelectedIndex + 1))) / 2
            Dim y As Single = (CSng(SettingsExporter.PaddingLeft * SettingsExporter.UnitScale) - CDbl(ImpositionState.TemplateLabelsC(Form_Glowna.CB_template_cyfra.SelectedIndex + 1))) / 2
            pagearea = New ceTe.DynamicPDF.Merger.ImportedPageArea(pagecontent, x, y, 1.0F)
            pagearea.Contents.ClipLeft = 0
            pagearea.Contents.ClipRight = 0
            pagearea.Contents.ClipTop = 0
            pagearea.Contents.ClipBottom = 0
            ImpositionState.SourcePage.Elements.Add(pagearea)
        End If
    End Sub

    ''' <summary>
    ''' Adds the vertical calibration strip for the MultiKreator layout, where every row has the
    ''' height StripHeight, centered on the middle of the layout. It does nothing unless the strip
    ''' switch is both on and enabled and settings have finished loading.
    ''' </summary>
    Sub RysujPasekPionowy_MultiKreator(ByVal Strona_p_n As Integer)
        If Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Value = True And Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Enabled = True And SettingsExporter.IsLoadComplete = True Then

            'rysuj pasek kalibracyjny
            Dim pagearea As ceTe.DynamicPDF.Merger.ImportedPageArea

            Dim SzerokoscWDol, LiczbaWykWzglWDol As Integer
            SzerokoscWDol = 0
            LiczbaWykWzglWDol = 0
            ' On the Left tab, the rotation of the first layout cell sets the orientation. An
            ' angle of 0 or 180 keeps GuideOffsetG as the width and GuideOffsetH as the height,
            ' and 90 or 270 swaps them. Any other angle leaves StripWidth and StripHeight as they
            ' were. Both are shared fields, so code that runs later sees the values written here.
            If SettingsExporter.ActiveSourceTab = "Left" Then
                If LayoutCalculator.HalfLayoutA(1, 1) = 0 Or LayoutCalculator.HalfLayoutA(1, 1) = 180 Then
                    ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                    ImpositionState.StripHeight = ImpositionState.GuideOffsetH
                End If
                If LayoutCalculator.HalfLayoutA(1, 1) = 90 Or LayoutCalculator.HalfLayoutA(1, 1) = 270 Then
                    ImpositionState.StripWidth = ImpositionState.GuideOffsetH
                    ImpositionState.StripHeight = ImpositionState.GuideOffsetG
                End If
                LiczbaWykWzglWDol = LayoutCalculator.CurrentMode
                SzerokoscWDol = LayoutCalculator.ColumnCount
            End If

            ' On the Up tab the counts come from the plate grid. Gripper single mode forces one
            ' cell and takes its size from sheet format 1, 2 or 3; any other format keeps the
            ' guide offsets. On a tab other than Left or Up, both counts stay 0 and the length
            ' reduces to its fixed terms.
            If SettingsExporter.ActiveSourceTab = "Up" Then
                ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                ImpositionState.StripHeight = ImpositionState.GuideOffsetH
                LiczbaWykWzglWDol = ImpositionState.PlateColumnsCount
                SzerokoscWDol = ImpositionState.PlateRowCount

                If ImpositionState.IsGripperSingleMode = True Then

                    LiczbaWykWzglWDol = 1
                    SzerokoscWDol = 1

                    If SheetData.SelectedFormat = 1 Then
                        ImpositionState.StripWidth = BruttoH_A1
                    End If
                    If SheetData.SelectedFormat = 2 Then
                        ImpositionState.StripWidth = BruttoH_A2
                    End If
                    If SheetData.SelectedFormat = 3 Then
                        ImpositionState.StripWidth = BruttoH_A3
                    End If

                    If SheetData.SelectedFormat = 1 Then
                        ImpositionState.StripHeight = BruttoV_A1
                    End If
                    If SheetData.SelectedFormat = 2 Then
                        ImpositionState.StripHeight = BruttoV_A2
                    End If
                    If SheetData.SelectedFormat = 3 Then
                        ImpositionState.StripHeight = BruttoV_A3
                    End If

                End If

            End If

            ' The strip length spans all rows plus the limit and one mark margin at each end,
            ' converted by UnitScale. For example, 3 rows of 100 with a limit of 20 and a margin
            ' of 5 give 330 before scaling.
            Dim dlugibok2 As Single = (SzerokoscWDol * ImpositionState.StripHeight + SettingsExporter.StripHeightLimit + 2 * ImpositionState.MarkOffsetMargin) * SettingsExporter.UnitScale
            ' The division by 2 is floating, so an odd column count lands mid-cell. For example, 3
            ' columns of width 100 put the strip 150 past the margins, plus half of XPosition.
            Dim szerokoscx As Single = (My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + LiczbaWykWzglWDol / 2 * ImpositionState.StripWidth + SettingsExporter.XPosition / 2) * SettingsExporter.UnitScale

            ' Page 1 of the strip file under BasePath is the strip artwork, and its Height is
            ' compared with the needed length.
            Dim pagecontent_test As ceTe.DynamicPDF.Merger.ImportedPageContents = New ceTe.DynamicPDF.Merger.ImportedPageContents(SettingsExporter.BasePath & StringTable.StringTable.LookupString(73652), 1)


            Dim nadmiar As Single

            ' When the layout is longer than the strip, the strip moves down by half the excess to
            ' stay centered. For example, 1000 against 800 gives 100.
            If dlugibok2 > pagecontent_test.Height Then
                nadmiar = (dlugibok2 - pagecontent_test.Height) / 2
            Else
                nadmiar = 0

            End If

            ' X is shifted left by half of LeftInnerMargin. Y starts at the top margin less one
            ' mark margin, which matches the margin included in the length.
            pagearea = New ceTe.DynamicPDF.Merger.ImportedPageArea(pagecontent_test, szerokoscx - ImpositionState.LeftInnerMargin / 2, (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop - ImpositionState.MarkOffsetMargin) * SettingsExporter.UnitScale + nadmiar, 1.0F)
            pagearea.Contents.ClipLeft = 0
            pagearea.Contents.ClipRight = 0

            ' When the layout is shorter, the strip is clipped to fit. For example, with 600
            ' against 800, ClipTop = 100 and ClipBottom = 100.
            If dlugibok2 < pagecontent_test.Height Then
                pagearea.Contents.ClipTop = System.Math.Abs((dlugibok2 - pagecontent_test.Height) / 2)
                pagearea.Contents.ClipBottom = System.Math.Abs((dlugibok2 - pagecontent_test.Height) / 2)
            Else
                pagearea.Contents.ClipTop = 0
                pagearea.Contents.ClipBottom = 0
            End If
            ImpositionState.SourcePage.Elements.Add(pagearea)

        End If
    End Sub

    ''' <summary>
    ''' Same strip as the MultiKreator variant. Here the length and X position are taken from the
    ''' per-page arrays for column Strona_p_n - 1.
    ''' </summary>
    Sub RysujPasekPionowy_Normal(ByVal Strona_p_n As Integer)
        If Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Value = True And Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Enabled = True And SettingsExporter.IsLoadComplete = True Then

            'rysuj pasek kalibracyjny
            Dim pagearea As ceTe.DynamicPDF.Merger.ImportedPageArea

            Dim SzerokoscWDol, LiczbaWykWzglWDol As Integer
            SzerokoscWDol = 0
            LiczbaWykWzglWDol = 0
            If SettingsExporter.ActiveSourceTab = "Left" Then
                If LayoutCalculator.HalfLayoutA(1, 1) = 0 Or LayoutCalculator.HalfLayoutA(1, 1) = 180 Then
                    ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                    ImpositionState.StripHeight = ImpositionState.GuideOffsetH
                End If
                If LayoutCalculator.HalfLayoutA(1, 1) = 90 Or LayoutCalculator.HalfLayoutA(1, 1) = 270 Then
                    ImpositionState.StripWidth = ImpositionState.GuideOffsetH
                    ImpositionState.StripHeight = ImpositionState.GuideOffsetG
                End If
                LiczbaWykWzglWDol = LayoutCalculator.CurrentMode
                SzerokoscWDol = LayoutCalculator.ColumnCount
            End If

            If SettingsExporter.ActiveSourceTab = "Up" Then
                ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                ImpositionState.StripHeight = ImpositionState.GuideOffsetH
                LiczbaWykWzglWDol = ImpositionState.PlateColumnsCount
                SzerokoscWDol = ImpositionState.PlateRowCount

                If ImpositionState.IsGripperSingleMode = True Then

                    LiczbaWykWzglWDol = 1
                    SzerokoscWDol = 1

                    If SheetData.SelectedFormat = 1 Then
                        ImpositionState.StripWidth = BruttoH_A1
                    End If
                    If SheetData.SelectedFormat = 2 Then
                        ImpositionState.StripWidth = BruttoH_A2
                    End If
                    If SheetData.SelectedFormat = 3 Then
                        ImpositionState.StripWidth = BruttoH_A3
                    End If

                    If SheetData.SelectedFormat = 1 Then
                        ImpositionState.StripHeight = BruttoV_A1
                    End If
                    If SheetData.SelectedFormat = 2 Then
                        ImpositionState.StripHeight = BruttoV_A2
                    End If
                    If SheetData.SelectedFormat = 3 Then
                        ImpositionState.StripHeight = BruttoV_A3
                    End If

                End If

            End If

            Dim dlugibok2 As Single = 0

            ' The length sums each row's height in column Strona_p_n - 1, then adds the gaps
            ' between adjacent rows, one fewer than the rows. For example, rows of 100 and 120
            ' with a gap of 10 and a limit of 20 give 250 before scaling. Unlike the MultiKreator
            ' variant, no mark margin is added. The shared field OutputPageCount serves as the
            ' loop counter and afterwards holds the row count, or 1 when there are no rows.
            For ImpositionState.OutputPageCount = 1 To SzerokoscWDol
                dlugibok2 = dlugibok2 + SettingsExporter.RowHeights(ImpositionState.OutputPageCount, Strona_p_n - 1)
            Next

            For ImpositionState.OutputPageCount = 1 To SzerokoscWDol - 1
                dlugibok2 = dlugibok2 + ImpositionState.CellHeightGrid(ImpositionState.OutputPageCount, Strona_p_n - 1)
            Next

            dlugibok2 = dlugibok2 + SettingsExporter.StripHeightLimit
            dlugibok2 = dlugibok2 * SettingsExporter.UnitScale

            ' X uses the offset plus the width of the middle column. The Double index
            ' LiczbaWykWzglWDol / 2 is rounded to even when converted, so both 3 and 5 columns use
            ' index 2. Only the column term is scaled; the margins are added as they are.
            Dim szerokoscx As Single = (My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (SettingsExporter.ColumnOffsets(LiczbaWykWzglWDol / 2, Strona_p_n - 1) + SettingsExporter.ColumnWidths(LiczbaWykWzglWDol / 2, Strona_p_n - 1)) * SettingsExporter.UnitScale)

            ' Adds the cell gap at index ProcessedPageCount / 2, rounded the same way, and half of
            ' XPosition, both scaled.
            Dim schowek2 As Single = (ImpositionState.CellWidthGrid(ImpositionState.ProcessedPageCount / 2, Strona_p_n - 1) + SettingsExporter.XPosition / 2) * SettingsExporter.UnitScale
            szerokoscx = szerokoscx + schowek2

            Dim pagecontent_test As ceTe.DynamicPDF.Merger.ImportedPageContents = New ceTe.DynamicPDF.Merger.ImportedPageContents(SettingsExporter.BasePath & StringTable.StringTable.LookupString(73652), 1)


            Dim nadmiar As Single

            ' Centering and clipping follow the MultiKreator variant, applied to the summed
            ' length.
            If dlugibok2 > pagecontent_test.Height Then
                nadmiar = (dlugibok2 - pagecontent_test.Height) / 2
            Else
                nadmiar = 0

            End If

            pagearea = New ceTe.DynamicPDF.Merger.ImportedPageArea(pagecontent_test, szerokoscx - ImpositionState.LeftInnerMargin / 2, (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop - ImpositionState.MarkOffsetMargin) * SettingsExporter.UnitScale + nadmiar, 1.0F)
            pagearea.Contents.ClipLeft = 0
            pagearea.Contents.ClipRight = 0

            If dlugibok2 < pagecontent_test.Height Then
                pagearea.Contents.ClipTop = System.Math.Abs((dlugibok2 - pagecontent_test.Height) / 2)
                pagearea.Contents.ClipBottom = System.Math.Abs((dlugibok2 - pagecontent_test.Height) / 2)
            Else
                pagearea.Contents.ClipTop = 0
                pagearea.Contents.ClipBottom = 0
            End If
            ImpositionState.SourcePage.Elements.Add(pagearea)

        End If
    End Sub

End Class
End Namespace
