' Refreshes the main form's layout controls from the current row of DataGridView_Skladka_M, but
' only when ImpositionState reports double-sided output and the active source tab equals a
' looked-up string. It first settles on a grid row. Unless ForceSecondaryGrid is set, it then sets
' the btn_OnOff caption and the visibility of the move, position and default-order buttons from
' that row and from module state (BaseOffset, BlockSizes, BlockCount, BlockSize, GroupSize,
' ExtraSheets). Next it writes sheet and page captions into Label1 and Label2, updates
' IsFirstPageActive and IsLastPageActive, and asks the form to redraw through Rysuj_ctp_M. Because
' the grid is selected and focused first, calling this moves keyboard focus to the grid.
Imports DevComponents.DotNetBar

Namespace Imposition
Partial Friend Module LayoutCalculator


    Public Sub RefreshLayoutButtons(d As Boolean)
        ' c is the row the button logic reads. i is the row whose captions go to Label1, and
        ' Label2 reads row i + 1.
        Dim c As Integer = 0
        Dim i As Integer = 0
        If App.Geometry.ImpositionState.IsDoubleSidedOutput AndAlso SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Select()
            My.Forms.Form_Glowna.DataGridView_Skladka_M.Focus()

            ' SelectedCells(0) throws when nothing is selected. The catch then falls back to the
            ' current cell's row, which is -1 when there is no current cell.
            Try
                c = My.Forms.Form_Glowna.DataGridView_Skladka_M.SelectedCells(0).RowIndex
            Catch ex As Exception
                c = My.Forms.Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y
            End Try
            ' With no row found, the first cell is made current and selected. If the grid is empty
            ' this throws, the exception is swallowed, and c stays -1, so everything below is
            ' skipped.
            If c = -1 Then
                Try

                    My.Forms.Form_Glowna.DataGridView_Skladka_M.CurrentCell = My.Forms.Form_Glowna.DataGridView_Skladka_M(0, 0)
                    My.Forms.Form_Glowna.DataGridView_Skladka_M(0, 0).Selected() = True
                    c = My.Forms.Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y
                Catch ex As Exception

                End Try
            End If

            If c <> -1 Then

                If ForceSecondaryGrid = False Then
                    ' Only a value equal to txtNie gives the txtOnOff caption. Any other value,
                    ' including an empty cell, gives txtOffOn.
                    If My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), c).Value = My.Resources.ResourceStrings.txtNie Then
                        My.Forms.Form_Glowna.btn_OnOff.Text = My.Resources.ResourceStrings.txtOnOff
                    Else
                        My.Forms.Form_Glowna.btn_OnOff.Text = My.Resources.ResourceStrings.txtOffOn
                    End If


                    ' This condition is repeated below, so the position button and the two move
                    ' buttons always change together under the same test.
                    If My.Forms.Form_Glowna.BI_SzytoKlejona.Checked = True And BaseOffset > 0 And My.Forms.Form_Glowna.ButtonX_12.Checked = False Then
                        My.Forms.Form_Glowna.btn_PolozenieSkladkiNiekompletnej.Visible = True
                    Else
                        My.Forms.Form_Glowna.btn_PolozenieSkladkiNiekompletnej.Visible = False
                    End If

                    If My.Forms.Form_Glowna.BI_SzytoKlejona.Checked = True And BaseOffset > 0 And My.Forms.Form_Glowna.ButtonX_12.Checked = False Then
                        ' Val reads the leading number of the cell text, so a non-numeric cell
                        ' yields j = 0 and BlockSizes(0) is read.
                        Dim j As Integer = CInt(Val(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(81086), c).Value))
                        Dim b As Integer = BlockSizes(j)
                        Dim vd As Integer = 0
                        ' vd is the block size that the row's three-character prefix calls for.
                        ' With GroupSize 8, one prefix gives 4. With GroupSize 16, two prefixes
                        ' give 4 and 8. Any other group size or prefix leaves vd at 0.
                        If GroupSize = 8 Then
                            If Left(CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), c).Value), 3) = StringTable.StringTable.LookupString(77232) Then
                                vd = 4
                            End If
                        End If
                        If GroupSize = 16 Then
                            If Left(CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), c).Value), 3) = StringTable.StringTable.LookupString(77262) Then
                                vd = 4
                            End If
                            If Left(CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), c).Value), 3) = StringTable.StringTable.LookupString(77252) Then
                                vd = 8
                            End If


                        End If

                        ' The move buttons appear only when block j has exactly vd entries. Next
                        ' shows when j < BlockCount and block j + 1 has BlockSize entries. For
                        ' example, j = 2, BlockCount = 5 and BlockSizes(3) = BlockSize makes it
                        ' visible.
                        If b = vd Then
                            If j < BlockCount Then
                                If BlockSizes(j + 1) = BlockSize Then
                                    My.Forms.Form_Glowna.btn_PrzerzucDoNastepnej.Visible = True
                                End If
                                If BlockSizes(j + 1) <> BlockSize Then
                                    My.Forms.Form_Glowna.btn_PrzerzucDoNastepnej.Visible = False
                                End If

                            Else
                                My.Forms.Form_Glowna.btn_PrzerzucDoNastepnej.Visible = False
                            End If
                            ' The j > 1 test means block 1 never offers the move-to-previous
                            ' button.
                            If j > 1 Then
                                If BlockSizes(j - 1) = BlockSize Then
                                    My.Forms.Form_Glowna.btn_PrzerzucDoPoprzedniej.Visible = True
                                End If
                                If BlockSizes(j - 1) <> BlockSize Then
                                    My.Forms.Form_Glowna.btn_PrzerzucDoPoprzedniej.Visible = False
                                End If
                            Else
                                My.Forms.Form_Glowna.btn_PrzerzucDoPoprzedniej.Visible = False
                            End If
                        Else
                            My.Forms.Form_Glowna.btn_PrzerzucDoNastepnej.Visible = False
                            My.Forms.Form_Glowna.btn_PrzerzucDoPoprzedniej.Visible = False
                        End If


                    Else
                        My.Forms.Form_Glowna.btn_PrzerzucDoNastepnej.Visible = False
                        My.Forms.Form_Glowna.btn_PrzerzucDoPoprzedniej.Visible = False
                    End If



                    ' The incomplete-sheets position button needs one of these two options checked
                    ' and ExtraSheets above zero. Otherwise it is hidden.
                    If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked = True Or My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked = True Then
                        If ExtraSheets > 0 Then
                            My.Forms.Form_Glowna.btn_PolozenieArkuszyNiepelnych.Visible = True
                        Else
                            My.Forms.Form_Glowna.btn_PolozenieArkuszyNiepelnych.Visible = False
                        End If


                    Else
                        My.Forms.Form_Glowna.btn_PolozenieArkuszyNiepelnych.Visible = False
                    End If


                    ' The default-order button shows when any one of the three binding options is
                    ' checked.
                    If My.Forms.Form_Glowna.BI_SzytoKlejona.Checked = True Or My.Forms.Form_Glowna.BI_KlejonaAOA.Checked = True Or My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked = True Then
                        My.Forms.Form_Glowna.btn_KolejnoscDomyslna.Visible = True
                    Else
                        My.Forms.Form_Glowna.btn_KolejnoscDomyslna.Visible = False
                    End If


                End If

                ' When this column differs from the comparison string, a paired two-page caption
                ' is built. A value of 1 pairs the current row with the next one. Any other number
                ' pairs the previous row with the current one. For example, current row 5 holding
                ' 2 gives i = 4, so Label1 uses row 4 and Label2 uses row 5. Note that i comes
                ' from CurrentCellAddress, not from c.
                If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), c).Value) <> StringTable.StringTable.LookupString(77364) Then
                    If CInt(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), c).Value) = 1 Then
                        i = My.Forms.Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y

                    Else
                        i = My.Forms.Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y - 1

                    End If

                    ' If the current row is 0 and its value is not 1, i is -1. The labels then
                    ' keep their old text, but both flags below are still set.
                    If i >= 0 Then
                        My.Forms.Form_Glowna.Label1.Text = My.Resources.ResourceStrings.txtArkusz & StringTable.StringTable.LookupString(41552) & CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), i).Value) & StringTable.StringTable.LookupString(43360) & My.Resources.ResourceStrings.txtStrona & StringTable.StringTable.LookupString(41552) & CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), i).Value) & StringTable.StringTable.LookupString(43368) & CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), i).Value) & StringTable.StringTable.LookupString(39978)
                        My.Forms.Form_Glowna.Label2.Text = My.Resources.ResourceStrings.txtArkusz & StringTable.StringTable.LookupString(41552) & CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), i + 1).Value) & StringTable.StringTable.LookupString(43360) & My.Resources.ResourceStrings.txtStrona & StringTable.StringTable.LookupString(41552) & CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), i + 1).Value) & StringTable.StringTable.LookupString(43368) & CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), i + 1).Value) & StringTable.StringTable.LookupString(39978)

                    End If
                    IsLastPageActive = True
                    IsFirstPageActive = True
                Else
                    ' In the single-page case only Label1 is rewritten, from row c and without the
                    ' page part. Label2 keeps its previous text, and IsLastPageActive is left
                    ' unchanged.
                    My.Forms.Form_Glowna.Label1.Text = My.Resources.ResourceStrings.txtArkusz & StringTable.StringTable.LookupString(41552) & CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), c).Value) & StringTable.StringTable.LookupString(43368) & CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), c).Value) & StringTable.StringTable.LookupString(39978)

                    IsFirstPageActive = False
                End If
                If ForceSecondaryGrid = False Then

                    ' The redraw runs only under the same ForceSecondaryGrid = False gate as the
                    ' button updates. It runs after the labels and flags have been set.
                    My.Forms.Form_Glowna.Rysuj_ctp_M(True)


                End If
            End If


        End If

    End Sub


End Module
End Namespace
