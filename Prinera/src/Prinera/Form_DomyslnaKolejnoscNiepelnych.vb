' Lets the user set the left-to-right order of sheet-type columns by dragging them in the SG grid,
' once for each combination of pages per sheet (4, 8, 12, 16) and binding button (K, Z, S). All
' orders are kept in one setting string joined by "*", and each order is a list of column names
' joined by ":". On load the string is split into ten SettingsExporter properties, which here
' serve only as storage slots. The pages and binding buttons choose a slot, Wypelnij_Grid rebuilds
' the columns in that slot's order, and ColumnMoved writes the new display order back into the
' same slot. OK joins and saves the slots and makes the main form recompute its layout, while
' Cancel puts back the string read at load.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports System.ComponentModel
Imports SettingsExport
Imports App.Geometry
Imports Imposition

Namespace Prinera
Public Class Form_DomyslnaKolejnoscNiepelnych
    ''' <summary>
    ''' Pages-per-sheet buttons and their control names, filled in Load in the order S4, S8, S12,
    ''' S16. The click handler finds the pressed button by comparing names, so both arrays must keep
    ''' the same order.
    ''' </summary>
    Public Tabela_klawiszy_StronNaArkuszu(3) As ButtonX
    Public Tabela_klawiszy_StronNaArkuszu_name(3) As String

    ''' <summary>
    ''' Binding buttons K, Z, S and their names, kept in matching order for the same name lookup as
    ''' the pages arrays.
    ''' </summary>
    Public Tabela_klawiszy_RodzajOprawy(2) As ButtonX
    Public Tabela_klawiszy_RodzajOprawy_name(2) As String
    ''' <summary>
    ''' Order code of the slot currently shown, e.g. "SG_OP:SG_8:SG_4:SG_2". It is set by the button
    ''' handlers and by ColumnMoved, and it is shown in the group caption.
    ''' </summary>
    Dim kolejnosc_arkuszy As String = ""

    ''' <summary>
    ''' Shared column objects reused on every rebuild: the builders re-add these same instances and
    ''' change their header text, Name and width each time. ColumnMoved writes each column's Name
    ''' into the order code, so the Name must equal the token the builder matched.
    ''' </summary>
    Public SG_OP, SG_X, SG_8, SG_4, SG_2, SG_2A As New GridColumn
    ''' <summary>
    ''' Setting string as read in Load, written back by Cancel.
    ''' </summary>
    Dim stary_kod As String
    ''' <summary>
    ''' Tokens of the last order code a builder split on ":".
    ''' </summary>
    Dim Data() As String
    Private Sub Form_DomyslnaKolejnoscNiepelnych_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form stays transparent until Shown, so the column setup and the simulated clicks
        ' below are not seen half done.
        Me.Opacity = 0
        Call SettingsExporter.ApplyColorScheme(Me)

        ' Every styled column is read-only, unsortable and fixed in size, which leaves dragging to
        ' reorder as the only change. Only the header colour tells the sheet types apart.
        With SG_OP
            .ReadOnly = True
            .ColumnSortMode = ColumnSortMode.None
            .ResizeMode = ColumnResizeMode.Disabled
            .HeaderStyles.Default.Background.Color1 = Color.White
            .HeaderStyles.ReadOnly.Background.Color1 = Color.White
            .HeaderStyles.ReadOnlyMouseOver.Background.Color1 = Color.White
            .HeaderStyles.ReadOnlySelected.Background.Color1 = Color.White
            .HeaderStyles.Default.TextColor = Color.Black
        End With
        With SG_X
            .ReadOnly = True
            .ColumnSortMode = ColumnSortMode.None
            .ResizeMode = ColumnResizeMode.Disabled
            .HeaderStyles.Default.Background.Color1 = Color.Violet
            .HeaderStyles.ReadOnly.Background.Color1 = Color.Violet
            .HeaderStyles.ReadOnlyMouseOver.Background.Color1 = Color.Violet
            .HeaderStyles.ReadOnlySelected.Background.Color1 = Color.Violet
            .HeaderStyles.Default.TextColor = Color.Black
        End With

        With SG_8
            .ReadOnly = True
            .ColumnSortMode = ColumnSortMode.None
            .ResizeMode = ColumnResizeMode.Disabled
            .HeaderStyles.Default.Background.Color1 = Color.YellowGreen
            .HeaderStyles.ReadOnly.Background.Color1 = Color.YellowGreen
            .HeaderStyles.ReadOnlyMouseOver.Background.Color1 = Color.YellowGreen
            .HeaderStyles.ReadOnlySelected.Background.Color1 = Color.YellowGreen
            .HeaderStyles.Default.TextColor = Color.Black
        End With
        With SG_4
            .ReadOnly = True
            .ColumnSortMode = ColumnSortMode.None
            .ResizeMode = ColumnResizeMode.Disabled
            .HeaderStyles.Default.Background.Color1 = Color.SkyBlue
            .HeaderStyles.ReadOnly.Background.Color1 = Color.SkyBlue
            .HeaderStyles.ReadOnlyMouseOver.Background.Color1 = Color.SkyBlue
            .HeaderStyles.ReadOnlySelected.Background.Color1 = Color.SkyBlue
            .HeaderStyles.Default.TextColor = Color.Black
        End With
        With SG_2
            .ReadOnly = True
            .ColumnSortMode = ColumnSortMode.None
            .ResizeMode = ColumnResizeMode.Disabled
            .HeaderStyles.Default.Background.Color1 = Color.Gold
            .HeaderStyles.ReadOnly.Background.Color1 = Color.Gold
            .HeaderStyles.ReadOnlyMouseOver.Background.Color1 = Color.Gold
            .HeaderStyles.ReadOnlySelected.Background.Color1 = Color.Gold
            .HeaderStyles.Default.TextColor = Color.Black
        End With


        ' Tworzenie tabeli kontroliek
        Tabela_klawiszy_StronNaArkuszu(0) = btn_S4
        Tabela_klawiszy_StronNaArkuszu(1) = btn_S8
        Tabela_klawiszy_StronNaArkuszu(2) = btn_S12
        Tabela_klawiszy_StronNaArkuszu(3) = btn_S16

        Tabela_klawiszy_StronNaArkuszu_name(0) = btn_S4.Name
        Tabela_klawiszy_StronNaArkuszu_name(1) = btn_S8.Name
        Tabela_klawiszy_StronNaArkuszu_name(2) = btn_S12.Name
        Tabela_klawiszy_StronNaArkuszu_name(3) = btn_S16.Name
        ' Tworzenie tabeli kontroliek - klawisze wyboru typu oprawy
        Tabela_klawiszy_RodzajOprawy(0) = btn_K
        Tabela_klawiszy_RodzajOprawy(1) = btn_Z
        Tabela_klawiszy_RodzajOprawy(2) = btn_S

        Tabela_klawiszy_RodzajOprawy_name(0) = btn_K.Name
        Tabela_klawiszy_RodzajOprawy_name(1) = btn_Z.Name
        Tabela_klawiszy_RodzajOprawy_name(2) = btn_S.Name

        ' Keeps the unchanged string for Cancel.
        stary_kod = My.Settings.Kod_default
        ' The setting must hold at least ten "*"-separated parts, or the indexing below throws.
        ' Each index k is the same position btn_OK writes the value back to.
        Dim Kody() As String = My.Settings.Kod_default.Split("*"c)

        ' Slots 0 to 2 hold the 16-page orders for bindings K, Z and S.
        SettingsExporter.DocumentTitle = Kody(0)
        SettingsExporter.DocumentSubject = Kody(1)
        SettingsExporter.DocumentAuthor = Kody(2)

        ' Slots 3 to 5 hold the 12-page orders for K, Z and S.
        SettingsExporter.DocumentKeywords = Kody(3)
        SettingsExporter.DocumentCreator = Kody(4)
        SettingsExporter.DocumentProducer = Kody(5)

        ' Slots 6 to 8 hold the 8-page orders for K, Z and S.
        SettingsExporter.CustomPrefix = Kody(6)
        SettingsExporter.CustomSuffix = Kody(7)
        SettingsExporter.HeaderText = Kody(8)

        ' Slot 9 holds the single 4-page order, used whatever the binding.
        SettingsExporter.FooterText = Kody(9)

        ' Starting from 4 pages with K makes the first fill below show slot 9, which matches
        ' kolejnosc_arkuszy.
        btn_S4.Checked = True
        btn_S8.Checked = False
        btn_S12.Checked = False
        btn_S16.Checked = False

        btn_K.Checked = True
        btn_Z.Checked = False
        btn_S.Checked = False

        SG.PrimaryGrid.Columns.InvalidateDisplayIndexes()

        kolejnosc_arkuszy = SettingsExporter.FooterText  ' wartość domyślna
        Wypelnij_Grid(kolejnosc_arkuszy)

        ' Simulated clicks mirror the main form's choice; they run the handlers and refill the
        ' grid. Pages come first because choosing 4 pages forces binding K.
        If Form_Glowna.ButtonX_4.Checked Then
            btn_S4.PerformClick()
        End If

        ' Two pages per sheet on the main form uses the 4-page order here.
        If Form_Glowna.ButtonX_2.Checked Then
            btn_S4.PerformClick()
        End If

        If Form_Glowna.ButtonX_8.Checked Then
            btn_S8.PerformClick()
        End If

        If Form_Glowna.ButtonX_12.Checked Then
            btn_S12.PerformClick()
        End If

        If Form_Glowna.ButtonX_16.Checked Then
            btn_S16.PerformClick()
        End If

        ' Binding is applied after pages, so it picks the slot within the page count already
        ' chosen.
        If Form_Glowna.BI_KlejonaAOA.Checked Then
            btn_K.PerformClick()
        End If
        If Form_Glowna.BI_ZeszytowaAWA.Checked Then
            btn_Z.PerformClick()
        End If
        If Form_Glowna.BI_SzytoKlejona.Checked Then
            btn_S.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Makes the three binding buttons act as one radio group by matching the sender's Name against
    ''' the stored names. It then looks up the slot for the current pages and binding and refills
    ''' the grid.
    ''' </summary>
    Private Sub Button_Typ_Oprawy_Click(sender As Object, e As EventArgs) Handles btn_S.Click, btn_Z.Click, btn_K.Click
        Dim i As Integer
        For i = 0 To 2
            If sender.Name.ToString = Tabela_klawiszy_RodzajOprawy_name(i).ToString Then
                Tabela_klawiszy_RodzajOprawy(i).Checked = True
            Else
                Tabela_klawiszy_RodzajOprawy(i).Checked = False
            End If
        Next

        ' Slot lookup, repeated in the other handlers: 4 pages always uses FooterText; otherwise
        ' the pages choose the group and the binding picks the slot within it. E.g. 12 pages with
        ' Z gives DocumentCreator, slot 4.
        If btn_S4.Checked = True Then
            kolejnosc_arkuszy = SettingsExporter.FooterText
        End If

        If btn_S8.Checked = True Then
            If btn_K.Checked Then
                kolejnosc_arkuszy = SettingsExporter.CustomPrefix
            End If
            If btn_Z.Checked Then
                kolejnosc_arkuszy = SettingsExporter.CustomSuffix
            End If
            If btn_S.Checked Then
                kolejnosc_arkuszy = SettingsExporter.HeaderText
            End If
        End If
        If btn_S12.Checked = True Then
            If btn_K.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentKeywords
            End If
            If btn_Z.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentCreator
            End If
            If btn_S.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentProducer
            End If
        End If

        If btn_S16.Checked = True Then
            If btn_K.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentTitle
            End If
            If btn_Z.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentSubject
            End If
            If btn_S.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentAuthor
            End If
        End If

        Wypelnij_Grid(kolejnosc_arkuszy)

    End Sub


    ''' <summary>
    ''' Radio-group behaviour for the four pages buttons, followed by the same slot lookup and grid
    ''' refill as the binding handler.
    ''' </summary>
    Private Sub Button_Ilosc_Stron_Click(sender As Object, e As EventArgs) Handles btn_S12.Click, btn_S8.Click, btn_S16.Click, btn_S4.Click
        Dim i As Integer
        For i = 0 To 3
            If sender.Name.ToString = Tabela_klawiszy_StronNaArkuszu_name(i).ToString Then
                Tabela_klawiszy_StronNaArkuszu(i).Checked = True
            Else
                Tabela_klawiszy_StronNaArkuszu(i).Checked = False
            End If

        Next
        ' Z and S are re-enabled first, since an earlier 4-page choice may have disabled them.
        btn_Z.Enabled = True
        btn_S.Enabled = True
        If btn_S4.Checked = True Then
            ' ustawi się domyślna oprawa i wyłączy się wyboru rodzaju oprawy dla S4 - zawsze jest ona klejona
            btn_K.PerformClick()
            ' The K click above has already refilled the grid once; the fill at the end of this
            ' handler repeats it for slot 9.
            kolejnosc_arkuszy = SettingsExporter.FooterText
            btn_Z.Enabled = False
            btn_S.Enabled = False
        End If

        If btn_S8.Checked = True Then
            If btn_K.Checked Then
                kolejnosc_arkuszy = SettingsExporter.CustomPrefix
            End If
            If btn_Z.Checked Then
                kolejnosc_arkuszy = SettingsExporter.CustomSuffix
            End If
            If btn_S.Checked Then
                kolejnosc_arkuszy = SettingsExporter.HeaderText
            End If
        End If
        If btn_S12.Checked = True Then
            If btn_K.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentKeywords
            End If
            If btn_Z.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentCreator
            End If
            If btn_S.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentProducer
            End If
        End If

        If btn_S16.Checked = True Then
            If btn_K.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentTitle
            End If
            If btn_Z.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentSubject
            End If
            If btn_S.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentAuthor
            End If
        End If
        Wypelnij_Grid(kolejnosc_arkuszy)


    End Sub

    ''' <summary>
    ''' Rebuilds the grid columns for the checked pages button from an order code. The caption uses
    ''' the field kolejnosc_arkuszy rather than the parameter, and every caller here passes that
    ''' field.
    ''' </summary>
    Public Sub Wypelnij_Grid(ByVal Kod_kolejnosci As String)

        ' Clearing first lets the builders re-add the shared column instances from an empty grid.
        SG.PrimaryGrid.Columns.Clear()
        SG.PrimaryGrid.Columns.InvalidateDisplayIndexes()


        GP2_Form_KolejnoscNiepelnych.Text = My.Resources.ResourceStrings.txtKolejnosc_arkuszy & " " & kolejnosc_arkuszy

        ' The pages handler keeps exactly one pages button checked, so exactly one builder runs.
        If btn_S16.Checked Then
            Wypelnij_Grid_16(Kod_kolejnosci)
        End If
        If btn_S12.Checked Then
            Wypelnij_Grid_12(Kod_kolejnosci)
        End If

        If btn_S8.Checked Then
            Wypelnij_Grid_8(Kod_kolejnosci)
        End If

        If btn_S4.Checked Then
            Wypelnij_Grid_4(Kod_kolejnosci)
        End If

        ' Display order is set to match insertion order, which is the token order of the code.
        ' ColumnMoved therefore reads the code back unchanged until the user drags a column.
        For i As Integer = 0 To SG.PrimaryGrid.Columns.Count - 1
            SG.PrimaryGrid.Columns.Item(i).DisplayIndex = i
        Next
    End Sub

    ''' <summary>
    ''' 16-page layout: the tokens SG_OP, SG_8, SG_4 and SG_2 are matched in code order, and unknown
    ''' tokens are skipped. Binding K shows four columns; Z or S shows three and ignores any SG_2
    ''' token.
    ''' </summary>
    Public Sub Wypelnij_Grid_16(ByVal Kod_kolejnosci As String)

        Data = Kod_kolejnosci.Split(":"c)
        With SG_OP
            .HeaderText = My.Resources.ResourceStrings.txtOstatni_arkusz_pelny & " " & btn_S16.Text
            .Name = "SG_OP"
        End With
        With SG_8
            .HeaderText = btn_S8.Text
            .Name = "SG_8"
        End With
        With SG_4
            .HeaderText = btn_S4.Text
            .Name = "SG_4"
        End With
        With SG_2
            .HeaderText = Form_Glowna.ButtonX_2.Text
            .Name = "SG_2"
        End With

        If btn_K.Checked Then
            ' Quarter widths, e.g. a grid 800 wide gives 200 per column.
            SG_OP.Width = CInt(SG.Width / 4)
            SG_8.Width = CInt(SG.Width / 4)
            SG_4.Width = CInt(SG.Width / 4)
            SG_2.Width = CInt(SG.Width / 4)
            For OutputPageCount = 0 To Data.Length - 1
                If Data(OutputPageCount) = "SG_OP" Then
                    SG.PrimaryGrid.Columns.Add(SG_OP)
                End If

                If Data(OutputPageCount) = "SG_8" Then
                    SG.PrimaryGrid.Columns.Add(SG_8)
                End If
                If Data(OutputPageCount) = "SG_4" Then
                    SG.PrimaryGrid.Columns.Add(SG_4)
                End If
                If Data(OutputPageCount) = "SG_2" Then
                    SG.PrimaryGrid.Columns.Add(SG_2)
                End If
            Next
        End If
        If btn_Z.Checked Or btn_S.Checked Then
            ' Thirds, e.g. 600 wide gives 200 each. CInt rounds, so with other widths the columns
            ' may not add up exactly to SG.Width.
            SG_OP.Width = CInt(SG.Width / 3)
            SG_8.Width = CInt(SG.Width / 3)
            SG_4.Width = CInt(SG.Width / 3)
            For OutputPageCount = 0 To Data.Length - 1
                If Data(OutputPageCount) = "SG_OP" Then
                    SG.PrimaryGrid.Columns.Add(SG_OP)
                End If

                If Data(OutputPageCount) = "SG_8" Then
                    SG.PrimaryGrid.Columns.Add(SG_8)
                End If
                If Data(OutputPageCount) = "SG_4" Then
                    SG.PrimaryGrid.Columns.Add(SG_4)

                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' 4-page layout: the full-sheet column is SG_OP, but it is named and matched as "SG_4", so the
    ''' code round-trips as e.g. "SG_4:SG_2". Columns are added only for binding K, which the pages
    ''' handler forces for 4 pages.
    ''' </summary>
    Public Sub Wypelnij_Grid_4(ByVal Kod_kolejnosci As String)
        Data = Kod_kolejnosci.Split(":"c)
        With SG_OP
            .HeaderText = My.Resources.ResourceStrings.txtOstatni_arkusz_pelny & " " & btn_S4.Text
            .Name = "SG_4"
        End With

        With SG_2
            .HeaderText = Form_Glowna.ButtonX_2.Text
            .Name = "SG_2"
        End With
        If btn_K.Checked Then
            SG_OP.Width = CInt(SG.Width / 2)
            SG_2.Width = CInt(SG.Width / 2)
            For OutputPageCount = 0 To Data.Length - 1
                If Data(OutputPageCount) = "SG_4" Then
                    SG.PrimaryGrid.Columns.Add(SG_OP)
                End If
                If Data(OutputPageCount) = "SG_2" Then
                    SG.PrimaryGrid.Columns.Add(SG_2)
                End If
            Next
        End If
        ' Sets the same caption Wypelnij_Grid already set, again from the field rather than the
        ' parameter.
        GP2_Form_KolejnoscNiepelnych.Text = My.Resources.ResourceStrings.txtKolejnosc_arkuszy & " " & kolejnosc_arkuszy

    End Sub

    ''' <summary>
    ''' 12-page layout: SG_OP and SG_X at half width each, in code order whatever the binding. The
    ''' binding only decides which slot the code came from.
    ''' </summary>
    Public Sub Wypelnij_Grid_12(ByVal Kod_kolejnosci As String)
        Data = Kod_kolejnosci.Split(":"c)
        With SG_OP
            .HeaderText = My.Resources.ResourceStrings.txtOstatni_arkusz_pelny & " " & btn_S12.Text
            .Name = "SG_OP"
        End With
        With SG_X
            .HeaderText = My.Resources.ResourceStrings.txtArkusz_specjalny & " " & btn_S12.Text
            .Name = "SG_X"
        End With
        SG_OP.Width = CInt(SG.Width / 2)
        SG_X.Width = CInt(SG.Width / 2)
        For OutputPageCount = 0 To Data.Length - 1
            If Data(OutputPageCount) = "SG_OP" Then
                SG.PrimaryGrid.Columns.Add(SG_OP)
            End If
            If Data(OutputPageCount) = "SG_X" Then
                SG.PrimaryGrid.Columns.Add(SG_X)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 8-page layout: SG_OP is named and matched as "SG_8". With K the code orders three columns
    ''' (SG_8, SG_4, SG_2); with Z or S only SG_8 and SG_4 are shown, and any SG_2 token is skipped.
    ''' </summary>
    Public Sub Wypelnij_Grid_8(ByVal Kod_kolejnosci As String)
        Data = Kod_kolejnosci.Split(":"c)
        With SG_OP
            .HeaderText = My.Resources.ResourceStrings.txtOstatni_arkusz_pelny & " " & btn_S8.Text
            .Name = "SG_8"
        End With
        With SG_4
            .HeaderText = btn_S4.Text
            .Name = "SG_4"
        End With
        With SG_2
            .HeaderText = Form_Glowna.ButtonX_2.Text
            .Name = "SG_2"
        End With
        If btn_K.Checked Then
            SG_OP.Width = CInt(SG.Width / 3)
            SG_4.Width = CInt(SG.Width / 3)
            SG_2.Width = CInt(SG.Width / 3)
            For OutputPageCount = 0 To Data.Length - 1
                If Data(OutputPageCount) = "SG_8" Then
                    SG.PrimaryGrid.Columns.Add(SG_OP)
                End If

                If Data(OutputPageCount) = "SG_4" Then
                    SG.PrimaryGrid.Columns.Add(SG_4)
                End If
                If Data(OutputPageCount) = "SG_2" Then
                    SG.PrimaryGrid.Columns.Add(SG_2)
                End If
            Next
        End If
        If btn_Z.Checked Or btn_S.Checked Then
            ' Halves, e.g. a grid 500 wide gives 250 to each of the two columns.
            SG_OP.Width = CInt(SG.Width / 2)
            SG_4.Width = CInt(SG.Width / 2)
            For OutputPageCount = 0 To Data.Length - 1
                If Data(OutputPageCount) = "SG_8" Then
                    SG.PrimaryGrid.Columns.Add(SG_OP)
                End If
                If Data(OutputPageCount) = "SG_4" Then
                    SG.PrimaryGrid.Columns.Add(SG_4)
                End If

            Next
        End If


    End Sub

    ''' <summary>
    ''' After a drag, rebuilds the order code from the column Names in display order. It stores the
    ''' code in the slot for the current pages and binding, using the same mapping as the lookup in
    ''' the button handlers. Nothing is persisted until OK.
    ''' </summary>
    Private Sub SuperGrid1_ColumnMoved(sender As Object, e As GridColumnEventArgs) Handles SG.ColumnMoved
        kolejnosc_arkuszy = ""
        For i As Integer = 0 To SG.PrimaryGrid.Columns.Count - 1
            ' Each name is followed by ":", e.g. display order SG_4, SG_OP, SG_8 gives
            ' "SG_4:SG_OP:SG_8:" before trimming.
            kolejnosc_arkuszy = kolejnosc_arkuszy & SG.PrimaryGrid.Columns.ColumnAtDisplayIndex(i).Name & ":"
        Next i
        ' Drops the trailing colon, turning the example into "SG_4:SG_OP:SG_8".
        kolejnosc_arkuszy = Microsoft.VisualBasic.Left(kolejnosc_arkuszy, kolejnosc_arkuszy.Length - 1)

        GP2_Form_KolejnoscNiepelnych.Text = My.Resources.ResourceStrings.txtKolejnosc_arkuszy & " " & kolejnosc_arkuszy
        ' This write-back must mirror the read mapping slot for slot; if the two differ, an order
        ' is loaded from one slot and saved into another.
        If btn_S4.Checked Then
            SettingsExporter.FooterText = kolejnosc_arkuszy
        End If
        If btn_S8.Checked = True Then
            If btn_K.Checked Then
                SettingsExporter.CustomPrefix = kolejnosc_arkuszy
            End If
            If btn_Z.Checked Then
                SettingsExporter.CustomSuffix = kolejnosc_arkuszy
            End If
            If btn_S.Checked Then
                SettingsExporter.HeaderText = kolejnosc_arkuszy
            End If
        End If
        If btn_S12.Checked = True Then
            If btn_K.Checked Then
                SettingsExporter.DocumentKeywords = kolejnosc_arkuszy
            End If
            If btn_Z.Checked Then
                SettingsExporter.DocumentCreator = kolejnosc_arkuszy
            End If
            If btn_S.Checked Then
                SettingsExporter.DocumentProducer = kolejnosc_arkuszy
            End If
        End If

        If btn_S16.Checked = True Then
            If btn_K.Checked Then
                SettingsExporter.DocumentTitle = kolejnosc_arkuszy
            End If
            If btn_Z.Checked Then
                SettingsExporter.DocumentSubject = kolejnosc_arkuszy
            End If
            If btn_S.Checked Then
                SettingsExporter.DocumentAuthor = kolejnosc_arkuszy
            End If
        End If


    End Sub

    ''' <summary>
    ''' Joins the ten slots with "*" in the same index order Load splits them, then persists the
    ''' setting.
    ''' </summary>
    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        My.Settings.Kod_default = SettingsExporter.DocumentTitle & "*" & SettingsExporter.DocumentSubject & "*" & SettingsExporter.DocumentAuthor & "*" & SettingsExporter.DocumentKeywords & "*" & SettingsExporter.DocumentCreator & "*" & SettingsExporter.DocumentProducer & "*" & SettingsExporter.CustomPrefix & "*" & SettingsExporter.CustomSuffix & "*" & SettingsExporter.HeaderText & "*" & SettingsExporter.FooterText
        My.Settings.Save()

        ' odswiezenie gridu skladkamagazynowa, aby widział zmianę kolejności arkuszy
        Form_Glowna.DataGridView_Skladka_M.RowCount = 0
        ' Runs after the rows are cleared: it recomputes with the current LayoutCalculator.Mode,
        ' and only then are the signature grid and layout buttons rebuilt.
        LayoutCalculator.ComputeSheetLayout(LayoutCalculator.Mode)
        LayoutCalculator.BuildSignatureGrid()
        Form_Glowna.DataGridView_Skladka_M.Focus()
        LayoutCalculator.RefreshLayoutButtons(True)

        Call Me.Close()
    End Sub

    ''' <summary>
    ''' Puts back the string snapshot taken in Load and closes; Save is not called here.
    ''' </summary>
    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        My.Settings.Kod_default = stary_kod
        Call Me.Close()
    End Sub

    Private Sub btn_Restore_Click(sender As Object, e As EventArgs) Handles btn_Restore.Click
        ' Writes the built-in default (the setting's own default value), then reloads the slots
        ' and refills the grid for the current pages and binding.
        My.Settings.Kod_default = CStr(My.Settings.Properties("Kod_default").DefaultValue)
        ' This uses the same ten-part split as Load, so the default value must also have at least
        ' ten "*"-separated parts.
        Dim Kody() As String = My.Settings.Kod_default.Split("*"c)

        SettingsExporter.DocumentTitle = Kody(0)
        SettingsExporter.DocumentSubject = Kody(1)
        SettingsExporter.DocumentAuthor = Kody(2)

        SettingsExporter.DocumentKeywords = Kody(3)
        SettingsExporter.DocumentCreator = Kody(4)
        SettingsExporter.DocumentProducer = Kody(5)

        SettingsExporter.CustomPrefix = Kody(6)
        SettingsExporter.CustomSuffix = Kody(7)
        SettingsExporter.HeaderText = Kody(8)

        SettingsExporter.FooterText = Kody(9)
        SG.PrimaryGrid.Columns.InvalidateDisplayIndexes()

        ' All ten slots were reset above, but the lookup uses the current buttons, so only the
        ' shown slot's order reaches the grid.
        If btn_S4.Checked Then
            kolejnosc_arkuszy = SettingsExporter.FooterText
        End If

        If btn_S8.Checked = True Then
            If btn_K.Checked Then
                kolejnosc_arkuszy = SettingsExporter.CustomPrefix
            End If
            If btn_Z.Checked Then
                kolejnosc_arkuszy = SettingsExporter.CustomSuffix
            End If
            If btn_S.Checked Then
                kolejnosc_arkuszy = SettingsExporter.HeaderText
            End If

        End If
        If btn_S12.Checked = True Then
            If btn_K.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentKeywords
            End If
            If btn_Z.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentCreator
            End If
            If btn_S.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentProducer
            End If
        End If

        If btn_S16.Checked = True Then
            If btn_K.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentTitle
            End If
            If btn_Z.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentSubject
            End If
            If btn_S.Checked Then
                kolejnosc_arkuszy = SettingsExporter.DocumentAuthor
            End If
        End If
        Wypelnij_Grid(kolejnosc_arkuszy)
    End Sub

    Private Sub Form_DomyslnaKolejnoscNiepelnych_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' WinForms clamps Opacity to the range 0 to 1, so 100 makes the form fully opaque.
        Me.Opacity = 100

    End Sub
End Class
End Namespace
