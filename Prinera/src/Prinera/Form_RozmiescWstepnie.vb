' Lets the user pick a starting layout by trying every paper size from the options form's paper
' table in two orientations and counting how many gross-sized units fit on each sheet. When the
' form is shown, the table is copied twice into the grid, with the second copy marked "pionowo"
' and shaded gray. Oblicz then fills the count, size, margin and utilization columns using the two
' simulation functions and selects the row with the highest utilization. Changing the grip value,
' or the switch that ignores it, reruns Oblicz. Choosing a row resets the shared column and row
' grids in ImpositionState, writes the counts and rotation into the main form and asks it to
' recalculate.
Imports SettingsExport
Imports App.Geometry
Namespace Prinera
Public Class Form_RozmiescWstepnie

    ''' <summary>
    ''' Stays False until Form_RozmiescWstepnie_Shown has filled the grid, so Oblicz does nothing
    ''' when value-change events fire earlier.
    ''' </summary>
    Dim start_initialised As Boolean = False
    ''' <summary>
    ''' Counters shared by both loops in Oblicz; after each While loop they hold the first count
    ''' that no longer fits, so the fitting count is one less.
    ''' </summary>
    Dim up_h As Integer
    Dim up_v As Integer
    ''' <summary>
    ''' Sheet width and usable sheet height of the row being computed, read from grid columns 1 and
    ''' 2 and rounded to whole units by CInt.
    ''' </summary>
    Dim BruttoH_temp As Single
    Dim Spad_dol_temp As Single
    Private ReadOnly Demo As Boolean
    ''' <summary>
    ''' Grid row last checked by the selection, shown and click handlers.
    ''' </summary>
    Dim row_nr_temp As Integer

    ''' <summary>
    ''' Width of the print area for UPoziomo units of the given gross width plus fixed offsets from
    ''' SettingsExporter and ImpositionState; the parameter BruttoH_temp shadows the field of the
    ''' same name, so here it is the unit width, not the sheet width. Example: unit 96 with offsets
    ''' totalling 10 gives 106, 202 and 298 for 1, 2 and 3 units.
    ''' </summary>
    Public Function SymulujPoleZadrukuH(sobrot As Boolean, UPoziomo As Integer, BruttoH_temp As Single) As Single
        Return UPoziomo * BruttoH_temp + SettingsExporter.XPosition + 2 * ImpositionState.CropOffsetLeft - 2 * ImpositionState.ScaleX
    End Function
    ''' <summary>
    ''' Fills columns 3 to 11 for every grid row, with unit width across and unit height down for
    ''' the first half of the rows, swapped for the second half, then selects the best row.
    ''' </summary>
    Public Sub Oblicz()
        If start_initialised Then
            Dim W As Integer
            ' Gross unit size is the net size from the main form plus both bleeds, e.g. net 90
            ' with bleeds 3 and 3 gives 96.
            Dim bruttoH As Single = My.Forms.Form_Glowna.NUD_HNetto_i.Value + My.Forms.Form_Glowna.NUD_Sl_i.Value + My.Forms.Form_Glowna.NUD_Sp_i.Value
            Dim bruttoV As Single = My.Forms.Form_Glowna.NUD_VNetto_i.Value + My.Forms.Form_Glowna.NUD_Sg_i.Value + My.Forms.Form_Glowna.NUD_Sd_i.Value
            Dim n As Integer
            ' The first half of the rows holds the unrotated copies; the row count is always
            ' doubled in Form_RozmiescWstepnie_Shown, so the division by 2 is exact.
            For W = 1 To CInt(DataGridView_RozmiescWstepnie.Rows.Count / 2)
                up_h = 1
                up_v = 1
                BruttoH_temp = CInt(DataGridView_RozmiescWstepnie.Item(1, W - 1).Value)
                ' Unless IgnoreSwitch is on, the grip value is taken off the sheet height before
                ' fitting.
                If IgnoreSwitch.Value = False Then
                    Spad_dol_temp = CInt(DataGridView_RozmiescWstepnie.Item(2, W - 1).Value) - GripInput.Value
                End If
                If IgnoreSwitch.Value = True Then
                    Spad_dol_temp = CInt(DataGridView_RozmiescWstepnie.Item(2, W - 1).Value)
                End If

                ' Grows the count until the print area exceeds the sheet. With a sheet width of
                ' 320 and the values above, 298 fits and 394 does not, so up_h ends at 4 and three
                ' units fit across.
                While SymulujPoleZadrukuH(sobrot:=False, UPoziomo:=up_h, BruttoH_temp:=bruttoH) <= BruttoH_temp
                    up_h += 1
                End While
                While SymulujPoleZadrukuV(sobrot:=False, UPionowo:=up_v, bruttoV_temp:=bruttoV) <= Spad_dol_temp
                    up_v += 1
                End While
                DataGridView_RozmiescWstepnie.Item(3, W - 1).Value = Math.Round(SymulujPoleZadrukuH(sobrot:=False, UPoziomo:=up_h - 1, BruttoH_temp:=bruttoH), 1)         'Kluczowy wymiar bruttoH planowanej podkładki
                DataGridView_RozmiescWstepnie.Item(4, W - 1).Value = Math.Round(SymulujPoleZadrukuV(sobrot:=False, UPionowo:=up_v - 1, bruttoV_temp:=bruttoV), 1)       'Kluczowy wymiar bruttoV planowanej podkładki
                DataGridView_RozmiescWstepnie.Item(6, W - 1).Value = up_h - 1                                                          '6 Uklad_x
                DataGridView_RozmiescWstepnie.Item(7, W - 1).Value = up_v - 1                                                          '7 Uklad_y
                DataGridView_RozmiescWstepnie.Item(8, W - 1).Value = (up_h - 1) * (up_v - 1)                                           '8 Uklad
                ' Margin is how far the next, non-fitting unit would overshoot the sheet, e.g. 394
                ' - 320 = 74; it is positive, not the leftover space.
                DataGridView_RozmiescWstepnie.Item(9, W - 1).Value = Math.Round(SymulujPoleZadrukuH(sobrot:=False, UPoziomo:=up_h, BruttoH_temp:=bruttoH) - BruttoH_temp, 1)        '9 Margines_x
                DataGridView_RozmiescWstepnie.Item(10, W - 1).Value = Math.Round(SymulujPoleZadrukuV(sobrot:=False, UPionowo:=up_v, bruttoV_temp:=bruttoV) - Spad_dol_temp, 1)      '10 Margines_y
                ' Utilization is print area over usable sheet area as a percentage, rounded to two
                ' decimals before the multiplication, e.g. 298 x 200 over 320 x 440 gives 0.42 and
                ' then 42.
                DataGridView_RozmiescWstepnie.Item(11, W - 1).Value = Math.Round(SymulujPoleZadrukuV(sobrot:=False, UPionowo:=up_v - 1, bruttoV_temp:=bruttoV) * SymulujPoleZadrukuH(sobrot:=False, UPoziomo:=up_h - 1, BruttoH_temp:=bruttoH) / (Spad_dol_temp * BruttoH_temp), 2) * 100 '11 Wykorzystanie
                ' A sheet that fits no unit in either direction is scored 0 so it can never be
                ' chosen as the best row.
                If (up_h - 1 = 0 Or up_v - 1 = 0) Then
                    DataGridView_RozmiescWstepnie.Item(11, W - 1).Value = 0
                End If

            Next
            ' The rotated copies use bruttoV across and bruttoH down; their result cells are
            ' shaded gray like their input cells.
            For W = CInt(DataGridView_RozmiescWstepnie.Rows.Count / 2 + 1) To DataGridView_RozmiescWstepnie.Rows.Count
                up_h = 1
                up_v = 1
                BruttoH_temp = CInt(DataGridView_RozmiescWstepnie.Item(1, W - 1).Value)
                If IgnoreSwitch.Value = False Then
                    Spad_dol_temp = CInt(DataGridView_RozmiescWstepnie.Item(2, W - 1).Value) - GripInput.Value
                End If
                If IgnoreSwitch.Value = True Then
                    Spad_dol_temp = CInt(DataGridView_RozmiescWstepnie.Item(2, W - 1).Value)
                End If
                While SymulujPoleZadrukuH(sobrot:=True, UPoziomo:=up_h, BruttoH_temp:=bruttoV) <= BruttoH_temp
                    up_h += 1
                End While
                While SymulujPoleZadrukuV(sobrot:=True, UPionowo:=up_v, bruttoV_temp:=bruttoH) <= Spad_dol_temp
                    up_v += 1
                End While
                DataGridView_RozmiescWstepnie.Item(3, W - 1).Value = Math.Round(SymulujPoleZadrukuH(sobrot:=True, UPoziomo:=up_h - 1, BruttoH_temp:=bruttoV), 1)         'Kluczowy wymiar bruttoH planowanej podkładki
                DataGridView_RozmiescWstepnie.Item(4, W - 1).Value = Math.Round(SymulujPoleZadrukuV(sobrot:=True, UPionowo:=up_v - 1, bruttoV_temp:=bruttoH), 1)       'Kluczowy wymiar bruttoV planowanej podkładki
                DataGridView_RozmiescWstepnie.Item(6, W - 1).Value = up_h - 1                                                          '6 Uklad_x
                DataGridView_RozmiescWstepnie.Item(7, W - 1).Value = up_v - 1                                                          '7 Uklad_y
                DataGridView_RozmiescWstepnie.Item(8, W - 1).Value = (up_h - 1) * (up_v - 1)                                           '8 Uklad
                DataGridView_RozmiescWstepnie.Item(9, W - 1).Value = Math.Round(SymulujPoleZadrukuH(sobrot:=True, UPoziomo:=up_h, BruttoH_temp:=bruttoV) - BruttoH_temp, 1)        '9 Margines_x
                DataGridView_RozmiescWstepnie.Item(10, W - 1).Value = Math.Round(SymulujPoleZadrukuV(sobrot:=True, UPionowo:=up_v, bruttoV_temp:=bruttoH) - Spad_dol_temp, 1)      '10 Margines_y
                DataGridView_RozmiescWstepnie.Item(11, W - 1).Value = Math.Round(SymulujPoleZadrukuV(sobrot:=True, UPionowo:=up_v - 1, bruttoV_temp:=bruttoH) * SymulujPoleZadrukuH(sobrot:=True, UPoziomo:=up_h - 1, BruttoH_temp:=bruttoV) / (Spad_dol_temp * BruttoH_temp), 2) * 100  '11 Wykorzystanie
                DataGridView_RozmiescWstepnie.Item(3, W - 1).Style.BackColor = Color.LightGray
                DataGridView_RozmiescWstepnie.Item(4, W - 1).Style.BackColor = Color.LightGray
                DataGridView_RozmiescWstepnie.Item(6, W - 1).Style.BackColor = Color.LightGray
                DataGridView_RozmiescWstepnie.Item(7, W - 1).Style.BackColor = Color.LightGray
                DataGridView_RozmiescWstepnie.Item(8, W - 1).Style.BackColor = Color.LightGray
                DataGridView_RozmiescWstepnie.Item(9, W - 1).Style.BackColor = Color.LightGray
                DataGridView_RozmiescWstepnie.Item(10, W - 1).Style.BackColor = Color.LightGray
                DataGridView_RozmiescWstepnie.Item(11, W - 1).Style.BackColor = Color.LightGray
                If (up_h - 1 = 0 Or up_v - 1 = 0) Then
                    DataGridView_RozmiescWstepnie.Item(11, W - 1).Value = 0
                End If
            Next

            ' Finds the row with the highest utilization; the strict comparison keeps the first
            ' row among equal values, and if no row scores above 0, row index 1 stays selected.
            Dim biggest_procent As Integer = 0
            Dim nr_biggest_procent As Integer = 1
            If DataGridView_RozmiescWstepnie.RowCount > 0 Then
                For n = 0 To DataGridView_RozmiescWstepnie.RowCount - 1
                    If DataGridView_RozmiescWstepnie.Item(11, n).Value > biggest_procent Then
                        biggest_procent = DataGridView_RozmiescWstepnie.Item(11, n).Value
                        nr_biggest_procent = n
                    End If
                Next
            End If
            ' Setting CurrentCell also raises SelectionChanged, which updates Button_Wybierz for
            ' the chosen row.
            DataGridView_RozmiescWstepnie.CurrentCell = DataGridView_RozmiescWstepnie.Item(0, nr_biggest_procent)
            DataGridView_RozmiescWstepnie.Item(0, nr_biggest_procent).Selected = True
        End If
    End Sub
    ''' <summary>
    ''' Height of the print area for UPionowo units of the given gross height plus the top offsets
    ''' from ImpositionState and the strip height from SettingsExporter.
    ''' </summary>
    Public Function SymulujPoleZadrukuV(sobrot As Boolean, UPionowo As Integer, bruttoV_temp As Single) As Single
        Return UPionowo * bruttoV_temp + (ImpositionState.ExtraOffsetTop + ImpositionState.ComputedBaseOffset) + SettingsExporter.StripHeightLimit
    End Function
    ''' <summary>
    ''' Only rows with at least one column and one row of units can be accepted.
    ''' </summary>
    Private Sub DataGridView_RozmiescWstepnie_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView_RozmiescWstepnie.SelectionChanged
        row_nr_temp = DataGridView_RozmiescWstepnie.CurrentCell.RowIndex
        If DataGridView_RozmiescWstepnie.Item(6, row_nr_temp).Value = 0 Or DataGridView_RozmiescWstepnie.Item(7, row_nr_temp).Value = 0 Then
            Button_Wybierz.Enabled = False
        Else
            Button_Wybierz.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' A new grip value changes the usable sheet height, so all rows are recomputed.
    ''' </summary>
    Private Sub NUD_Spad_ValueChanged(sender As Object, e As EventArgs) Handles GripInput.ValueChanged
        Oblicz()
    End Sub
    ''' <summary>
    ''' The grip input is editable only while the grip is counted.
    ''' </summary>
    Private Sub sb_NieUwzgledniaj_ValueChanged(sender As Object, e As EventArgs) Handles IgnoreSwitch.ValueChanged
        GripInput.Enabled = Not IgnoreSwitch.Value
        Oblicz()
    End Sub
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub Form_RozmiescWstepnie_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Keeps the form invisible until Form_RozmiescWstepnie_Shown has filled and scored the
        ' grid.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        GripInput.Enabled = Not IgnoreSwitch.Value
    End Sub
    Private Sub Form_RozmiescWstepnie_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The named columns written here are read back by index elsewhere: width at 1, height at 2
        ' and orientation at 5.
        DataGridView_RozmiescWstepnie.RowCount = My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.RowCount
        Dim W As Integer
        For W = 0 To My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.RowCount - 1
            DataGridView_RozmiescWstepnie.Item("Nazwa", W).Value = My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item("Nazwa", W).Value & " " & My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item("Szerokosc", W).Value & "x" & My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item("Wysokosc", W).Value & StringTable.StringTable.LookupString(111298)
            DataGridView_RozmiescWstepnie.Item("Szerokosc", W).Value = My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item("Szerokosc", W).Value
            DataGridView_RozmiescWstepnie.Item("Wysokosc", W).Value = My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item("Wysokosc", W).Value
            DataGridView_RozmiescWstepnie.Item("Orientacja", W).Value = "poziomo"
        Next
        ' Doubling the count appends an equal number of empty rows; the loop fills them as rotated
        ' copies at index RowCount / 2 + W.
        DataGridView_RozmiescWstepnie.RowCount = DataGridView_RozmiescWstepnie.RowCount * 2
        For W = 0 To My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.RowCount - 1
            Dim r As Integer = CInt(DataGridView_RozmiescWstepnie.RowCount / 2 + W)
            DataGridView_RozmiescWstepnie.Item("Nazwa", r).Value = My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item("Nazwa", W).Value & " " & My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item("Szerokosc", W).Value & "x" & My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item("Wysokosc", W).Value & StringTable.StringTable.LookupString(111298)
            DataGridView_RozmiescWstepnie.Item("Szerokosc", r).Value = My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item("Szerokosc", W).Value
            DataGridView_RozmiescWstepnie.Item("Wysokosc", r).Value = My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.Item("Wysokosc", W).Value
            DataGridView_RozmiescWstepnie.Item("Orientacja", r).Value = "pionowo"
            DataGridView_RozmiescWstepnie.Item("Nazwa", r).Style.BackColor = Color.LightGray
            DataGridView_RozmiescWstepnie.Item("Szerokosc", r).Style.BackColor = Color.LightGray
            DataGridView_RozmiescWstepnie.Item("Wysokosc", r).Style.BackColor = Color.LightGray
            DataGridView_RozmiescWstepnie.Item("Orientacja", r).Style.BackColor = Color.LightGray
        Next
        ' The flag must be set before Oblicz, or Oblicz returns without computing.
        start_initialised = True
        Oblicz()
        ' Repeats the enable check for the row Oblicz selected.
        row_nr_temp = DataGridView_RozmiescWstepnie.CurrentCell.RowIndex
        If DataGridView_RozmiescWstepnie.Item(6, row_nr_temp).Value = 0 Or DataGridView_RozmiescWstepnie.Item(7, row_nr_temp).Value = 0 Then
            Button_Wybierz.Enabled = False
        Else
            Button_Wybierz.Enabled = True
        End If
        ' Makes the form visible again now that the grid is ready.
        Me.Opacity = 100
        Button_Wybierz.Focus()
    End Sub
    ''' <summary>
    ''' Applies the chosen row to the main form; the counts must be nonzero, otherwise only a
    ''' warning is shown.
    ''' </summary>
    Private Sub Button_Wybierz_Click(sender As Object, e As EventArgs) Handles Button_Wybierz.Click
        row_nr_temp = DataGridView_RozmiescWstepnie.CurrentCell.RowIndex
        If DataGridView_RozmiescWstepnie.Item(6, row_nr_temp).Value = 0 Or DataGridView_RozmiescWstepnie.Item(7, row_nr_temp).Value = 0 Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKolumnyWiersze_not_0, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        ElseIf DataGridView_RozmiescWstepnie.Item(6, row_nr_temp).Value > 0 And DataGridView_RozmiescWstepnie.Item(7, row_nr_temp).Value > 0 Then
            Dim x As Integer
            ' The loops use the main form's current column and row counts, read before they are
            ' overwritten below, to reset entries 1 to that count in the ScaleGrid and
            ' ColumnLockedGrid arrays and the OffsetGrid and CellLockedGrid arrays.
            x = Convert.ToInt32(My.Forms.Form_Glowna.NUD_UzytkiKolumny.Value)
            ImpositionState.OutputPageCount = 1
            ' ImpositionState.OutputPageCount serves as the loop counter, so it is left at one
            ' past the last reset index.
            Do While ImpositionState.OutputPageCount <= x
                ImpositionState.ScaleGrid(ImpositionState.OutputPageCount, 1) = ImpositionState.GuideOffsetC
                ImpositionState.ScaleGrid(ImpositionState.OutputPageCount, 0) = ImpositionState.GuideOffsetC
                ImpositionState.ColumnLockedGrid(ImpositionState.OutputPageCount, 1) = False
                ImpositionState.ColumnLockedGrid(ImpositionState.OutputPageCount, 0) = False
                ImpositionState.OutputPageCount += 1
            Loop
            Dim y As Integer
            y = Convert.ToInt32(My.Forms.Form_Glowna.NUD_UzytkiWiersze.Value)
            ImpositionState.OutputPageCount = 1
            Do While ImpositionState.OutputPageCount <= y
                ImpositionState.OffsetGrid(ImpositionState.OutputPageCount, 1) = ImpositionState.GuideOffsetD
                ImpositionState.OffsetGrid(ImpositionState.OutputPageCount, 0) = ImpositionState.GuideOffsetD
                ImpositionState.CellLockedGrid(ImpositionState.OutputPageCount, 1) = False
                ImpositionState.CellLockedGrid(ImpositionState.OutputPageCount, 0) = False
                ImpositionState.OutputPageCount += 1
            Loop
            ' The orientation text decides whether the main form's 90-degree rotation button is
            ' checked; the counts are copied in both cases.
            If DataGridView_RozmiescWstepnie.Item(5, row_nr_temp).Value = "poziomo" Then
                My.Forms.Form_Glowna.Btn_Obrot_Uzytka90.Checked = False
                My.Forms.Form_Glowna.NUD_UzytkiKolumny.Value = DataGridView_RozmiescWstepnie.Item(6, row_nr_temp).Value
                My.Forms.Form_Glowna.NUD_UzytkiWiersze.Value = DataGridView_RozmiescWstepnie.Item(7, row_nr_temp).Value
                Me.DialogResult = DialogResult.OK
            End If
            If DataGridView_RozmiescWstepnie.Item(5, row_nr_temp).Value = "pionowo" Then
                My.Forms.Form_Glowna.Btn_Obrot_Uzytka90.Checked = True
                My.Forms.Form_Glowna.NUD_UzytkiKolumny.Value = DataGridView_RozmiescWstepnie.Item(6, row_nr_temp).Value
                My.Forms.Form_Glowna.NUD_UzytkiWiersze.Value = DataGridView_RozmiescWstepnie.Item(7, row_nr_temp).Value
                Me.DialogResult = DialogResult.OK
            End If
            ' The main form recalculates with the new counts before this dialog closes.
            My.Forms.Form_Glowna.Podsumuj_skladke_I()
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Closes without changing the main form.
    ''' </summary>
    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
End Namespace
