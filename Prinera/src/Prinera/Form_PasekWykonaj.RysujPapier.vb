' Adds a filled background rectangle to the imposition source page when the sb_DodajAple option is
' on. The rectangle is sized to cover the laid-out grid of pages plus margins. RysujPapier uses
' the active source tab to choose where the column and row counts and the cell width and height
' come from: ImpositionState, LayoutCalculator or SheetData. It also sets an extra width,
' Pole_bbbbb. It then multiplies these out, or sums per-column and per-row sizes for a manual
' sheet, adds margins on both sides, and places the rectangle scaled by UnitScale. It reads and
' overwrites several shared ImpositionState fields, so those fields must already hold the current
' layout when it is called.
Imports App.Geometry
Imports Imposition
Imports KeyHandling
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    'Rysuje Papier
    Sub RysujPapier()
        ' When the option is off, nothing is drawn and no ImpositionState field is changed.
        If My.Forms.Znaczniki_Marginesy.sb_DodajAple.Value = True Then
            Dim Pole_bbbbb As Integer = 0

            ' Outside single-gripper mode, the manual-sheet grid is PlateColumnsCount by
            ' PlateRowCount cells, each GuideOffsetG by GuideOffsetH.
            If SettingsExporter.ActiveSourceTab = "Arkusz ręczny" Then
                If ImpositionState.IsGripperSingleMode = False Then
                    ImpositionState.ProcessedPageCount = ImpositionState.PlateColumnsCount
                    ImpositionState.RemainingPageCount = ImpositionState.PlateRowCount
                    ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                    ImpositionState.StripHeight = ImpositionState.GuideOffsetH
                End If
                ' CInt rounds XPosition to a whole number, so any fraction is lost from the extra
                ' width.
                Pole_bbbbb = CInt(SettingsExporter.XPosition)

                ' In single-gripper mode the sheet holds one cell, sized by the brutto format
                ' choice 1 to 3. Any other value leaves StripWidth and StripHeight as they were.
                If ImpositionState.IsGripperSingleMode = True Then
                    ImpositionState.ProcessedPageCount = 1
                    ImpositionState.RemainingPageCount = 1
                    If SheetData.SposOpr_A_Format_Brutto_Q1 = 1 Then ImpositionState.StripWidth = BruttoH_A1
                    If SheetData.SposOpr_A_Format_Brutto_Q1 = 2 Then ImpositionState.StripWidth = BruttoH_A2
                    If SheetData.SposOpr_A_Format_Brutto_Q1 = 3 Then ImpositionState.StripWidth = BruttoH_A3
                    If SheetData.SposOpr_A_Format_Brutto_Q1 = 1 Then ImpositionState.StripHeight = BruttoV_A1
                    If SheetData.SposOpr_A_Format_Brutto_Q1 = 2 Then ImpositionState.StripHeight = BruttoV_A2
                    If SheetData.SposOpr_A_Format_Brutto_Q1 = 3 Then ImpositionState.StripHeight = BruttoV_A3
                End If
            End If

            ' Here the columns and rows come from LayoutCalculator, and the rotation of the first
            ' half-layout cell sets the orientation.
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                ImpositionState.ProcessedPageCount = LayoutCalculator.CurrentMode
                ImpositionState.RemainingPageCount = LayoutCalculator.ColumnCount
                If LayoutCalculator.HalfLayoutA(1, 1) = 0 Or LayoutCalculator.HalfLayoutA(1, 1) = 180 Then
                    ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                    ImpositionState.StripHeight = ImpositionState.GuideOffsetH
                End If
                ' A quarter turn swaps the cell's width and height. Angles other than 0, 90, 180
                ' and 270 leave the strip size unchanged.
                If LayoutCalculator.HalfLayoutA(1, 1) = 90 Or LayoutCalculator.HalfLayoutA(1, 1) = 270 Then
                    ImpositionState.StripWidth = ImpositionState.GuideOffsetH
                    ImpositionState.StripHeight = ImpositionState.GuideOffsetG
                End If
                Pole_bbbbb = CInt(SettingsExporter.XPosition)

                ' For groups of 12, the extra width is 6 only in the two CD-Box modes. Any of the
                ' five listed options checked on the main form forces it back to 0.
                If LayoutCalculator.GroupSize = 12 Then
                    If LayoutCalculator.Mode = "CD-Box" Then Pole_bbbbb = 6
                    If LayoutCalculator.Mode = "CD-Box Cienki" Then Pole_bbbbb = 6
                    If LayoutCalculator.Mode <> "CD-Box Cienki" And LayoutCalculator.Mode <> "CD-Box" Then Pole_bbbbb = 0
                    If My.Forms.Form_Glowna.BI_4Powielone.Checked = True Or My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked = True Or My.Forms.Form_Glowna.BI_StronyPowielone.Checked = True Or My.Forms.Form_Glowna.BI_KlejonaANA.Checked = True Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked = True Then Pole_bbbbb = 0

                Else
                    Pole_bbbbb = CInt(SettingsExporter.XPosition)
                End If
            End If

            Dim wysokosc As Single = 0
            Dim dlugosc As Single = 0

            ' Here cells can differ per column and per row, so the totals are summed rather than
            ' multiplied.
            If SettingsExporter.ActiveSourceTab = "Arkusz ręczny" And ImpositionState.IsGripperSingleMode = False Then
                Dim gg As Integer = 0
                Dim hh As Integer = 0
                For gg = 1 To ImpositionState.PlateColumnsCount
                    ImpositionState.GuideOffsetA = ImpositionState.ScaleGrid(gg, 0)
                    ' Preview mode swaps which pair of spacing fields is added across and down
                    ' (Sl/Sp versus Sd/Sg).
                    If SettingsExporter.IsPreviewMode = False Then ImpositionState.GuideOffsetG = ImpositionState.GuideOffsetA + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sl_i.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sp_i.Value) + ImpositionState.CellWidthGrid(gg, 0)
                    If SettingsExporter.IsPreviewMode = True Then ImpositionState.GuideOffsetG = ImpositionState.GuideOffsetA + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_i.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_i.Value) + ImpositionState.CellWidthGrid(gg, 0)
                    ' The loop overwrites the shared GuideOffsetA and GuideOffsetG, leaving the
                    ' last column's values in them afterwards.
                    wysokosc = wysokosc + ImpositionState.GuideOffsetG
                Next
                ' Pole_bbbbb widens only the horizontal total, and MarkOffsetMargin is added once
                ' per side.
                wysokosc = wysokosc + Pole_bbbbb + (2 * ImpositionState.MarkOffsetMargin)
                For hh = 1 To ImpositionState.PlateRowCount
                    ImpositionState.GuideOffsetB = ImpositionState.OffsetGrid(hh, 0)
                    If SettingsExporter.IsPreviewMode = False Then ImpositionState.GuideOffsetH = ImpositionState.GuideOffsetB + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_i.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_i.Value) + ImpositionState.CellHeightGrid(hh, 0)
                    If SettingsExporter.IsPreviewMode = True Then ImpositionState.GuideOffsetH = ImpositionState.GuideOffsetB + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sl_i.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sp_i.Value) + ImpositionState.CellHeightGrid(hh, 0)
                    dlugosc += ImpositionState.GuideOffsetH
                Next
                ' StripHeightLimit is added only to the vertical total.
                dlugosc = dlugosc + SettingsExporter.StripHeightLimit + (2 * ImpositionState.MarkOffsetMargin)
            Else
                ' Example: 3 columns of 100 with Pole_bbbbb 5 and margin 3 give 3*100+5+6 = 311; 2
                ' rows of 150 with StripHeightLimit 10 give 2*150+10+6 = 316.
                wysokosc = ImpositionState.ProcessedPageCount * ImpositionState.StripWidth + Pole_bbbbb + (2 * ImpositionState.MarkOffsetMargin)
                dlugosc = ImpositionState.RemainingPageCount * ImpositionState.StripHeight + SettingsExporter.StripHeightLimit + (2 * ImpositionState.MarkOffsetMargin)
            End If

            ' The origin moves back by MarkOffsetMargin so the added margin surrounds the grid
            ' evenly. Every coordinate is multiplied by UnitScale, and the rectangle uses the
            ' KAPLA colour.
            If My.Forms.Znaczniki_Marginesy.sb_DodajAple.Value = True Then ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft - ImpositionState.MarkOffsetMargin) * SettingsExporter.UnitScale, (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop - ImpositionState.MarkOffsetMargin) * SettingsExporter.UnitScale, wysokosc * SettingsExporter.UnitScale, dlugosc * SettingsExporter.UnitScale, 0, My.Forms.Znaczniki_Marginesy.KAPLA))
        End If
    End Sub
End Class
End Namespace
