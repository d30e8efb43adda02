' Two routines that size and lay out printing sheets from the file list on the main form.
' CalculateSheets takes the page count, which is the file list's row count or GroupSize when the
' list is empty, and splits it into full groups and a leftover. From these it derives extra-sheet,
' item and level counts, then lets the checked binding option replace the group and extra-sheet
' figures. RebuildOutputColumns clears two grids and rebuilds matching columns in both, with one
' page column per half of GroupSize. Both write results only into module-level fields,
' SettingsExporter fields and the form, and both read GroupSize, which must be set and nonzero
' first.
Imports SettingsExport

Namespace Imposition
Partial Module LayoutCalculator

#Region "SKLADKA i ZADRUKI - GORNE"

    ''' <summary>
    ''' Returns nothing. Every result lands in shared fields (PageCount, FullGroupCount, ByeCount,
    ''' ItemCount, ExtraSheets, ErrorCount, ExpandedLevel, CursorIndex), and
    ''' SettingsExporter.RowTotal, GridStep and RowCount can change too.
    ''' </summary>
    Public Sub CalculateSheets() 'UKLADANIE ZADRUK - DRUK FORMULARZY 
        ' An empty file list counts as exactly one full group: with GroupSize 16 and no rows,
        ' RowTotal is 16, so FullGroupCount becomes 1 and ByeCount 0. RebuildOutputColumns repeats
        ' this same rule.
        If My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then SettingsExporter.RowTotal = GroupSize Else SettingsExporter.RowTotal = My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount
        PageCount = SettingsExporter.RowTotal
        ' PageIndex is zeroed here but set to PageCount a few lines down, so it leaves this method
        ' equal to the page count.
        PageIndex = 0

        SelectedRowCount = 0 '(ilosc gazet) * (ilosc stron)
        PageIndex = PageCount

        ' Integer division and Mod split the pages into whole groups and a leftover, e.g. 38 rows
        ' with GroupSize 16 give 2 full groups and 6 left over. A zero GroupSize makes both
        ' operators throw.
        FullGroupCount = (PageCount \ GroupSize)
        ByeCount = (PageCount Mod GroupSize)
        ' Half the group size; for the even sizes handled below the division is exact, e.g. 16
        ' gives 8.
        FoldCount2 = CInt(GroupSize / 2)


        ' ItemCount starts at the full-group count and ExtraSheets at 0, so a size or leftover
        ' that no Case below matches keeps these starting values.
        ItemCount = FullGroupCount
        ExtraSheets = 0

        If SettingsExporter.RowTotal = 0 Then
        Else

            ' Only sizes 16, 12, 8, 4 and 2 with the listed even leftovers are matched. An odd
            ' leftover, which the callers refuse and no row builder places, leaves ExtraSheets 0
            ' and ItemCount at FullGroupCount.
            Select Case GroupSize
                ' Worked case: 38 rows give 2 full groups and leftover 6, so ExtraSheets becomes 2
                ' and ItemCount 2 + 2 = 4.
                Case 16
                    Select Case ByeCount
                        Case 14
                            ExtraSheets = 3
                            ItemCount = ItemCount + ExtraSheets
                        Case 12
                            ExtraSheets = 2
                            ItemCount = ItemCount + ExtraSheets
                        Case 10
                            ExtraSheets = 2
                            ItemCount = ItemCount + ExtraSheets
                        Case 8
                            ExtraSheets = 1
                            ItemCount = ItemCount + ExtraSheets
                        Case 6
                            ExtraSheets = 2
                            ItemCount = ItemCount + ExtraSheets
                        Case 4
                            ExtraSheets = 1
                            ItemCount = ItemCount + ExtraSheets
                        Case 2
                            ExtraSheets = 1
                            ItemCount = ItemCount + ExtraSheets
                        Case 0
                            ExtraSheets = 0
                            ItemCount = ItemCount + ExtraSheets
                    End Select
                ' For size 12 a leftover records one extra sheet but ItemCount is not raised: 26
                ' rows give 2 full groups and leftover 2, so ExtraSheets is 1 while ItemCount
                ' stays 2.
                Case 12
                    Select Case ByeCount
                        Case 10
                            ExtraSheets = 1
                            ItemCount = ItemCount + 0
                        Case 8
                            ExtraSheets = 1
                            ItemCount = ItemCount + 0
                        Case 6
                            ExtraSheets = 1
                            ItemCount = ItemCount + 0
                        Case 4
                            ExtraSheets = 1
                            ItemCount = ItemCount + 0
                        Case 2
                            ExtraSheets = 1
                            ItemCount = ItemCount + 0
                        Case 0
                            ExtraSheets = 0
                            ItemCount = ItemCount + ExtraSheets
                    End Select

                ' Worked case: 22 rows give 2 full groups and leftover 6, so ExtraSheets is 2 and
                ' ItemCount 4.
                Case 8
                    Select Case ByeCount
                        Case 6
                            ExtraSheets = 2
                            ItemCount = ItemCount + ExtraSheets
                        Case 4
                            ExtraSheets = 1
                            ItemCount = ItemCount + ExtraSheets
                        Case 2
                            ExtraSheets = 1
                            ItemCount = ItemCount + ExtraSheets
                        Case 0
                            ExtraSheets = 0
                            ItemCount = ItemCount + ExtraSheets
                    End Select

                ' Worked case: 10 rows give 2 full groups and leftover 2, so ExtraSheets is 1 and
                ' ItemCount 3.
                Case 4
                    Select Case ByeCount
                        Case 2
                            ExtraSheets = 1
                            ItemCount = ItemCount + ExtraSheets
                        Case 0
                            ExtraSheets = 0
                            ItemCount = ItemCount + ExtraSheets
                    End Select

                ' With groups of two an even page count always leaves 0, the only leftover matched
                ' here.
                Case 2
                    Select Case ByeCount
                        Case 0
                            ExtraSheets = 0
                            ItemCount = ItemCount + ExtraSheets
                    End Select

            End Select

            ' Uses FullGroupCount as divided by GroupSize, before the binding branches below
            ' overwrite it. Example: 3 full groups give ErrorCount 2 and ExpandedLevel 4, while 0
            ' or 1 group gives 0 for both.
            If FullGroupCount > 1 Then
                ErrorCount = FullGroupCount - 1
            Else
                ErrorCount = 0
            End If
            ExpandedLevel = ErrorCount * 2


            ' Sewn-and-glued mode regroups pages into bundles of GroupSize times GridStep pages
            ' and replaces FullGroupCount and ExtraSheets; ItemCount keeps the value worked out
            ' above.
            If My.Forms.Form_Glowna.BI_SzytoKlejona.Checked = True Then
                'SKLEJONA WA4
                If SettingsExporter.GridStep = 0 Then
                    If My.Forms.Form_Glowna.AWS1.Checked = True Then SettingsExporter.GridStep = 1
                    If My.Forms.Form_Glowna.AWS2.Checked = True Then SettingsExporter.GridStep = 2
                    If My.Forms.Form_Glowna.AWS3.Checked = True Then SettingsExporter.GridStep = 3
                    If My.Forms.Form_Glowna.AWS4.Checked = True Then SettingsExporter.GridStep = 4
                    If My.Forms.Form_Glowna.AWS5.Checked = True Then SettingsExporter.GridStep = 5
                    If My.Forms.Form_Glowna.AWS6.Checked = True Then SettingsExporter.GridStep = 6
                    If My.Forms.Form_Glowna.AWS7.Checked = True Then SettingsExporter.GridStep = 7
                    If My.Forms.Form_Glowna.AWS8.Checked = True Then SettingsExporter.GridStep = 8
                End If
                ' Example: 40 rows, GroupSize 8 and GridStep 2 give bundles of 16 pages, so
                ' FullGroupCount is 40 \ 16 = 2.
                FullGroupCount = SettingsExporter.RowTotal \ (GroupSize * SettingsExporter.GridStep)
                If FullGroupCount > 0 Then
                    ' Taking Mod by all full bundles gives the same remainder as Mod by one
                    ' bundle, because that remainder is smaller than one bundle. Continuing the
                    ' example, 40 Mod 32 = 8.
                    CursorIndex = (SettingsExporter.RowTotal Mod (FullGroupCount * GroupSize * SettingsExporter.GridStep))
                Else
                    CursorIndex = SettingsExporter.RowTotal
                End If
                ' Any remainder adds exactly one sheet, however many pages it holds: 8 left over
                ' gives ExtraSheets 1.
                If CursorIndex > 0 Then
                    ExtraSheets = 1
                Else
                    ExtraSheets = 0
                End If
            End If

            ' Same scheme with bundles of 4 times RowCount pages. It runs after the previous
            ' branch, so if both options are checked its values are the ones kept.
            If My.Forms.Form_Glowna.BI_SzytoKlejona4.Checked = True Then
                'SKLEJONA A4
                If SettingsExporter.RowCount = 0 Then
                    If My.Forms.Form_Glowna.AWSC1.Checked = True Then SettingsExporter.RowCount = 1
                    If My.Forms.Form_Glowna.AWSC2.Checked = True Then SettingsExporter.RowCount = 2
                    If My.Forms.Form_Glowna.AWSC3.Checked = True Then SettingsExporter.RowCount = 3
                    If My.Forms.Form_Glowna.AWSC4.Checked = True Then SettingsExporter.RowCount = 4
                    If My.Forms.Form_Glowna.AWSC5.Checked = True Then SettingsExporter.RowCount = 5
                    If My.Forms.Form_Glowna.AWSC6.Checked = True Then SettingsExporter.RowCount = 6
                    If My.Forms.Form_Glowna.AWSC7.Checked = True Then SettingsExporter.RowCount = 7
                    If My.Forms.Form_Glowna.AWSC8.Checked = True Then SettingsExporter.RowCount = 8
                    If My.Forms.Form_Glowna.AWSC9.Checked = True Then SettingsExporter.RowCount = 9
                    If My.Forms.Form_Glowna.AWSC10.Checked = True Then SettingsExporter.RowCount = 10
                    If My.Forms.Form_Glowna.AWSC11.Checked = True Then SettingsExporter.RowCount = 11
                    If My.Forms.Form_Glowna.AWSC12.Checked = True Then SettingsExporter.RowCount = 12
                End If
                ' Example: 50 rows with RowCount 3 give bundles of 12, FullGroupCount 4,
                ' CursorIndex 50 Mod 48 = 2 and so ExtraSheets 1.
                FullGroupCount = SettingsExporter.RowTotal \ (4 * SettingsExporter.RowCount)
                If FullGroupCount > 0 Then
                    CursorIndex = (SettingsExporter.RowTotal Mod (FullGroupCount * 4 * SettingsExporter.RowCount))
                Else
                    CursorIndex = SettingsExporter.RowTotal
                End If
                If CursorIndex > 0 Then
                    ExtraSheets = 1
                Else
                    ExtraSheets = 0
                End If
            End If


            ' In this mode and the next one the counts are left exactly as computed from GroupSize
            ' above.
            If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked = True Then
                'ZESZYTOWA WA4 - R_III
                FullGroupCount = FullGroupCount
            End If

            If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked = True Then
                'KLEJONA A5 - R_IV
                FullGroupCount = FullGroupCount
            End If

            ' This test runs last, so duplicated-pages mode clears ExtraSheets whatever the
            ' earlier branches set.
            If My.Forms.Form_Glowna.BI_StronyPowielone.Checked = True Then
                ExtraSheets = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the columns of DataGridView_Skladka_M and DataGridView_Obroty_M in step, so both
    ''' grids end with the same column names at the same indexes. Rows are not added here.
    ''' </summary>
    Public Sub RebuildOutputColumns() 'UKLADANIE ZADRUK - DRUK Gorne tabele
        ' RowTotal is refreshed by the same rule as in CalculateSheets. The columns built below
        ' depend only on GroupSize and the binding checkboxes.
        If My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then SettingsExporter.RowTotal = GroupSize Else SettingsExporter.RowTotal = My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount
        ' The Skladka grid stays disabled while its columns are removed and is enabled again once
        ' edit mode and scroll bars are set.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Enabled = False
        ' Removing the last column each time empties the grid without index shifts and ends when
        ' ColumnCount reaches 0. The same is then done to the Obroty grid.
        While My.Forms.Form_Glowna.DataGridView_Skladka_M.ColumnCount <> 0
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Columns.RemoveAt(My.Forms.Form_Glowna.DataGridView_Skladka_M.ColumnCount - 1)
        End While
        While My.Forms.Form_Glowna.DataGridView_Obroty_M.ColumnCount <> 0
            My.Forms.Form_Glowna.DataGridView_Obroty_M.Columns.RemoveAt(My.Forms.Form_Glowna.DataGridView_Obroty_M.ColumnCount - 1)
        End While

        ' Cells can then change only through code, not through user editing.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.EditMode = DataGridViewEditMode.EditProgrammatically
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Enabled = True
        My.Forms.Form_Glowna.DataGridView_Skladka_M.ScrollBars = ScrollBars.Vertical

        'ustaw kolumny tabeli składki i obrotów
        Dim NowaKolumnaSkladka_Komplety, NowaKolumna_Arkusze, NowaKolumnaSkladka_Strona, NowaKolumnaSkladka_Znk, NowaUzytek As New DataGridViewTextBoxColumn
        ' With As New and a list of names, VB creates a separate new column for each name, so no
        ' column object is shared between the two grids.
        Dim NowaKolumnaObrot_Komplet, NowaKolumnaObroty_Arkusz, NowaKolumnaObrot_StronyG As New DataGridViewTextBoxColumn
        Dim NowaKolumnaObrot_Decyzja, NowaKolumnaObrot_Znk, NowaKolumnaObrot_EtykietaObrotu As New DataGridViewTextBoxColumn
        ' Both arrays hold indexes 0 to 12. The loops below fill 1 to GroupSize/2 and leave index
        ' 0 unused, so GroupSize/2 must not go above 12.
        Dim Uzytki(12) As DataGridViewTextBoxColumn, Uzytki_Obroty(12) As DataGridViewTextBoxColumn, Uzytek_Skladka As New DataGridViewTextBoxColumn


        ' The first five columns go to fixed indexes 0 to 4 in both grids under identical Names.
        ' Skladka columns size themselves to their content, while Obroty columns get fixed widths
        ' of 45 or 50.
        NowaKolumnaSkladka_Komplety.HeaderText = My.Resources.ResourceStrings.txtKomplet_Skrot
        NowaKolumnaSkladka_Komplety.Name = My.Resources.ResourceStrings.txtDrukOmKomp
        NowaKolumnaSkladka_Komplety.SortMode = DataGridViewColumnSortMode.NotSortable
        NowaKolumnaSkladka_Komplety.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        NowaKolumnaSkladka_Komplety.ReadOnly = True
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Columns.Insert(0, NowaKolumnaSkladka_Komplety)

        NowaKolumnaObrot_Komplet.HeaderText = My.Resources.ResourceStrings.txtKomplet_Skrot
        NowaKolumnaObrot_Komplet.Name = My.Resources.ResourceStrings.txtDrukOmKomp
        NowaKolumnaObrot_Komplet.SortMode = DataGridViewColumnSortMode.NotSortable
        NowaKolumnaObrot_Komplet.Width = 45
        NowaKolumnaObrot_Komplet.ReadOnly = True
        My.Forms.Form_Glowna.DataGridView_Obroty_M.Columns.Insert(0, NowaKolumnaObrot_Komplet)

        Uzytek_Skladka.HeaderText = My.Resources.ResourceStrings.txtDruk
        Uzytek_Skladka.Name = My.Resources.ResourceStrings.txtDruk_M
        Uzytek_Skladka.SortMode = DataGridViewColumnSortMode.NotSortable
        Uzytek_Skladka.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Columns.Insert(1, Uzytek_Skladka)

        NowaKolumnaObroty_Arkusz.HeaderText = My.Resources.ResourceStrings.txtDruk
        NowaKolumnaObroty_Arkusz.Name = My.Resources.ResourceStrings.txtDruk_M
        NowaKolumnaObroty_Arkusz.SortMode = DataGridViewColumnSortMode.NotSortable
        NowaKolumnaObroty_Arkusz.Width = 45
        My.Forms.Form_Glowna.DataGridView_Obroty_M.Columns.Insert(1, NowaKolumnaObroty_Arkusz)


        NowaKolumna_Arkusze.HeaderText = My.Resources.ResourceStrings.txtSkladka
        NowaKolumna_Arkusze.Name = My.Resources.ResourceStrings.txtSkladka_M
        NowaKolumna_Arkusze.SortMode = DataGridViewColumnSortMode.NotSortable
        NowaKolumna_Arkusze.ReadOnly = True
        NowaKolumna_Arkusze.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Columns.Insert(2, NowaKolumna_Arkusze)

        NowaKolumnaObrot_StronyG.HeaderText = My.Resources.ResourceStrings.txtSkladka
        NowaKolumnaObrot_StronyG.Name = My.Resources.ResourceStrings.txtSkladka_M
        NowaKolumnaObrot_StronyG.SortMode = DataGridViewColumnSortMode.NotSortable
        NowaKolumnaObrot_StronyG.Width = 50
        NowaKolumnaObrot_StronyG.ReadOnly = True
        My.Forms.Form_Glowna.DataGridView_Obroty_M.Columns.Insert(2, NowaKolumnaObrot_StronyG)

        ' Sheet-column visibility is decided here and again at the end of the method with the same
        ' test. It is shown only for the two sewn-and-glued options.
        If My.Forms.Form_Glowna.BI_SzytoKlejona.Checked = True Or My.Forms.Form_Glowna.BI_SzytoKlejona4.Checked = True Then
            NowaKolumna_Arkusze.Visible = True
        Else
            NowaKolumna_Arkusze.Visible = False
        End If

        'arkusze
        NowaKolumnaSkladka_Znk.HeaderText = My.Resources.ResourceStrings.txtArkusz
        NowaKolumnaSkladka_Znk.Name = My.Resources.ResourceStrings.txtArkusz_M
        NowaKolumnaSkladka_Znk.SortMode = DataGridViewColumnSortMode.NotSortable
        NowaKolumnaSkladka_Znk.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        NowaKolumnaSkladka_Znk.ReadOnly = True
        NowaKolumnaSkladka_Znk.Resizable = DataGridViewTriState.False
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Columns.Insert(3, NowaKolumnaSkladka_Znk)

        NowaKolumnaObrot_Znk.HeaderText = My.Resources.ResourceStrings.txtArkusz
        NowaKolumnaObrot_Znk.Name = My.Resources.ResourceStrings.txtArkusz_M
        NowaKolumnaObrot_Znk.SortMode = DataGridViewColumnSortMode.NotSortable
        NowaKolumnaObrot_Znk.Width = 50
        NowaKolumnaObrot_Znk.ReadOnly = True
        NowaKolumnaObrot_Znk.Resizable = DataGridViewTriState.False
        My.Forms.Form_Glowna.DataGridView_Obroty_M.Columns.Insert(3, NowaKolumnaObrot_Znk)

        'z ksiazka 
        NowaKolumnaSkladka_Strona.HeaderText = My.Resources.ResourceStrings.txtStrona
        NowaKolumnaSkladka_Strona.Name = My.Resources.ResourceStrings.txtStrona_M
        NowaKolumnaSkladka_Strona.SortMode = DataGridViewColumnSortMode.NotSortable
        NowaKolumnaSkladka_Strona.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        NowaKolumnaSkladka_Strona.ReadOnly = True
        NowaKolumnaSkladka_Strona.Visible = True
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Columns.Insert(4, NowaKolumnaSkladka_Strona)

        NowaKolumnaObrot_EtykietaObrotu.HeaderText = My.Resources.ResourceStrings.txtStrona
        NowaKolumnaObrot_EtykietaObrotu.Name = My.Resources.ResourceStrings.txtStrona_M
        NowaKolumnaObrot_EtykietaObrotu.SortMode = DataGridViewColumnSortMode.NotSortable
        NowaKolumnaObrot_EtykietaObrotu.Width = 50
        NowaKolumnaObrot_EtykietaObrotu.ReadOnly = True
        NowaKolumnaObrot_EtykietaObrotu.Visible = True
        My.Forms.Form_Glowna.DataGridView_Obroty_M.Columns.Insert(4, NowaKolumnaObrot_EtykietaObrotu)

        Dim IleKolumnUzytkow As Integer
        ' One page column per half group, e.g. GroupSize 16 gives 8 columns.
        IleKolumnUzytkow = CInt(GroupSize / 2)
        ' Each column is inserted at index 5 while counting down, which pushes the earlier ones
        ' right. For GroupSize 8 the order ends as 1, 2, 3, 4 at indexes 5 to 8.
        While IleKolumnUzytkow >= 1
            Uzytki(IleKolumnUzytkow) = New DataGridViewTextBoxColumn
            'ustawienia uzytka
            With Uzytki(IleKolumnUzytkow)
                .HeaderText = My.Resources.ResourceStrings.txtUzytek_Skrot & IleKolumnUzytkow
                ' The integer counter is converted to text, so these columns are named 1 to n, and
                ' their headers join the short label with the same number.
                .Name = IleKolumnUzytkow
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                'dodaj uzytek do tabeli
                My.Forms.Form_Glowna.DataGridView_Skladka_M.Columns.Insert(5, Uzytki(IleKolumnUzytkow))
            End With
            IleKolumnUzytkow = IleKolumnUzytkow - 1
        End While

        ' Same count-down insertion at index 5 for the Obroty grid, giving it the same numbered
        ' columns at the same indexes.
        IleKolumnUzytkow = CInt(GroupSize / 2)
        While IleKolumnUzytkow >= 1
            Uzytki_Obroty(IleKolumnUzytkow) = New DataGridViewTextBoxColumn
            'ustawienia uzytka
            With Uzytki_Obroty(IleKolumnUzytkow)
                .HeaderText = My.Resources.ResourceStrings.txtUzytek_Skrot & IleKolumnUzytkow
                .Name = IleKolumnUzytkow
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                'dodaj uzytek do tabeli
                My.Forms.Form_Glowna.DataGridView_Obroty_M.Columns.Insert(5, Uzytki_Obroty(IleKolumnUzytkow))
            End With
            IleKolumnUzytkow = IleKolumnUzytkow - 1
        End While

        NowaUzytek.HeaderText = My.Resources.ResourceStrings.txtOdPrzedstawiciela
        NowaUzytek.Name = My.Resources.ResourceStrings.txtOdPrzedstawiciela
        NowaUzytek.SortMode = DataGridViewColumnSortMode.NotSortable
        NowaUzytek.ReadOnly = True
        NowaUzytek.Visible = False
        ' Inserting at ColumnCount appends this hidden column after the page columns, at index 5
        ' plus GroupSize/2 in the Skladka grid.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Columns.Insert(My.Forms.Form_Glowna.DataGridView_Skladka_M.ColumnCount, NowaUzytek)

        NowaKolumnaObrot_Decyzja.HeaderText = My.Resources.ResourceStrings.txtOdPrzedstawiciela
        NowaKolumnaObrot_Decyzja.Name = My.Resources.ResourceStrings.txtOdPrzedstawiciela
        NowaKolumnaObrot_Decyzja.SortMode = DataGridViewColumnSortMode.NotSortable
        NowaKolumnaObrot_Decyzja.ReadOnly = True
        NowaKolumnaObrot_Decyzja.Visible = False
        ' The Obroty grid gets a matching hidden last column under the same name, so both grids
        ' keep the same number of columns.
        My.Forms.Form_Glowna.DataGridView_Obroty_M.Columns.Insert(My.Forms.Form_Glowna.DataGridView_Obroty_M.ColumnCount, NowaKolumnaObrot_Decyzja)

        ' The visibility is first cleared and then set again by the same binding-option test used
        ' earlier, so only those two options leave the column visible.
        NowaKolumna_Arkusze.Visible = False
        If My.Forms.Form_Glowna.BI_SzytoKlejona.Checked = True Or My.Forms.Form_Glowna.BI_SzytoKlejona4.Checked = True Then
            NowaKolumna_Arkusze.Visible = True
        Else
            NowaKolumna_Arkusze.Visible = False
        End If

        ' The Skladka grid is shown only once all its columns are in place.
        My.Forms.Form_Glowna.DataGridView_Skladka_M.Visible = True
    End Sub

#End Region


End Module
End Namespace
