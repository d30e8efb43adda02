' Draws centre-of-cut marks onto the imposed PDF page as DynamicPDF Line elements. A dispatcher
' chooses between a normal routine and the routine below, based on the active source tab and
' gripper mode. The routine first works out a cell width and height (PW, PH) and column and row
' counts, storing the counts in shared ImpositionState as ProcessedPageCount and
' RemainingPageCount. It then uses them to place vertical and horizontal marks at the layout
' centre. Marks are either short strokes of configurable length or, in print-area mode, lines
' spanning the print area, and every coordinate is scaled by UnitScale before the line is added to
' SourcePage.
Imports ceTe.DynamicPDF.PageElements
Imports SettingsExport
Imports App.Geometry
Imports Imposition
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' Strona_p_n is passed on unchanged. Only the MultiKreator tab outside gripper single mode
    ''' goes to the _Normal routine, and every other combination goes to _MultiKreator.
    ''' </summary>
    Sub RysujZnacznikiWycinki(Strona_p_n As Integer)
        If SettingsExporter.ActiveSourceTab = "MultiKreator" And Not ImpositionState.IsGripperSingleMode Then
            RysujZnacznikiWycinki_Normal(Strona_p_n)
        Else
            RysujZnacznikiWycinki_MultiKreator(Strona_p_n)
        End If
    End Sub
    ''' <summary>
    ''' The counts are written to ImpositionState rather than kept in locals, so code that runs
    ''' later sees the values set here. If the tab is neither MultiKreator nor T.Gilotyna, PW and PH
    ''' stay 0 and the counts keep whatever values they already had.
    ''' </summary>
    Sub RysujZnacznikiWycinki_MultiKreator(Strona_p_n As Integer)
        Dim PW As Single
        Dim PH As Single
        Dim x As Single
        Dim y As Single

        'Ile przy danej ilości wierszy mieści się stron?
        If SettingsExporter.ActiveSourceTab = "MultiKreator" Then ' Otwarcie_Naklejki
            If Not ImpositionState.IsGripperSingleMode Then
                PW = ImpositionState.GuideOffsetG
                PH = ImpositionState.GuideOffsetH
                ImpositionState.ProcessedPageCount = ImpositionState.PlateColumnsCount
                ImpositionState.RemainingPageCount = ImpositionState.PlateRowCount
            End If
            ' In gripper single mode the layout is treated as one cell, so both counts are 1 and
            ' the cell size is the gross sheet size for format index 1 to 3. Any other index
            ' leaves PW and PH at 0, which puts the mark at the margins plus offsets.
            If ImpositionState.IsGripperSingleMode Then
                ImpositionState.ProcessedPageCount = 1
                ImpositionState.RemainingPageCount = 1
                If SheetData.FormatIndex = 1 Then PW = BruttoH_A1
                If SheetData.FormatIndex = 2 Then PW = BruttoH_A2
                If SheetData.FormatIndex = 3 Then PW = BruttoH_A3
                If SheetData.FormatIndex = 1 Then PH = BruttoV_A1
                If SheetData.FormatIndex = 2 Then PH = BruttoV_A2
                If SheetData.FormatIndex = 3 Then PH = BruttoV_A3
            End If
        End If
        If SettingsExporter.ActiveSourceTab = "T.Gilotyna" Then  ' Gilotyny_PDF 
            ' At rotation 0 or 180 the guide offsets keep their roles as width and height. At 90
            ' or 270 they are swapped, and any other angle leaves both at 0.
            If LayoutCalculator.HalfLayoutA(1, 1) = 0 Or LayoutCalculator.HalfLayoutA(1, 1) = 180 Then ' 2 od gory do dolu 
                PW = ImpositionState.GuideOffsetG
                PH = ImpositionState.GuideOffsetH
            End If
            If LayoutCalculator.HalfLayoutA(1, 1) = 90 Or LayoutCalculator.HalfLayoutA(1, 1) = 270 Then ' 3 od gory do dolu 
                PW = ImpositionState.GuideOffsetH
                PH = ImpositionState.GuideOffsetG
            End If
            ' In the centre formulas below, CurrentMode is multiplied by PW (across) and
            ' ColumnCount by PH (down).
            ImpositionState.ProcessedPageCount = LayoutCalculator.CurrentMode
            ImpositionState.RemainingPageCount = LayoutCalculator.ColumnCount
        End If
        ' Znaczniki wycinka
        '##########################################################
        ' Rozmiar strony netto znów z zakładek a nie konfigurujesz tylko dla rozmiaru A2
        '##########################################################
        If SettingsExporter.IsLoadComplete Then
            ' Zaznaczenie znacznikiem środka wycinka pionowego
            If My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPionowej.Value And My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPionowej.Enabled Then
                If Not My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value Then
                    ' The "/" operator gives a fractional result, so odd counts land mid-cell. For
                    ' example, margin 10, CropOffsetLeft 5, 3 columns with PW 50 and XPosition 6
                    ' give x = 10 + 5 + 75 + 3 = 93.
                    x = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (ImpositionState.ProcessedPageCount / 2 * PW) + (SettingsExporter.XPosition / 2)
                    ' The vertical centre is built the same way from the rows, PH, ExtraOffsetTop
                    ' and half of StripHeightLimit.
                    y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (ImpositionState.RemainingPageCount / 2 * PH) + (SettingsExporter.StripHeightLimit / 2)
                    ' Draws a vertical stroke of length nud_WycinkaZnacznikiDlugosc centred on (x,
                    ' y). Its ends are scaled by UnitScale, while the thickness is passed
                    ' unscaled, with KZW as the colour.
                    ImpositionState.SourcePage.Elements.Add(New Line((x) * SettingsExporter.UnitScale, (y - (CSng(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value / 2))) * SettingsExporter.UnitScale, (x) * SettingsExporter.UnitScale, (y + (CSng(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value / 2))) * SettingsExporter.UnitScale, CSng(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value), My.Forms.Znaczniki_Wycinka.KZW))
                End If
                If My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value Then
                    x = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (ImpositionState.ProcessedPageCount / 2 * PW) + (SettingsExporter.XPosition / 2)
                    ' In print-area mode the mark starts under the gripper clearance and spans
                    ' PrintAreaHeight, so the length setting is not used.
                    y = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                    ImpositionState.SourcePage.Elements.Add(New Line((x) * SettingsExporter.UnitScale, (y) * SettingsExporter.UnitScale, (x) * SettingsExporter.UnitScale, (y + ImpositionState.PrintAreaHeight) * SettingsExporter.UnitScale, CSng(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value), My.Forms.Znaczniki_Wycinka.KZW))
                End If
            End If
        End If
        ' The horizontal mark depends on IsDirty, while the vertical mark above depends on
        ' IsLoadComplete, so either can be drawn without the other.
        If SettingsExporter.IsDirty Then
            ' Zaznaczenie znacznikiem środka wycinka poziomego
            If My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPoziomej.Value And My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPoziomej.Enabled Then
                If Not My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value Then
                    x = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (ImpositionState.ProcessedPageCount / 2 * PW) + (SettingsExporter.XPosition / 2)
                    y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (ImpositionState.RemainingPageCount / 2 * PH) + (SettingsExporter.StripHeightLimit / 2)
                    ' This stroke has the same length and the same centre as the vertical one, so
                    ' with both enabled they form a cross.
                    ImpositionState.SourcePage.Elements.Add(New Line((x - CSng(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value / 2)) * SettingsExporter.UnitScale, (y) * SettingsExporter.UnitScale, (x + CSng(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value / 2)) * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, CSng(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value), My.Forms.Znaczniki_Wycinka.KZW))
                End If
                If My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value Then
                    ' The print-area horizontal mark starts at ScaleX and spans PrintAreaWidth, so
                    ' the length setting is not used.
                    x = My.Settings.MarginesLewy + ImpositionState.ScaleX
                    ' y stays at the layout centre, so the full-width line runs through the middle
                    ' of the layout.
                    y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (ImpositionState.RemainingPageCount / 2 * PH) + (SettingsExporter.StripHeightLimit / 2)
                    ImpositionState.SourcePage.Elements.Add(New Line((x) * SettingsExporter.UnitScale, (y) * SettingsExporter.UnitScale, (x + ImpositionState.PrintAreaWidth) * SettingsExporter.UnitScale, (y) * SettingsExporter.UnitScale, CSng(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value), My.Forms.Znaczniki_Wycinka.KZW))
                End If
            End If
        End If
    End Sub
End Class
End Namespace
