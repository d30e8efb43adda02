' Refreshes the main form's sheet summary after the imposition layout changes. It updates the
' sheet navigation buttons, recolours the active sheet's plate cells for the pending layout
' action, and marks which files and sheets are in use. Nonzero entries in
' ImpositionState.FoldMarkFlagGrid are 1-based row numbers in DGW_ListaPlikowI; they are mapped
' onto PaletteColors and written into ColorGrid, and each action copies a page's colour onto the
' cell it pairs with, on the same side or the reverse side. ImpositionState.ActiveSheetIndex
' serves as the loop counter over every sheet and is restored before the sheet grid headers,
' widths and group caption are updated.
Imports System.Data.SqlClient
Imports System.IO.Directory
Imports DevComponents.DotNetBar
Imports Prinera.FunkcjeKonwersjiO2S
Imports System.Drawing.Printing
Imports PrineraLicenseService
Imports O2S.Components.PDFRender4NET
Imports O2S.Components.PDFView4NET.SaveOptions
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' Shared fonts for the sheet column headers: regular for sheets with no placed file, bold for
    ''' sheets holding at least one. Being static, they are not created anew on every refresh.
    ''' </summary>
    Private Shared ReadOnly fontArkuszArialZwykly As New Font("Arial", 9.75, FontStyle.Regular)
    Private Shared ReadOnly fontArkuszArialPogrubiony As New Font("Arial", 9.75, FontStyle.Bold)

    ''' <summary>
    ''' Must be called with ActiveSheetIndex set to a 1-based column of DGW_Arkusze, because the
    ''' navigation and recolouring steps read it before the sheet loops reuse it.
    ''' </summary>
    Sub Podsumuj_skladke_I_KreatorFalse()

        ' Sheets are numbered from 1, so the left button is disabled on the first sheet and the
        ' right button on the last one (ColumnCount).
        If ImpositionState.ActiveSheetIndex = 1 Then
            btn_KompletLeft.Enabled = False
        Else
            btn_KompletLeft.Enabled = True
        End If

        If ImpositionState.ActiveSheetIndex = DGW_Arkusze.ColumnCount Then
            btn_KompletRight.Enabled = False
        Else
            btn_KompletRight.Enabled = True
        End If

        ' Every file row is first reset to "nie dotyczy". The scan further down writes "dotyczy"
        ' back on rows still referenced by some sheet, so marks for pages that were removed do not
        ' survive.
        For i = 0 To DGW_ListaPlikowI.Rows.Count - 1
            DGW_ListaPlikowI.Item(9, i).Value = "nie dotyczy"
        Next

        If SettingsExporter.PendingAction = "FALCOWANIE" Then

            ' First folding pass: each flagged cell gets its own colour and each empty cell gets
            ' PaletteColors(0). Index 0 is kept for empty cells, and flag values cycle through
            ' 1..20; for example, file row 23 gives ((23 - 1) Mod 20) + 1 = 3, and row 20 gives
            ' 20.
            For ix = 1 To ImpositionState.PlateRowCount

                For ixx = 1 To ImpositionState.PlateColumnsCount

                    If ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 0) > 0 Then
                        ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(((ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 0) - 1) Mod 20) + 1)           ' ROZPOOZNANIE   KOLORU STRONY

                    Else
                        ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(0)
                    End If

                Next
            Next

        End If

        If SettingsExporter.PendingAction = "FALCOWANIE" Then

            ' Second folding pass mirrors across columns: column ixx pairs with PlateColumnsCount
            ' - ixx + 1. A left-half cell writes both itself and its mirror, including
            ' PaletteColors(0) when empty, so a page in either half colours the whole pair.
            For ix = 1 To ImpositionState.PlateRowCount

                For ixx = 1 To ImpositionState.PlateColumnsCount

                    If ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 0) > 0 Then

                        ' With 5 columns, PlateColumnsCount / 2 is 2.5 under floating division, so
                        ' columns 1 and 2 form the left half and columns 3 to 5 the right half;
                        ' the middle column 3 pairs with itself.
                        If ixx <= ImpositionState.PlateColumnsCount / 2 Then
                            ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(((ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 0) - 1) Mod 20) + 1)           ' ROZPOOZNANIE   KOLORU STRONY
                            ImpositionState.ColorGrid(ImpositionState.PlateColumnsCount - ixx + 1, ix, 0) = ImpositionState.ColorGrid(ixx, ix, 0)

                        End If

                        If ixx > ImpositionState.PlateColumnsCount / 2 Then
                            ' A right-half page takes over the pair only when the left-half step
                            ' left PaletteColors(0), so when both cells are flagged the left
                            ' colour stays. For example, with 4 columns and a page only in column
                            ' 4, column 1 first writes PaletteColors(0) to columns 1 and 4, then
                            ' column 4 replaces both with its own colour.
                            If ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(0) Or ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(0) Then
                                ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(((ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 0) - 1) Mod 20) + 1)           ' ROZPOOZNANIE   KOLORU STRONY
                                ' -(ixx - PlateColumnsCount) + 1 is the same mirror column as
                                ' PlateColumnsCount - ixx + 1.
                                ImpositionState.ColorGrid(-(ixx - ImpositionState.PlateColumnsCount) + 1, ix, 0) = ImpositionState.ColorGrid(ixx, ix, 0)

                            End If
                        End If
                    Else
                        If ixx <= ImpositionState.PlateColumnsCount / 2 Then
                            ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(0)            ' ROZPOOZNANIE   KOLORU STRONY
                            ImpositionState.ColorGrid(ImpositionState.PlateColumnsCount - ixx + 1, ix, 0) = ImpositionState.ColorGrid(ixx, ix, 0)
                        End If


                    End If
                Next

            Next

        End If

        If SettingsExporter.PendingAction = "PLAKATOWA" Then

            For ix = 1 To ImpositionState.PlateRowCount

                For ixx = 1 To ImpositionState.PlateColumnsCount

                    If ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 0) > 0 Then

                        ' This is the same scheme as the folding pass, but pages are mirrored
                        ' across rows, so row ix pairs with row PlateRowCount - ix + 1.
                        If ix <= (ImpositionState.PlateRowCount + 1) / 2 Then
                            ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(((ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 0) - 1) Mod 20) + 1)           ' ROZPOOZNANIE   KOLORU STRONY
                            ImpositionState.ColorGrid(ixx, ImpositionState.PlateRowCount - ix + 1, 0) = ImpositionState.ColorGrid(ixx, ix, 0)

                        End If

                        ' With 5 rows, the top test (PlateRowCount + 1) / 2 = 3 and the bottom
                        ' test ix > 2.5 both accept row 3. The top branch colours that row first,
                        ' so the bottom branch finds a non-empty colour and keeps it. With 4 rows,
                        ' rows 1 and 2 are top and rows 3 and 4 are bottom.
                        If ix > ImpositionState.PlateRowCount / 2 Then
                            If ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(0) Or ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(0) Then
                                ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(((ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 0) - 1) Mod 20) + 1)           ' ROZPOOZNANIE   KOLORU STRONY
                                ImpositionState.ColorGrid(ixx, -(ix - ImpositionState.PlateRowCount) + 1, 0) = ImpositionState.ColorGrid(ixx, ix, 0)

                            End If
                        End If
                    Else
                        If ix <= (ImpositionState.PlateRowCount + 1) / 2 Then
                            ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(0)            ' ROZPOOZNANIE   KOLORU STRONY
                            ImpositionState.ColorGrid(ixx, ImpositionState.PlateRowCount - ix + 1, 0) = ImpositionState.ColorGrid(ixx, ix, 0)
                        End If


                    End If
                Next

            Next


        End If

        ' Two-sided pairing: the side-0 cell at column ixx faces the side-1 cell at column
        ' PlateColumnsCount - ixx + 1 in the same row. The fourth FoldMarkFlagGrid index and the
        ' third ColorGrid index select the side, and a page on either face colours both faces of
        ' the pair.
        If SettingsExporter.PendingAction = "LEWY_PRAWY" Then
            For ix = 1 To ImpositionState.PlateRowCount

                For ixx = 1 To ImpositionState.PlateColumnsCount

                    ' On side 0 the cell's own page takes priority. Otherwise the colour comes
                    ' from the page in the facing side-1 cell, and the cell goes empty only when
                    ' neither is flagged.
                    If ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 0) > 0 Then

                        ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(((ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 0) - 1) Mod 20) + 1)           ' ROZPOOZNANIE   KOLORU STRONY
                        ImpositionState.ColorGrid(ImpositionState.PlateColumnsCount - ixx + 1, ix, 1) = ImpositionState.ColorGrid(ixx, ix, 0)

                    ElseIf ImpositionState.FoldMarkFlagGrid(ImpositionState.PlateColumnsCount - ixx + 1, ix, ImpositionState.ActiveSheetIndex, 1) > 0 Then

                        ImpositionState.ColorGrid(ImpositionState.PlateColumnsCount - ixx + 1, ix, 1) = ImpositionState.PaletteColors(((ImpositionState.FoldMarkFlagGrid(ImpositionState.PlateColumnsCount - ixx + 1, ix, ImpositionState.ActiveSheetIndex, 1) - 1) Mod 20) + 1)           ' ROZPOOZNANIE   KOLORU STRONY
                        ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.ColorGrid(ImpositionState.PlateColumnsCount - ixx + 1, ix, 1)

                    Else
                        ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(0)            ' ROZPOOZNANIE   KOLORU STRONY

                    End If

                    If ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 1) > 0 Then

                        ' The side-1 page recolours only when its cell still holds
                        ' PaletteColors(0), so a colour already copied from the facing side-0 page
                        ' is kept.
                        If ImpositionState.ColorGrid(ixx, ix, 1) = ImpositionState.PaletteColors(0) Or ImpositionState.ColorGrid(ixx, ix, 1) = ImpositionState.PaletteColors(0) Then
                            ImpositionState.ColorGrid(ixx, ix, 1) = ImpositionState.PaletteColors(((ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 1) - 1) Mod 20) + 1)           ' ROZPOOZNANIE   KOLORU STRONY
                            ImpositionState.ColorGrid(-(ixx - ImpositionState.PlateColumnsCount) + 1, ix, 0) = ImpositionState.ColorGrid(ixx, ix, 1)

                        End If
                    ElseIf ImpositionState.FoldMarkFlagGrid(-(ixx - ImpositionState.PlateColumnsCount) + 1, ix, ImpositionState.ActiveSheetIndex, 0) > 0 Then
                        ' An empty side-1 cell facing a side-0 page takes whatever colour that
                        ' side-0 cell currently holds in ColorGrid.
                        ImpositionState.ColorGrid(ixx, ix, 1) = ImpositionState.ColorGrid(-(ixx - ImpositionState.PlateColumnsCount) + 1, ix, 0)
                    Else

                        ImpositionState.ColorGrid(ixx, ix, 1) = ImpositionState.PaletteColors(0)
                    End If

                Next
            Next
        End If

        If SettingsExporter.PendingAction = "GORA_DOL" Then
            For ix = 1 To ImpositionState.PlateRowCount

                For ixx = 1 To ImpositionState.PlateColumnsCount

                    If ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 0) > 0 Then

                        ' This is the same pairing as LEWY_PRAWY, but side 0 row ix pairs with
                        ' side 1 row PlateRowCount - ix + 1.
                        ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(((ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 0) - 1) Mod 20) + 1)           ' ROZPOOZNANIE   KOLORU STRONY
                        ImpositionState.ColorGrid(ixx, ImpositionState.PlateRowCount - ix + 1, 1) = ImpositionState.ColorGrid(ixx, ix, 0)

                    ElseIf ImpositionState.FoldMarkFlagGrid(ixx, ImpositionState.PlateRowCount - ix + 1, ImpositionState.ActiveSheetIndex, 1) > 0 Then
                        ImpositionState.ColorGrid(ixx, ImpositionState.PlateRowCount - ix + 1, 1) = ImpositionState.PaletteColors(((ImpositionState.FoldMarkFlagGrid(ixx, ImpositionState.PlateRowCount - ix + 1, ImpositionState.ActiveSheetIndex, 1) - 1) Mod 20) + 1)           ' ROZPOOZNANIE   KOLORU STRONY
                        ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.ColorGrid(ixx, ImpositionState.PlateRowCount - ix + 1, 1)
                    Else

                        ImpositionState.ColorGrid(ixx, ix, 0) = ImpositionState.PaletteColors(0)            ' ROZPOOZNANIE   KOLORU STRONY

                    End If

                    ' Side 1 follows the LEWY_PRAWY rules with rows in place of columns: it
                    ' recolours only from PaletteColors(0), otherwise takes the facing side-0 row
                    ' PlateRowCount - ix + 1, and otherwise stays empty.
                    If ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 1) > 0 Then

                        If ImpositionState.ColorGrid(ixx, ix, 1) = ImpositionState.PaletteColors(0) Or ImpositionState.ColorGrid(ixx, ix, 1) = ImpositionState.PaletteColors(0) Then
                            ImpositionState.ColorGrid(ixx, ix, 1) = ImpositionState.PaletteColors(((ImpositionState.FoldMarkFlagGrid(ixx, ix, ImpositionState.ActiveSheetIndex, 1) - 1) Mod 20) + 1)           ' ROZPOOZNANIE   KOLORU STRONY
                            ImpositionState.ColorGrid(ixx, ImpositionState.PlateRowCount - ix + 1, 0) = ImpositionState.ColorGrid(ixx, ix, 1)
                        End If
                    ElseIf ImpositionState.FoldMarkFlagGrid(ixx, ImpositionState.PlateRowCount - ix + 1, ImpositionState.ActiveSheetIndex, 0) > 0 Then
                        ImpositionState.ColorGrid(ixx, ix, 1) = ImpositionState.ColorGrid(ixx, ImpositionState.PlateRowCount - ix + 1, 0)
                    Else

                        ImpositionState.ColorGrid(ixx, ix, 1) = ImpositionState.PaletteColors(0)

                    End If

                Next
            Next
        End If



        ' ActiveSheetIndex is saved because the next three loops use it as their counter. After a
        ' For loop it would be left at ColumnCount + 1, outside the sheet range, so it is restored
        ' further down.
        Dim zacyt = ImpositionState.ActiveSheetIndex
        ' VB array bounds are upper limits, so this array holds ColumnCount + 1 entries; the
        ' 1-based sheet numbers index it directly and element 0 goes unused.
        ImpositionState.ArrangementFlags = New Boolean(DGW_Arkusze.ColumnCount) {}
        For ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
            ImpositionState.ArrangementFlags(ImpositionState.ActiveSheetIndex) = False
            ' Header cells first show the plain sheet number in the regular font. Sheets found in
            ' use below are relabelled and set bold.
            DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = ImpositionState.ActiveSheetIndex
            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszArialZwykly
        Next

        'FORMULARZE MAJA LISTE PLIKOW ZAGNIEZDZONYCH NA STRONACH 
        For ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
            For i = 1 To ImpositionState.PlateRowCount
                For ii = 1 To ImpositionState.PlateColumnsCount


                    ' When the file list is empty, nothing is checked or marked: flags are left as
                    ' they are and every sheet counts as inactive.
                    If DGW_ListaPlikowI.RowCount > 0 Then
                        ' Flags point at 1-based rows of DGW_ListaPlikowI, so any flag beyond
                        ' RowCount is cleared on both sides. For example, with 3 files a flag of 5
                        ' becomes 0, and that cell is treated as empty from then on.
                        If ImpositionState.FoldMarkFlagGrid(ii, i, ImpositionState.ActiveSheetIndex, 0) <> 0 And ImpositionState.FoldMarkFlagGrid(ii, i, ImpositionState.ActiveSheetIndex, 0) > DGW_ListaPlikowI.RowCount Then ImpositionState.FoldMarkFlagGrid(ii, i, ImpositionState.ActiveSheetIndex, 0) = 0
                        If ImpositionState.FoldMarkFlagGrid(ii, i, ImpositionState.ActiveSheetIndex, 1) <> 0 And ImpositionState.FoldMarkFlagGrid(ii, i, ImpositionState.ActiveSheetIndex, 1) > DGW_ListaPlikowI.RowCount Then ImpositionState.FoldMarkFlagGrid(ii, i, ImpositionState.ActiveSheetIndex, 1) = 0

                        If ImpositionState.FoldMarkFlagGrid(ii, i, ImpositionState.ActiveSheetIndex, 0) <> 0 Then
                            ' The flag minus one gives the zero-based grid row. A page on either
                            ' side marks its file and flags the sheet as in use.
                            DGW_ListaPlikowI.Item(9, ImpositionState.FoldMarkFlagGrid(ii, i, ImpositionState.ActiveSheetIndex, 0) - 1).Value = "dotyczy"
                            ImpositionState.ArrangementFlags(ImpositionState.ActiveSheetIndex) = True
                        End If

                        If ImpositionState.FoldMarkFlagGrid(ii, i, ImpositionState.ActiveSheetIndex, 1) <> 0 Then
                            DGW_ListaPlikowI.Item(9, ImpositionState.FoldMarkFlagGrid(ii, i, ImpositionState.ActiveSheetIndex, 1) - 1).Value = "dotyczy"
                            ImpositionState.ArrangementFlags(ImpositionState.ActiveSheetIndex) = True
                        End If

                    End If


                Next
            Next
        Next

        ' MergeCount is rebuilt from zero as the number of sheets holding at least one page, and
        ' it is shown in the caption below.
        SettingsExporter.MergeCount = 0
        For ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount

            If ImpositionState.ArrangementFlags(ImpositionState.ActiveSheetIndex) Then
                ' Used sheets get the text of StringTable entry 110012 appended after their
                ' number.
                DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = ImpositionState.ActiveSheetIndex & StringTable.StringTable.LookupString(110012)
                DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszArialPogrubiony
                SettingsExporter.MergeCount += 1
            End If

            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).MinimumWidth = 42
            DGW_Arkusze.Rows(0).Height = 22

            ' Integer division spreads the grid width over the columns with one extra pixel each,
            ' since (Width + n) \ n equals Width \ n + 1. For example, width 400 with 3 sheets
            ' gives 134, while 10 sheets would give 41 and are raised to the 42 minimum.
            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).Width = Math.Max(42, (DGW_Arkusze.Width + DGW_Arkusze.ColumnCount) \ DGW_Arkusze.ColumnCount)
        Next

        ' Restoring the index returns later code and the next refresh to the sheet that was
        ' selected before the loops ran.
        ImpositionState.ActiveSheetIndex = zacyt

        ' A single remaining sheet cannot be deleted, so the delete button is enabled only with
        ' two or more sheets.
        If DGW_Arkusze.ColumnCount = 1 Then
            ButtonX_UsunArkusz.Enabled = False
        Else
            ButtonX_UsunArkusz.Enabled = True
        End If
        ' The caption joins resource strings with the total sheet count and the MergeCount of used
        ' sheets.
        GP_Arkusze_Prinera.Text = My.Resources.ResourceStrings.txtArkusze & " " & My.Resources.ResourceStrings.txtWszystkich & " " & DGW_Arkusze.ColumnCount & " " & My.Resources.ResourceStrings.txtAktywnych & " " & SettingsExporter.MergeCount & " " & "( arkuszy)"

    End Sub


End Class
End Namespace
