' Colours and fills the newest row of the main fold grid, and the matching row of the turnover
' grid, according to the layout mode held in LayoutCalculator. ApplyPresetLayout picks a branch by
' the exact Mode string and drives three helpers in a fixed order: back colours, then page-slot
' values, then explicit zeros, then turnover values. Every helper writes only to the row at
' RowCount - 1, so the target row must be added before the call. Each helper names the same six
' columns in the same order, and that order ties each argument to its column.
Imports System.Windows.Forms
Imports Imposition

Namespace App.ColorPatterns
Partial Module BindingColorizer


    ''' <summary>
    ''' Arguments map in order to Lewa_Klapa, Lewy_Wkład_m, Okładka_Wkład, Prawa_Klapa, Lewy_Grzbiet
    ''' and Prawy_Grzbiet. Setting each cell's own Style colours only the last row. An empty grid
    ''' gives index -1, which the grid rejects with an exception.
    ''' </summary>
    Public Sub SetRowBackColors(ByVal c_K As Color, ByVal c_LW As Color, ByVal c_OW As Color, ByVal c_P As Color, ByVal c_G As Color, ByVal c_D As Color)

        Form_Glowna.DataGridView_Skladka_M.Item("Lewa_Klapa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = c_K
        Form_Glowna.DataGridView_Skladka_M.Item("Lewy_Wkład_m", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = c_LW
        Form_Glowna.DataGridView_Skladka_M.Item("Okładka_Wkład", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = c_OW

        Form_Glowna.DataGridView_Skladka_M.Item("Prawa_Klapa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = c_P

        Form_Glowna.DataGridView_Skladka_M.Item("Lewy_Grzbiet", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = c_G
        Form_Glowna.DataGridView_Skladka_M.Item("Prawy_Grzbiet", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = c_D


    End Sub
    ''' <summary>
    ''' Uses the same column order as SetRowBackColors, so a branch's colour call and value call
    ''' line up position by position. It overwrites whatever the last row held, which is why later
    ''' zeroing must follow it.
    ''' </summary>
    Public Sub SetRowValues(ByVal v_K As Integer, ByVal v_LW As Integer, ByVal v_OW As Integer, ByVal v_P As Integer, ByVal v_G As Integer, ByVal v_D As Integer)

        Form_Glowna.DataGridView_Skladka_M.Item("Lewa_Klapa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = v_K
        Form_Glowna.DataGridView_Skladka_M.Item("Lewy_Wkład_m", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = v_LW
        Form_Glowna.DataGridView_Skladka_M.Item("Okładka_Wkład", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = v_OW

        Form_Glowna.DataGridView_Skladka_M.Item("Prawa_Klapa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = v_P

        Form_Glowna.DataGridView_Skladka_M.Item("Lewy_Grzbiet", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = v_G
        Form_Glowna.DataGridView_Skladka_M.Item("Prawy_Grzbiet", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = v_D


    End Sub

    ''' <summary>
    ''' Reuses the fold grid's column names on DataGridView_Obroty_M, so that grid must define
    ''' identically named columns. Its last row is found through its own RowCount, independent of
    ''' the fold grid.
    ''' </summary>
    Public Sub SetTurnoverRowValues(ByVal v_K As Integer, ByVal v_LW As Integer, ByVal v_OW As Integer, ByVal v_P As Integer, ByVal v_G As Integer, ByVal v_D As Integer)

        Form_Glowna.DataGridView_Obroty_M.Item("Lewa_Klapa", Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = v_K
        Form_Glowna.DataGridView_Obroty_M.Item("Lewy_Wkład_m", Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = v_LW
        Form_Glowna.DataGridView_Obroty_M.Item("Okładka_Wkład", Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = v_OW

        Form_Glowna.DataGridView_Obroty_M.Item("Prawa_Klapa", Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = v_P

        Form_Glowna.DataGridView_Obroty_M.Item("Lewy_Grzbiet", Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = v_G
        Form_Glowna.DataGridView_Obroty_M.Item("Prawy_Grzbiet", Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = v_D


    End Sub
    ''' <summary>
    ''' The mode checks are separate If blocks, not ElseIf, but each compares Mode against a
    ''' different literal, so at most one branch runs. An unmatched Mode, including a case or
    ''' spacing difference, leaves both grids untouched.
    ''' </summary>
    Public Sub ApplyPresetLayout()

        If LayoutCalculator.Mode = "6 strona - 1 strona" Then

            ' In this mode each colour marks one kind of value: Gold for PageSlot1, Goldenrod for
            ' PageSlot8, SteelBlue for PageSlot5, SkyBlue for PageSlot4, and LightGray for the
            ' cells that are cleared to 0.
            SetRowBackColors(Color.LightGray, Color.SkyBlue, Color.Gold, Color.LightGray, Color.SteelBlue, Color.Goldenrod)

            SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot8)

            ' Zeroing must come after SetRowValues. That call writes PageSlot4 into both flap
            ' columns, and it would overwrite the zeros if the order were swapped.
            Form_Glowna.DataGridView_Skladka_M.Item("Lewa_Klapa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            Form_Glowna.DataGridView_Skladka_M.Item("Prawa_Klapa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            ' Puts 91 in the Lewy_Wkład_m and Lewy_Grzbiet columns and 27 in the other four.
            SetTurnoverRowValues(27, 91, 27, 27, 91, 27)


        End If

        ' Behaves identically to the "6 strona - 1 strona" branch, step by step, including the
        ' flap zeroing and turnover values.
        If LayoutCalculator.Mode = "4 strona - 3 strona" Then

            SetRowBackColors(Color.LightGray, Color.SkyBlue, Color.Gold, Color.LightGray, Color.SteelBlue, Color.Goldenrod)

            SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot8)

            Form_Glowna.DataGridView_Skladka_M.Item("Lewa_Klapa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            Form_Glowna.DataGridView_Skladka_M.Item("Prawa_Klapa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            SetTurnoverRowValues(27, 91, 27, 27, 91, 27)

        End If

        ' Swaps the inner colours and slots left to right. For example, Lewy_Wkład_m gets
        ' SteelBlue with PageSlot5, while Lewy_Grzbiet gets SkyBlue with PageSlot4. The flaps
        ' receive PageSlot4 and are then set to 0.
        If LayoutCalculator.Mode = "2 strona - 5 strona" Then

            SetRowBackColors(Color.LightGray, Color.SteelBlue, Color.Goldenrod, Color.LightGray, Color.SkyBlue, Color.Gold)

            SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1)

            Form_Glowna.DataGridView_Skladka_M.Item("Lewa_Klapa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            Form_Glowna.DataGridView_Skladka_M.Item("Prawa_Klapa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            ' Inverts the earlier turnover pattern: 27 now sits in Lewy_Wkład_m and Lewy_Grzbiet,
            ' and 91 in the rest.
            SetTurnoverRowValues(91, 27, 91, 91, 27, 91)


        End If
        ' In this branch the LightGray cells move to Okładka_Wkład and Prawy_Grzbiet, and those
        ' two are the ones zeroed. The flaps keep PageSlot8 and PageSlot1.
        If LayoutCalculator.Mode = "8 strona - 5 strona" Then

            SetRowBackColors(Color.Goldenrod, Color.SteelBlue, Color.LightGray, Color.Gold, Color.SkyBlue, Color.LightGray)

            SetRowValues(LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot4)

            Form_Glowna.DataGridView_Skladka_M.Item("Okładka_Wkład", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            Form_Glowna.DataGridView_Skladka_M.Item("Prawy_Grzbiet", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            SetTurnoverRowValues(91, 27, 91, 91, 27, 91)


        End If
        ' Repeats the "8 strona - 5 strona" branch exactly: the same colours, slots, zeroed
        ' columns and turnover values.
        If LayoutCalculator.Mode = "6 strona - 7 strona" Then

            SetRowBackColors(Color.Goldenrod, Color.SteelBlue, Color.LightGray, Color.Gold, Color.SkyBlue, Color.LightGray)

            SetRowValues(LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot4)

            Form_Glowna.DataGridView_Skladka_M.Item("Okładka_Wkład", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            Form_Glowna.DataGridView_Skladka_M.Item("Prawy_Grzbiet", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            SetTurnoverRowValues(91, 27, 91, 91, 27, 91)


        End If

        ' Colours are fixed here, but the slot values depend on the binding checkboxes.
        If LayoutCalculator.Mode = "16 strona - 1 strona" Then

            SetRowBackColors(Color.LightGray, Color.SkyBlue, Color.Gold, Color.LightGray, Color.SteelBlue, Color.Goldenrod)

            If Form_Glowna.BI_KlejonaAOA.Checked Then
                SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot4)

            End If
            ' The non-short-circuit Or evaluates every checkbox, which only reads their state. If
            ' AOA and one of these are both checked, this later call wins. If none of the listed
            ' boxes is checked, the row keeps its previous values apart from the zeroed flaps.
            If Form_Glowna.BI_ZeszytowaAWA.Checked Or Form_Glowna.BI_KlejonaANA.Checked Or Form_Glowna.BI_ZeszytowaANA.Checked Or Form_Glowna.BI_SzytoKlejona.Checked Then
                SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot8)

            End If

            ' Zeroing runs whatever the binding choice was, so the flaps end at 0 even when no
            ' SetRowValues call ran.
            Form_Glowna.DataGridView_Skladka_M.Item("Lewa_Klapa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            Form_Glowna.DataGridView_Skladka_M.Item("Prawa_Klapa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            ' Unlike the other modes, every turnover column gets the same value, 27.
            SetTurnoverRowValues(27, 27, 27, 27, 27, 27)


        End If
        If LayoutCalculator.Mode = "14 strona - 3 strona" Then

            SetRowBackColors(Color.Goldenrod, Color.SteelBlue, Color.LightGray, Color.Gold, Color.SkyBlue, Color.LightGray)
            If Form_Glowna.BI_KlejonaAOA.Checked Then
                SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot4)
            End If
            ' Here the glued and stitched bindings use PageSlot8, PageSlot6 and PageSlot3,
            ' while AOA uses PageSlot4, PageSlot8 and PageSlot5 in different columns.
            If Form_Glowna.BI_ZeszytowaAWA.Checked Or Form_Glowna.BI_KlejonaANA.Checked Or Form_Glowna.BI_ZeszytowaANA.Checked Or Form_Glowna.BI_SzytoKlejona.Checked Or Form_Glowna.BI_SzytoKlejona.Checked Then
                SetRowValues(LayoutCalculator.PageSlot8, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot1, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4)
            End If
            ' The zeroing is conditional only in this branch. When IsFullSheet is true,
            ' Okładka_Wkład and Prawy_Grzbiet keep the PageSlot4 written by whichever SetRowValues
            ' call ran.
            If Not LayoutCalculator.IsFullSheet Then Form_Glowna.DataGridView_Skladka_M.Item("Okładka_Wkład", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            If Not LayoutCalculator.IsFullSheet Then Form_Glowna.DataGridView_Skladka_M.Item("Prawy_Grzbiet", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
            ' Every turnover column gets 91 here, whatever the binding or sheet setting.
            SetTurnoverRowValues(91, 91, 91, 91, 91, 91)


        End If

    End Sub

End Module
End Namespace
