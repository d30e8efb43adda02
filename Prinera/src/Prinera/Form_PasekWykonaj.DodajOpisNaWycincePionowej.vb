' Draws a vertical description strip onto the imposition's source page as two PDF tables rotated
' by 270 degrees. It first writes the strip size and page counts into the shared
' App.Geometry.ImpositionState, choosing them by the active source tab. It then derives the
' tables' origin and length from that state, the settings margins and the unit scale. The first
' table holds one column per enabled label, ink or extra definition, each sized to its text at
' rozmiar_liter. The second table holds the sheet/page text across the full length, and both
' tables have the same origin and size, so they occupy the same band.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' rozmiar_liter is the font size of every cell in both tables. Switches on Znaczniki_Opis and
    ''' checkboxes on Form_InfoDodatkoweDefinicja decide which cells appear. Nothing is returned:
    ''' the effects are the two elements added to SourcePage and the ImpositionState values written
    ''' on the way.
    ''' </summary>
    Sub DodajOpisNaWycincePionowej(rozmiar_liter As Single)

        ' For the "Piony" tab the strip size and counts come either from the guide offsets and the
        ' plate grid, or, in gripper single mode, from one sheet-size constant pair with both
        ' counts set to 1. The two Ifs are exclusive because neither body changes
        ' IsGripperSingleMode.
        If SettingsExport.SettingsExporter.ActiveSourceTab = "Piony" Then
            If App.Geometry.ImpositionState.IsGripperSingleMode = False Then
                App.Geometry.ImpositionState.StripWidth = App.Geometry.ImpositionState.GuideOffsetG
                App.Geometry.ImpositionState.StripHeight = App.Geometry.ImpositionState.GuideOffsetH
                App.Geometry.ImpositionState.ProcessedPageCount = App.Geometry.ImpositionState.PlateColumnsCount
                App.Geometry.ImpositionState.RemainingPageCount = App.Geometry.ImpositionState.PlateRowCount
            End If

            If App.Geometry.ImpositionState.IsGripperSingleMode = True Then
                App.Geometry.ImpositionState.ProcessedPageCount = 1
                App.Geometry.ImpositionState.RemainingPageCount = 1

                ' BaseSizeIndex picks the A1, A2 or A3 gross size. Any other index leaves
                ' StripWidth and StripHeight at whatever they held before.
                If KeyHandling.SheetData.BaseSizeIndex = 1 Then App.Geometry.ImpositionState.StripWidth = BruttoH_A1
                If KeyHandling.SheetData.BaseSizeIndex = 2 Then App.Geometry.ImpositionState.StripWidth = BruttoH_A2
                If KeyHandling.SheetData.BaseSizeIndex = 3 Then App.Geometry.ImpositionState.StripWidth = BruttoH_A3

                If KeyHandling.SheetData.BaseSizeIndex = 1 Then App.Geometry.ImpositionState.StripHeight = BruttoV_A1
                If KeyHandling.SheetData.BaseSizeIndex = 2 Then App.Geometry.ImpositionState.StripHeight = BruttoV_A2
                If KeyHandling.SheetData.BaseSizeIndex = 3 Then App.Geometry.ImpositionState.StripHeight = BruttoV_A3

            End If
        End If

        ' For "Poziomy" the angle in HalfLayoutA(1, 1) decides whether G and H map to width and
        ' height directly (0 or 180) or swapped (90 or 270). Any other angle keeps the previous
        ' strip size. If the tab is neither "Piony" nor "Poziomy", none of this geometry is
        ' touched.
        If SettingsExport.SettingsExporter.ActiveSourceTab = "Poziomy" Then

            If Imposition.LayoutCalculator.HalfLayoutA(1, 1) = 0 Or Imposition.LayoutCalculator.HalfLayoutA(1, 1) = 180 Then
                App.Geometry.ImpositionState.StripWidth = App.Geometry.ImpositionState.GuideOffsetG
                App.Geometry.ImpositionState.StripHeight = App.Geometry.ImpositionState.GuideOffsetH
            End If
            If Imposition.LayoutCalculator.HalfLayoutA(1, 1) = 90 Or Imposition.LayoutCalculator.HalfLayoutA(1, 1) = 270 Then
                App.Geometry.ImpositionState.StripWidth = App.Geometry.ImpositionState.GuideOffsetH
                App.Geometry.ImpositionState.StripHeight = App.Geometry.ImpositionState.GuideOffsetG

            End If

            App.Geometry.ImpositionState.ProcessedPageCount = Imposition.LayoutCalculator.CurrentMode
            App.Geometry.ImpositionState.RemainingPageCount = Imposition.LayoutCalculator.ColumnCount
        End If

        ' Only these five MarginLeft values set FontSizeAdjustment. For any other value the field
        ' keeps its earlier value.
        If SettingsExport.SettingsExporter.MarginLeft = 5 Then FontSizeAdjustment = -0.03
        If SettingsExport.SettingsExporter.MarginLeft = 7 Then FontSizeAdjustment = -0.1
        If SettingsExport.SettingsExporter.MarginLeft = 10 Then FontSizeAdjustment = -0.15
        If SettingsExport.SettingsExporter.MarginLeft = 12 Then FontSizeAdjustment = -0.2
        If SettingsExport.SettingsExporter.MarginLeft = 14 Then FontSizeAdjustment = -0.2

        ' The x origin sits halfway across ProcessedPageCount strips. VB "/" divides in floating
        ' point, so 3 pages of width 100 give 150. Example: MarginesLewy 10, CropOffsetLeft 5, 2
        ' strips of 100, XPosition 4 and MarginLeft 10 (adjustment -0.15) give 10 + 5 + 100 + 2 -
        ' 0.15 = 116.85.
        LeftPosition = My.Settings.MarginesLewy + App.Geometry.ImpositionState.CropOffsetLeft + App.Geometry.ImpositionState.ProcessedPageCount / 2 * App.Geometry.ImpositionState.StripWidth + SettingsExport.SettingsExporter.XPosition / 2 + FontSizeAdjustment
        ' Scaling happens before half of MarginLeft is subtracted, so with UnitScale 2 the example
        ' becomes 233.7 - 5 = 228.7.
        LeftPosition = LeftPosition * SettingsExport.SettingsExporter.UnitScale - SettingsExport.SettingsExporter.MarginLeft / 2
        ' The y origin is the top margin plus the paper height adjustment, less the minimum
        ' margin, the label offset, the longest mark and 3 units of clearance, all before scaling.
        TableHeight = My.Settings.MarginesGorny + App.Geometry.ImpositionState.PaperHeightAdjust - App.Geometry.ImpositionState.MinimumMarginX - LeftLabelOffset - najdluzszy_znacznik - 3
        TableHeight = TableHeight * SettingsExport.SettingsExporter.UnitScale
        ' The same clearance is taken from both ends. Example: PrintAreaHeight 300, offset 4, mark 8
        ' gives 300 - (4+8+3)*2 = 270 before scaling.
        Dim tableSize As Single = App.Geometry.ImpositionState.PrintAreaHeight - (LeftLabelOffset + najdluzszy_znacznik + 3) * 2
        tableSize = tableSize * SettingsExport.SettingsExporter.UnitScale
        ' Binding the colour combo box to FontCache makes its items the source for the ink loop
        ' below. Both loops read entries by moving SelectedIndex, so the combo's selection is left
        ' on its last item.
        My.Forms.Form_Kolor.ComboBoxEx2.DataSource = New System.Windows.Forms.BindingSource(SettingsExport.SettingsExporter.FontCache, Nothing)
        My.Forms.Form_Kolor.ComboBoxEx2.DisplayMember = "NAZWA_KOLORU"
        Dim index As Integer = 0
        Dim j As Integer = 0
        If SettingsExport.SettingsExporter.FontCache.Count > 0 Then
            For j = 0 To My.Forms.Form_Kolor.ComboBoxEx2.Items.Count - 1
                My.Forms.Form_Kolor.ComboBoxEx2.SelectedIndex = j
                If My.Forms.Form_Kolor.ComboBoxEx2.SelectedItem.ToString.Split(","c)(0) <> "ALL" Then
                    index = index + 1
                End If
            Next
        End If

        ' Width and height are both tableSize, the length along the strip. Each cell added below
        ' is paired with a column of its measured text width, so the column count matches the cell
        ' count and the order of the If blocks fixes the order of the labels.
        Dim table_pasekwykonaj As New Table2(LeftPosition, TableHeight, tableSize, tableSize)
        ' Every cell added below passes its own font, size and colour, overriding the row's
        ' defaults given here.
        Dim tableRow_pasekwykonaj As Row2 = table_pasekwykonaj.Rows.Add(0, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, DefaultTextColor, Nothing)
        tableRow_pasekwykonaj.CellDefault.Align = TextAlign.Center
        tableRow_pasekwykonaj.CellDefault.VAlign = VAlign.Bottom
        tableRow_pasekwykonaj.CellDefault.Border.Color = Nothing
        tableRow_pasekwykonaj.CellDefault.Border.Left.Width = 0
        tableRow_pasekwykonaj.CellDefault.Border.LineStyle = LineStyle.None
        ' Angle 270 turns the table so that its single row runs along the vertical strip.
        table_pasekwykonaj.Angle = 270

        ' Each InkSwitch toggles one label. The first three use their own category colours, while
        ' the fourth uses DefaultTextColor.
        If My.Forms.Znaczniki_Opis.InkSwitch1.Value = True Then
            table_pasekwykonaj.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label1Text, rozmiar_liter))
            tableRow_pasekwykonaj.Cells.Add(Label1Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, Category1Color, Nothing, 0)
        End If

        If My.Forms.Znaczniki_Opis.InkSwitch2.Value = True Then
            table_pasekwykonaj.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label2Text, rozmiar_liter))
            tableRow_pasekwykonaj.Cells.Add(Label2Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, Category2Color, Nothing, 0)
        End If

        If My.Forms.Znaczniki_Opis.InkSwitch3.Value = True Then
            table_pasekwykonaj.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label3Text, rozmiar_liter))
            tableRow_pasekwykonaj.Cells.Add(Label3Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, Category3Color, Nothing, 0)
        End If

        If My.Forms.Znaczniki_Opis.InkSwitch4.Value = True Then
            table_pasekwykonaj.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label4Text, rozmiar_liter))
            tableRow_pasekwykonaj.Cells.Add(Label4Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, DefaultTextColor, Nothing, 0)
        End If

        ' Each entry whose first field is not "ALL" becomes a cell printed in its own spot colour.
        ' The first comma-separated field, with ":Copies" removed, is both the ink name and the
        ' key into FontCache.
        If SettingsExport.SettingsExporter.FontCache.Count > 0 Then
            For j = 1 To My.Forms.Form_Kolor.ComboBoxEx2.Items.Count
                My.Forms.Form_Kolor.ComboBoxEx2.SelectedIndex = j - 1
                Dim SplitCENZA As String() = My.Forms.Form_Kolor.ComboBoxEx2.SelectedItem.ToString.Split(","c)
                SplitCENZA(0) = SplitCENZA(0).Replace(":Copies", "")

                If SplitCENZA(0) <> "ALL" Then
                    Dim KolorySplit As String()
                    ' The cached value is expected as "cmyk_" followed by four
                    ' underscore-separated numbers, so "cmyk_100_0_50_0" yields the parts 100, 0,
                    ' 50 and 0. A missing part or non-numeric text makes the indexing or CInt
                    ' below throw, ending the method before any table is added to the page.
                    KolorySplit = Split(SettingsExport.SettingsExporter.FontCache(SplitCENZA(0)).ToString.Replace("cmyk_", ""), "_", -1)
                    Dim kolorZnakCyan As Integer = CInt(KolorySplit(0))
                    Dim kolorZnakMagenta As Integer = CInt(KolorySplit(1))
                    Dim kolorZnakYellow As Integer = CInt(KolorySplit(2))
                    Dim kolorZnakCzarny As Integer = CInt(KolorySplit(3))

                    Dim ColorSpotKolor As CmykColor
                    ' Percentages are divided by 100 because CmykColor takes components from 0 to
                    ' 1, so the example becomes 1, 0, 0.5, 0.
                    ColorSpotKolor = New CmykColor(CSng(CDbl(KolorySplit(0)) / 100), CSng(CDbl(KolorySplit(1)) / 100), CSng(CDbl(KolorySplit(2)) / 100), CSng(CDbl(KolorySplit(3)) / 100))
                    Dim SpotInk As SpotColorInk
                    SpotInk = New SpotColorInk(SplitCENZA(0), ColorSpotKolor)
                    ' Tint 1 prints the spot ink at full strength.
                    Dim ColorSpot As Color = New SpotColor(1, SpotInk)
                    ' The column is measured on the upper-cased name with a colon appended, while
                    ' the cell prints the name as given.
                    table_pasekwykonaj.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(SpotInk.Name.ToUpper & ":", rozmiar_liter))
                    tableRow_pasekwykonaj.Cells.Add(SpotInk.Name, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, ColorSpot, Nothing, 0)
                End If
            Next
        End If


        If My.Forms.Znaczniki_Opis.sb_OpisPlik.Value = True Then
            table_pasekwykonaj.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(FileDescriptionText, rozmiar_liter))
            tableRow_pasekwykonaj.Cells.Add(FileDescriptionText, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, My.Forms.Znaczniki_Opis.KIPlik, Nothing, 0)
        End If

        ' Extra definitions appear only when the master switch sb_OpisDod is on and the matching
        ' OpisD checkbox is ticked. Their columns are measured with MyFontB, but the text is drawn
        ' with MyFontN, all in colour KID.
        If My.Forms.Znaczniki_Opis.sb_OpisDod.Value = True Then
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD1_OK.Checked = True Then
                table_pasekwykonaj.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition1Text, rozmiar_liter))
                tableRow_pasekwykonaj.Cells.Add(ExtraDefinition1Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD2_OK.Checked = True Then
                table_pasekwykonaj.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition2Text, rozmiar_liter))
                tableRow_pasekwykonaj.Cells.Add(ExtraDefinition2Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD3_OK.Checked = True Then
                table_pasekwykonaj.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition3Text, rozmiar_liter))
                tableRow_pasekwykonaj.Cells.Add(ExtraDefinition3Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD4_OK.Checked = True Then
                table_pasekwykonaj.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition4Text, rozmiar_liter))
                tableRow_pasekwykonaj.Cells.Add(ExtraDefinition4Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD5_OK.Checked = True Then
                table_pasekwykonaj.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition5Text, rozmiar_liter))
                tableRow_pasekwykonaj.Cells.Add(ExtraDefinition5Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD6_OK.Checked = True Then
                table_pasekwykonaj.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition6Text, rozmiar_liter))
                tableRow_pasekwykonaj.Cells.Add(ExtraDefinition6Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If
        End If

        ' Zero padding, spacing and border widths keep the measured columns flush, so each run of
        ' text abuts the next and no rule lines are drawn.
        table_pasekwykonaj.CellDefault.Padding.Value = 0
        table_pasekwykonaj.CellSpacing = 0
        table_pasekwykonaj.CellDefault.Border.Width = 0

        table_pasekwykonaj.Border.Top.Width = 0
        table_pasekwykonaj.Border.Bottom.Width = 0
        table_pasekwykonaj.Border.Left.Width = 0
        table_pasekwykonaj.Border.Right.Width = 0

        ' Once added to SourcePage the table is drawn with that page, and nothing later in this
        ' method changes it.
        App.Geometry.ImpositionState.SourcePage.Elements.Add(table_pasekwykonaj)

        ' The second table shares the first's origin, angle and size, so the sheet/page text lies
        ' over the same band.
        Dim table_OpisP_Arkusz As New Table2(LeftPosition, TableHeight, tableSize, tableSize)
        Dim tableRow_OpisP_Arkusz As Row2 = table_OpisP_Arkusz.Rows.Add(0, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing)
        ' Justify alignment spreads the sheet/page text across its single column, which is the
        ' full tableSize long.
        tableRow_OpisP_Arkusz.CellDefault.Align = TextAlign.Justify
        tableRow_OpisP_Arkusz.CellDefault.VAlign = VAlign.Bottom
        tableRow_OpisP_Arkusz.CellDefault.Border.Color = Nothing
        tableRow_OpisP_Arkusz.CellDefault.Border.Left.Width = 0
        tableRow_OpisP_Arkusz.CellDefault.Border.LineStyle = LineStyle.None
        table_OpisP_Arkusz.Angle = 270

        ' With sb_OpisP_ArkuszStrona off, this table is still added to the page, but with an empty
        ' row and no columns.
        If My.Forms.Znaczniki_Opis.sb_OpisP_ArkuszStrona.Value = True Then
            table_OpisP_Arkusz.Columns.Add(tableSize)
            tableRow_OpisP_Arkusz.Cells.Add(SheetPageText, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KIP, Nothing, 0)
        End If

        table_OpisP_Arkusz.CellDefault.Padding.Value = 0
        table_OpisP_Arkusz.CellSpacing = 0
        table_OpisP_Arkusz.CellDefault.Border.Width = 0

        table_OpisP_Arkusz.Border.Top.Width = 0
        table_OpisP_Arkusz.Border.Bottom.Width = 0
        table_OpisP_Arkusz.Border.Left.Width = 0
        table_OpisP_Arkusz.Border.Right.Width = 0

        App.Geometry.ImpositionState.SourcePage.Elements.Add(table_OpisP_Arkusz)
    End Sub

End Class
End Namespace
