' Builds the top description strip of the print sheet as two DynamicPDF tables and adds both to
' App.Geometry.ImpositionState.SourcePage. The method first sets the shared fields
' FontSizeAdjustment, TableHeight and LeftPosition from export settings and registration-mark
' switches, then derives the strip width from LeftPosition. It walks the FontCache entries through
' Form_Kolor.ComboBoxEx2 to add one spot-colour cell per colour. Toggles on Znaczniki_Opis and
' Form_InfoDodatkoweDefinicja decide which label cells appear. A second, single-column table is
' drawn at the same origin for the sheet/page text.
#Region "Imports"

Imports Prinera.ModifyRTB


Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements.DrawingElements
Imports ceTe.DynamicPDF.ReportWriter.Data
Imports ceTe.DynamicPDF.ReportWriter
Imports ceTe.DynamicPDF.BusinessBarCodes

#End Region

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' rozmiar_liter is the font size used both to measure every column width and to draw every
    ''' cell, so columns fit their text at that size.
    ''' </summary>
    Public Sub DodajOpisNaGorze(rozmiar_liter As Single)

        ' Only margins of 5, 7, 10, 12 and 14 are mapped; any other MarginLeft leaves
        ' FontSizeAdjustment at whatever value it already held from an earlier call.
        If SettingsExport.SettingsExporter.MarginLeft = 5 Then FontSizeAdjustment = 0.3
        If SettingsExport.SettingsExporter.MarginLeft = 7 Then FontSizeAdjustment = 0.42
        If SettingsExport.SettingsExporter.MarginLeft = 10 Then FontSizeAdjustment = 0.6
        If SettingsExport.SettingsExporter.MarginLeft = 12 Then FontSizeAdjustment = 0.75
        If SettingsExport.SettingsExporter.MarginLeft = 14 Then FontSizeAdjustment = 0.9

        ' Example: MarginesGorny 10, GripperClearance 4, MarginLeft 10 (adjustment 0.6) and
        ' UnitScale 2 give TableHeight (10 + 4 - 0.6) * 2 = 26.8.
        TableHeight = (My.Settings.MarginesGorny + App.Geometry.ImpositionState.GripperClearance - FontSizeAdjustment) * SettingsExport.SettingsExporter.UnitScale

        ' LeftPosition is recomputed only when the active tab matches one of the two looked-up
        ' names; otherwise the previous LeftPosition is reused. Both tab branches run the same
        ' formulas.
        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            If My.Forms.Znaczniki_Pasery.sb_PASERY.Value Then
                ' Corner marks on with corner-and-edge marks off: the strip starts after
                ' ColumnIndexA plus the registration-mark offset odsuniecie_pasera.
                If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value And Not My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value Then
                    LeftPosition = (My.Settings.MarginesLewy + LeftLabelOffset + App.Geometry.ImpositionState.ColumnIndexA + odsuniecie_pasera + App.Geometry.ImpositionState.ScaleX + 3) * SettingsExport.SettingsExporter.UnitScale
                End If
                ' Both mark placement switches off: same as the case above but without
                ' odsuniecie_pasera.
                If Not My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value And Not My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value Then
                    LeftPosition = (My.Settings.MarginesLewy + LeftLabelOffset + App.Geometry.ImpositionState.ColumnIndexA + App.Geometry.ImpositionState.ScaleX + 3) * SettingsExport.SettingsExporter.UnitScale
                End If
                ' Tested last, so when corner-and-edge marks are on, this formula wins even if the
                ' corner-marks switch is also on.
                If My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value Then
                    LeftPosition = (My.Settings.MarginesLewy + LeftLabelOffset + najdluzszy_znacznik + App.Geometry.ImpositionState.ScaleX + 3) * SettingsExport.SettingsExporter.UnitScale
                End If
            Else
                ' Registration marks disabled: the strip clears the longest mark length
                ' najdluzszy_znacznik instead of ColumnIndexA.
                LeftPosition = (My.Settings.MarginesLewy + LeftLabelOffset + najdluzszy_znacznik + App.Geometry.ImpositionState.ScaleX + 3) * SettingsExport.SettingsExporter.UnitScale
            End If
        End If

        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            If My.Forms.Znaczniki_Pasery.sb_PASERY.Value Then
                If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value And Not My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value Then
                    LeftPosition = (My.Settings.MarginesLewy + LeftLabelOffset + App.Geometry.ImpositionState.ColumnIndexA + odsuniecie_pasera + App.Geometry.ImpositionState.ScaleX + 3) * SettingsExport.SettingsExporter.UnitScale
                End If
                If Not My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value And Not My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value Then
                    LeftPosition = (My.Settings.MarginesLewy + LeftLabelOffset + App.Geometry.ImpositionState.ColumnIndexA + App.Geometry.ImpositionState.ScaleX + 3) * SettingsExport.SettingsExporter.UnitScale
                End If
                If My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value Then
                    LeftPosition = (My.Settings.MarginesLewy + LeftLabelOffset + najdluzszy_znacznik + App.Geometry.ImpositionState.ScaleX + 3) * SettingsExport.SettingsExporter.UnitScale
                End If
            Else
                LeftPosition = (My.Settings.MarginesLewy + LeftLabelOffset + najdluzszy_znacznik + App.Geometry.ImpositionState.ScaleX + 3) * SettingsExport.SettingsExporter.UnitScale
            End If
        End If


        ' The strip is inset by LeftPosition on both sides. Example: PaddingTop 200, UnitScale 2
        ' and LeftPosition 40 give 400 - 80 = 320.
        Dim dlugosc_paska As Single = (SettingsExport.SettingsExporter.PaddingTop * SettingsExport.SettingsExporter.UnitScale) - (2 * LeftPosition)

        ' The combo box serves as an iterator over FontCache. Each item's ToString text is split
        ' on commas, and the first part is the colour key.
        My.Forms.Form_Kolor.ComboBoxEx2.DataSource = New BindingSource(SettingsExport.SettingsExporter.FontCache, Nothing)
        My.Forms.Form_Kolor.ComboBoxEx2.DisplayMember = "Kolor"

        Dim ile_kolorow As Integer = 0
        Dim j As Integer = 0
        If SettingsExport.SettingsExporter.FontCache.Count > 0 Then
            For j = 0 To (My.Forms.Form_Kolor.ComboBoxEx2.Items.Count - 1)

                ' Selecting each index in turn changes the combo's visible selection; after the
                ' loops it is left on the last item.
                My.Forms.Form_Kolor.ComboBoxEx2.SelectedIndex = j

                Dim pozycja_kolor As String = My.Forms.Form_Kolor.ComboBoxEx2.SelectedItem.ToString().Split(",")(0)

                ' Entries whose first field is "Nazwa" are excluded, the same filter the
                ' spot-colour loop below uses.
                If pozycja_kolor <> "Nazwa" Then ile_kolorow = ile_kolorow + 1

            Next
        End If

        ' The same rectangle, from (LeftPosition, TableHeight) with width and height
        ' dlugosc_paska, is used for both tables, so they overlay each other.
        Dim tabelka As PageElements.Table2 = New PageElements.Table2(LeftPosition, TableHeight, dlugosc_paska, dlugosc_paska)
        Dim wiersz_opis_na_gorze As Row2 = tabelka.Rows.Add(0.0, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, DefaultTextColor)
        ' Row defaults centre the text, bottom-align it and suppress cell borders. Cells added
        ' later inherit these defaults.
        wiersz_opis_na_gorze.CellDefault.Align = TextAlign.Center
        wiersz_opis_na_gorze.CellDefault.VAlign = VAlign.Bottom
        wiersz_opis_na_gorze.CellDefault.Border.Color = Nothing
        wiersz_opis_na_gorze.CellDefault.Border.Left.Width = 0.0
        wiersz_opis_na_gorze.CellDefault.Border.LineStyle = LineStyle.None

        ' Each enabled item adds a column sized to its measured text width, then a matching cell,
        ' so columns and cells stay paired in order.
        If My.Forms.Znaczniki_Opis.InkSwitch1.Value = True Then
            tabelka.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label1Text, rozmiar_liter))
            wiersz_opis_na_gorze.Cells.Add(Label1Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, Category1Color)
        End If

        If My.Forms.Znaczniki_Opis.InkSwitch2.Value = True Then
            tabelka.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label2Text, rozmiar_liter))
            wiersz_opis_na_gorze.Cells.Add(Label2Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, Category2Color)
        End If

        If My.Forms.Znaczniki_Opis.InkSwitch3.Value = True Then
            tabelka.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label3Text, rozmiar_liter))
            wiersz_opis_na_gorze.Cells.Add(Label3Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, Category3Color)
        End If


        If My.Forms.Znaczniki_Opis.InkSwitch4.Value = True Then
            tabelka.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(Label4Text, rozmiar_liter))
            ' Unlike labels 1 to 3, which have their own category colours, label 4 uses
            ' DefaultTextColor.
            wiersz_opis_na_gorze.Cells.Add(Label4Text, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, DefaultTextColor)
        End If
        If SettingsExport.SettingsExporter.FontCache.Count > 0 Then
            For j = 1 To (My.Forms.Form_Kolor.ComboBoxEx2.Items.Count)

                ' SelectedIndex is zero-based while j runs 1 to Count, hence j - 1.
                My.Forms.Form_Kolor.ComboBoxEx2.SelectedIndex = j - 1

                Dim pozycja_kolor() As String = My.Forms.Form_Kolor.ComboBoxEx2.SelectedItem.ToString().Split(",")
                ' The looked-up text is removed from the first field so it matches the FontCache
                ' key used in the next statement.
                pozycja_kolor(0) = pozycja_kolor(0).Replace(StringTable.StringTable.LookupString(112098), "")
                If pozycja_kolor(0) <> "Nazwa" Then

                    ' The cached value, with the "    (    " sequence removed, must split on
                    ' "%KOM%" into at least four numeric parts. Fewer parts or non-numeric text
                    ' throws here or in the conversions below.
                    Dim paramJChcyc() As String = Split(SettingsExport.SettingsExporter.FontCache(pozycja_kolor(0)).ToString().Replace("    " + "(" + "    ", ""), "%KOM%", -1)
                    Dim test_cyan As Integer = paramJChcyc(0)
                    Dim test_mgnt As Integer = paramJChcyc(1)
                    Dim test_yllw As Integer = paramJChcyc(2)
                    Dim test_blck As Integer = paramJChcyc(3)

                    ' Parts are percentages scaled to 0 to 1. Example: "100%KOM%0%KOM%50%KOM%0"
                    ' becomes CmykColor(1, 0, 0.5, 0).
                    Dim KI_kolor_angielskie_tablica As CmykColor = New CmykColor(paramJChcyc(0) / 100, paramJChcyc(1) / 100, paramJChcyc(2) / 100, paramJChcyc(3) / 100)
                    ' The ink is named by the cleaned key, so the PDF separation carries the
                    ' colour's own name.
                    Dim KI_kolor_angielskie As SpotColorInk = New SpotColorInk(pozycja_kolor(0), KI_kolor_angielskie_tablica)
                    ' Tint 1 paints the cell text in the spot ink at full strength.
                    Dim KI_kolor_angielskie_KOLOR As Color = New SpotColor(1, KI_kolor_angielskie)
                    ' The width is measured on the uppercased name plus the looked-up suffix,
                    ' while the cell shows only the name, so each colour column is wider than its
                    ' text.
                    tabelka.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth((KI_kolor_angielskie.Name + StringTable.StringTable.LookupString(40474)).ToUpper(), rozmiar_liter))

                    wiersz_opis_na_gorze.Cells.Add(KI_kolor_angielskie.Name, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, KI_kolor_angielskie_KOLOR)

                End If
            Next
        End If

        ' The file description cell takes its colour from Znaczniki_Opis.KIPlik.
        If My.Forms.Znaczniki_Opis.sb_OpisPlik.Value = True Then

            tabelka.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(FileDescriptionText, rozmiar_liter))
            wiersz_opis_na_gorze.Cells.Add(FileDescriptionText, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, My.Forms.Znaczniki_Opis.KIPlik)

        End If

        ' Extra definitions are added only when sb_OpisDod is on, and each one also needs its own
        ' OK checkbox. All are drawn with MyFontN in colour KID.
        If My.Forms.Znaczniki_Opis.sb_OpisDod.Value = True Then

            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD1_OK.Checked = True Then
                tabelka.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition1Text, rozmiar_liter))
                wiersz_opis_na_gorze.Cells.Add(ExtraDefinition1Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD2_OK.Checked = True Then
                tabelka.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition2Text, rozmiar_liter))
                wiersz_opis_na_gorze.Cells.Add(ExtraDefinition2Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD3_OK.Checked = True Then
                tabelka.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition3Text, rozmiar_liter))
                wiersz_opis_na_gorze.Cells.Add(ExtraDefinition3Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD4_OK.Checked = True Then
                tabelka.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition4Text, rozmiar_liter))
                wiersz_opis_na_gorze.Cells.Add(ExtraDefinition4Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD5_OK.Checked = True Then
                tabelka.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition5Text, rozmiar_liter))
                wiersz_opis_na_gorze.Cells.Add(ExtraDefinition5Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID)
            End If
            If My.Forms.Form_InfoDodatkoweDefinicja.OpisD6_OK.Checked = True Then
                tabelka.Columns.Add(My.Forms.Form_Glowna.MyFontB.GetTextWidth(ExtraDefinition6Text, rozmiar_liter))
                wiersz_opis_na_gorze.Cells.Add(ExtraDefinition6Text, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KID)
            End If


        End If
        ' Zero padding, spacing and borders make each column's width exactly the measured text
        ' width.
        tabelka.CellDefault.Padding.Value = 0.0
        tabelka.CellSpacing = 0.0
        tabelka.CellDefault.Border.Width = 0.0
        tabelka.Border.Top.Width = 0.0
        tabelka.Border.Bottom.Width = 0.0
        tabelka.Border.Left.Width = 0.0
        tabelka.Border.Right.Width = 0.0
        ' The first table must be added before the second, because both occupy the same rectangle
        ' on SourcePage.
        App.Geometry.ImpositionState.SourcePage.Elements.Add(tabelka)

        'GORNY WIERSZ NA SRODKU

        Dim tabelka_na_srodku As PageElements.Table2 = New PageElements.Table2(LeftPosition, TableHeight, dlugosc_paska, dlugosc_paska)
        ' The row is justified, and its default colour is KID.
        Dim wiersz_opis_na_srodku As Row2 = tabelka_na_srodku.Rows.Add(0.0, My.Forms.Form_Glowna.MyFontB, rozmiar_liter, My.Forms.Znaczniki_Opis.KID)
        wiersz_opis_na_srodku.CellDefault.Align = TextAlign.Justify
        wiersz_opis_na_srodku.CellDefault.VAlign = VAlign.Bottom
        wiersz_opis_na_srodku.CellDefault.Border.Color = Nothing
        wiersz_opis_na_srodku.CellDefault.Border.Left.Width = 0.0
        wiersz_opis_na_srodku.CellDefault.Border.LineStyle = LineStyle.None
        ' The single column spans the full strip width. When this switch is off, the table is
        ' still added but has no columns or cells.
        If My.Forms.Znaczniki_Opis.sb_OpisP_ArkuszStrona.Value = True Then
            tabelka_na_srodku.Columns.Add(dlugosc_paska)

            wiersz_opis_na_srodku.Cells.Add(SheetPageText, My.Forms.Form_Glowna.MyFontN, rozmiar_liter, My.Forms.Znaczniki_Opis.KIP)
        End If
        ' The same zero padding, spacing and borders keep this overlay aligned with the first
        ' table's text baseline.
        tabelka_na_srodku.CellDefault.Padding.Value = 0.0
        tabelka_na_srodku.CellSpacing = 0.0
        tabelka_na_srodku.CellDefault.Border.Width = 0.0
        tabelka_na_srodku.Border.Top.Width = 0.0
        tabelka_na_srodku.Border.Bottom.Width = 0.0
        tabelka_na_srodku.Border.Left.Width = 0.0
        tabelka_na_srodku.Border.Right.Width = 0.0
        ' Added after the description table at the same origin, so it is layered on top of it.
        App.Geometry.ImpositionState.SourcePage.Elements.Add(tabelka_na_srodku)


    End Sub

End Class
End Namespace
