' Spreads the main form's file list across printing sheets in the DGWX grid and keeps a
' per-sheet-count cost list in DGWKoszt. ReloadFileList must run first. It fills one DGWX row per
' file, taking the quantity from the file name, adds five footer rows, sets the sheet-count limits
' and finally sets Allowed. After that, each change of NUD_IloscArkuszy runs RefreshSheetLayout.
' It either shows a stored layout from FinalnaTablicaRozkladow or runs Oblicz and records the
' resulting cost. The two price handlers always store the new price, but while Allowed is set they
' also discard the shown layout and cost list.
Imports System.IO
Imports System.Text

Namespace Prinera
Partial Public Class Form_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Shows the layout for the sheet count in NUD_IloscArkuszy. If a layout for that count is
    ''' already stored, it is drawn as columns. Otherwise it is computed and its cost is compared
    ''' with the other counts.
    ''' </summary>
    Private Sub RefreshSheetLayout(sender As Object, e As EventArgs) Handles NUD_IloscArkuszy.ValueChanged
        ' Allowed is False while ReloadFileList sets the control's Minimum and Value, so those
        ' changes do not trigger a layout before the rows exist.
        If (Not (Allowed)) Then
            Return
        End If
        If ObliczonyRozkladTAKNIE(CInt(NUD_IloscArkuszy.Value)) Then
            ' Cutting back to the three fixed columns drops the sheet and summary columns from any
            ' earlier count, so the names added below never collide.
            DGWX.ColumnCount = 3
            Me.Refresh()
            'mamy obliczenie rozkładu dla tej ilości arkuszy
            'wkleiwamy rozkład z pamięci
            For gm = 1 To CInt(NUD_IloscArkuszy.Value)
                DGWX.Columns.Add("Ark_" & gm, "Arkusz" & gm)
                DGWX.Columns("Ark_" & gm).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DGWX.Columns("Ark_" & gm).SortMode = DataGridViewColumnSortMode.NotSortable
                DGWX.Columns("Ark_" & gm).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DGWX.Columns("Ark_" & gm).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                DGWX.Columns("Ark_" & gm).ReadOnly = True
                DGWX.Columns("Ark_" & gm).DefaultCellStyle.BackColor = SystemColors.Window
                DGWX.Columns("Ark_" & gm).DefaultCellStyle.ForeColor = SystemColors.ControlText
            Next
            For iloscark = 1 To CInt(NUD_IloscArkuszy.Value)
                For q = 0 To DGWX.Rows.Count - 1
                    ' Dimension 1 indexes the sheet and dimension 2 indexes the file row plus one.
                    ' Zero entries are skipped so cells for files not placed on a sheet stay
                    ' blank.
                    If FinalnaTablicaRozkladow(CInt(NUD_IloscArkuszy.Value), iloscark, q + 1) <> 0 Then
                        DGWX("Ark_" & iloscark, q).Value = FinalnaTablicaRozkladow(CInt(NUD_IloscArkuszy.Value), iloscark, q + 1)
                    End If
                Next
                ' Slot 0 of the third dimension holds the text used as the sheet's column header.
                DGWX.Columns("Ark_" & iloscark).HeaderText = FinalnaTablicaRozkladow(CInt(NUD_IloscArkuszy.Value), iloscark, 0)
            Next
            'dodajmy kolumny
            DGWX.Columns.Add("NakPrac_", "")
            DGWX.Columns.Add("Suma_", "")
            DGWX.Columns.Add("Naklad_", "")


            DGWX.Columns("NakPrac_").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DGWX.Columns("Suma_").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DGWX.Columns("Naklad_").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DGWX.Columns("NakPrac_").SortMode = DataGridViewColumnSortMode.NotSortable
            DGWX.Columns("Suma_").SortMode = DataGridViewColumnSortMode.NotSortable
            DGWX.Columns("Naklad_").SortMode = DataGridViewColumnSortMode.NotSortable

            DGWX.Columns("NakPrac_").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGWX.Columns("Suma_").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGWX.Columns("Naklad_").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            DGWX.Columns("NakPrac_").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGWX.Columns("Suma_").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGWX.Columns("Naklad_").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            DGWX.Columns("NakPrac_").ReadOnly = True
            DGWX.Columns("Suma_").ReadOnly = True
            DGWX.Columns("Naklad_").ReadOnly = True

            DGWX.Columns("NakPrac_").DefaultCellStyle.ForeColor = Color.Black
            DGWX.Columns("Suma_").DefaultCellStyle.ForeColor = Color.Black
            DGWX.Columns("Naklad_").DefaultCellStyle.ForeColor = Color.Black
            'tlo
            For w = 0 To maxwierszy - 1
                DGWX("Suma_", w).Style.BackColor = Color.LightGray
                DGWX("Naklad_", w).Style.BackColor = Color.LightGray
                DGWX("NakPrac_", w).Style.BackColor = Color.LightGray
            Next

            Dim kolorczerwony As Color = System.Drawing.Color.DarkRed
            ' Rows maxwierszy+2 to maxwierszy+4 are the last three footer rows. Their Suma_ cells
            ' are marked dark red, even when selected.
            DGWX.Item("Suma_", maxwierszy + 2).Style.BackColor = kolorczerwony
            DGWX.Item("Suma_", maxwierszy + 2).Style.ForeColor = Color.White
            DGWX.Item("Suma_", maxwierszy + 3).Style.BackColor = kolorczerwony
            DGWX.Item("Suma_", maxwierszy + 3).Style.ForeColor = Color.White
            DGWX.Item("Suma_", maxwierszy + 4).Style.BackColor = kolorczerwony
            DGWX.Item("Suma_", maxwierszy + 4).Style.ForeColor = Color.White
            DGWX.Item("Suma_", maxwierszy + 2).Style.SelectionBackColor = kolorczerwony
            DGWX.Item("Suma_", maxwierszy + 3).Style.SelectionBackColor = kolorczerwony
            DGWX.Item("Suma_", maxwierszy + 4).Style.SelectionBackColor = kolorczerwony

            ' RowCount-4 equals maxwierszy+1 and RowCount-1 equals maxwierszy+4, because
            ' ReloadFileList made RowCount maxwierszy+5.
            DGWX.Item("Rozkład", DGWX.RowCount - 4).Style.ForeColor = Color.LightGray
            DGWX.Item("Rozkład", DGWX.RowCount - 1).Style.ForeColor = Color.DimGray

            For w = 0 To DGWX.Rows.Count - 1
                ' The last three indexes of dimension 1 hold the per-row values for the three
                ' summary columns. They come after the sheet indexes that fill the per-sheet
                ' columns.
                DGWX("NakPrac_", w).Value = FinalnaTablicaRozkladow(CInt(NUD_IloscArkuszy.Value), FinalnaTablicaRozkladow.GetLength(1) - 3, w + 1)
                DGWX("Suma_", w).Value = FinalnaTablicaRozkladow(CInt(NUD_IloscArkuszy.Value), FinalnaTablicaRozkladow.GetLength(1) - 2, w + 1)
                DGWX("Naklad_", w).Value = FinalnaTablicaRozkladow(CInt(NUD_IloscArkuszy.Value), FinalnaTablicaRozkladow.GetLength(1) - 1, w + 1)
            Next
            LabelStatus.Text = ""
        Else
            Oblicz(CInt(NUD_IloscArkuszy.Value))
            Dim znalezionywmagazynie As Integer = 0
            ' The cost is the surplus sheets times the sheet price, plus the tool price for each
            ' sheet above the minimum. For example, with a minimum of 3, a count of 5, a surplus
            ' of 2, a sheet price of 1.5 and a tool price of 10, the cost is 2*1.5 + 10*2 = 23.
            Dim cenarzad As Single = NadmiarArkuszy * CenaArkusza + CenaNarzadu * CSng(NUD_IloscArkuszy.Value - MinimalnaIloscArkuszy)
            Dim ealternatywa As Single = CSng(DGWKoszt.Item(0, 0).Value)
            ' DGWKoszt row k holds the cost for MinimalnaIloscArkuszy + k sheets, so row 0 is the
            ' minimum count.
            DGWKoszt.Item(0, CInt(NUD_IloscArkuszy.Value - MinimalnaIloscArkuszy)).Value = cenarzad

            ' Every cell is selected, then each column-0 cell is deselected in the loop, leaving
            ' only the cheapest one selected afterwards.
            DGWKoszt.SelectAll()
            For t = 0 To DGWKoszt.Rows.Count - 1
                DGWKoszt.Item(0, t).Selected = False
                ' Empty rows are counts not yet computed and are skipped. The strict less-than
                ' means that, on equal costs, the smaller sheet count stays chosen.
                If CStr(DGWKoszt.Item(0, t).Value) <> "" AndAlso DGWKoszt.Item(0, t).Value < ealternatywa Then
                    ealternatywa = CSng(DGWKoszt.Item(0, t).Value)
                    znalezionywmagazynie = t
                End If
                DGWKoszt.Item(0, t).Style.BackColor = Color.White
                DGWKoszt.Item(0, t).Style.ForeColor = Color.Black
            Next
            DGWKoszt.Item(0, znalezionywmagazynie).Style.BackColor = System.Drawing.Color.DarkRed
            DGWKoszt.Item(0, znalezionywmagazynie).Style.ForeColor = Color.White
            DGWKoszt.Item(0, znalezionywmagazynie).Selected = True
            LabelStatus.Text = ""
            Me.Refresh()
        End If

        DGWX.Refresh()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole form from the main form's file list. It resets costs, prices, grids and
    ''' the sheet-count limits. It is not bound by a Handles clause in this class.
    ''' </summary>
    Private Sub ReloadFileList(sender As Object, e As EventArgs)
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        nud_IloscProb.Enabled = ch_RozkladNonFull.Checked
        CostTotal = 0
        ButtonCenaArkusza.Checked = False
        ButtonCenaNarzadu.Checked = False
        DGWKoszt.Rows.Clear()
        DGWX.Rows.Clear()
        DGWX.ColumnCount = 3
        TLP_PokazujRozklad.Enabled = False
        Me.Refresh()
        ' The switch chooses which of two glyphs SymbolBox1 shows.
        If sb_KierunekWypelnianiaKolumny.Value = False Then
            SymbolBox1.Symbol = ChrW(CInt("58164"))
        Else
            SymbolBox1.Symbol = ChrW(CInt("58176"))
        End If

        DGWX.BackgroundColor = Me.BackColor
        DGWKoszt.BackgroundColor = Me.BackColor

        Bar1.BackColor = Color.Gainsboro

        ' UsagePerSheet is the number of usage slots on one sheet, taken as rows times columns
        ' from the main form.
        UsagePerSheet = CInt(Form_Glowna.NUD_UzytkiWiersze.Value * Form_Glowna.NUD_UzytkiKolumny.Value)
        Me.Text = TitleText & UsagePerSheet

        DGWKoszt.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DGWKoszt.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGWX.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DGWX.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGWX.Columns("Rozkład").HeaderText = "Naklad"
        DGWX.Columns("Rozkład").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGWX.Columns("Rozkład").DefaultCellStyle.BackColor = Color.LightGray

        DGWX.Columns("Nazwa").DefaultCellStyle.BackColor = Color.LightGray
        DGWX.Columns("Rozmiar").DefaultCellStyle.BackColor = Color.LightGray

        maxwierszy = Form_Glowna.DGW_ListaPlikowI.Rows.Count
        ' naklady gets one slot per file. NakladyPrac is declared with one more slot than that.
        ReDim naklady(maxwierszy - 1)
        ReDim NakladyPrac(maxwierszy)
        Allowed = False
        ' The largest useful count is one file per sheet.
        NUD_IloscArkuszy.Maximum = maxwierszy

        ' The grid has one row per file plus five footer rows: the total, then four rows whose
        ' headers are set below.
        DGWX.RowCount = maxwierszy + 5
        DGWX.RowCount = maxwierszy + 5
        For i = 0 To maxwierszy - 1
            DGWX("Nazwa", i).Value = SettingsExport.SettingsExporter.Abbreviate(Form_Glowna.DGW_ListaPlikowI.Item(2, i).Value, 30)
            DGWX.Rows(i).HeaderCell.Value = CStr(i + 1)

            Try
                ' The quantity is the last underscore-separated part of the name without its
                ' extension, with letters removed. For example, a file named ulotka_A4_500szt
                ' gives 500szt, then 500. A name with no digits in that part, such as plakat,
                ' leaves an empty string that CInt rejects, so the quantity falls back to 1.
                Dim tablicaznaczkow() As String = Path.GetFileNameWithoutExtension(Form_Glowna.DGW_ListaPlikowI.Item(2, i).Value).Split("_"c) 'oznaczenie występuje po ostatnim podłorzniku

                Dim oznaczeniecena As String = tablicaznaczkow(tablicaznaczkow.Length - 1)

                naklady(i) = CInt(System.Text.RegularExpressions.Regex.Replace(oznaczeniecena, "(\p{L}+)", ""))
            Catch ex As Exception
                naklady(i) = 1
            End Try

            DGWX("Rozkład", i).Value = naklady(i)
            NakladyPrac(i) = CInt(DGWX("Rozkład", i).Value)

            DGWX("Rozmiar", i).Value = CStr(Form_Glowna.DGW_ListaPlikowI.Item(1, i).Value)

            ' CostTotal adds up the quantities shown in the Rozkład column. It is written to the
            ' first footer row below.
            CostTotal += DGWX.Item("Rozkład", i).Value

        Next
        DGWX.Item("Rozkład", maxwierszy).Value = CostTotal

        Try
            ' Footer headers are set counting up from the last row, so row maxwierszy gets the
            ' Arkusze label and also holds the file count in the Nazwa column.
            DGWX.Rows(DGWX.RowCount - 1).HeaderCell.Value = My.Resources.ResourceStrings.Brakuje
            DGWX.Rows(DGWX.RowCount - 2).HeaderCell.Value = My.Resources.ResourceStrings.NaDobre1
            DGWX.Rows(DGWX.RowCount - 3).HeaderCell.Value = My.Resources.ResourceStrings.NaDobre2
            DGWX.Rows(DGWX.RowCount - 4).HeaderCell.Value = My.Resources.ResourceStrings.NaArkuszu
            DGWX.Rows(DGWX.RowCount - 5).HeaderCell.Value = My.Resources.ResourceStrings.Arkusze
            DGWX.Item("Nazwa", DGWX.RowCount - 5).Value = maxwierszy
        Catch ex As Exception
        End Try

        ' The grid scrolls so that the footer rows come into view.
        DGWX.FirstDisplayedScrollingRowIndex = maxwierszy + 3
        DGWX.Rows(maxwierszy).DefaultCellStyle.BackColor = Color.DimGray
        DGWX.Rows(maxwierszy).ReadOnly = True
        DGWX.Rows(maxwierszy).DefaultCellStyle.ForeColor = Color.White

        DGWX.Rows(maxwierszy + 1).DefaultCellStyle.BackColor = Color.LightGray
        DGWX.Rows(maxwierszy + 1).DefaultCellStyle.ForeColor = Color.Black
        DGWX.Rows(maxwierszy + 1).ReadOnly = True

        DGWX.Rows(maxwierszy + 2).DefaultCellStyle.BackColor = Color.DimGray
        DGWX.Rows(maxwierszy + 2).DefaultCellStyle.ForeColor = Color.White
        DGWX.Rows(maxwierszy + 2).ReadOnly = True

        DGWX.Rows(maxwierszy + 3).DefaultCellStyle.BackColor = Color.DimGray
        DGWX.Rows(maxwierszy + 3).DefaultCellStyle.ForeColor = Color.White
        DGWX.Rows(maxwierszy + 3).ReadOnly = True

        DGWX.Rows(maxwierszy + 4).DefaultCellStyle.BackColor = Color.DimGray
        DGWX.Rows(maxwierszy + 4).DefaultCellStyle.ForeColor = Color.White
        DGWX.Rows(maxwierszy + 4).ReadOnly = True

        ' The four lower footer rows start at zero until a layout is computed.
        DGWX.Item("Rozkład", maxwierszy + 1).Value = 0
        DGWX.Item("Rozkład", maxwierszy + 2).Value = 0
        DGWX.Item("Rozkład", maxwierszy + 3).Value = 0
        DGWX.Item("Rozkład", maxwierszy + 4).Value = 0

        ' This is the fewest sheets that give every file at least one slot. For example, 10 files
        ' with 4 slots per sheet gives Ceiling(2.5) = 3.
        MinimalnaIloscArkuszy = CInt(Math.Ceiling(maxwierszy / UsagePerSheet))
        Allowed = False
        LabelX4.Text = My.Resources.ResourceStrings.Pokazane & " " & MinimalnaIloscArkuszy & " " & My.Resources.ResourceStrings.do & " " & NUD_IloscArkuszy.Maximum & " " & My.Resources.ResourceStrings.arkuszy
        ' Maximum is set earlier and Minimum before Value, so Value is assigned within the range.
        ' Allowed stays False so this change does not run RefreshSheetLayout.
        NUD_IloscArkuszy.Minimum = MinimalnaIloscArkuszy
        NUD_IloscArkuszy.Value = MinimalnaIloscArkuszy
        TLP_PokazujRozklad.Enabled = False
        ' From here on, changes to the sheet count, sheet price or tool price act on the grids.
        Allowed = True
        Me.Refresh()

        SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.InficjacjaFormy, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
    End Sub

    ''' <summary>
    ''' The price is stored even while Allowed is False, so later calculations use the current
    ''' value.
    ''' </summary>
    Private Sub OnSheetPriceChanged(sender As Object, e As EventArgs) Handles NUD_CenaArkusza.ValueChanged
        CenaArkusza = CSng(NUD_CenaArkusza.Value)
        If Allowed = False Then Exit Sub
        ' A price change makes both the shown layout and the cost comparison out of date. The
        ' sheet columns are dropped and the cost list is emptied.
        DGWX.ColumnCount = 3
        TLP_PokazujRozklad.Enabled = False

        CostTotal = 0
        DGWKoszt.Rows.Clear()
    End Sub

    ''' <summary>
    ''' This works like the sheet price handler, but for the tool price used in the cost formula of
    ''' RefreshSheetLayout.
    ''' </summary>
    Private Sub OnToolPriceChanged(sender As Object, e As EventArgs) Handles NUD_CenaNarzadu.ValueChanged
        CenaNarzadu = CSng(NUD_CenaNarzadu.Value)

        If Allowed = False Then Exit Sub

        DGWX.ColumnCount = 3
        TLP_PokazujRozklad.Enabled = False

        CostTotal = 0
        DGWKoszt.Rows.Clear()
    End Sub
End Class
End Namespace
