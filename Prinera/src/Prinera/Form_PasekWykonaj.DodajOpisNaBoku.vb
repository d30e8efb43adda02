' Builds two text strips rotated by 270 degrees along the left edge of ImpositionState.SourcePage.
' The first strip holds up to four fixed labels, one cell per non-CMYK entry of FontCache drawn in
' its own spot colour, the file description and up to six extra definitions; the second holds only
' the sheet/page text. The horizontal positions come from the left margin setting, and the
' vertical start comes from the active source tab and the switches on the Znaczniki_Pasery and
' Znaczniki_Marginesy forms. ImpositionState, SettingsExporter and those forms must be populated
' before the call, and rozmiar_liter is the font size used for every cell.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form


    Public Sub DodajOpisNaBoku(ByVal rozmiar_liter As Single)

        ' Only margins of 5, 7, 10, 12 and 14 set FontSizeAdjustment and _leftEdgeTableAdjustment. Any other
        ' value keeps whatever those fields held before this call, so both strips would be placed
        ' with stale offsets.
        If SettingsExporter.MarginLeft = 5 Then
            FontSizeAdjustment = 1.65
            _leftEdgeTableAdjustment = 0.3
        End If
        If SettingsExporter.MarginLeft = 7 Then
            FontSizeAdjustment = 2.25
            _leftEdgeTableAdjustment = 0.4
        End If

        If SettingsExporter.MarginLeft = 10 Then
            FontSizeAdjustment = 3.3
            _leftEdgeTableAdjustment = 0.55
        End If

        If SettingsExporter.MarginLeft = 12 Then
            _leftEdgeTableAdjustment = 0.7
            FontSizeAdjustment = 3.95
        End If
        If SettingsExporter.MarginLeft = 14 Then
            _leftEdgeTableAdjustment = 0.8
            FontSizeAdjustment = 4.6
        End If

        ' X of the first strip in unscaled units, converted by UnitScale. For example, with
        ' PaperWidthAdjust 20, margin 10 (FontSizeAdjustment 3.3), ScaleX 2 and MarginesLewy 10:
        ' (20 − 3.3 − 2 + 10) = 24.7, then × UnitScale.
        LeftPosition = (((ImpositionState.PaperWidthAdjust - FontSizeAdjustment) - ImpositionState.ScaleX) + My.Settings.MarginesLewy) * SettingsExporter.UnitScale
        ' X of the second strip, measured from the left margin instead of the paper width. With
        ' the same numbers: (10 + 2 − 0.55) = 11.45, then × UnitScale.
        _leftEdgeTableX = ((My.Settings.MarginesLewy + ImpositionState.ScaleX) - _leftEdgeTableAdjustment) * SettingsExporter.UnitScale

        ' The two source-tab branches use identical formulas, so a change to one must be copied to
        ' the other. If ActiveSourceTab matches neither literal, TableHeight is not reassigned
        ' here.
        If SettingsExporter.ActiveSourceTab = "доΣт_ άⅮ56" Then
            If My.Forms.Znaczniki_Pasery.sb_PASERY.Value Then

                ' With register marks on, exactly one of the three conditions below holds, so
                ' exactly one assigns TableHeight. Corner-only marks subtract ColumnIndexA and
                ' odsuniecie_pasera. With both flags off, MinimumMarginX is not subtracted.
                ' Corner-and-edge marks subtract MinimumMarginX and najdluzszy_znacznik.
                If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value And Not My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value Then
                    TableHeight = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - LeftLabelOffset - ImpositionState.ColumnIndexA - odsuniecie_pasera - 3
                End If

                If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = False And My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then
                    TableHeight = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - LeftLabelOffset - najdluzszy_znacznik - 3
                End If

                'Pasery na rogi i krawedzie
                If My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value Then
                    TableHeight = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - LeftLabelOffset - najdluzszy_znacznik - 3
                End If

            Else ' marginesy

                ' With register marks off, the margin switch decides the height. When it is on,
                ' MarkOffsetMargin is subtracted on top of the otherwise equal formula.
                If My.Forms.Znaczniki_Marginesy.sb_MARGINESY.Value Then
                    TableHeight = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - LeftLabelOffset - najdluzszy_znacznik - 3 - ImpositionState.MarkOffsetMargin
                End If

                If My.Forms.Znaczniki_Marginesy.sb_MARGINESY.Value = False Then
                    TableHeight = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - LeftLabelOffset - najdluzszy_znacznik - 3

                End If

            End If

        End If

        ' Same formulas as the branch above, chosen by the second tab literal.
        If SettingsExporter.ActiveSourceTab = "кΦ75" Then
            If My.Forms.Znaczniki_Pasery.sb_PASERY.Value Then

                If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value And Not My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value Then
                    TableHeight = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - LeftLabelOffset - ImpositionState.ColumnIndexA - odsuniecie_pasera - 3
                End If

                If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = False And My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then
                    TableHeight = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - LeftLabelOffset - najdluzszy_znacznik - 3
                End If

                'Pasery na rogi i krawedzie
                If My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value Then
                    TableHeight = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - LeftLabelOffset - najdluzszy_znacznik - 3
                End If

            Else ' marginesy

                If My.Forms.Znaczniki_Marginesy.sb_MARGINESY.Value Then
                    TableHeight = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - LeftLabelOffset - najdluzszy_znacznik - 3 - ImpositionState.MarkOffsetMargin
                End If

                If My.Forms.Znaczniki_Marginesy.sb_MARGINESY.Value = False Then
                    TableHeight = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - LeftLabelOffset - najdluzszy_znacznik - 3

                End If
            End If
        End If

        ' TableHeight is worked out in the same units as the margin settings and only becomes page
        ' units here.
        TableHeight *= SettingsExporter.UnitScale

        ' The strip length is PrintAreaHeight minus the clearance at both ends. For example, 500 − (5 +
        ' 10 + 3) × 2 = 464 before scaling. It is used as both width and height of the table.
        Dim wysokosc_prostokata_opis As Single = (ImpositionState.PrintAreaHeight - (LeftLabelOffset + najdluzszy_znacznik + 3) * 2) * SettingsExporter.UnitScale

        ' Binds FontCache to ComboBoxEx2 on Form_Kolor, so the loops below can read each entry
        ' back as the string of the selected item.
        If SettingsExporter.FontCache.Count > 0 Then
            My.Forms.Form_Kolor.ComboBoxEx2.DisplayMember = "Text"
            My.Forms.Form_Kolor.ComboBoxEx2.DataSource = New BindingSource(SettingsExporter.FontCache, Nothing)
        End If

        Dim jest_kolor As Integer = 0
        Dim i As Integer = 0
        ' Counts the entries whose first comma-separated field is not "CMYK". Selecting each index
        ' in turn moves the visible selection of ComboBoxEx2, which is left on the last item.
        If SettingsExporter.FontCache.Count > 0 Then

            For i = 0 To My.Forms.Form_Kolor.ComboBoxEx2.Items.Count - 1
                My.Forms.Form_Kolor.ComboBoxEx2.SelectedIndex = i
                Dim tablica() As String = My.Forms.Form_Kolor.ComboBoxEx2.SelectedItem.ToString.Split(",")


                'Zlicz dodaktowe kolory
                If tablica(0) <> "CMYK" Then
                    jest_kolor += 1
                End If
            Next i

        End If

        ' Both width and height are the strip length. With Angle 270 the single row runs down the
        ' left side, and cells appear in the order they are added below.
        Dim tabelaA As New ceTe.DynamicPDF.PageElements.Table2(LeftPosition, TableHeight, wysokosc_prostokata_opis, wysokosc_prostokata_opis)
        Dim TabelaAW1 As ceTe.DynamicPDF.PageElements.Row2 = tabelaA.Rows.Add(0, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, DefaultTextColor, Nothing)

        TabelaAW1.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Center
        TabelaAW1.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Bottom

        TabelaAW1.CellDefault.Border.Color = Nothing
        TabelaAW1.CellDefault.Border.Left.Width = 0
        TabelaAW1.CellDefault.Border.LineStyle = ceTe.DynamicPDF.LineStyle.None

        tabelaA.Angle = 270

        ' Each enabled switch adds a column exactly as wide as its text at rozmiar_liter, together
        ' with a cell. Columns.Add and Cells.Add must stay paired so that cell n lands in column
        ' n. The fourth label uses DefaultTextColor instead of a category colour.
        If My.Forms.Znaczniki_Opis.InkSwitch1.Value Then tabelaA.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label1Text, rozmiar_liter)) : TabelaAW1.Cells.Add(Label1Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, Category1Color, Nothing, 0)
        If My.Forms.Znaczniki_Opis.InkSwitch2.Value Then tabelaA.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label2Text, rozmiar_liter)) : TabelaAW1.Cells.Add(Label2Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, Category2Color, Nothing, 0)
        If My.Forms.Znaczniki_Opis.InkSwitch3.Value Then tabelaA.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label3Text, rozmiar_liter)) : TabelaAW1.Cells.Add(Label3Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, Category3Color, Nothing, 0)
        If My.Forms.Znaczniki_Opis.InkSwitch4.Value Then tabelaA.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label4Text, rozmiar_liter)) : TabelaAW1.Cells.Add(Label4Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, DefaultTextColor, Nothing, 0)

        Dim obraz(My.Forms.Form_Kolor.ComboBoxEx2.Items.Count) As ceTe.DynamicPDF.PageElements.Label

        If SettingsExporter.FontCache.Count > 0 Then
            ' Runs 1-based over the combo items and selects index i − 1, so the items are read in
            ' combo order.
            For i = 1 To My.Forms.Form_Kolor.ComboBoxEx2.Items.Count

                My.Forms.Form_Kolor.ComboBoxEx2.SelectedIndex = i - 1

                'Utworz nazwe koloru
                Dim tablica() As String = My.Forms.Form_Kolor.ComboBoxEx2.SelectedItem.ToString.Split(",")
                ' Stripping the prefix leaves a name that is used as the FontCache key and as the
                ' spot ink name.
                tablica(0) = tablica(0).Replace("Kolor Dodatkowy: ", "")

                'CMYK pomijamy
                If tablica(0) <> "CMYK" Then

                    Dim kolor_temp() As String = Split(SettingsExporter.FontCache(tablica(0)).ToString.Replace("Color: #", ""), ".")
                    Dim w_kol1 As Integer = kolor_temp(0)
                    Dim w_kol2 As Integer = kolor_temp(1)
                    Dim w_kol3 As Integer = kolor_temp(2)
                    Dim w_kol4 As Integer = kolor_temp(3)

                    Dim moj_kolor_cmyk As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(kolor_temp(0) / 100, kolor_temp(1) / 100, kolor_temp(2) / 100, kolor_temp(3) / 100)
                    ' The spot ink carries the colour name and uses the CMYK values as its
                    ' alternate. SpotColor with tint 1 draws the cell text at full strength of
                    ' that ink.
                    Dim zvs As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(tablica(0), moj_kolor_cmyk)
                    Dim red As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.SpotColor(1, zvs)


                    ' The column width is measured on the uppercased name plus a space, while the
                    ' cell shows the name as stored.
                    tabelaA.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(zvs.Name.ToUpper & " ", rozmiar_liter))

                    TabelaAW1.Cells.Add(zvs.Name, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, red, Nothing, 0)

                End If

            Next i
        End If

        'Opisy dodatkowe Plik
        If My.Forms.Znaczniki_Opis.sb_OpisPlik.Value Then
            ' The file description uses the KIPlik colour from Znaczniki_Opis.
            tabelaA.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(FileDescriptionText, rozmiar_liter))
            TabelaAW1.Cells.Add(FileDescriptionText, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, My.Forms.Znaczniki_Opis.KIPlik, Nothing, 0)
        End If

        ' Extra definitions are added only when sb_OpisDod is on, one column per checked box from
        ' Form_InfoDodatkoweDefinicja, in order 1 to 6. Widths are measured with MyFontB, while
        ' the text is drawn with MyFontN in colour KID.
        If My.Forms.Znaczniki_Opis.sb_OpisDod.Value Then

            'OpisD1_OK
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD1_OK.Checked Then
                tabelaA.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition1Text, rozmiar_liter))
                TabelaAW1.Cells.Add(ExtraDefinition1Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If

            'OpisD2_OK
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD2_OK.Checked Then
                tabelaA.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition2Text, rozmiar_liter))
                TabelaAW1.Cells.Add(ExtraDefinition2Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If

            'OpisD3_OK
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD3_OK.Checked Then
                tabelaA.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition3Text, rozmiar_liter))
                TabelaAW1.Cells.Add(ExtraDefinition3Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If

            'OpisD4_OK
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD4_OK.Checked Then
                tabelaA.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition4Text, rozmiar_liter))
                TabelaAW1.Cells.Add(ExtraDefinition4Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If

            'OpisD5_OK
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD5_OK.Checked Then
                tabelaA.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition5Text, rozmiar_liter))
                TabelaAW1.Cells.Add(ExtraDefinition5Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If

            'OpisD6_OK
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD6_OK.Checked Then
                tabelaA.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition6Text, rozmiar_liter))
                TabelaAW1.Cells.Add(ExtraDefinition6Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing, 0)
            End If

        End If

        ' Zero padding, spacing and borders let the columns sit edge to edge with no visible
        ' lines, so each label takes only its measured text width.
        tabelaA.CellDefault.Padding.Value = 0
        tabelaA.CellSpacing = 0
        tabelaA.CellDefault.Border.Width = 0
        tabelaA.Border.Top.Width = 0
        tabelaA.Border.Bottom.Width = 0
        tabelaA.Border.Left.Width = 0
        tabelaA.Border.Right.Width = 0

        ' The first strip is added to the page before the second, and both stay on SourcePage.
        ImpositionState.SourcePage.Elements.Add(tabelaA)

        ' The second strip uses the same TableHeight and size but starts at _leftEdgeTableX.
        Dim tabelaA_BOKI As New ceTe.DynamicPDF.PageElements.Table2(_leftEdgeTableX, TableHeight, wysokosc_prostokata_opis, wysokosc_prostokata_opis)
        ' The row default colour is KID, but the only cell below sets its own colour KIP.
        Dim TabelaBOKW1 As ceTe.DynamicPDF.PageElements.Row2 = tabelaA_BOKI.Rows.Add(0, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, My.Forms.Znaczniki_Opis.KID, Nothing)

        TabelaBOKW1.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Center
        TabelaBOKW1.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Bottom

        TabelaBOKW1.CellDefault.Border.Color = Nothing
        TabelaBOKW1.CellDefault.Border.Left.Width = 0
        TabelaBOKW1.CellDefault.Border.LineStyle = ceTe.DynamicPDF.LineStyle.None

        tabelaA_BOKI.Angle = 270


        ' A single column spans the whole strip length, so the sheet/page text is centred along
        ' the side. If the switch is off, the table has no columns but is still added to the page.
        If My.Forms.Znaczniki_Opis.sb_OpisP_ArkuszStrona.Value Then
            tabelaA_BOKI.Columns.Add(wysokosc_prostokata_opis)
            TabelaBOKW1.Cells.Add(SheetPageText, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KIP, Nothing, 0)
        End If

        ' The same zero padding, spacing and borders as the first strip, so both strips line up
        ' the same way.
        tabelaA_BOKI.CellDefault.Padding.Value = 0
        tabelaA_BOKI.CellSpacing = 0
        tabelaA_BOKI.CellDefault.Border.Width = 0
        tabelaA_BOKI.Border.Top.Width = 0
        tabelaA_BOKI.Border.Bottom.Width = 0
        tabelaA_BOKI.Border.Left.Width = 0
        tabelaA_BOKI.Border.Right.Width = 0

        ' The second strip is added after the first, at the same TableHeight.
        ImpositionState.SourcePage.Elements.Add(tabelaA_BOKI)

    End Sub

End Class
End Namespace
