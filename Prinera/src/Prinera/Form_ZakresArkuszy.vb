' A modal dialog that lets the user pick which sheets (tab "M") or rows (tab "D") to process:
' either all of them or a typed range. Load counts the records for the active source tab and
' resizes the shared SettingsExporter.PageSelectionFlags array. The OK handler then fills that
' array, either all True or through SettingsExporter.ParsePageRange, and returns DialogResult.OK.
' The caller reads the flags afterwards, so the array is shared output rather than local state.
Imports SettingsExport
Imports App.Geometry
Imports KeyHandling

Namespace Prinera
Public Class Form_ZakresArkuszy

    ''' <summary>
    ''' Holds the record count. It is the upper bound for the flags array and for the range parser,
    ''' and it stays 0 if the active tab is neither "M" nor "D".
    ''' </summary>
    Private liczba_rekordow As Integer = 0
    Private Sub Form_ZakresArkuszy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is kept invisible while its captions and defaults are filled in. The Shown
        ' handler makes it visible again.
        Me.Opacity = 0
        'Liczba elementów
        If SettingsExporter.ActiveSourceTab = "M" Then
            ' For tab "M" the count is the number of columns in the sheet grid. For tab "D" it is
            ' the number of rows in the other grid.
            liczba_rekordow = My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
        End If
        If SettingsExporter.ActiveSourceTab = "D" Then
            liczba_rekordow = My.Forms.Form_Glowna.DataGridView_Skladka_M.Rows.Count
        End If


        If SettingsExporter.ActiveSourceTab = "M" Then
            Me.Text = My.Resources.ResourceStrings.txtWZA_Wybor_zakresu_arkuszyI
            ' The group caption appends the record count, so with 12 sheets the number 12 appears
            ' between two string-table fragments.
            GroupPanel2.Text = My.Resources.ResourceStrings.txtWZA_Zakres_arkuszyI & Global.StringTable.StringTable.LookupString(40474) & liczba_rekordow & Global.StringTable.StringTable.LookupString(39176)
            SB_ZakresStron.OffText = My.Resources.ResourceStrings.txtWZA_ALL_I
            SB_ZakresStron.OnText = My.Resources.ResourceStrings.txtWZA_Zakres_I
        End If
        If SettingsExporter.ActiveSourceTab = "D" Then
            Me.Text = My.Resources.ResourceStrings.txtWZA_Wybor_zakresu_arkuszyM
            GroupPanel2.Text = My.Resources.ResourceStrings.txtWZA_Zakres_arkuszyM & Global.StringTable.StringTable.LookupString(40474) & liczba_rekordow & Global.StringTable.StringTable.LookupString(39176)
            SB_ZakresStron.OffText = My.Resources.ResourceStrings.txtWZA_ALL_M
            SB_ZakresStron.OnText = My.Resources.ResourceStrings.txtWZA_Zakres_M
        End If

        SettingsExporter.ApplyColorScheme(Me)
        ' The switch starts off, which means all records are selected and the range box is hidden.
        SB_ZakresStron.Value = False

        If SettingsExporter.ActiveSourceTab = "M" Then
            ' The default range is the current sheet. In "D" the grid row index is zero-based and
            ' gets +1, so row index 4 becomes "5".
            TextBox_Zakres.Text = ImpositionState.ActiveSheetIndex
        End If
        If SettingsExporter.ActiveSourceTab = "D" Then
            TextBox_Zakres.Text = My.Forms.Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y + 1
        End If

        ReDim SettingsExporter.PageSelectionFlags(0)

        ' ReDim without Preserve gives a new all-False array with indices 0 to liczba_rekordow.
        ' Record numbers map directly to indices starting at 1, and index 0 is never set in this
        ' form.
        ReDim SettingsExporter.PageSelectionFlags(liczba_rekordow)

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Returns the text after the last comma, or the whole string if there is no comma. For
    ''' example, "1-3,7" gives "7", "5" gives "5" and "1," gives "".
    ''' </summary>
    Function Prawy_przecinek(ByVal txt As String) As String
        Dim tablica As String()
        tablica = txt.Split(",")
        Prawy_przecinek = tablica(tablica.GetUpperBound(0))
    End Function
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        If SB_ZakresStron.Value = True Then
            If TextBox_Zakres.Text.Length = 0 Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPodaj_numery_stron_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, Global.StringTable.StringTable.LookupString(40466), "", "", "?"c, False)
            Else
                ' Each character is checked against the allowed set from the string table. The
                ' first disallowed character is shown in the message, and the dialog stays open.
                For i = 1 To TextBox_Zakres.Text.Length
                    Select Case Mid(TextBox_Zakres.Text, i, 1)
                        Case Global.StringTable.StringTable.LookupString(49008), Global.StringTable.StringTable.LookupString(49028), Global.StringTable.StringTable.LookupString(49048), Global.StringTable.StringTable.LookupString(49068), Global.StringTable.StringTable.LookupString(49088), Global.StringTable.StringTable.LookupString(49108), Global.StringTable.StringTable.LookupString(49128), Global.StringTable.StringTable.LookupString(49148), Global.StringTable.StringTable.LookupString(55376), Global.StringTable.StringTable.LookupString(43630), Global.StringTable.StringTable.LookupString(40474), Global.StringTable.StringTable.LookupString(40490), Global.StringTable.StringTable.LookupString(39170)
                            'OK
                        Case Else
                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNiedozwolony_znak_w_definicji_zakresu & Global.StringTable.StringTable.LookupString(40474) & Mid(TextBox_Zakres.Text, i, 1), My.Resources.ResourceStrings.txtKomunikat, Global.StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                            Exit Sub
                    End Select
                Next

                ' If ParsePageRange returns False, nothing further happens here and the dialog
                ' stays open.
                If SettingsExporter.ParsePageRange(TextBox_Zakres.Text, SettingsExporter.PageSelectionFlags, liczba_rekordow) Then
                    My.Forms.Form_Glowna.ObliczIloscGenerowanychPlikow(True)
                    ' The occupied flag starts True. It is cleared only when the count that
                    ' matters for the current mode is zero: MergeCount or Global_PDF_Skladka in
                    ' "M", depending on gripper mode, and RecentCount in "D".
                    Dim Czy_zajete As Boolean = True
                    If SettingsExporter.ActiveSourceTab = "M" Then
                        If Not ImpositionState.IsGripperSingleMode And SettingsExporter.MergeCount = 0 Then Czy_zajete = False
                        If ImpositionState.IsGripperSingleMode And SheetData.Global_PDF_Skladka = 0 Then Czy_zajete = False
                    End If
                    If SettingsExporter.ActiveSourceTab = "D" Then
                        If SettingsExporter.RecentCount = 0 Then Czy_zajete = False

                    End If


                    ' In "M" there is no Exit Sub after the message, but the Else branch is
                    ' skipped, so the dialog stays open in both modes.
                    If Czy_zajete = False Then
                        If SettingsExporter.ActiveSourceTab = "M" Then
                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txt_Zaden_zajety, My.Resources.ResourceStrings.txtKomunikat, Global.StringTable.StringTable.LookupString(40466), "", "", "?"c, False)
                        End If
                        If SettingsExporter.ActiveSourceTab = "D" Then
                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txt_Zaden_zajety, My.Resources.ResourceStrings.txtKomunikat, Global.StringTable.StringTable.LookupString(40466), "", "", "?"c, False)
                            Exit Sub
                        End If
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If

                End If

            End If
        Else
            ' Choosing "all" marks indices 1 through the count. With 3 records, flags 1, 2 and 3
            ' become True and index 0 stays False.
            For i = 1 To liczba_rekordow
                SettingsExporter.PageSelectionFlags(i) = True
            Next
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub SB_ZakresStron_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_ZakresStron.ValueChanged
        ' The range box and its label are shown only while the switch is on, and focus moves to
        ' the box for typing.
        TextBox_Zakres.Visible = SB_ZakresStron.Value
        LabelX1.Visible = SB_ZakresStron.Value
        TextBox_Zakres.Focus()
    End Sub

    Private Sub Form_ZakresArkuszy_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' WinForms clamps Opacity to 1.0, so the value 100 makes the form fully opaque.
        Me.Opacity = 100
        Button_OK.Focus()
    End Sub

    Private Sub Form_ZakresArkuszy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form without setting a DialogResult, so a modal caller sees Cancel
        ' instead of OK.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
End Namespace
