' Lets the user set the order of a job's sheets by dragging the columns of a SuperGrid, then turns
' that order into page ranges and rebuilds the main form's sheet grids. On load, a few shared
' columns are styled and Wypelnij_Grid builds one column per matching row of
' Form_Glowna.DataGridView_Skladka_M, naming columns according to LayoutCalculator.GroupSize. Each
' column's Name is the key that the range builders later compare against. Its header shows that
' name plus the column's position and is renumbered after every drag. On OK, the columns' display
' order fills the shared LayoutCalculator arrays as consecutive ranges (AOA) or nested ranges
' (AWA), and each slot is passed to a row builder chosen by group size and item kind. The form
' stays transparent from Load until Shown.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.Editors
Imports System.Windows
Imports App.ColorPatterns
Imports App.Geometry
Imports BindingLayout
Imports Imposition
Imports SettingsExport
Imports SignatureLayout

Namespace Prinera
Public Class Form_KolejnoscNiepelnych
    ''' <summary>
    ''' Shared column instances styled once in Load and renamed by Wypelnij_Grid for the current
    ''' group size. Wypelnij_Grid adds these same objects to the grid rather than copies, so any
    ''' later rename also changes a column that is already shown.
    ''' </summary>
    Public SpecialSheetColumn As New GridColumn
    ''' <summary>
    ''' Keeps the Name "GC10" set in Load unless the group size is 16, when Wypelnij_Grid gives it
    ''' the txtArkusz8_RP resource name.
    ''' </summary>
    Public Sheet8Column As New GridColumn
    ''' <summary>
    ''' Named by Wypelnij_Grid from txtArkusz4_RP for group size 16 or from txtArkusz4_RO for group
    ''' size 8; it has no Name for other sizes.
    ''' </summary>
    Public Sheet4Column As New GridColumn
    ''' <summary>
    ''' Named by Wypelnij_Grid for group sizes 16, 8 and 4, each from a different resource string.
    ''' </summary>
    Public Sheet2Column As New GridColumn
    Public Sheet2AColumn As New GridColumn


    ''' <summary>
    ''' Styles the shared columns and then builds the grid, so Wypelnij_Grid can add the columns
    ''' already styled.
    ''' </summary>
    Private Sub Form_KolejnoscNiepelnych_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' The form is fully transparent while its columns are built; the Shown handler makes it
        ' visible again.
        Me.Opacity = 0

        SettingsExporter.ApplyColorScheme(Me)

        '----------------------------------------------------------------------------
        ' GC11's Name may be replaced later. In group size 12 it takes the special sheet's code.
        With SpecialSheetColumn
            ' All four shared columns follow the same pattern: read-only, not sortable, not
            ' resizable, and one header colour for the default, read-only, mouse-over and selected
            ' states, so the header never changes colour when hovered or selected.
            .ReadOnly = True
            .ColumnSortMode = DevComponents.DotNetBar.SuperGrid.ColumnSortMode.None
            .ResizeMode = DevComponents.DotNetBar.SuperGrid.ColumnResizeMode.None
            ' Violet marks the column used for the special sheet in group size 12.
            .HeaderStyles.Default.Background.Color1 = Color.Violet
            .HeaderStyles.ReadOnly.Background.Color1 = Color.Violet
            .HeaderStyles.ReadOnlyMouseOver.Background.Color1 = Color.Violet
            .HeaderStyles.ReadOnlySelected.Background.Color1 = Color.Violet
            .HeaderStyles.Default.TextColor = Color.Black
            .Name = "GC11"
        End With

        '----------------------------------------------------------------------------
        With Sheet8Column
            .ReadOnly = True
            .ColumnSortMode = DevComponents.DotNetBar.SuperGrid.ColumnSortMode.None
            .ResizeMode = DevComponents.DotNetBar.SuperGrid.ColumnResizeMode.None
            ' Yellow-green marks the eight-page sheet column used in group size 16.
            .HeaderStyles.Default.Background.Color1 = Color.YellowGreen
            .HeaderStyles.ReadOnly.Background.Color1 = Color.YellowGreen
            .HeaderStyles.ReadOnlyMouseOver.Background.Color1 = Color.YellowGreen
            .HeaderStyles.ReadOnlySelected.Background.Color1 = Color.YellowGreen
            .HeaderStyles.Default.TextColor = Color.Black
            .Name = "GC10"
        End With

        '----------------------------------------------------------------------------
        ' GC1 and GC2 get no Name here, because Wypelnij_Grid names them from resources according
        ' to GroupSize.
        With Sheet4Column
            .ReadOnly = True
            .ColumnSortMode = DevComponents.DotNetBar.SuperGrid.ColumnSortMode.None
            .ResizeMode = DevComponents.DotNetBar.SuperGrid.ColumnResizeMode.None
            ' Sky blue marks the four-page sheet column used in group sizes 16 and 8.
            .HeaderStyles.Default.Background.Color1 = Color.SkyBlue
            .HeaderStyles.ReadOnly.Background.Color1 = Color.SkyBlue
            .HeaderStyles.ReadOnlyMouseOver.Background.Color1 = Color.SkyBlue
            .HeaderStyles.ReadOnlySelected.Background.Color1 = Color.SkyBlue
            .HeaderStyles.Default.TextColor = Color.Black
        End With

        '-------------------------------------------------------------------------
        With Sheet2Column
            .ReadOnly = True
            .ColumnSortMode = DevComponents.DotNetBar.SuperGrid.ColumnSortMode.None
            .ResizeMode = DevComponents.DotNetBar.SuperGrid.ColumnResizeMode.None
            ' Gold marks the two-page sheet column used in group sizes 16, 8 and 4.
            .HeaderStyles.Default.Background.Color1 = Color.Gold
            .HeaderStyles.ReadOnly.Background.Color1 = Color.Gold
            .HeaderStyles.ReadOnlyMouseOver.Background.Color1 = Color.Gold
            .HeaderStyles.ReadOnlySelected.Background.Color1 = Color.Gold
            .HeaderStyles.Default.TextColor = Color.Black
        End With


        ' Display indexes are reset before Wypelnij_Grid clears and re-adds the columns.
        SG_KolejnoscArkuszy.PrimaryGrid.Columns.InvalidateDisplayIndexes()
        ' Must run after the styling above, because the styled instances are added to the grid as
        ' they are.
        Wypelnij_Grid()


    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. It clears all columns and rows, renames the shared columns
    ''' for the group size and sets their width. It then walks the rows of DataGridView_Skladka_M in
    ''' order and adds a column for each matching row, so the initial left-to-right order follows
    ''' the main grid's row order. Headers are then numbered, and each DisplayIndex is set to the
    ''' column's position in the collection. Any GroupSize other than 16, 12, 8 or 4 leaves the grid
    ''' empty.
    ''' </summary>
    Sub Wypelnij_Grid()

        '-----------------------------------------------------------
        SG_KolejnoscArkuszy.PrimaryGrid.Columns.Clear()
        ' The grid has no rows of its own; only the column order carries information.
        SG_KolejnoscArkuszy.PrimaryGrid.Rows.Clear()

        SG_KolejnoscArkuszy.PrimaryGrid.Columns.InvalidateDisplayIndexes()


        If LayoutCalculator.GroupSize = 16 Then
            With Sheet8Column
                ' Name is set equal to the header text here, and Name is what both
                ' Wypelnij_tabele_zakresow_* methods compare against. The same resource strings
                ' must therefore be used in both places.
                .HeaderText = My.Resources.ResourceStrings.txtArkusz8_RP
                .Name = My.Resources.ResourceStrings.txtArkusz8_RP
            End With

            With Sheet4Column
                .HeaderText = My.Resources.ResourceStrings.txtArkusz4_RP
                .Name = My.Resources.ResourceStrings.txtArkusz4_RP
            End With

            With Sheet2Column
                .HeaderText = My.Resources.ResourceStrings.txtArkusz2_RP
                .Name = My.Resources.ResourceStrings.txtArkusz2_RP
            End With
        End If

        If LayoutCalculator.GroupSize = 12 Then
            ' Only the header text is set for group size 12; the column's Name is assigned per row
            ' further down.
            SpecialSheetColumn.HeaderText = My.Resources.ResourceStrings.txtArkusz_specjalny
        End If

        If LayoutCalculator.GroupSize = 8 Then
            With Sheet4Column
                .HeaderText = My.Resources.ResourceStrings.txtArkusz4_RO
                .Name = My.Resources.ResourceStrings.txtArkusz4_RO
            End With

            With Sheet2Column
                .HeaderText = My.Resources.ResourceStrings.txtArkusz2_RO
                .Name = My.Resources.ResourceStrings.txtArkusz2_RO
            End With
        End If

        If LayoutCalculator.GroupSize = 4 Then
            With Sheet2Column
                .HeaderText = My.Resources.ResourceStrings.txtArkusz2_RO2
                .Name = My.Resources.ResourceStrings.txtArkusz2_RO2
            End With
        End If

        '------------------------------------------------------------------------
        Dim szer_grid As Integer
        ' Splits the control width evenly across LayoutCalculator.ItemCount columns, e.g. a width
        ' of 600 with 4 items gives 150. The division yields a Double that is converted to Integer
        ' on assignment.
        szer_grid = SG_KolejnoscArkuszy.Width / LayoutCalculator.ItemCount
        ' A floor of 50: a width of 300 with 10 items gives 30, which is raised to 50. In that
        ' case the columns together are wider than the control.
        If szer_grid < 50 Then szer_grid = 50

        SpecialSheetColumn.Width = szer_grid
        Sheet8Column.Width = szer_grid
        Sheet4Column.Width = szer_grid
        Sheet2Column.Width = szer_grid
        '----------------------------------------------------------------------
        Dim j As Integer

        ' Group size 16: a row whose sheet code starts with "F16A" and whose state matches gets
        ' its own white column. Rows matching one of the three resource names get the
        ' corresponding shared column.
        If LayoutCalculator.GroupSize = 16 Then
            For i = 0 To Form_Glowna.DataGridView_Skladka_M.RowCount - 1

                ' A new column is built on every pass, but it is only added when the row matches
                ' the full-sheet test below; otherwise it is discarded.
                Dim nowa_kol As GridColumn = New GridColumn()
                nowa_kol.ReadOnly = True
                nowa_kol.ColumnSortMode = DevComponents.DotNetBar.SuperGrid.ColumnSortMode.None
                nowa_kol.ResizeMode = DevComponents.DotNetBar.SuperGrid.ColumnResizeMode.None
                With nowa_kol
                    .HeaderStyles.Default.Background.Color1 = Color.White
                    .HeaderStyles.ReadOnly.Background.Color1 = Color.White
                    .HeaderStyles.ReadOnlyMouseOver.Background.Color1 = Color.White
                    .HeaderStyles.ReadOnlySelected.Background.Color1 = Color.White
                    .HeaderStyles.Default.TextColor = Color.Black
                    .HeaderText = "F16A"
                    .Name = "F16A"
                    .Width = szer_grid
                End With

                ' Both conditions are required, and because this uses And rather than AndAlso,
                ' both sides are always evaluated. The state is compared as an exact string.
                If Strings.Left(Form_Glowna.DataGridView_Skladka_M("colSheet", i).Value, 4) = "F16A" And Form_Glowna.DataGridView_Skladka_M("colState", i).Value = "stateValue" Then
                    SG_KolejnoscArkuszy.PrimaryGrid.Columns.Add(nowa_kol)
                End If
                ' The shared columns match on the first three characters of the sheet code alone,
                ' with no state test. Each match adds the same column instance again.
                If Strings.Left(Form_Glowna.DataGridView_Skladka_M("colSheet", i).Value, 3) = My.Resources.ResourceStrings.txtArkusz8_RP Then
                    SG_KolejnoscArkuszy.PrimaryGrid.Columns.Add(Sheet8Column)
                End If
                If Strings.Left(Form_Glowna.DataGridView_Skladka_M("colSheet", i).Value, 3) = My.Resources.ResourceStrings.txtArkusz4_RP Then
                    SG_KolejnoscArkuszy.PrimaryGrid.Columns.Add(Sheet4Column)
                End If
                If Strings.Left(Form_Glowna.DataGridView_Skladka_M("colSheet", i).Value, 3) = My.Resources.ResourceStrings.txtArkusz2_RP Then
                    SG_KolejnoscArkuszy.PrimaryGrid.Columns.Add(Sheet2Column)
                End If
            Next i

            ' Each header becomes the name plus its 1-based position, e.g. the third column named
            ' "F16A" shows "F16A 3".
            For j = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1
                SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).HeaderText = SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name + " " + CStr(j + 1)
            Next j
        End If

        ' Group size 12: every row whose state matches gets a column. Rows whose code starts with
        ' "F12A" get a new white column; all other rows get the violet special column.
        If LayoutCalculator.GroupSize = 12 Then
            For i = 0 To Form_Glowna.DataGridView_Skladka_M.RowCount - 1

                Dim nowa_kol As GridColumn = New GridColumn()
                nowa_kol.ReadOnly = True
                nowa_kol.ColumnSortMode = DevComponents.DotNetBar.SuperGrid.ColumnSortMode.None
                nowa_kol.ResizeMode = DevComponents.DotNetBar.SuperGrid.ColumnResizeMode.None
                With nowa_kol
                    .HeaderStyles.Default.Background.Color1 = Color.White
                    .HeaderStyles.ReadOnly.Background.Color1 = Color.White
                    .HeaderStyles.ReadOnlyMouseOver.Background.Color1 = Color.White
                    .HeaderStyles.ReadOnlySelected.Background.Color1 = Color.White
                    .HeaderStyles.Default.TextColor = Color.Black
                    .HeaderText = "F12A"
                    .Name = "F12A"
                    .Width = szer_grid
                End With

                If Strings.Left(Form_Glowna.DataGridView_Skladka_M("colSheet", i).Value, 4) = "F12A" And Form_Glowna.DataGridView_Skladka_M("colState", i).Value = "stateValue" Then
                    SG_KolejnoscArkuszy.PrimaryGrid.Columns.Add(nowa_kol)
                End If
                ' The special column's Name is the sheet code without its last character, e.g.
                ' "ABCDE" becomes "ABCD". Because the same instance is reused, its Name ends up as
                ' the value from the last such row. An empty code gives Strings.Left a length of
                ' -1, which throws ArgumentException.
                If Strings.Left(Form_Glowna.DataGridView_Skladka_M("colSheet", i).Value, 4) <> "F12A" And Form_Glowna.DataGridView_Skladka_M("colState", i).Value = "stateValue" Then
                    SpecialSheetColumn.Name = Strings.Left(Form_Glowna.DataGridView_Skladka_M("colSheet", i).Value, Len(Form_Glowna.DataGridView_Skladka_M("colSheet", i).Value) - 1)
                    SG_KolejnoscArkuszy.PrimaryGrid.Columns.Add(SpecialSheetColumn)
                End If
            Next i

            ' Same numbering as the other group sizes: name plus 1-based position.
            For j = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1
                SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).HeaderText = SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name + " " + CStr(j + 1)
            Next j
        End If

        ' Group size 8: rows with a matching state and a code starting with "F8A" get a new white
        ' column. The four- and two-page shared columns match on a three-character prefix only.
        If LayoutCalculator.GroupSize = 8 Then
            For i = 0 To Form_Glowna.DataGridView_Skladka_M.RowCount - 1

                Dim nowa_kol As GridColumn = New GridColumn()
                nowa_kol.ReadOnly = True
                nowa_kol.ColumnSortMode = DevComponents.DotNetBar.SuperGrid.ColumnSortMode.None
                nowa_kol.ResizeMode = DevComponents.DotNetBar.SuperGrid.ColumnResizeMode.None
                With nowa_kol
                    .HeaderStyles.Default.Background.Color1 = Color.White
                    .HeaderStyles.ReadOnly.Background.Color1 = Color.White
                    .HeaderStyles.ReadOnlyMouseOver.Background.Color1 = Color.White
                    .HeaderStyles.ReadOnlySelected.Background.Color1 = Color.White
                    .HeaderStyles.Default.TextColor = Color.Black
                    .HeaderText = "F8A"
                    .Name = "F8A"
                    .Width = szer_grid
                End With

                ' A three-character prefix is used here because "F8A" is three characters long.
                If Strings.Left(Form_Glowna.DataGridView_Skladka_M("colSheet", i).Value, 3) = "F8A" And Form_Glowna.DataGridView_Skladka_M("colState", i).Value = "stateValue" Then
                    SG_KolejnoscArkuszy.PrimaryGrid.Columns.Add(nowa_kol)
                End If
                If Strings.Left(Form_Glowna.DataGridView_Skladka_M("colSheet", i).Value, 3) = My.Resources.ResourceStrings.txtArkusz4_RO Then
                    SG_KolejnoscArkuszy.PrimaryGrid.Columns.Add(Sheet4Column)
                End If
                If Strings.Left(Form_Glowna.DataGridView_Skladka_M("colSheet", i).Value, 3) = My.Resources.ResourceStrings.txtArkusz2_RO Then
                    SG_KolejnoscArkuszy.PrimaryGrid.Columns.Add(Sheet2Column)
                End If
            Next i

            For j = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1
                SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).HeaderText = SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name + " " + CStr(j + 1)
            Next j

        End If

        ' Group size 4: "F4A" rows with a matching state get a new white column. Rows matching
        ' txtArkusz2_RO2 get the shared two-page column.
        If LayoutCalculator.GroupSize = 4 Then
            For i = 0 To Form_Glowna.DataGridView_Skladka_M.RowCount - 1

                Dim nowa_kol As GridColumn = New GridColumn()
                nowa_kol.ReadOnly = True
                nowa_kol.ColumnSortMode = DevComponents.DotNetBar.SuperGrid.ColumnSortMode.None
                nowa_kol.ResizeMode = DevComponents.DotNetBar.SuperGrid.ColumnResizeMode.None
                With nowa_kol
                    .HeaderStyles.Default.Background.Color1 = Color.White
                    .HeaderStyles.ReadOnly.Background.Color1 = Color.White
                    .HeaderStyles.ReadOnlyMouseOver.Background.Color1 = Color.White
                    .HeaderStyles.ReadOnlySelected.Background.Color1 = Color.White
                    .HeaderStyles.Default.TextColor = Color.Black
                    .HeaderText = "F4A"
                    .Name = "F4A"
                    .Width = szer_grid
                End With

                If Strings.Left(Form_Glowna.DataGridView_Skladka_M("colSheet", i).Value, 3) = "F4A" And Form_Glowna.DataGridView_Skladka_M("colState", i).Value = "stateValue" Then
                    SG_KolejnoscArkuszy.PrimaryGrid.Columns.Add(nowa_kol)
                End If
                If Strings.Left(Form_Glowna.DataGridView_Skladka_M("colSheet", i).Value, 3) = My.Resources.ResourceStrings.txtArkusz2_RO2 Then
                    SG_KolejnoscArkuszy.PrimaryGrid.Columns.Add(Sheet2Column)
                End If
            Next i

            For j = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1
                SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).HeaderText = SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name + " " + CStr(j + 1)
            Next j

        End If

        ' Aligns DisplayIndex with collection position, so the first order shown is the insertion
        ' order. The range builders read DisplayIndex + 1 as the slot number.
        For j = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1
            SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex = j
        Next j

        ' The horizontal-resize cursor signals that columns are meant to be dragged sideways.
        SG_KolejnoscArkuszy.Cursor = Cursors.SizeWE
    End Sub

    ''' <summary>
    ''' Renumbers every header from DisplayIndex + 1 so each label shows its on-screen position
    ''' after a drag. Name is left unchanged, so the keys used by the range builders are not
    ''' affected.
    ''' </summary>
    Private Sub SG_KolejnoscArkuszy_ColumnMoved(ByVal sender As Object, ByVal e As GridColumnEventArgs) Handles SG_KolejnoscArkuszy.ColumnMoved

        For i = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1
            SG_KolejnoscArkuszy.PrimaryGrid.Columns(i).HeaderText = SG_KolejnoscArkuszy.PrimaryGrid.Columns(i).Name + " " + CStr(SG_KolejnoscArkuszy.PrimaryGrid.Columns(i).DisplayIndex + 1)
        Next i

    End Sub


    ''' <summary>
    ''' Fills LayoutCalculator.ItemKinds and Labels for each slot from the columns' on-screen order,
    ''' then builds nested ranges. The first slot spans start_min to start_max, and each later slot
    ''' moves inward from both ends. The OK handler passes 1 and the number of rows in the file
    ''' list.
    ''' </summary>
    Sub Wypelnij_tabele_zakresow_AWA(start_min As Integer, start_max As Integer)

        ' Index 0 is set to zero; real slots start at 1.
        LayoutCalculator.XPositions(0) = 0
        LayoutCalculator.EndPositions(0) = 0
        LayoutCalculator.ItemKinds(0) = 0

        Dim j As Integer = 0


        If LayoutCalculator.GroupSize = 16 Then

            ' A column's slot is DisplayIndex + 1, so slot 1 is the leftmost column. Only slots
            ' whose column name matches one of the tests below are written; any other slot keeps
            ' its earlier contents.
            For j = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1
                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = My.Resources.ResourceStrings.txtArkusz8_RP Then
                    ' The kind stored here is what the OK handler uses to choose a row builder.
                    ' The label is LocalizedTextAN plus a fixed suffix.
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 8
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L1"
                End If
                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = My.Resources.ResourceStrings.txtArkusz4_RP Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 4
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L2"
                End If
                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = My.Resources.ResourceStrings.txtArkusz2_RP Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 2
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L3"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "F16A" Then
                    ' The full-sheet column takes GroupSize itself as its kind and LocalizedTextAP
                    ' as its label.
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = LayoutCalculator.GroupSize
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAP
                End If

            Next j

        End If

        If LayoutCalculator.GroupSize = 12 Then
            For j = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1

                ' For group size 12, the names matched are "G12A", "F8A", "G12B", "G12C", "G12D"
                ' and "F12A", giving kinds 10, 8, 4, 6, 2 and 12. A special column only gets a
                ' kind if the name Wypelnij_Grid derived for it (the sheet code without its last
                ' character) equals one of these.
                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "G12A" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 10
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L4"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "F8A" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 8
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L4"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "G12B" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 4
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L5"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "G12C" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 6
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L1"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "G12D" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 2
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L6"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "F12A" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = LayoutCalculator.GroupSize
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAP
                End If

            Next j

        End If


        If LayoutCalculator.GroupSize = 8 Then
            For j = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1
                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "F8A" Then
                    ' For group size 8, the "F8A" column is the full sheet, so its kind equals
                    ' GroupSize.
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = LayoutCalculator.GroupSize
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAP
                End If
                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = My.Resources.ResourceStrings.txtArkusz4_RO Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 4
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L1"
                End If
                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = My.Resources.ResourceStrings.txtArkusz2_RO Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 2
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L2"
                End If
            Next j
        End If

        If LayoutCalculator.GroupSize = 4 Then

            For j = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1
                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = My.Resources.ResourceStrings.txtArkusz2_RO2 Then
                    ' For group size 4, only the two-page resource column and the "F4A" full-sheet
                    ' column are recognised.
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 2
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L1"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "F4A" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = LayoutCalculator.GroupSize
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAP
                End If

            Next j
        End If
        '=======================================================================

        LayoutCalculator.ItemNumbers(1) = 1

        ' Slot 1 spans the whole range passed in; each later slot is derived from the slot before
        ' it.
        LayoutCalculator.XPositions(1) = start_min
        LayoutCalculator.EndPositions(1) = start_max

        For j = 2 To LayoutCalculator.ItemCount

            LayoutCalculator.ItemNumbers(j) = j
            ' Each step moves the start forward and the end back by half the previous slot's kind.
            ' For example, with 1 and 32 and kinds 16, 8, 4: slot 2 spans 9 to 24 and slot 3 spans
            ' 13 to 20. The loop runs to ItemCount rather than the column count, so it relies on
            ' the two being equal.
            LayoutCalculator.XPositions(j) = LayoutCalculator.XPositions(j - 1) + (LayoutCalculator.ItemKinds(j - 1) / 2)
            LayoutCalculator.EndPositions(j) = LayoutCalculator.EndPositions(j - 1) - (LayoutCalculator.ItemKinds(j - 1) / 2)

        Next j

    End Sub

    ''' <summary>
    ''' Uses the same kind and label mapping as Wypelnij_tabele_zakresow_AWA, but lays slots end to
    ''' end starting at page 1, so it takes no bounds.
    ''' </summary>
    Sub Wypelnij_tabele_zakresow_AOA()


        '=======================================================================
        LayoutCalculator.XPositions(0) = 0
        LayoutCalculator.EndPositions(0) = 0
        LayoutCalculator.ItemKinds(0) = 0

        Dim j As Integer = 0

        If LayoutCalculator.GroupSize = 16 Then
            For j = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1
                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = My.Resources.ResourceStrings.txtArkusz8_RP Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 8
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L1"
                End If
                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = My.Resources.ResourceStrings.txtArkusz4_RP Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 4
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L2"
                End If
                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = My.Resources.ResourceStrings.txtArkusz2_RP Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 2
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L3"
                End If
                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "F16A" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = LayoutCalculator.GroupSize
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAP
                End If

            Next j

        End If

        If LayoutCalculator.GroupSize = 12 Then
            For j = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "G12A" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 10
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L4"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "F8A" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 8
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L4"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "G12B" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 4
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L5"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "G12C" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 6
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L1"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "G12D" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 2
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L6"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "F12A" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = LayoutCalculator.GroupSize
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAP
                End If

            Next j

        End If

        If LayoutCalculator.GroupSize = 8 Then
            For j = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "F8A" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = LayoutCalculator.GroupSize
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAP
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = My.Resources.ResourceStrings.txtArkusz4_RO Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 4
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L1"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = My.Resources.ResourceStrings.txtArkusz2_RO Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 2
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L2"
                End If

            Next j
        End If

        If LayoutCalculator.GroupSize = 4 Then

            For j = 0 To SG_KolejnoscArkuszy.PrimaryGrid.Columns.Count - 1
                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = My.Resources.ResourceStrings.txtArkusz2_RO2 Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = 2
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAN + "L1"
                End If

                If SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).Name = "F4A" Then
                    LayoutCalculator.ItemKinds(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = LayoutCalculator.GroupSize
                    LayoutCalculator.Labels(SG_KolejnoscArkuszy.PrimaryGrid.Columns(j).DisplayIndex + 1) = My.Resources.ResourceStrings.LocalizedTextAP
                End If


            Next j
        End If
        '===============  FinALNE wYPEŁNIANIE =================================

        LayoutCalculator.ItemNumbers(1) = 1

        ' Slots are consecutive. For example, kinds 16, 8, 4 give 1 to 16, 17 to 24 and 25 to 28.
        ' A zero kind gives an end one below its start, and the next slot then begins at that same
        ' start.
        LayoutCalculator.XPositions(1) = 1
        LayoutCalculator.EndPositions(1) = LayoutCalculator.XPositions(1) + LayoutCalculator.ItemKinds(1) - 1


        For j = 2 To LayoutCalculator.ItemCount

            LayoutCalculator.ItemNumbers(j) = j
            ' Each slot starts one after the previous slot's end, so the order of the ranges
            ' follows the column order the user set.
            LayoutCalculator.XPositions(j) = LayoutCalculator.EndPositions(j - 1) + 1
            LayoutCalculator.EndPositions(j) = LayoutCalculator.XPositions(j) + LayoutCalculator.ItemKinds(j) - 1
        Next j

    End Sub

    ''' <summary>
    ''' Applies the chosen order. It fills the range tables for the selected binding mode, empties
    ''' both main grids, and recomputes the sheet layout. It then appends rows slot by slot through
    ''' the builder that matches the group size and kind. Finally it marks the file list, renumbers,
    ''' and copies the rotation grid into LayoutCalculator.ScratchGrid.
    ''' </summary>
    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click

        ' The flag stays false while the rows are rebuilt and is set to true only after all
        ' builders have run.
        ImpositionState.IsDoubleSidedOutput = False

        ' The two checks are independent. If both are checked, AWA runs second and overwrites the
        ' ranges AOA computed. If neither is checked, the tables keep their previous contents.
        If Form_Glowna.BI_KlejonaAOA.Checked = True Then Wypelnij_tabele_zakresow_AOA()
        ' The upper bound of the nested ranges is the number of rows in the file list.
        If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then Wypelnij_tabele_zakresow_AWA(1, Form_Glowna.DGW_ListaPlikowM.Rows.Count)


        Dim i As Integer = 0

        ' Both grids are emptied first, so the builders below append to empty grids.
        Form_Glowna.DataGridView_Skladka_M.RowCount = 0
        Form_Glowna.DataGridView_Obroty_M.RowCount = 0

        ' Runs after the tables are filled and the grids cleared, using the current
        ' LayoutCalculator.Mode.
        LayoutCalculator.ComputeSheetLayout(LayoutCalculator.Mode)


        If Form_Glowna.BI_KlejonaAOA.Checked Then
            For i = 1 To LayoutCalculator.ItemCount

                ' Full signatures use AddFullSignatureRows with the plain item number as their
                ' text. Partial kinds get the text number + txtUczestnik_napis + label +
                ' nawiasZamykajacy. In AOA, the fourth argument is the item number. A kind with no
                ' matching branch for the group size adds no rows.
                Select Case LayoutCalculator.GroupSize
                    Case 16
                        If LayoutCalculator.ItemKinds(i) = 16 Then LayoutCalculator.AddFullSignatureRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)), CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")
                        If LayoutCalculator.ItemKinds(i) = 8 Then BindingRowFormatter.AddEightPageRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")
                        If LayoutCalculator.ItemKinds(i) = 4 Then BindingRowFormatter.AddFourPageRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")
                        If LayoutCalculator.ItemKinds(i) = 2 Then BindingRowFormatter.AddGridRow(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")


                    Case 12
                        If LayoutCalculator.ItemKinds(i) = 12 Then LayoutCalculator.AddFullSignatureRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)), CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")
                        ' Group size 12 sends kinds 10, 8, 6, 4 and 2 to BindingColorizer.
                        If LayoutCalculator.ItemKinds(i) = 10 Then BindingColorizer.AddTenPageRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")
                        If LayoutCalculator.ItemKinds(i) = 8 Then BindingColorizer.AddEightPageRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")
                        If LayoutCalculator.ItemKinds(i) = 6 Then BindingColorizer.AddSixPageRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")
                        If LayoutCalculator.ItemKinds(i) = 4 Then BindingColorizer.AddFourPageRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")
                        If LayoutCalculator.ItemKinds(i) = 2 Then BindingColorizer.AddTwoPageRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")

                    Case 8
                        If LayoutCalculator.ItemKinds(i) = 8 Then LayoutCalculator.AddFullSignatureRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)), CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")
                        ' Group size 8 sends partial kinds to LayoutBuilder: kind 4 to
                        ' AddSheetRows and kind 2 to AddSingleSheetRows.
                        If LayoutCalculator.ItemKinds(i) = 4 Then LayoutBuilder.AddSheetRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")
                        If LayoutCalculator.ItemKinds(i) = 2 Then LayoutBuilder.AddSingleSheetRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")

                    Case 4
                        If LayoutCalculator.ItemKinds(i) = 4 Then LayoutCalculator.AddFullSignatureRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)), CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")
                        ' Group size 4 sends kind 2 to FramePrinter.GridRowBuilder.AppendEntryRow.
                        If LayoutCalculator.ItemKinds(i) = 2 Then FramePrinter.GridRowBuilder.AppendEntryRow(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")

                    Case 2
                        ' Group size 2 has only full signatures.
                        If LayoutCalculator.ItemKinds(i) = 2 Then LayoutCalculator.AddFullSignatureRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)), CStr(LayoutCalculator.ItemNumbers(i)), "BindingModeAOA")


                End Select

            Next i
        End If

        '------------------------------------------------------------------------------------------
        If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then
            ' In AWA, the fourth argument is always "1" rather than the item number. Fewer kinds
            ' have branches here: 16, 8 and 4 for size 16; 12, 8 and 4 for size 12; 8 and 4 for
            ' size 8; only 4 for size 4. A slot of any other kind adds no rows.
            For i = 1 To LayoutCalculator.ItemCount
                Select Case LayoutCalculator.GroupSize
                    Case 16
                        If LayoutCalculator.ItemKinds(i) = 16 Then LayoutCalculator.AddFullSignatureRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)), CStr(1), "BindingModeAWA")
                        If LayoutCalculator.ItemKinds(i) = 8 Then BindingRowFormatter.AddEightPageRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(1), "BindingModeAWA")
                        If LayoutCalculator.ItemKinds(i) = 4 Then BindingRowFormatter.AddFourPageRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(1), "BindingModeAWA")

                    Case 12
                        If LayoutCalculator.ItemKinds(i) = 12 Then LayoutCalculator.AddFullSignatureRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)), CStr(1), "BindingModeAWA")
                        If LayoutCalculator.ItemKinds(i) = 8 Then BindingColorizer.AddEightPageRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(1), "BindingModeAWA")
                        If LayoutCalculator.ItemKinds(i) = 4 Then BindingColorizer.AddFourPageRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(1), "BindingModeAWA")

                    Case 8
                        If LayoutCalculator.ItemKinds(i) = 8 Then LayoutCalculator.AddFullSignatureRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)), CStr(1), "BindingModeAWA")
                        If LayoutCalculator.ItemKinds(i) = 4 Then LayoutBuilder.AddSheetRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)) + My.Resources.ResourceStrings.txtUczestnik_napis + LayoutCalculator.Labels(i) + My.Resources.ResourceStrings.nawiasZamykajacy, CStr(1), "BindingModeAWA")

                    Case 4
                        If LayoutCalculator.ItemKinds(i) = 4 Then LayoutCalculator.AddFullSignatureRows(LayoutCalculator.XPositions(i), LayoutCalculator.EndPositions(i), CStr(LayoutCalculator.ItemNumbers(i)), CStr(1), "BindingModeAWA")

                End Select
            Next i

        End If


        ' ImpositionState.OutputPageCount serves as the loop counter, so after the loop it equals
        ' the number of rows in the file list. Column 9 of every file row is set to the same
        ' value.
        ImpositionState.IsDoubleSidedOutput = True
        For ImpositionState.OutputPageCount = 0 To Form_Glowna.DGW_ListaPlikowM.Rows.Count - 1
            Form_Glowna.DGW_ListaPlikowM(9, ImpositionState.OutputPageCount).Value = "fileValue"
        Next

        ' Runs after every row has been appended and the file list updated.
        Form_Glowna.PrzenumerujM()


        '=========================================================================
        Dim jjj = 0
        Dim iii = 0

        ' ScratchGrid is indexed (column, row) and sized from DataGridView_Obroty_M after the
        ' builders have filled it. With no rows, the row dimension is empty and the loops do not
        ' run.
        ReDim LayoutCalculator.ScratchGrid(Form_Glowna.DataGridView_Obroty_M.ColumnCount - 1, Form_Glowna.DataGridView_Obroty_M.RowCount - 1)
        For jjj = 0 To Form_Glowna.DataGridView_Obroty_M.RowCount - 1
            For iii = 0 To Form_Glowna.DataGridView_Obroty_M.ColumnCount - 1
                ' CInt turns an empty (Nothing) cell into 0. Text that is not numeric throws
                ' InvalidCastException.
                LayoutCalculator.ScratchGrid(iii, jjj) = CInt(Form_Glowna.DataGridView_Obroty_M(iii, jjj).Value)
            Next iii
        Next jjj

        ' Restores the default cursor and refreshes and focuses the rebuilt sheet grid on the main
        ' form.
        Cursor.Current = Cursors.Default
        Form_Glowna.DataGridView_Skladka_M.Refresh()
        Form_Glowna.DataGridView_Skladka_M.Focus()

        LayoutCalculator.RefreshLayoutButtons(True)

        ' The tables and grids have already been updated by this point, so closing only dismisses
        ' the form.
        Me.Close()

    End Sub

    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        ' Closes without touching LayoutCalculator or the main form's grids, so the previous
        ' layout stays as it was.
        Me.Close()
    End Sub

    Private Sub Form_KolejnoscNiepelnych_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Makes the form visible now that the grid is built; WinForms clamps any opacity above 1
        ' to fully opaque.
        Me.Opacity = 100
    End Sub


End Class
End Namespace
