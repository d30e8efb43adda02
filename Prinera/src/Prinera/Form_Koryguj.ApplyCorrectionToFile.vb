' Writes one correction, taken from this form's numeric fields, into every row of the main form's
' grid that shows the same file at the same rounded size. When the multi-page ribbon tab is
' visible, the user must first confirm a dialog. A module flag then picks plain copying or
' mirrored copying, where rows of the opposite number parity get their left and right crops
' swapped. Matching-file rows whose size differs are left unchanged, and their column 0 numbers
' are collected in pominiete. The flag mozna_zamknac tells the caller whether the form may close.
Namespace Prinera
Partial Public Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Reads plik_korekta, szer_korekta, wys_korekta and korekta_symetrycznie, which must be set
    ''' before the call. Nothing is returned; results go to the grid, pominiete and mozna_zamknac.
    ''' </summary>
    Private Sub ApplyCorrectionToFile()
        Dim i As Integer
        If Form_Glowna.RibbonTabItem_MULTI.Visible = True Then
            Ostrzezenie_Symetrycznie.ShowDialog()
            ' Any result other than OK, such as cancelling, leaves the grid untouched and sets
            ' mozna_zamknac to False so the form stays open.
            If Ostrzezenie_Symetrycznie.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Like the mirrored branch below, this one lets the dialog close afterwards.
                If Not korekta_symetrycznie Then
                    'wyszukiwanie w tabeli
                    '(wyszukuje też po nazwie uzupełniając pominięte)
                    For i = 0 To Form_Glowna.tabela.RowCount - 1
                        ' Only rows of the corrected file are examined; rows of other files
                        ' neither change nor count as skipped.
                        If Form_Glowna.tabela.Item(6, i).Value = plik_korekta Then
                            ' Sizes are compared after rounding to one decimal, so small float
                            ' differences still match: 210.04 and 209.96 both round to 210.0.
                            ' Math.Round rounds halves to even, so 0.25 becomes 0.2. And evaluates
                            ' both comparisons.
                            If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, i).Value, 1) Then
                                'ingerencja w tabele
                                Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
                                Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
                                ' Columns 10 and 11 hold the net size times UnitScale as Single,
                                ' so 210 with a scale of 2 gives 420. They must be updated
                                ' together with columns 3 and 4.
                                Form_Glowna.tabela.Item(10, i).Value = Convert.ToSingle(NUD_HNetto.Value) * SettingsExport.SettingsExporter.UnitScale
                                Form_Glowna.tabela.Item(11, i).Value = Convert.ToSingle(NUD_VNetto.Value) * SettingsExport.SettingsExporter.UnitScale
                                Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnl.Value
                                Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnp.Value
                                Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
                                Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
                                ' Orientation follows the row's own new size. Equal width and height
                                ' counts as Portrait.
                                If Form_Glowna.tabela.Item(3, i).Value <= Form_Glowna.tabela.Item(4, i).Value Then
                                    Form_Glowna.tabela.Item(16, i).Value = "Portrait"
                                Else
                                    Form_Glowna.tabela.Item(16, i).Value = "Landscape"
                                End If
                            Else
                                ' Skipped row numbers are appended with a trailing comma, so rows
                                ' 3 and 7 give "3,7,". pominiete is not cleared here, so any
                                ' earlier content stays in front.
                                pominiete = pominiete & Form_Glowna.tabela.Item(0, i).Value & ","
                            End If
                        End If
                    Next
                    mozna_zamknac = True
                End If

                ' The flag is not changed inside the block above, so exactly one of the two
                ' branches runs.
                If korekta_symetrycznie Then
                    For i = 0 To Form_Glowna.tabela.RowCount - 1
                        If Form_Glowna.tabela.Item(6, i).Value = plik_korekta Then
                            If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, i).Value, 1) Then
                                ' Parity of column 0 is compared with that of the grid's current
                                ' row, which must exist. With current row number 4, row 6 takes
                                ' the crops as entered and row 5 takes them mirrored.
                                If Form_Glowna.tabela.Item(0, i).Value Mod 2 = Form_Glowna.tabela.Item(0, Form_Glowna.tabela.CurrentRow.Index).Value Mod 2 Then

                                    'ingerencja w tabele
                                    Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
                                    Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
                                    Form_Glowna.tabela.Item(10, i).Value = Convert.ToSingle(NUD_HNetto.Value) * SettingsExport.SettingsExporter.UnitScale
                                    Form_Glowna.tabela.Item(11, i).Value = Convert.ToSingle(NUD_VNetto.Value) * SettingsExport.SettingsExporter.UnitScale
                                    Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnl.Value
                                    Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnp.Value
                                    Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
                                    Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
                                    If Form_Glowna.tabela.Item(3, i).Value <= Form_Glowna.tabela.Item(4, i).Value Then
                                        Form_Glowna.tabela.Item(16, i).Value = "Portrait"
                                    Else
                                        Form_Glowna.tabela.Item(16, i).Value = "Landscape"
                                    End If
                                Else
                                    Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
                                    Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
                                    Form_Glowna.tabela.Item(10, i).Value = Convert.ToSingle(NUD_HNetto.Value) * SettingsExport.SettingsExporter.UnitScale
                                    Form_Glowna.tabela.Item(11, i).Value = Convert.ToSingle(NUD_VNetto.Value) * SettingsExport.SettingsExporter.UnitScale
                                    ' Mirrored copy: the left and right horizontal crops trade
                                    ' places, while the vertical crops are copied unchanged.
                                    Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnp.Value
                                    Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnl.Value
                                    Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
                                    Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
                                    If Form_Glowna.tabela.Item(3, i).Value <= Form_Glowna.tabela.Item(4, i).Value Then
                                        Form_Glowna.tabela.Item(16, i).Value = "Portrait"
                                    Else
                                        Form_Glowna.tabela.Item(16, i).Value = "Landscape"
                                    End If
                                End If
                            Else
                                pominiete = pominiete & Form_Glowna.tabela.Item(0, i).Value & ","
                            End If
                        End If
                    Next
                    ' Both confirmed branches set the close flag even when every matching row was
                    ' skipped.
                    mozna_zamknac = True
                End If

            Else
                mozna_zamknac = False
            End If
        Else
            ' Without the multi tab no dialog is shown; the plain copy runs directly and always
            ' allows the form to close.
            For i = 0 To Form_Glowna.tabela.RowCount - 1
                If Form_Glowna.tabela.Item(6, i).Value = plik_korekta Then
                    If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, i).Value, 1) Then
                        'ingerencja w tabele
                        Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
                        Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
                        Form_Glowna.tabela.Item(10, i).Value = Convert.ToSingle(NUD_HNetto.Value) * SettingsExport.SettingsExporter.UnitScale
                        Form_Glowna.tabela.Item(11, i).Value = Convert.ToSingle(NUD_VNetto.Value) * SettingsExport.SettingsExporter.UnitScale
                        Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnl.Value
                        Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnp.Value
                        Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
                        Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
                        If Form_Glowna.tabela.Item(3, i).Value <= Form_Glowna.tabela.Item(4, i).Value Then
                            Form_Glowna.tabela.Item(16, i).Value = "Portrait"
                        Else
                            Form_Glowna.tabela.Item(16, i).Value = "Landscape"
                        End If
                    Else
                        pominiete = pominiete & Form_Glowna.tabela.Item(0, i).Value & ","
                    End If
                End If
            Next
            mozna_zamknac = True
        End If

    End Sub

End Class
End Namespace
