' Builds a one-row text strip naming the enabled inks and job parameters and places it, rotated to
' 270 degrees, on ImpositionState.SourcePage as a DynamicPDF table. Ink switches 1 to 4 supply
' fixed labels. Switches 5 to 8 store named spot inks with CMYK percentages in
' SettingsExporter.FontCache. The cache is then read back through Form_Kolor.ComboBoxEx2 to make
' one cell per cached ink. Column widths and the table width come from character counts scaled by
' Ofset_X, and cells must be added in the same order as their columns.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.LineStyle
Imports App.Geometry
Imports SettingsExport
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    Public Sub DodajOpis_cz()

        Dim Opis_lenght As Integer
        Dim Opis_zn_KIP As String
        Dim Opis_zn_KID As String

        ' A disabled label becomes an empty string, so its Len is 0 and it adds nothing to the
        ' table width sum later.
        If Znaczniki_Opis.InkSwitch1.Value = True Then
            Label1Text = Znaczniki_Opis.K1_text.Text
        Else
            Label1Text = ""
        End If
        If Znaczniki_Opis.InkSwitch2.Value = True Then
            Label2Text = Znaczniki_Opis.K2_text.Text
        Else
            Label2Text = ""
        End If
        If Znaczniki_Opis.InkSwitch3.Value = True Then
            Label3Text = Znaczniki_Opis.K3_text.Text
        Else
            Label3Text = ""
        End If
        If Znaczniki_Opis.InkSwitch4.Value = True Then
            Label4Text = Znaczniki_Opis.K4_text.Text
        Else
            Label4Text = ""
        End If

        'dodanie opisu dla kolorów spotowych
        If (Znaczniki_Opis.InkSwitch5.Value = True) And (Not (Znaczniki_Opis.K5_text.Text = "")) And (Not (Znaczniki_Opis.K5_text.Text = "Własny kolor")) Then
            ' Removing the name first lets a repeated call replace an existing entry instead of
            ' adding the same key a second time.
            SettingsExporter.FontCache.Remove(Znaczniki_Opis.K5_text.Text)
            ' The stored value is "C,M,Y,K" from slot 5 of each array, for example "100,0,50,0";
            ' it is split back into four numbers when the cells are drawn.
            SettingsExporter.FontCache.Add(Znaczniki_Opis.K5_text.Text, Znaczniki_Opis.Tablica_C_Opis(5) & "," & Znaczniki_Opis.Tablica_M_Opis(5) & "," & Znaczniki_Opis.Tablica_Y_Opis(5) & "," & Znaczniki_Opis.Tablica_K_Opis(5))
        End If
        If (Znaczniki_Opis.InkSwitch6.Value = True) And (Not (Znaczniki_Opis.K6_text.Text = "")) And (Not (Znaczniki_Opis.K6_text.Text = "Własny kolor")) Then
            SettingsExporter.FontCache.Remove(Znaczniki_Opis.K6_text.Text)
            SettingsExporter.FontCache.Add(Znaczniki_Opis.K6_text.Text, Znaczniki_Opis.Tablica_C_Opis(6) & "," & Znaczniki_Opis.Tablica_M_Opis(6) & "," & Znaczniki_Opis.Tablica_Y_Opis(6) & "," & Znaczniki_Opis.Tablica_K_Opis(6))
        End If
        If (Znaczniki_Opis.InkSwitch7.Value = True) And (Not (Znaczniki_Opis.K7_text.Text = "")) And (Not (Znaczniki_Opis.K7_text.Text = "Własny kolor")) Then
            SettingsExporter.FontCache.Remove(Znaczniki_Opis.K7_text.Text)
            SettingsExporter.FontCache.Add(Znaczniki_Opis.K7_text.Text, Znaczniki_Opis.Tablica_C_Opis(7) & "," & Znaczniki_Opis.Tablica_M_Opis(7) & "," & Znaczniki_Opis.Tablica_Y_Opis(7) & "," & Znaczniki_Opis.Tablica_K_Opis(7))
        End If
        If (Znaczniki_Opis.InkSwitch8.Value = True) And (Not (Znaczniki_Opis.K8_text.Text = "")) And (Not (Znaczniki_Opis.K8_text.Text = "Własny kolor")) Then
            SettingsExporter.FontCache.Remove(Znaczniki_Opis.K8_text.Text)
            SettingsExporter.FontCache.Add(Znaczniki_Opis.K8_text.Text, Znaczniki_Opis.Tablica_C_Opis(8) & "," & Znaczniki_Opis.Tablica_M_Opis(8) & "," & Znaczniki_Opis.Tablica_Y_Opis(8) & "," & Znaczniki_Opis.Tablica_K_Opis(8))
        End If
        'sprawdzenie czy rysować czy obrócić napis o 90 stopni
        If ImpositionState.CutMarkFlagGrid(1, 1, ImpositionState.ActiveSheetIndex, 0) = 0 Or ImpositionState.CutMarkFlagGrid(1, 1, ImpositionState.ActiveSheetIndex, 0) = 180 Then
            ' At 0 or 180 degrees the strip keeps G as width and H as height; any other angle in
            ' this grid cell leaves the previous values in place.
            ImpositionState.StripWidth = ImpositionState.GuideOffsetG
            ImpositionState.StripHeight = ImpositionState.GuideOffsetH
        End If
        ' At 90 or 270 degrees the strip dimensions are swapped so StripHeight follows the rotated
        ' sheet.
        If ImpositionState.CutMarkFlagGrid(1, 1, ImpositionState.ActiveSheetIndex, 0) = 90 Or ImpositionState.CutMarkFlagGrid(1, 1, ImpositionState.ActiveSheetIndex, 0) = 270 Then
            ImpositionState.StripWidth = ImpositionState.GuideOffsetH
            ImpositionState.StripHeight = ImpositionState.GuideOffsetG
        End If

        ' With PagesAcross 2 and PagesDown 3, the text ends in "2 kolory    3 szt.    6", where
        ' the last figure is the product.
        Opis_zn_KIP = "Zakł. Wyd. Papier.    " & ImpositionState.PagesAcross & " kolory    " & ImpositionState.PagesDown & " szt.    " & ImpositionState.PagesAcross * ImpositionState.PagesDown

        Opis_zn_KID = " zadr.    " & ImpositionState.GuideOffsetA & "x" & ImpositionState.GuideOffsetB & "mm    " _
                          & ImpositionState.GuideOffsetG & "x" & ImpositionState.GuideOffsetH & "mm    " _
                          & Form_Glowna.NUD_Sl_i.Value _
                          & "    " & Form_Glowna.NUD_Sp_i.Value _
                          & "    " & Form_Glowna.NUD_Sg_i.Value _
                          & "    " & Form_Glowna.NUD_Sd_i.Value


        ' Both variables load the same face, and embedding it puts the font data into the PDF.
        Dim st_calibri As New ceTe.DynamicPDF.Text.OpenTypeFont("Arial Narrow")
        Dim st_arial As New ceTe.DynamicPDF.Text.OpenTypeFont("Arial Narrow")

        st_calibri.Embed = True
        st_arial.Embed = True

        Dim Opis_lenght_c As Integer = Len(Label1Text)
        Dim Opis_lenght_m As Integer = Len(Label2Text)
        Dim Opis_lenght_y As Integer = Len(Label3Text)
        Dim Opis_lenght_k As Integer = Len(Label4Text)
        Opis_lenght = Len(Opis_zn_KIP)

        Dim Opis_lenght_ten As Integer = Len(Opis_zn_KID)


        ' Ofset_X is the width allowed per character, so a 4-character label gets a column of (4 +
        ' 1) * 1.1 = 5.5 times UnitScale.
        Dim Ofset_X As Single = 1.1 * SettingsExporter.UnitScale
        LeftPosition = (ImpositionState.BleedHeight - 2) * SettingsExporter.UnitScale

        ' The vertical anchor is the sheet width plus all strip heights down the page, minus the
        ' spacing for PagesDown * 2 cells and a 2-unit margin, then converted by UnitScale.
        TableHeight = (-2 + ImpositionState.SheetWidthMm + ImpositionState.PagesDown * ImpositionState.StripHeight - ImpositionState.FiveCellSpacing(ImpositionState.PagesDown * 2)) * SettingsExporter.UnitScale

        Dim Table_Page_e1 As New Table2(LeftPosition, TableHeight, 0, 0)
        ' A 270-degree angle turns the row so the text runs along the sheet edge from the anchor
        ' point.
        Table_Page_e1.Angle = 270
        With Table_Page_e1

            ' Each enabled label gets one column, one character wider than its text.
            If Znaczniki_Opis.InkSwitch1.Value = True Then .Columns.Add((Opis_lenght_c + 1) * Ofset_X) ' dodaję
            If Znaczniki_Opis.InkSwitch2.Value = True Then .Columns.Add((Opis_lenght_m + 1) * Ofset_X) ' dodaję
            If Znaczniki_Opis.InkSwitch3.Value = True Then .Columns.Add((Opis_lenght_y + 1) * Ofset_X) ' dodaję
            If Znaczniki_Opis.InkSwitch4.Value = True Then .Columns.Add((Opis_lenght_k + 1) * Ofset_X) ' dodaję
            ' Binding the combo box to the cache is how the loops below enumerate the spot inks,
            ' so each iteration changes that control's selected index.
            Form_Kolor.ComboBoxEx2.DataSource = New BindingSource(SettingsExporter.FontCache, Nothing)
            Form_Kolor.ComboBoxEx2.DisplayMember = "Key"

            'dodaję rozmiary kolórów spotowych
            Dim Opis_lenght_spot As Integer = 0
            Dim ile_dodano As Integer = 0
            ' Entries stay in the cache between calls, and only enabled slots 5 to 8 are
            ' refreshed, so every cached ink gets a column here, not only those enabled now.
            If SettingsExporter.FontCache.Count > 0 Then
                For N = 1 To Form_Kolor.ComboBoxEx2.Items.Count
                    Form_Kolor.ComboBoxEx2.SelectedIndex = N - 1
                    Dim selected_item As String
                    selected_item = Form_Kolor.ComboBoxEx2.SelectedItem.ToString

                    ' The ink name is the item text before its first comma with the "{Key, Value}
                    ' " prefix stripped; it sizes the column and is summed for the table width.
                    Dim akt_spot_len As Integer = Len(selected_item.Split(",")(0).Replace("{Key, Value} ", ""))
                    .Columns.Add((akt_spot_len + 1) * Ofset_X)
                    Opis_lenght_spot = Opis_lenght_spot + akt_spot_len 'akt_spot_len dodatkowy Opis_lenght na liczbę znaków tekstu o kolorze spot
                    ile_dodano = ile_dodano + 1 'dodatkowa kolumna na poszczególne kolory do tabeli
                Next
            End If

            '// kolumny
            If Len(Opis_zn_KIP) <> 0 Then .Columns.Add((Opis_lenght + 1) * Ofset_X) ' dodaję
            If Len(Opis_zn_KID) <> 0 Then .Columns.Add((Opis_lenght_ten + 1) * Ofset_X) ' dodaję

            '//wiersze
            .Width = (Opis_lenght_c + Opis_lenght_m + Opis_lenght_y + Opis_lenght_k + Opis_lenght_spot + Opis_lenght + Opis_lenght_ten + 7 + ile_dodano) * Ofset_X
            ' The width set above adds one character per column plus one more, then each spot
            ' column is counted through ile_dodano.
            Dim tableRow1 As Row2 = .Rows.Add

            '//wiersz 1
            tableRow1.CellDefault.Align = TextAlign.Center
            ' Cells share bottom alignment, zero padding and no borders, so the strip prints as
            ' plain coloured text.
            tableRow1.CellDefault.VAlign = VAlign.Bottom
            tableRow1.CellDefault.Padding = 0
            tableRow1.CellDefault.Border.Width = 0
            tableRow1.CellDefault.Border.LineStyle = None
            Table_Page_e1.Border.Width = 0

            ' Cells must follow the column order: fixed labels, then spot inks, then the two info
            ' texts; a skipped switch skips both the column and the cell.
            If Znaczniki_Opis.InkSwitch1.Value = True Then tableRow1.Cells.Add(Label1Text, st_calibri, 5, Category1Color, Nothing, 0)
            If Znaczniki_Opis.InkSwitch2.Value = True Then tableRow1.Cells.Add(Label2Text, st_calibri, 5, Category2Color, Nothing, 0)
            If Znaczniki_Opis.InkSwitch3.Value = True Then tableRow1.Cells.Add(Label3Text, st_calibri, 5, Category3Color, Nothing, 0)
            If Znaczniki_Opis.InkSwitch4.Value = True Then tableRow1.Cells.Add(Label4Text, st_calibri, 5, DefaultTextColor, Nothing, 0)
            If SettingsExporter.FontCache.Count > 0 Then
                ' The second pass walks the same bound items in the same order as the width pass,
                ' so each spot cell lands in its own column.
                For N = 1 To Form_Kolor.ComboBoxEx2.Items.Count
                    Form_Kolor.ComboBoxEx2.SelectedIndex = N - 1
                    Dim selected_item As String
                    selected_item = Form_Kolor.ComboBoxEx2.SelectedItem.ToString

                    Dim spot_name As String = selected_item.Split(",")(0)
                    spot_name = (spot_name.Replace("{Key, Value} ", ""))

                    ' The stored value must hold four comma-separated numbers; fewer parts make
                    ' the indexing below throw, and non-numeric parts make CInt throw.
                    Dim CMYK_value As String = SettingsExporter.FontCache.Item(spot_name).ToString().Replace("{Key, Value} ", "")
                    Dim CMYK_arr() As String = Split(CMYK_value, ",")

                    Dim Arr_c, Arr_m, Arr_y, Arr_k As Integer

                    Arr_c = CInt(CMYK_arr(0))
                    Arr_m = CInt(CMYK_arr(1))
                    Arr_y = CInt(CMYK_arr(2))
                    Arr_k = CInt(CMYK_arr(3))

                    Dim c_str, m_str, y_str, k_str As Single

                    ' Percentages become fractions for CmykColor, so "100,0,50,0" gives 1, 0, 0.5,
                    ' 0.
                    c_str = CMYK_arr(0) / 100
                    m_str = CMYK_arr(1) / 100
                    y_str = CMYK_arr(2) / 100
                    k_str = CMYK_arr(3) / 100

                    Dim K_own As New CmykColor(c_str, m_str, y_str, k_str)

                    ' The ink is named after the spot entry, so the PDF carries a separation with
                    ' that name and its CMYK alternate.
                    Dim myInk As New SpotColorInk(spot_name, K_own)

                    ' A tint of 1 prints the spot ink at full strength.
                    Dim myColor As Color = New SpotColor(1, myInk)

                    tableRow1.Cells.Add(spot_name, st_calibri, 5, myColor, Nothing, 0)
                Next

            End If

            ' Both info strings always contain literal text, so their Len checks always pass and
            ' these last two cells are always added.
            If Len(Opis_zn_KIP) <> 0 Then tableRow1.Cells.Add(Opis_zn_KIP, st_calibri, 5, Znaczniki_Opis.KIP, Nothing, 0)
            If Len(Opis_zn_KID) <> 0 Then tableRow1.Cells.Add(Opis_zn_KID, st_arial, 5, Znaczniki_Opis.KID, Nothing, 0)
        End With
        ' The table is added to the current source page, so it prints with whatever else that page
        ' already holds.
        ImpositionState.SourcePage.Elements.Add(Table_Page_e1)
    End Sub

End Class
End Namespace
