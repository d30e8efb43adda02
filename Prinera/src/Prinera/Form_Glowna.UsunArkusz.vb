' Keeps the per-sheet mark grids in ImpositionState in step with the sheet columns of DGW_Arkusze,
' and switches the active sheet when the grid selection moves. Sheets are removed one at a time or
' rebuilt by autofill. Each sheet is one column whose cell value holds its number, and
' ImpositionState.ActiveSheetIndex follows that number. While code changes columns or selection,
' zmiana_arkusza is False so that OnCurrentCellChanged ignores those moves; it is set again once
' the state is consistent. After each change the handlers summarize, call Przenumeruj and then
' redraw with Rysuj_ctp.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar
Imports DynamicPDF
Imports DynamicPDF.PageElements
Imports DynamicPDF.Text
Imports MODULE_O2S_PDFtoIMG
Imports O2S.Components.PDFView4NET.PresentationControls
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Interactivity
Imports O2S.Components.O2S_PDFViewer4NET
Imports O2S.Components.PDFRender4NET
Imports DevComponents.DotNetBar.Layout
Imports System.util
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Removes sheet number Komplet_usuwany by dropping the last grid column and shifting the mark
    ''' data of every later sheet down one slot. It leaves zmiana_arkusza False and ActiveSheetIndex
    ''' past the last sheet, so the caller must reset both.
    ''' </summary>
    Public Sub UsunArkusz(ByVal Komplet_usuwany As Integer)

        If ImpositionState.IsGripperSingleMode Then
            Exit Sub
        End If

        If ImpositionState.IsWatermarkEnabled = False Then
            Exit Sub
        End If


        ' Cleared before the column removal so that any selection change it causes does not run
        ' the sheet-switch path in OnCurrentCellChanged.
        zmiana_arkusza = False


        ' These locals keep the old arrays. The ReDim below has no Preserve and gives
        ' ImpositionState new empty arrays, so the old data is read only through these locals.
        Dim FoldMarkFlagGrid_1(,,,) As Integer
        FoldMarkFlagGrid_1 = ImpositionState.FoldMarkFlagGrid
        Dim CutMarkFlagGrid_1(,,,) As Integer
        CutMarkFlagGrid_1 = ImpositionState.CutMarkFlagGrid
        Dim MarkLabelGrid_1(,,,) As String
        MarkLabelGrid_1 = ImpositionState.MarkLabelGrid

        DGW_Arkusze.Columns.RemoveAt(DGW_Arkusze.ColumnCount - 1)
        ' The third dimension's upper bound equals the new sheet count because sheets are indexed
        ' from 1. The last dimension holds two layers, 0 and 1.
        ReDim ImpositionState.FoldMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)
        ReDim ImpositionState.CutMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)
        ReDim ImpositionState.MarkLabelGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)

        Dim dm1 As Integer = DGW_Arkusze.ColumnCount
        Dim Komplet As Integer = dm1
        ' ActiveSheetIndex itself is the loop variable, so after the loop it equals the sheet
        ' count plus one.
        For ImpositionState.ActiveSheetIndex = 1 To Komplet

            Dim i As Integer = 0
            ' Sheets before the removed one keep their slot, and the rest take the data of the
            ' next old sheet. With 4 sheets and sheet 2 removed, new sheets 1, 2 and 3 get old
            ' sheets 1, 3 and 4.
            If ImpositionState.ActiveSheetIndex < Komplet_usuwany Then
                i = ImpositionState.ActiveSheetIndex
            End If
            If ImpositionState.ActiveSheetIndex >= Komplet_usuwany Then
                i = ImpositionState.ActiveSheetIndex + 1
            End If

            ' X and Y start at 1, so index 0 of the plate dimensions keeps its default value.
            For Y = 1 To ImpositionState.PlateRowCount

                For X = 1 To ImpositionState.PlateColumnsCount
                    ImpositionState.FoldMarkFlagGrid(X, Y, ImpositionState.ActiveSheetIndex, 0) = FoldMarkFlagGrid_1(X, Y, i, 0)
                    ImpositionState.CutMarkFlagGrid(X, Y, ImpositionState.ActiveSheetIndex, 0) = CutMarkFlagGrid_1(X, Y, i, 0)
                    ImpositionState.MarkLabelGrid(X, Y, ImpositionState.ActiveSheetIndex, 0) = MarkLabelGrid_1(X, Y, i, 0)

                    ImpositionState.FoldMarkFlagGrid(X, Y, ImpositionState.ActiveSheetIndex, 1) = FoldMarkFlagGrid_1(X, Y, i, 1)
                    ImpositionState.CutMarkFlagGrid(X, Y, ImpositionState.ActiveSheetIndex, 1) = CutMarkFlagGrid_1(X, Y, i, 1)
                    ImpositionState.MarkLabelGrid(X, Y, ImpositionState.ActiveSheetIndex, 1) = MarkLabelGrid_1(X, Y, i, 1)
                Next
            Next
        Next

    End Sub


    Private Sub OnRemoveSheetClick(sender As Object, e As EventArgs) Handles ButtonX_UsunArkusz.Click

        ' The current cell holds the sheet number, parsed with Val, so non-numeric text gives 0.
        Dim Komplet_usuwany As Integer = Val(DGW_Arkusze.CurrentCell.Value)

        UsunArkusz(Komplet_usuwany)

        ' When the last sheet was removed, its number now exceeds the column count, so the
        ' selection moves to the new last column.
        If Komplet_usuwany > DGW_Arkusze.ColumnCount Then
            DGW_Arkusze.Item(DGW_Arkusze.ColumnCount - 1, 0).Selected = True
        End If


        ' The selection is read again because UsunArkusz leaves ActiveSheetIndex past the end.
        ImpositionState.ActiveSheetIndex = Val(DGW_Arkusze.CurrentCell.Value)

        Podsumuj_skladke_I_KreatorFalse()
        Przenumeruj()
        Rysuj_ctp(False)

        ' Re-enables OnCurrentCellChanged; this runs even when UsunArkusz returned early.
        zmiana_arkusza = True

    End Sub

    ''' <summary>
    ''' Autowypełnianie pełne
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnAutofillSheetsClick(sender As Object, e As EventArgs) Handles Item_AutoWypelnianiePelne.Click
        ' Autofill needs normal mode (not single gripper), the "Wydruk" source tab and at least
        ' one file in DGW_ListaPlikowI.
        If ImpositionState.IsGripperSingleMode = False And SettingsExporter.ActiveSourceTab = "Wydruk" AndAlso DGW_ListaPlikowI.Rows.Count > 0 Then
            ' With a single file, RB_Parzyste is switched to RB_All and disabled. With more files
            ' it is enabled again.
            If DGW_ListaPlikowI.Rows.Count = 1 Then
                If (My.Forms.Dodatkowe_Autowypelnianie.RB_Parzyste.Checked) Then
                    My.Forms.Dodatkowe_Autowypelnianie.RB_All.Checked = True
                End If
                My.Forms.Dodatkowe_Autowypelnianie.RB_Parzyste.Enabled = False
            End If
            If DGW_ListaPlikowI.Rows.Count > 1 Then
                My.Forms.Dodatkowe_Autowypelnianie.RB_Parzyste.Enabled = True
            End If

            If My.Forms.Dodatkowe_Autowypelnianie.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor

                zmiana_arkusza = False
                Me.Cursor = Cursors.WaitCursor

                OliczIloscArkuszyAutowypelnianieF5()

                ' Drops all sheets but the first. The computed count is then turned into the
                ' number of sheets to add.
                DGW_Arkusze.ColumnCount = 1 'Usuń wszystkie arkusze
                ' Only a computed count below 1 takes this branch, which shrinks the grid to that
                ' count.
                If nowa_ilosc_arkuszyF5 < DGW_Arkusze.ColumnCount Then
                    DGW_Arkusze.ColumnCount = nowa_ilosc_arkuszyF5
                Else
                    ' A computed 25 adds 24, giving 25 sheets. A computed 12000 passes the 10000
                    ' limit, so the message is shown and 9999 sheets are added.
                    nowa_ilosc_arkuszyF5 -= DGW_Arkusze.ColumnCount
                    If nowa_ilosc_arkuszyF5 + DGW_Arkusze.ColumnCount > 10000 Then
                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtMaksymalna_liczba_arkuszy, My.Resources.ResourceStrings.txtKomunikat, "Info", "", "", "?"c, False)

                        Me.Cursor = Cursors.WaitCursor

                        DodajArkusze(10000 - DGW_Arkusze.ColumnCount)
                    Else
                        DodajArkusze(nowa_ilosc_arkuszyF5)
                    End If
                End If

                Me.Cursor = Cursors.WaitCursor

                ' Sheets are cleared after resizing and before filling. sb_KierunekStos picks
                ' stack fill when True and sequential fill when False.
                CzyszczenieArkuszy()

                If My.Forms.Dodatkowe_Autowypelnianie.sb_KierunekStos.Value = False Then
                    AutowypelnianieArkuszaKolejno()
                End If
                If My.Forms.Dodatkowe_Autowypelnianie.sb_KierunekStos.Value = True Then
                    AutowypelnianieArkuszaStos()
                End If

                zmiana_arkusza = True

                zmiana_arkusza = False

                ' The last sheet becomes active. It is scrolled to and selected while
                ' zmiana_arkusza is False, so the handler does not redraw for that selection.
                ImpositionState.ActiveSheetIndex = DGW_Arkusze.ColumnCount

                If ImpositionState.ActiveSheetIndex = DGW_Arkusze.ColumnCount Then
                    DGW_Arkusze.FirstDisplayedScrollingColumnIndex = ImpositionState.ActiveSheetIndex - 1
                End If
                DGW_Arkusze.Item(ImpositionState.ActiveSheetIndex - 1, 0).Selected = True

                zmiana_arkusza = True

                Podsumuj_skladke_I()
                Przenumeruj()

                Rysuj_ctp(True)
            End If
        End If
        ' Runs on every path, including a cancelled dialog or unmet conditions.
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Wyświetla aktualny arkusz gdy zmieni się pole w DGW_Arkusze
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnCurrentCellChanged(ByVal sender As Object, e As System.EventArgs) Handles DGW_Arkusze.CurrentCellChanged

        ' The whole handler is skipped while zmiana_kolorow is True.
        If zmiana_kolorow = False Then


            If ImpositionState.IsGripperSingleMode = False AndAlso SettingsExporter.IsLoading = False Then
                If zmiana_arkusza = True Then
                    ' If reading or converting the cell throws, sheet 1 becomes active.
                    Try
                        ImpositionState.ActiveSheetIndex = CInt(Val(DGW_Arkusze.CurrentCell.Value))
                    Catch ex As Exception
                        ImpositionState.ActiveSheetIndex = 1
                    End Try
                    ' Summary, renumbering and redraw happen only when IsWatermarkEnabled is set,
                    ' the same condition UsunArkusz needs.
                    If ImpositionState.IsWatermarkEnabled = True Then
                        Podsumuj_skladke_I()

                        Przenumeruj()

                        Rysuj_ctp(False)
                    End If
                End If
            End If


            ' Single gripper mode checks neither zmiana_arkusza nor IsLoading. A failed read keeps
            ' the previous ActiveSheetIndex, and Przenumeruj is not called.
            If ImpositionState.IsGripperSingleMode = True Then

                Try
                    ImpositionState.ActiveSheetIndex = CInt(Val(DGW_Arkusze.CurrentCell.Value))
                Catch ex As Exception

                End Try

                Podsumuj_skladke_I()

                Rysuj_ctp(False)
            End If

        End If
    End Sub


End Class
End Namespace
