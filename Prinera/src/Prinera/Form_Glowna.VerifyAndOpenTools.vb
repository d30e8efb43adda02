' Checks that the source files listed in the tabela grid exist on disk and records a status for
' each row in column 17. It also wires ribbon buttons to modal tool dialogs, sheet navigation and
' the cutter-marker toggle. Both verifiers first mark every row 8, then visit rows in order. A row
' still at 8 is resolved with File.Exists, and the result (0 found, 16 missing) is copied to every
' row holding the same path in column 6, so later duplicates are skipped. Weryfikuj_po_wczytaniu
' can also move missing paths into a fallback folder and reports through Weryfikacja_OK, while
' Weryfikuj_przed_wykonaj only checks and returns its result.
Imports System.IO
Imports System.Security.Principal
Imports System.Diagnostics.Process
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna


    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Meant to run after a list is loaded: it rewrites stale paths where possible, then refreshes
    ''' the file-list menu and renumbers. Rows with an empty path keep status 8, unlike in
    ''' Weryfikuj_przed_wykonaj.
    ''' </summary>
    Public Sub Weryfikuj_po_wczytaniu()
        ' Starts optimistic; only the missing-file branch sets it to False, so one missing file
        ' anywhere makes the whole result False.
        Weryfikacja_OK = True
        Dim n As Integer
        Dim Folder_otwarcia As String = ""
        Dim pplik As String
        If tabela.RowCount = 0 Then Exit Sub
        ' Jeśli plik był wczytywany z listy, szuka w tym folderze
        If ImpositionState.ExportFileSuffix <> "" Then
            ' The fallback search folder is the directory part of ExportFileSuffix; if that is
            ' empty, the relocation check is skipped and a missing file is simply marked 16.
            Folder_otwarcia = Path.GetDirectoryName(ImpositionState.ExportFileSuffix)
        End If
        ' Ustawia wstępnie status wszystkich plików
        For n = 0 To tabela.RowCount - 1
            ' Status 8 means "not yet checked"; the main loop tests it so that a path already
            ' resolved through an earlier duplicate row is not checked again.
            tabela.Item(17, n).Value = 8
        Next
        ' CYKL WERYFIKACYJNY PLIKÓW
        For n = 0 To tabela.RowCount - 1
            ' Since VB string comparison treats Nothing and "" as equal, this condition is True
            ' only for a non-empty path.
            If tabela.Item(6, n).Value <> "" Or tabela.Item(6, n).Value <> vbNullString Then
                ' The original path is kept because the duplicate loops below compare against it
                ' after column 6 of row n may already have been rewritten.
                pplik = tabela.Item(6, n).Value
                If tabela.Item(17, n).Value = 8 Then
                    If Not File.Exists(tabela.Item(6, n).Value) Then
                        ' Sprawdza czy plik nie został przeniesiony do folderu otwarcia
                        If Folder_otwarcia <> "" AndAlso File.Exists(Path.Combine(Folder_otwarcia, Path.GetFileName(tabela.Item(6, n).Value))) Then
                            ' Example: a row holding C:\a\x.pdf with x.pdf found in D:\b becomes
                            ' D:\b\x.pdf. Row n is rewritten before the loop, so the loop only
                            ' updates the other rows that still hold the old path.
                            tabela.Item(6, n).Value = Path.Combine(Folder_otwarcia, Path.GetFileName(tabela.Item(6, n).Value))
                            tabela.Item(17, n).Value = 0
                            ' Uaktualnia wszystkie wystąpienia tego pliku
                            For ImpositionState.OutputPageCount = 0 To tabela.RowCount - 1
                                If tabela.Item(6, ImpositionState.OutputPageCount).Value = pplik Then
                                    tabela.Item(6, ImpositionState.OutputPageCount).Value = Path.Combine(Folder_otwarcia, Path.GetFileName(tabela.Item(6, ImpositionState.OutputPageCount).Value))
                                    tabela.Item(17, ImpositionState.OutputPageCount).Value = 0
                                End If
                            Next
                        Else
                            tabela.Item(17, n).Value = 16 ' Błąd brak pliku na dysku!
                            ' Uaktualnia wszystkie wystąpienia tego pliku
                            For ImpositionState.OutputPageCount = 0 To tabela.RowCount - 1
                                If tabela.Item(6, ImpositionState.OutputPageCount).Value = pplik Then
                                    tabela.Item(17, ImpositionState.OutputPageCount).Value = 16 ' Błąd brak pliku na dysku!
                                End If
                            Next
                            ' Only this branch clears the flag; a successful relocation counts as
                            ' verified.
                            Weryfikacja_OK = False
                        End If
                    Else
                        tabela.Item(17, n).Value = 0
                        ' Uaktualnia wszystkie wystąpienia tego pliku
                        For ImpositionState.OutputPageCount = 0 To tabela.RowCount - 1
                            If tabela.Item(6, ImpositionState.OutputPageCount).Value = pplik Then
                                tabela.Item(17, ImpositionState.OutputPageCount).Value = 0
                            End If
                        Next
                    End If
                End If
            End If
        Next

        ' Refreshes the file-list menu and renumbers only after every row has a final status.
        ZmienMenu_DGW_ListaPlikow()
        Przenumeruj()

    End Sub
    ''' <summary>
    ''' Meant as a check before output: no relocation, and returns False if any non-empty path is
    ''' missing. An empty table returns True.
    ''' </summary>
    Public Function Weryfikuj_przed_wykonaj() As Boolean
        Dim i As Integer
        Dim pplik As String
        Weryfikuj_przed_wykonaj = True
        ' Brak plików po prostu wychodzi z procedury
        If tabela.RowCount = 0 Then Exit Function
        ' Ustawia wstępnie status wszystkich plików
        For i = 0 To tabela.RowCount - 1
            tabela.Item(17, i).Value = 8
        Next
        ' Weryfikacja PLIKÓW
        For i = 0 To tabela.RowCount - 1
            If tabela.Item(6, i).Value <> "" Or tabela.Item(6, i).Value <> vbNullString Then
                pplik = tabela.Item(6, i).Value
                If tabela.Item(17, i).Value = 8 Then
                    If Not File.Exists(tabela.Item(6, i).Value) Then
                        tabela.Item(17, i).Value = 16
                        ' Uaktualnia wszystkie wystąpienia tego pliku
                        For ImpositionState.OutputPageCount = 0 To tabela.RowCount - 1
                            If tabela.Item(6, ImpositionState.OutputPageCount).Value = pplik Then
                                tabela.Item(17, ImpositionState.OutputPageCount).Value = 16
                            End If
                        Next
                        ' The loop keeps going after a miss, so every row gets a status rather
                        ' than stopping at the first failure.
                        Weryfikuj_przed_wykonaj = False
                    Else
                        tabela.Item(17, i).Value = 0
                        ' Uaktualnia wszystkie wystąpienia tego pliku
                        For ImpositionState.OutputPageCount = 0 To tabela.RowCount - 1
                            If tabela.Item(6, ImpositionState.OutputPageCount).Value = pplik Then
                                tabela.Item(17, ImpositionState.OutputPageCount).Value = 0
                            End If
                        Next
                    End If
                End If
            Else
                ' Unlike the post-load check, a row with no path is marked 0 here and so never
                ' blocks the result.
                tabela.Item(17, i).Value = 0
            End If
        Next
        Przenumeruj()
    End Function

    Private Sub OpenPlotterTool(sender As Object, e As EventArgs) Handles ButtonItem23.Click
        ' Each tool handler opens the form's default My.Forms instance modally, so the main form
        ' waits until that tool is closed.
        My.Forms.Dodatkowe_Ploterownica.ShowDialog()
    End Sub

    Private Sub OpenRgbRasterizer(sender As Object, e As EventArgs) Handles ButtonItem15.Click
        My.Forms.Dodatkowe_RasteryzatorRGB.ShowDialog()
    End Sub

    Private Sub OpenFiller(sender As Object, e As EventArgs) Handles btn_StartNakladacz2.Click
        My.Forms.Dodatkowe_Wypelniacz.ShowDialog()
    End Sub

    Private Sub OpenInterleaver(sender As Object, e As EventArgs) Handles ButtonItem20.Click
        My.Forms.Dodatkowe_Przekladacz.ShowDialog()
    End Sub

    Private Sub OpenMergerOk(sender As Object, e As EventArgs) Handles ButtonItem21.Click
        My.Forms.Dodatkowe_Scalacz_OK.ShowDialog()
    End Sub

    Private Sub OpenLegacyNakTool(sender As Object, e As EventArgs) Handles btn_StartNakladacz3.Click
        My.Forms.Dodatkowe_NakStary.ShowDialog()
    End Sub

    Private Sub OpenFolderOk(sender As Object, e As EventArgs) Handles ButtonItem12.Click
        My.Forms.Dodatkowe_Falcownica_OK.ShowDialog()
    End Sub

    Private Sub OpenShufflerOk(sender As Object, e As EventArgs) Handles ButtonItem19.Click
        My.Forms.Dodatkowe_Tasowacz_OK.ShowDialog()
    End Sub

    Private Sub OpenSplitterOk(sender As Object, e As EventArgs) Handles ButtonItem18.Click
        My.Forms.Dodatkowe_Wydzielacz_OK.ShowDialog()
    End Sub

    Private Sub OpenCutterOk(sender As Object, e As EventArgs) Handles ButtonItem17.Click
        My.Forms.Dodatkowe_Rozcinacz_OK.ShowDialog()
    End Sub

    Private Sub OpenDropAdderOk(sender As Object, e As EventArgs) Handles ButtonItem16.Click
        My.Forms.Dodatkowe_Spadododawacz_OK.ShowDialog()
    End Sub

    Private Sub OpenEyeletTool(sender As Object, e As EventArgs) Handles ButtonItem28.Click
        My.Forms.Dodatkowe_Oczkowator2.ShowDialog()
    End Sub

    Private Sub OpenRotatorOk(sender As Object, e As EventArgs) Handles ButtonItem7.Click
        My.Forms.Dodatkowe_Obracacz_OK.ShowDialog()
    End Sub

    Private Sub OpenScalerOk(sender As Object, e As EventArgs) Handles ButtonItem8.Click
        My.Forms.Dodatkowe_Skalowacz_OK.ShowDialog()
    End Sub

    Private Sub OpenWizardK(sender As Object, e As EventArgs) Handles ButtonItem6.Click
        My.Forms.Dodatkowe_KreatorK.ShowDialog()
    End Sub

    Private Sub SelectPreviousSheet(sender As Object, e As EventArgs) Handles btn_KompletLeft.Click
        ' Selects the column two before ActiveSheetIndex in row 0; for example, ActiveSheetIndex 3
        ' selects column 1. An index below 2 gives a negative column.
        DGW_Arkusze.Item(ImpositionState.ActiveSheetIndex - 2, 0).Selected = True
        ' The summary, renumbering and CTP redraw happen only when IsWatermarkEnabled is set.
        If ImpositionState.IsWatermarkEnabled Then
            Podsumuj_skladke_I()
            Przenumeruj()
            Rysuj_ctp(False)
        End If
    End Sub

    Private Sub SelectCurrentSheet(sender As Object, e As EventArgs) Handles btn_KompletRight.Click
        ' Selects the column equal to ActiveSheetIndex itself, then refreshes under the same
        ' condition as the previous-sheet handler.
        DGW_Arkusze.Item(ImpositionState.ActiveSheetIndex, 0).Selected = True
        If ImpositionState.IsWatermarkEnabled Then
            Podsumuj_skladke_I()
            Przenumeruj()
            Rysuj_ctp(False)
        End If
    End Sub

    Private Sub OpenDuplicator(sender As Object, e As EventArgs) Handles ButtonItem9.Click
        My.Forms.Dodatkowe_Powielacz.ShowDialog()
    End Sub

    ''' <summary>
    ''' Handles MouseUp so that the left and right buttons can act differently on the same control.
    ''' </summary>
    Private Sub OnMarkersMouseClick(sender As Object, e As MouseEventArgs) Handles ButtonX_ZnacznikiWycinarek.MouseUp
        If e.Button = MouseButtons.Left Then
            ' Left button: the dialog edits the switch, and the button's checked state is then
            ' copied from it. This branch does not call SaveSettings.
            My.Forms.Znaczniki_UCHIDA.ShowDialog()
            ButtonX_ZnacznikiWycinarek.Checked = My.Forms.Znaczniki_UCHIDA.sb_UCHIDA.Value
            SettingsExporter.RecalculatePrintArea()
            tabela.Focus()
        End If
        If e.Button = MouseButtons.Right Then
            ' Right button: toggles the switch without opening the dialog and saves the settings
            ' set My.Settings.Zestaw at once.
            My.Forms.Znaczniki_UCHIDA.sb_UCHIDA.Value = Not My.Forms.Znaczniki_UCHIDA.sb_UCHIDA.Value
            SettingsExporter.SaveSettings(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiWycinarek.Checked = My.Forms.Znaczniki_UCHIDA.sb_UCHIDA.Value
            ' The print area is recalculated after every change of the marker switch, and focus
            ' then returns to the file grid.
            SettingsExporter.RecalculatePrintArea()
            tabela.Focus()
        End If
    End Sub
End Class
End Namespace
