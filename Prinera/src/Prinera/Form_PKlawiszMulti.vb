' Edits the page number and rotation code of one slot in the main form's imposition grids through
' a small popup. On load it works out the target column from the main form's selected row and
' column. It works out the target row from the current grid row, its kolumna_data value and the
' selected side, then loads that slot's page number into the spinner and its rotation code into
' the two-state switch. OK writes both values back to the same slot, exports settings, renumbers
' the main form and refreshes the layout buttons before closing. All of this state is read from
' and written to members of Form_Glowna.
Imports System.Windows.Forms
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace Prinera
Public Class Form_PKlawiszMulti

    Private Kolumn As Integer = 0
    ''' <summary>
    ''' Captured when the form object is constructed; Load reads the current cell again so the row
    ''' matches the selection at the moment the form opens.
    ''' </summary>
    Private NR_Wybranego_Wiersza As Integer = Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y

    Private Sub btn_OK_Click(d As Object, e As EventArgs) Handles btn_OK.Click
        ' The direction is keyed by the switch's current label text, so these comparisons only
        ' match the labels Load assigned. With a stack index of 0 or 180 only Góra and Dół can
        ' occur; otherwise only Lewo and Prawo can.
        Dim _KierunekTxt As String = 0
        If sb_RotatePage.Value = True Then
            _KierunekTxt = sb_RotatePage.OnText
        Else
            _KierunekTxt = sb_RotatePage.OffText
        End If

        ' Four cases choose the row to write. kolumna_data 1 with side 0, or kolumna_data 2 with
        ' side 1, use the current row; kolumna_data 1 with side 1 uses the next row; kolumna_data
        ' 2 with side 0 uses the previous row. For example, current row 6 holding 2 with side 0
        ' writes row 5, and any other kolumna_data value writes nothing. Each case stores Góra as
        ' 0, Dół as 18, Lewo as 91 and Prawo as 27, the same codes Load reads back.
        If Val(Form_Glowna.DataGridView_Skladka_M.Item("kolumna_data", NR_Wybranego_Wiersza).Value) = 1 And Form_Glowna.wybrana_strona = 0 Then
            Form_Glowna.DataGridView_Skladka_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = nud_NrPage.Value
            If _KierunekTxt = "Góra" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 0
            End If
            If _KierunekTxt = "Dół" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 18
            End If
            If _KierunekTxt = "Lewo" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 91
            End If
            If _KierunekTxt = "Prawo" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 27
            End If
        End If
        If Val(Form_Glowna.DataGridView_Skladka_M.Item("kolumna_data", NR_Wybranego_Wiersza).Value) = 2 And Form_Glowna.wybrana_strona = 1 Then
            Form_Glowna.DataGridView_Skladka_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = nud_NrPage.Value
            If _KierunekTxt = "Góra" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 0
            End If
            If _KierunekTxt = "Dół" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 18
            End If
            If _KierunekTxt = "Lewo" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 91
            End If
            If _KierunekTxt = "Prawo" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 27
            End If
        End If
        If Val(Form_Glowna.DataGridView_Skladka_M.Item("kolumna_data", NR_Wybranego_Wiersza).Value) = 1 And Form_Glowna.wybrana_strona = 1 Then
            ' The row below the current one must exist for this index to be valid.
            Form_Glowna.DataGridView_Skladka_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza + 1).Value = nud_NrPage.Value
            If _KierunekTxt = "Góra" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza + 1).Value = 0
            End If
            If _KierunekTxt = "Dół" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza + 1).Value = 18
            End If
            If _KierunekTxt = "Lewo" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza + 1).Value = 91
            End If
            If _KierunekTxt = "Prawo" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza + 1).Value = 27
            End If
        End If
        If Val(Form_Glowna.DataGridView_Skladka_M.Item("kolumna_data", NR_Wybranego_Wiersza).Value) = 2 And Form_Glowna.wybrana_strona = 0 Then
            ' The row above the current one must exist, so the current row cannot be the first.
            Form_Glowna.DataGridView_Skladka_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza - 1).Value = nud_NrPage.Value
            If _KierunekTxt = "Góra" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza - 1).Value = 0
            End If
            If _KierunekTxt = "Dół" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza - 1).Value = 18
            End If
            If _KierunekTxt = "Lewo" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza - 1).Value = 91
            End If
            If _KierunekTxt = "Prawo" Then
                Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza - 1).Value = 27
            End If
        End If

        ' These steps run after the grid writes, and also when no case matched; the wait cursor
        ' covers the export, renumbering and button refresh.
        Cursor = Cursors.WaitCursor
        SettingsExporter.ExportSettings()
        Form_Glowna.Przenumeruj()
        LayoutCalculator.RefreshLayoutButtons(True)
        Cursor = Cursors.Default
        Close()
    End Sub

    Private Sub Form_WprowadzanieNr_Load(d As Object, e As EventArgs) Handles MyBase.Load
        ' Kept invisible until Shown, so the recoloring, relabeling, repositioning and value
        ' loading below are not seen part-way.
        Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        NR_Wybranego_Wiersza = Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y
        ' Page numbers are limited to the number of rows in the file list. A stored value outside
        ' the spinner's range is rejected by NumericUpDown when it is loaded below.
        nud_NrPage.Maximum = Form_Glowna.DGW_ListaPlikowM.RowCount
        If My.Settings.Zestaw = 1 Then
            ' Both switch states share one background, so only the label text shows which
            ' direction is selected. Zestaw 1 gives blue with white text; any other value gives
            ' orange with black text.
            sb_RotatePage.OffBackColor = Form_Glowna.ColorBlue
            sb_RotatePage.OnBackColor = Form_Glowna.ColorBlue
            sb_RotatePage.OffTextColor = Color.White
            sb_RotatePage.OnTextColor = Color.White
        Else
            sb_RotatePage.OffBackColor = Form_Glowna.ColorOrange
            sb_RotatePage.OnBackColor = Form_Glowna.ColorOrange
            sb_RotatePage.OffTextColor = Color.Black
            sb_RotatePage.OnTextColor = Color.Black

        End If
        ' The label pair depends on the stack index: 0 or 180 gives Góra/Dół, and any other value
        ' gives Lewo/Prawo. OK relies on these exact texts.
        If ImpositionState.StackIndex = 0 Or ImpositionState.StackIndex = 180 Then
            sb_RotatePage.OffText = "Góra"
            sb_RotatePage.OnText = "Dół"
        Else
            sb_RotatePage.OffText = "Lewo"
            sb_RotatePage.OnText = "Prawo"
        End If

        ' Places the form so the cursor lands 145 pixels right of and 45 pixels below its top-left
        ' corner.
        Location = New Point(Cursor.Position.X - 145, Cursor.Position.Y - 45)
        ' Columns are addressed by name as the number's text. Selected row 1 uses the selected
        ' column directly; row 2 offsets it by CurrentMode, so CurrentMode 4 with column 2 targets
        ' column "6". Any other row leaves Kolumn at 0.
        If Form_Glowna.wybrany_wiersz = 1 Then Kolumn = Form_Glowna.wybrana_kolumna
        If Form_Glowna.wybrany_wiersz = 2 Then Kolumn = LayoutCalculator.CurrentMode + Form_Glowna.wybrana_kolumna

        ' Uses the same four row cases as OK. Codes 0 and 91 turn the switch off, 18 and 27 turn
        ' it on, and any other code leaves the switch as it was.
        If Val(Form_Glowna.DataGridView_Skladka_M.Item("kolumna_data", NR_Wybranego_Wiersza).Value) = 1 And Form_Glowna.wybrana_strona = 0 Then
            nud_NrPage.Value = Form_Glowna.DataGridView_Skladka_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 0 Then
                sb_RotatePage.Value = False
            End If
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 18 Then
                sb_RotatePage.Value = True
            End If
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 91 Then
                sb_RotatePage.Value = False
            End If
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 27 Then
                sb_RotatePage.Value = True
            End If
        End If
        If Val(Form_Glowna.DataGridView_Skladka_M.Item("kolumna_data", NR_Wybranego_Wiersza).Value) = 2 And Form_Glowna.wybrana_strona = 1 Then
            nud_NrPage.Value = Form_Glowna.DataGridView_Skladka_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 0 Then
                sb_RotatePage.Value = False
            End If
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 18 Then
                sb_RotatePage.Value = True
            End If
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 91 Then
                sb_RotatePage.Value = False
            End If
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza).Value = 27 Then
                sb_RotatePage.Value = True
            End If
        End If
        If Val(Form_Glowna.DataGridView_Skladka_M.Item("kolumna_data", NR_Wybranego_Wiersza).Value) = 1 And Form_Glowna.wybrana_strona = 1 Then
            nud_NrPage.Value = Form_Glowna.DataGridView_Skladka_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza + 1).Value
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza + 1).Value = 0 Then
                sb_RotatePage.Value = False
            End If
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza + 1).Value = 18 Then
                sb_RotatePage.Value = True
            End If
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza + 1).Value = 91 Then
                sb_RotatePage.Value = False
            End If
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza + 1).Value = 27 Then
                sb_RotatePage.Value = True
            End If
        End If
        If Val(Form_Glowna.DataGridView_Skladka_M.Item("kolumna_data", NR_Wybranego_Wiersza).Value) = 2 And Form_Glowna.wybrana_strona = 0 Then
            nud_NrPage.Value = Form_Glowna.DataGridView_Skladka_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza - 1).Value
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza - 1).Value = 0 Then
                sb_RotatePage.Value = False
            End If
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza - 1).Value = 18 Then
                sb_RotatePage.Value = True
            End If
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza - 1).Value = 91 Then
                sb_RotatePage.Value = False
            End If
            If Form_Glowna.DataGridView_Obroty_M.Item(CStr(Kolumn), NR_Wybranego_Wiersza - 1).Value = 27 Then
                sb_RotatePage.Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes without touching the grids or running the export and renumbering.
    ''' </summary>
    Private Sub ButtonX1_Click(d As Object, e As EventArgs) Handles ButtonX1.Click
        Close()
    End Sub

    Private Sub Form_WprowadzanieNr_Shown(d As Object, e As EventArgs) Handles MyBase.Shown
        ' Makes the form visible once Load has finished preparing it.
        Opacity = 100
    End Sub

End Class
End Namespace
