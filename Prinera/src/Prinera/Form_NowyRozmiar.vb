' A dialog that edits one cell of the imposition grids shared through ImpositionState. Those grids
' are indexed by a column or row number and a side, 0 or 1. The caller picks the cell through the
' three public fields. On OK it stores a scale for the column and an offset for the row on that
' side, and flags each as locked when it differs from the main form's net size. It then copies
' those values to the partner column, row or side that matches the duplex mode checked on the main
' form. Last, it writes cut widths and heights over either that one column and row or a whole
' range. The reset button instead restores default values for every column and row, and both
' buttons close the dialog with DialogResult.OK.
Imports App.Geometry
Imports SettingsExport
Namespace Prinera
Public Class Form_NowyRozmiar
    ''' <summary>
    ''' These fields are also used as loop variables in OK_Button_Click, so after OK they no longer
    ''' hold the values the caller set.
    ''' </summary>
    Public biezacy_wiersz As Integer
    ''' <summary>
    ''' Column index into ScaleGrid, ColumnLockedGrid and CellWidthGrid. The mirror formula
    ''' PlateColumnsCount - column + 1 treats columns as numbered from 1.
    ''' </summary>
    Public biezaca_kolumna As Integer
    ''' <summary>
    ''' Side index, the second subscript of every grid. The mirroring in OK_Button_Click acts only
    ''' on the values 0 and 1.
    ''' </summary>
    Public biezaca_strona As Integer

    ''' <summary>
    ''' The inner TableLayoutPanel5 can be used only while the main form's ChB_SpadyRowne_i is
    ''' checked. The color scheme is applied before the form is shown.
    ''' </summary>
    Private Sub Form_NowyRozmiar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays invisible from Load until Shown makes it opaque again.
        Me.Opacity = 0
        TableLayoutPanel5.Enabled = Form_Glowna.ChB_SpadyRowne_i.Checked
        Call SettingsExporter.ApplyColorScheme(Me)

    End Sub
    Private Sub Form_NowyRozmiar_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Opacity = 100
        II_Kolumna.Focus()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
    Sub Aktualizuj()

    End Sub
    ''' <summary>
    ''' Work runs in a fixed order. First the scale and offset of the selected cell are stored and
    ''' lock-flagged. Then they are mirrored by duplex mode, the ranges for widths and heights are
    ''' chosen, and the two fill loops run. Every lock test compares against nowaHNetto and
    ''' nowaVNetto, so those must be settled before any test.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Call Aktualizuj()
        ' The main form's net width and height are the reference sizes. A stored value equal to
        ' them counts as unlocked.
        Dim nowaHNetto As Single = Form_Glowna.NUD_HNetto_i.Value
        Dim nowaVNetto As Single = Form_Glowna.NUD_VNetto_i.Value

        ' The column scale and the row offset go onto the current side only. The mode blocks below
        ' copy them elsewhere.
        ImpositionState.ScaleGrid(biezaca_kolumna, biezaca_strona) = II_Kolumna.Value
        ImpositionState.OffsetGrid(biezacy_wiersz, biezaca_strona) = II_Wiersz.Value

        ' In preview mode the references swap, so the column scale is compared with the net height
        ' and the row offset with the net width.
        If SettingsExporter.IsPreviewMode Then
            nowaHNetto = Form_Glowna.NUD_VNetto_i.Value
            nowaVNetto = Form_Glowna.NUD_HNetto_i.Value
        End If

        ' The lock flag is recomputed on every OK, so setting a value back to the net size clears
        ' a lock set earlier.
        If ImpositionState.ScaleGrid(biezaca_kolumna, biezaca_strona) <> nowaHNetto Then
            ImpositionState.ColumnLockedGrid(biezaca_kolumna, biezaca_strona) = True
        Else
            ImpositionState.ColumnLockedGrid(biezaca_kolumna, biezaca_strona) = False
        End If
        If ImpositionState.OffsetGrid(biezacy_wiersz, biezaca_strona) <> nowaVNetto Then
            ImpositionState.CellLockedGrid(biezacy_wiersz, biezaca_strona) = True
        Else
            ImpositionState.CellLockedGrid(biezacy_wiersz, biezaca_strona) = False
        End If


        ' Single-sided mirror across columns on side 0: the partner of column c is
        ' PlateColumnsCount - c + 1. Both branches compute the same index, since -(c - N) + 1
        ' equals N - c + 1. With 4 columns, 1 pairs with 4 and 3 pairs with 2. The source is
        ' always side 0, whatever the current side.
        If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True Then
            ' N / 2 is floating-point division. With 5 columns, column 3 fails 3 <= 2.5 and takes
            ' the second branch, whose partner index is 3 itself.
            If biezaca_kolumna <= ImpositionState.PlateColumnsCount / 2 Then
                ImpositionState.ScaleGrid(ImpositionState.PlateColumnsCount - biezaca_kolumna + 1, 0) = ImpositionState.ScaleGrid(biezaca_kolumna, 0)
                If ImpositionState.ScaleGrid(ImpositionState.PlateColumnsCount - biezaca_kolumna + 1, 0) <> nowaHNetto Then
                    ImpositionState.ColumnLockedGrid(ImpositionState.PlateColumnsCount - biezaca_kolumna + 1, 0) = True
                Else
                    ImpositionState.ColumnLockedGrid(ImpositionState.PlateColumnsCount - biezaca_kolumna + 1, 0) = False
                End If
            End If
            If biezaca_kolumna > ImpositionState.PlateColumnsCount / 2 Then
                ImpositionState.ScaleGrid(-(biezaca_kolumna - ImpositionState.PlateColumnsCount) + 1, 0) = ImpositionState.ScaleGrid(biezaca_kolumna, 0)
                If ImpositionState.ScaleGrid(-(biezaca_kolumna - ImpositionState.PlateColumnsCount) + 1, 0) <> nowaHNetto Then
                    ImpositionState.ColumnLockedGrid(-(biezaca_kolumna - ImpositionState.PlateColumnsCount) + 1, 0) = True
                Else
                    ImpositionState.ColumnLockedGrid(-(biezaca_kolumna - ImpositionState.PlateColumnsCount) + 1, 0) = False
                End If
            End If

        End If

        ' Two-sided mirror across columns: the scale goes to the mirrored column on the other
        ' side. For example, with 4 columns, column 1 on side 0 feeds column 4 on side 1. The row
        ' offset goes to the same row on the other side.
        If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Then
            If biezaca_strona = 0 Then
                ImpositionState.ScaleGrid(ImpositionState.PlateColumnsCount - biezaca_kolumna + 1, 1) = ImpositionState.ScaleGrid(biezaca_kolumna, 0)


                If ImpositionState.ScaleGrid(ImpositionState.PlateColumnsCount - biezaca_kolumna + 1, 1) <> nowaHNetto Then
                    ImpositionState.ColumnLockedGrid(ImpositionState.PlateColumnsCount - biezaca_kolumna + 1, 1) = True
                Else
                    ImpositionState.ColumnLockedGrid(ImpositionState.PlateColumnsCount - biezaca_kolumna + 1, 1) = False
                End If
                ImpositionState.OffsetGrid(biezacy_wiersz, 1) = ImpositionState.OffsetGrid(biezacy_wiersz, 0)
                If ImpositionState.OffsetGrid(biezacy_wiersz, 1) <> nowaVNetto Then
                    ImpositionState.CellLockedGrid(biezacy_wiersz, 1) = True
                Else
                    ImpositionState.CellLockedGrid(biezacy_wiersz, 1) = False
                End If
            End If
            If biezaca_strona = 1 Then
                ' From side 1 back to side 0, using the same partner index N - c + 1.
                ImpositionState.ScaleGrid(-(biezaca_kolumna - ImpositionState.PlateColumnsCount) + 1, 0) = ImpositionState.ScaleGrid(biezaca_kolumna, 1)

                If ImpositionState.ScaleGrid(-(biezaca_kolumna - ImpositionState.PlateColumnsCount) + 1, 0) <> nowaHNetto Then
                    ImpositionState.ColumnLockedGrid(-(biezaca_kolumna - ImpositionState.PlateColumnsCount) + 1, 0) = True
                Else
                    ImpositionState.ColumnLockedGrid(-(biezaca_kolumna - ImpositionState.PlateColumnsCount) + 1, 0) = False
                End If


                ImpositionState.OffsetGrid(biezacy_wiersz, 0) = ImpositionState.OffsetGrid(biezacy_wiersz, 1)
                If ImpositionState.OffsetGrid(biezacy_wiersz, 0) <> nowaVNetto Then
                    ImpositionState.CellLockedGrid(biezacy_wiersz, 0) = True
                Else
                    ImpositionState.CellLockedGrid(biezacy_wiersz, 0) = False
                End If
            End If
        End If

        If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True Then
            If biezacy_wiersz <= ImpositionState.PlateRowCount / 2 Then
                ImpositionState.OffsetGrid(ImpositionState.PlateRowCount - biezacy_wiersz + 1, 0) = ImpositionState.OffsetGrid(biezacy_wiersz, 0)
                If ImpositionState.OffsetGrid(ImpositionState.PlateRowCount - biezacy_wiersz + 1, 0) <> nowaVNetto Then
                    ImpositionState.CellLockedGrid(ImpositionState.PlateRowCount - biezacy_wiersz + 1, 0) = True
                Else
                    ImpositionState.CellLockedGrid(ImpositionState.PlateRowCount - biezacy_wiersz + 1, 0) = False
                End If
            End If
            If biezacy_wiersz > ImpositionState.PlateRowCount / 2 Then
                ImpositionState.OffsetGrid(-(biezacy_wiersz - ImpositionState.PlateRowCount) + 1, 0) = ImpositionState.OffsetGrid(biezacy_wiersz, 0)
                If ImpositionState.OffsetGrid(-(biezacy_wiersz - ImpositionState.PlateRowCount) + 1, 0) <> nowaVNetto Then
                    ImpositionState.CellLockedGrid(-(biezacy_wiersz - ImpositionState.PlateRowCount) + 1, 0) = True
                Else
                    ImpositionState.CellLockedGrid(-(biezacy_wiersz - ImpositionState.PlateRowCount) + 1, 0) = False
                End If
            End If
        End If

        ' Two-sided mirror across rows: the offset goes to the mirrored row on the other side. The
        ' column scale goes to the same column on the other side, the reverse of the PelnyB
        ' pairing.
        If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then
            If biezaca_strona = 0 Then
                ' The written index -(r - R) + 1 equals the R - r + 1 that the next test reads, so
                ' the lock check tests the value just copied.
                ImpositionState.OffsetGrid(-(biezacy_wiersz - ImpositionState.PlateRowCount) + 1, 1) = ImpositionState.OffsetGrid(biezacy_wiersz, 0)
                If ImpositionState.OffsetGrid(ImpositionState.PlateRowCount - biezacy_wiersz + 1, 1) <> nowaVNetto Then
                    ImpositionState.CellLockedGrid(ImpositionState.PlateRowCount - biezacy_wiersz + 1, 1) = True
                Else
                    ImpositionState.CellLockedGrid(ImpositionState.PlateRowCount - biezacy_wiersz + 1, 1) = False
                End If
                ImpositionState.ScaleGrid(biezaca_kolumna, 1) = ImpositionState.ScaleGrid(biezaca_kolumna, 0)
                If ImpositionState.ScaleGrid(biezaca_kolumna, 1) <> nowaHNetto Then
                    ImpositionState.ColumnLockedGrid(biezaca_kolumna, 1) = True
                Else
                    ImpositionState.ColumnLockedGrid(biezaca_kolumna, 1) = False
                End If
            End If
            If biezaca_strona = 1 Then
                ImpositionState.OffsetGrid(ImpositionState.PlateRowCount - biezacy_wiersz + 1, 0) = ImpositionState.OffsetGrid(biezacy_wiersz, 1)
                If ImpositionState.OffsetGrid(ImpositionState.PlateRowCount - biezacy_wiersz + 1, 0) <> nowaVNetto Then
                    ImpositionState.CellLockedGrid(ImpositionState.PlateRowCount - biezacy_wiersz + 1, 0) = True
                Else
                    ImpositionState.CellLockedGrid(ImpositionState.PlateRowCount - biezacy_wiersz + 1, 0) = False
                End If
                ImpositionState.ScaleGrid(biezaca_kolumna, 0) = ImpositionState.ScaleGrid(biezaca_kolumna, 1)
                If ImpositionState.ScaleGrid(biezaca_kolumna, 0) <> nowaHNetto Then
                    ImpositionState.ColumnLockedGrid(biezaca_kolumna, 0) = True
                Else
                    ImpositionState.ColumnLockedGrid(biezaca_kolumna, 0) = False
                End If
            End If
        End If

        ' These bounds start at 0. If none of the mode buttons below is checked, both loops run
        ' once, at index 0. When several blocks apply, the last one checked sets the bounds.
        Dim biezaca_kolumna_od As Integer = 0
        Dim biezaca_kolumna_do As Integer = 0
        Dim biezacy_wiersz_od As Integer = 0
        Dim biezacy_wiersz_do As Integer = 0

        ' Each switch off limits the fill to the current column or row. Each switch on widens it
        ' to 1 through count - 1; with 6 columns that is 1 to 5.
        If Form_Glowna.ButtonX_Jednostronny.Checked = True Then
            If sb_WszystkieKolumny.Value = False Then : biezaca_kolumna_od = biezaca_kolumna : End If
            If sb_WszystkieKolumny.Value = False Then : biezaca_kolumna_do = biezaca_kolumna : End If

            If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_od = 1 : End If
            If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_do = ImpositionState.PlateColumnsCount - 1 : End If

            If sb_WszystkieWiersze.Value = False Then : biezacy_wiersz_od = biezacy_wiersz : End If
            If sb_WszystkieWiersze.Value = False Then : biezacy_wiersz_do = biezacy_wiersz : End If

            If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_od = 1 : End If
            If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_do = ImpositionState.PlateRowCount - 1 : End If
        End If

        ' With all columns chosen, side 0 fills 1 to N - 1 and side 1 fills 2 to N. With 6
        ' columns, side 1 covers 2 to 6.
        If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Then

            If sb_WszystkieKolumny.Value = False Then : biezaca_kolumna_od = biezaca_kolumna : End If
            If sb_WszystkieKolumny.Value = False Then : biezaca_kolumna_do = biezaca_kolumna : End If

            If biezaca_strona = 0 Then
                If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_od = 1 : End If
                If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_do = ImpositionState.PlateColumnsCount - 1 : End If
            End If
            If biezaca_strona = 1 Then
                If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_od = 2 : End If
                If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_do = ImpositionState.PlateColumnsCount : End If
            End If

            If sb_WszystkieWiersze.Value = False Then : biezacy_wiersz_od = biezacy_wiersz : End If
            If sb_WszystkieWiersze.Value = False Then : biezacy_wiersz_do = biezacy_wiersz : End If

            If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_od = 1 : End If
            If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_do = ImpositionState.PlateRowCount - 1 : End If
        End If

        ' Single-sided column mirroring fills only one half, and the fill loop copies it onto the
        ' other half.
        If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then
            If sb_WszystkieKolumny.Value = False Then : biezaca_kolumna_od = biezaca_kolumna : End If
            If sb_WszystkieKolumny.Value = False Then : biezaca_kolumna_do = biezaca_kolumna : End If

            ' This compares with the full count, not half of it, so a column within the plate
            ' always takes this branch. Assigning N / 2 to an Integer rounds the result: 6 columns
            ' gives a range of 1 to 3.
            If biezaca_kolumna <= ImpositionState.PlateColumnsCount Then
                If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_od = 1 : End If
                If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_do = ImpositionState.PlateColumnsCount / 2 : End If
            End If
            If biezaca_kolumna > ImpositionState.PlateColumnsCount Then
                If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_od = ImpositionState.PlateColumnsCount / 2 + 1 : End If
                If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_do = ImpositionState.PlateColumnsCount : End If
            End If

            If sb_WszystkieWiersze.Value = False Then : biezacy_wiersz_od = biezacy_wiersz : End If
            If sb_WszystkieWiersze.Value = False Then : biezacy_wiersz_do = biezacy_wiersz : End If

            If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_od = 1 : End If
            If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_do = ImpositionState.PlateRowCount - 1 : End If
        End If

        ' For two-sided rows, side 0 fills rows 1 to R - 1 and side 1 fills rows 2 to R. Columns
        ' use 1 to N - 1 on either side.
        If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then

            If sb_WszystkieKolumny.Value = False Then : biezaca_kolumna_od = biezaca_kolumna : End If
            If sb_WszystkieKolumny.Value = False Then : biezaca_kolumna_do = biezaca_kolumna : End If

            If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_od = 1 : End If
            If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_do = ImpositionState.PlateColumnsCount - 1 : End If

            If sb_WszystkieWiersze.Value = False Then : biezacy_wiersz_od = biezacy_wiersz : End If
            If sb_WszystkieWiersze.Value = False Then : biezacy_wiersz_do = biezacy_wiersz : End If

            If biezaca_strona = 0 Then
                If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_od = 1 : End If
                If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_do = ImpositionState.PlateRowCount - 1 : End If
            End If
            If biezaca_strona = 1 Then
                If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_od = 2 : End If
                If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_do = ImpositionState.PlateRowCount : End If
            End If
        End If

        ' The row range is the half that holds the current row. With 6 rows, row 2 gives 1 to 3
        ' and row 5 gives 4 to 6.
        If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then

            If sb_WszystkieKolumny.Value = False Then : biezaca_kolumna_od = biezaca_kolumna : End If
            If sb_WszystkieKolumny.Value = False Then : biezaca_kolumna_do = biezaca_kolumna : End If

            If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_od = 1 : End If
            If sb_WszystkieKolumny.Value = True Then : biezaca_kolumna_do = ImpositionState.PlateColumnsCount - 1 : End If

            If sb_WszystkieWiersze.Value = False Then : biezacy_wiersz_od = biezacy_wiersz : End If
            If sb_WszystkieWiersze.Value = False Then : biezacy_wiersz_do = biezacy_wiersz : End If


            If biezacy_wiersz <= ImpositionState.PlateRowCount / 2 Then
                If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_od = 1 : End If
                If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_do = ImpositionState.PlateRowCount / 2 : End If
            End If
            If biezacy_wiersz > ImpositionState.PlateRowCount / 2 Then
                If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_od = ImpositionState.PlateRowCount / 2 + 1 : End If
                If sb_WszystkieWiersze.Value = True Then : biezacy_wiersz_do = ImpositionState.PlateRowCount : End If
            End If

        End If

        ' The field biezaca_kolumna is the loop counter here, so after the loop it holds the upper
        ' bound plus one. Each column in range takes the cut width on the current side before the
        ' mode-specific copy.
        For biezaca_kolumna = biezaca_kolumna_od To biezaca_kolumna_do
            ImpositionState.CellWidthGrid(biezaca_kolumna, biezaca_strona) = II_Wycinka_K.Value
            If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then
                If biezaca_kolumna <= ImpositionState.PlateColumnsCount / 2 Then
                    ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount - biezaca_kolumna + 1, 0) = ImpositionState.CellWidthGrid(biezaca_kolumna, 0)
                End If
                If biezaca_kolumna > ImpositionState.PlateColumnsCount / 2 Then
                    ImpositionState.CellWidthGrid(-(biezaca_kolumna - ImpositionState.PlateColumnsCount) + 1, 0) = ImpositionState.CellWidthGrid(biezaca_kolumna, 0)
                End If
            End If

            If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Then
                If biezaca_strona = 0 Then
                    ImpositionState.CellWidthGrid(ImpositionState.PlateColumnsCount - biezaca_kolumna + 1, 1) = ImpositionState.CellWidthGrid(biezaca_kolumna, 0)
                End If
                If biezaca_strona = 1 Then
                    ImpositionState.CellWidthGrid(-(biezaca_kolumna - ImpositionState.PlateColumnsCount) + 1, 0) = ImpositionState.CellWidthGrid(biezaca_kolumna, 1)
                End If
            End If

            ' For row-mirrored two-sided mode, widths only copy straight across to the same column
            ' on the other side.
            If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then
                If biezaca_strona = 0 Then
                    ImpositionState.CellWidthGrid(biezaca_kolumna, 1) = ImpositionState.CellWidthGrid(biezaca_kolumna, 0)
                End If
                If biezaca_strona = 1 Then
                    ImpositionState.CellWidthGrid(biezaca_kolumna, 0) = ImpositionState.CellWidthGrid(biezaca_kolumna, 1)
                End If
            End If
        Next

        ' Each row in range takes the cut height on the current side. Rows are mirrored for the C
        ' modes and copied straight across for PelnyB, the reverse of the width loop.
        For biezacy_wiersz = biezacy_wiersz_od To biezacy_wiersz_do
            ImpositionState.CellHeightGrid(biezacy_wiersz, biezaca_strona) = II_Wycinka_W.Value
            If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Then
                If biezaca_strona = 0 Then
                    ImpositionState.CellHeightGrid(biezacy_wiersz, 1) = ImpositionState.CellHeightGrid(biezacy_wiersz, 0)
                End If
                If biezaca_strona = 1 Then
                    ImpositionState.CellHeightGrid(biezacy_wiersz, 0) = ImpositionState.CellHeightGrid(biezacy_wiersz, 1)
                End If
            End If
            If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then
                If biezacy_wiersz <= ImpositionState.PlateRowCount / 2 Then
                    ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount - biezacy_wiersz + 1, 0) = ImpositionState.CellHeightGrid(biezacy_wiersz, 0)
                End If
                If biezacy_wiersz > ImpositionState.PlateRowCount / 2 Then
                    ImpositionState.CellHeightGrid(-(biezacy_wiersz - ImpositionState.PlateRowCount) + 1, 0) = ImpositionState.CellHeightGrid(biezacy_wiersz, 0)
                End If
            End If
            ' The partner is row R - r + 1 on the other side, written in two equivalent forms.
            ' With 4 rows, row 1 on side 0 feeds row 4 on side 1.
            If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then
                If biezaca_strona = 0 Then
                    ImpositionState.CellHeightGrid(-(biezacy_wiersz - ImpositionState.PlateRowCount) + 1, 1) = ImpositionState.CellHeightGrid(biezacy_wiersz, 0)
                End If
                If biezaca_strona = 1 Then
                    ImpositionState.CellHeightGrid(ImpositionState.PlateRowCount - biezacy_wiersz + 1, 0) = ImpositionState.CellHeightGrid(biezacy_wiersz, 1)
                End If
            End If
        Next
        ' OK is returned only after all grids are written. Cancel closes without setting a result.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Swaps the scale and offset inputs through a Single temporary and converts it back to Decimal
    ''' for the input control.
    ''' </summary>
    Private Sub btn_ZamienRozmiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ZamienRozmiary.Click
        Dim swapSciezka As Single = II_Kolumna.Value
        II_Kolumna.Value = II_Wiersz.Value
        II_Wiersz.Value = CType(swapSciezka, Decimal)
    End Sub

    Private Sub btn_ZaznaczonaStrona_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ZaznaczonaStrona.Click

        ' Columns 3 and 4 of the current row in the main file list supply the sizes. A value
        ' outside 1 to 1000000 makes this throw; with no current row nothing changes.
        If Form_Glowna.DGW_ListaPlikowI.CurrentRow Is Nothing Then Exit Sub
        II_Kolumna.Value = CType(Form_Glowna.DGW_ListaPlikowI.Item(3, Form_Glowna.DGW_ListaPlikowI.CurrentRow.Index).Value, Decimal)
        II_Wiersz.Value = CType(Form_Glowna.DGW_ListaPlikowI.Item(4, Form_Glowna.DGW_ListaPlikowI.CurrentRow.Index).Value, Decimal)

    End Sub

    ''' <summary>
    ''' Resets every column 1 to PlateColumnsCount and every row 1 to PlateRowCount, on both sides.
    ''' Scales become GuideOffsetC, offsets become GuideOffsetD, locks are cleared and cut sizes
    ''' become 0.
    ''' </summary>
    Private Sub ButtonX_Wyzeruj_Click(sender As Object, e As EventArgs) Handles ButtonX_Wyzeruj.Click
        Dim iloscKolumn As Integer = ImpositionState.PlateColumnsCount
        ' The shared OutputPageCount and ImposedPageCount serve as loop counters here. After the
        ' reset they hold PlateColumnsCount + 1 and PlateRowCount + 1, and any earlier values in
        ' them are lost.
        ImpositionState.OutputPageCount = 1
        While ImpositionState.OutputPageCount <= iloscKolumn
            ImpositionState.ScaleGrid(ImpositionState.OutputPageCount, 1) = ImpositionState.GuideOffsetC
            ImpositionState.ScaleGrid(ImpositionState.OutputPageCount, 0) = ImpositionState.GuideOffsetC
            ImpositionState.ColumnLockedGrid(ImpositionState.OutputPageCount, 1) = False
            ImpositionState.ColumnLockedGrid(ImpositionState.OutputPageCount, 0) = False
            ImpositionState.CellWidthGrid(ImpositionState.OutputPageCount, 1) = 0
            ImpositionState.CellWidthGrid(ImpositionState.OutputPageCount, 0) = 0
            ImpositionState.OutputPageCount = ImpositionState.OutputPageCount + 1
        End While
        Dim iloscWierszy As Integer = ImpositionState.PlateRowCount
        ImpositionState.ImposedPageCount = 1
        While ImpositionState.ImposedPageCount <= iloscWierszy
            ImpositionState.OffsetGrid(ImpositionState.ImposedPageCount, 1) = ImpositionState.GuideOffsetD
            ImpositionState.OffsetGrid(ImpositionState.ImposedPageCount, 0) = ImpositionState.GuideOffsetD
            ImpositionState.CellLockedGrid(ImpositionState.ImposedPageCount, 1) = False
            ImpositionState.CellLockedGrid(ImpositionState.ImposedPageCount, 0) = False
            ImpositionState.CellHeightGrid(ImpositionState.ImposedPageCount, 1) = 0
            ImpositionState.CellHeightGrid(ImpositionState.ImposedPageCount, 0) = 0
            ImpositionState.ImposedPageCount = ImpositionState.ImposedPageCount + 1
        End While
        ' The reset closes with the same OK result as OK_Button_Click, so the caller cannot tell
        ' the two apart from DialogResult alone.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub
End Class
End Namespace
