' Event handlers on the main ribbon form that reset the installation, switch off every marker
' group, keep the spacing spin boxes in step, and place the selected file on plate cells.
' SettingsExporter.IsLoading is shared with the spacing handlers: while it is True their
' ValueChanged work is skipped, so one handler can set sibling controls without setting off the
' others. Most edits end the same way: RecalculatePrintArea, then a redraw with Rysuj_ctp. The
' spacing handlers redraw only when LayoutCalculator.ValidatePageCount passes. The fill handlers
' move ImpositionState.ActiveSheetIndex across all sheets and put it back, then summarise,
' renumber and redraw.
Imports DevComponents.DotNetBar
Imports System.IO

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    Private Sub ResetInstallationOnClick(d As Object, e As EventArgs) Handles ButtonItem4.Click
        ' Only dialog results 1 and 2 are handled: 1 deletes every PDF in BasePath and 2 keeps the
        ' named layout reports. Any other result returns before the settings are touched.
        Select Case SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txt_KomunikatPrzedReset, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtUsunAll, My.Resources.ResourceStrings.txtPozostawWybrane, My.Resources.ResourceStrings.txtAnuluj, "?"c, False)
            Case 1
                Try
                    ' GetFiles searches only the top level of BasePath. With a three-letter
                    ' extension pattern, .NET also matches longer extensions that start with .pdf.
                    Dim folder = IO.Directory.GetFiles(SettingsExport.SettingsExporter.BasePath & "\", "*.pdf")
                    For Each file In folder
                        System.IO.File.Delete(file)
                    Next
                Catch ex As Exception
                    ' An exception stops the remaining deletions, but once the message is shown
                    ' execution still falls through to the settings reset below.
                    MsgBox(ex.ToString)
                End Try
            Case 2
                Try
                    Dim folder = IO.Directory.GetFiles(SettingsExport.SettingsExporter.BasePath & "\", "*.pdf")
                    For Each file In folder
                        ' A file is deleted only if its bare name matches none of the listed
                        ' report names, so those layout and plate-requirement PDFs survive this
                        ' option.
                        If Path.GetFileName(file) <> "rozklad_arkuszy_niepelnych.pdf" And Path.GetFileName(file) <> "rozklad_arkuszy_niepelnych_monter.pdf" And Path.GetFileName(file) <> "rozklad_gramatur.pdf" And Path.GetFileName(file) <> "rozklad_kartonow.pdf" And Path.GetFileName(file) <> "rozklad_laminatow.pdf" And Path.GetFileName(file) <> "rozklad_papierow.pdf" And Path.GetFileName(file) <> "rozklad_arkuszy_niepelnych_monter.pdf" And Path.GetFileName(file) <> "rozklad_sztancy.pdf" And Path.GetFileName(file) <> "rozklad_makiety.pdf" And Path.GetFileName(file) <> "rozmieszczenie_prac.pdf" And Path.GetFileName(file) <> "zapotrz_plyt.pdf" Then
                            System.IO.File.Delete(file)
                        End If
                    Next
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Case Else
                Exit Sub
        End Select

        ' Runs after either deletion branch, including one that ended in an exception, because
        ' both Catch blocks only show a message.
        My.Settings.Reset()

        SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzywroconoPoinstalacyjne, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "!"c, False)
        ' The application closes as soon as the user acknowledges the restore message.
        System.Windows.Forms.Application.Exit()
    End Sub
    Private Sub ClearAllMarkers(d As Object, e As EventArgs) Handles ButtonItem5.Click
        ' The flag stays True for the whole batch of switch changes and the print-area
        ' recalculation, and is cleared before the final redraw.
        zmiana_kolorow = True

        ' Each pair turns off one group's switch on its marker form and then saves that group for
        ' the current set (My.Settings.Zestaw) with False, so the UI and the stored file agree.
        My.Forms.Znaczniki_Netto.sb_NETTO.Value = False
        SettingsExport.SettingsExporter.SaveNettoSettingsFile(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = False
        SettingsExport.SettingsExporter.SaveBruttoSettingsFile(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Falcowanie.sb_FALCOWANIE.Value = False
        SettingsExport.SettingsExporter.SaveFoldingSettings(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Marginesy.sb_MARGINESY.Value = False
        SettingsExport.SettingsExporter.SaveMarginSettingsFile(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Opis.sb_OPIS.Value = False
        SettingsExport.SettingsExporter.SaveSettings3(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Pasery.sb_PASERY.Value = False
        SettingsExport.SettingsExporter.SavePaserSettings(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Paski.sb_PASKI.Value = False
        SettingsExport.SettingsExporter.SaveStripeSettings(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Redukcja.sb_REDUKCJA.Value = False
        SettingsExport.SettingsExporter.SaveReductionSettings(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Sygnatura.sb_SYGNATURA.Value = False
        SettingsExport.SettingsExporter.SaveSignatureSettings(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Wycinka.sb_WYCINKA.Value = False
        SettingsExport.SettingsExporter.SaveCutMarkSettings(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Crop.sb_CROP.Value = False
        SettingsExport.SettingsExporter.SaveCropSettings(My.Settings.Zestaw, False)

        ' Recalculated once, after all eleven groups are off, rather than once per group.
        SettingsExport.SettingsExporter.RecalculatePrintArea()

        zmiana_kolorow = False

        Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' When the equal-spacing box is checked, this value is copied to NUD_Sg_m and NUD_Sd_m and
    ''' both are locked. For example, setting 3 here makes all three show 3.
    ''' </summary>
    Private Sub SyncSpacingAndRedraw(d As Object, e As EventArgs) Handles NUD_Sz_m.ValueChanged
        Try
            If SettingsExport.SettingsExporter.IsLoading = False Then
                If ChB_SpadyRowne_m.Checked Then
                    ' IsLoading is raised around the copies so the Sg and Sd ValueChanged handlers
                    ' return at once instead of each recalculating and redrawing.
                    SettingsExport.SettingsExporter.IsLoading = True
                    NUD_Sg_m.Value = NUD_Sz_m.Value
                    NUD_Sd_m.Value = NUD_Sz_m.Value
                    NUD_Sg_m.Enabled = False
                    NUD_Sd_m.Enabled = False
                    SettingsExport.SettingsExporter.IsLoading = False
                End If
                SettingsExport.SettingsExporter.RecalculatePrintArea()


                ' The redraw happens only if ValidatePageCount accepts the new layout; otherwise
                ' the print area is recalculated but the old preview stays.
                If Imposition.LayoutCalculator.ValidatePageCount() Then
                    Rysuj_ctp(False)
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' NUD_Sw_m is not tied to the equal-spacing box, so it always recalculates whenever no load is
    ''' in progress.
    ''' </summary>
    Private Sub RedrawPreview(d As Object, e As EventArgs) Handles NUD_Sw_m.ValueChanged
        Try
            If SettingsExport.SettingsExporter.IsLoading = False Then
                SettingsExport.SettingsExporter.RecalculatePrintArea()
                If Imposition.LayoutCalculator.ValidatePageCount() Then
                    Rysuj_ctp(False)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' While equal spacing is checked, this field is driven from NUD_Sz_m, whose handler already
    ''' recalculates, so changes here are ignored.
    ''' </summary>
    Private Sub RedrawPreviewUnlessEqualSpacing(d As Object, e As EventArgs) Handles NUD_Sg_m.ValueChanged
        Try
            If SettingsExport.SettingsExporter.IsLoading = False Then
                If ChB_SpadyRowne_m.Checked = False Then
                    SettingsExport.SettingsExporter.RecalculatePrintArea()
                    If Imposition.LayoutCalculator.ValidatePageCount() Then
                        Rysuj_ctp(False)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same rule as the NUD_Sg_m handler: with equal spacing on, NUD_Sz_m owns the recalculation.
    ''' </summary>
    Private Sub RedrawPreviewOnValueChange(d As Object, e As EventArgs) Handles NUD_Sd_m.ValueChanged
        Try
            If SettingsExport.SettingsExporter.IsLoading = False Then
                If ChB_SpadyRowne_m.Checked = False Then
                    SettingsExport.SettingsExporter.RecalculatePrintArea()
                    If Imposition.LayoutCalculator.ValidatePageCount() Then
                        Rysuj_ctp(False)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowIncorrectOrderDialog(d As Object, e As EventArgs) Handles btn_PolozenieArkuszyNiepelnych.Click
        ' The modal dialog must close before used files are re-marked and the plate is renumbered,
        ' so both steps see its changes.
        My.Forms.Form_KolejnoscNiepelnych.ShowDialog()
        SettingsExport.SettingsExporter.MarkUsedFiles()

        Przenumeruj()
    End Sub
    Private Sub ShowIncompleteContributionsDialog(d As Object, e As EventArgs) Handles btn_PolozenieSkladkiNiekompletnej.Click
        ' Same sequence as the order dialog: edit modally, then re-mark used files, then renumber.
        My.Forms.Form_NiepelneSkladki.ShowDialog()

        SettingsExport.SettingsExporter.MarkUsedFiles()

        Przenumeruj()
    End Sub

    ''' <summary>
    ''' Fills every cell of the current plate with the file id from column 0 of the row selected in
    ''' DGW_ListaPlikowI. This is done only when the active source tab is the txtSkladka tab.
    ''' </summary>
    Private Sub FillAllSheetsWithData(d As Object, e As EventArgs) Handles Item_UmiescNaUzytkach.Click
        'zabezpieczenia przed niedozwolonymi warunkami
        If SettingsExport.SettingsExporter.ActiveSourceTab = My.Resources.ResourceStrings.txtSkladka Then
            ' Row by row: the outer loop walks PlateRowCount and the inner loop walks columns.
            ' ZajmijUzytek always takes column first and row second.
            If My.Forms.Form_Opcje.SB_Wierszami.Value = True Then
                Try
                    For i = 1 To App.Geometry.ImpositionState.PlateRowCount Step 1
                        For j = 1 To App.Geometry.ImpositionState.PlateColumnsCount Step 1
                            ' The file id comes from the current cell's row. If there is no
                            ' current cell or the value is not an Integer, the Try ends the whole
                            ' fill silently.
                            ZajmijUzytek(j, i, App.Geometry.ImpositionState.ActiveSheetIndex, wybrana_strona, CType(DGW_ListaPlikowI.Item(0, DGW_ListaPlikowI.CurrentCell.RowIndex).Value, Integer))
                            If ButtonX_UzytekWieloarkuszowy.Checked = True Then
                                ' For multi-sheet placement, the cell's FoldMarkFlagGrid value is
                                ' read after the first placement. That value is then written to
                                ' the same cell on every sheet.
                                Dim jjjj As Integer = App.Geometry.ImpositionState.FoldMarkFlagGrid(j, i, App.Geometry.ImpositionState.ActiveSheetIndex, wybrana_strona)
                                Dim poprzedniArkusz As Integer = App.Geometry.ImpositionState.ActiveSheetIndex
                                ' ActiveSheetIndex itself is the loop variable, so it runs through
                                ' sheets 1 to DGW_Arkusze.ColumnCount. It is restored from
                                ' poprzedniArkusz afterwards so the user stays on their sheet.
                                For App.Geometry.ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount Step 1
                                    ZajmijUzytek(j, i, App.Geometry.ImpositionState.ActiveSheetIndex, wybrana_strona, jjjj)
                                Next
                                App.Geometry.ImpositionState.ActiveSheetIndex = poprzedniArkusz
                            End If
                        Next
                    Next
                Catch ex As Exception
                End Try
            End If
            ' Column by column: with 2 rows and 3 columns, cells are filled as (1,1), (1,2),
            ' (2,1), (2,2), (3,1), (3,2) in (column, row) form. Row order gives (1,1), (2,1),
            ' (3,1), (1,2) and so on.
            If My.Forms.Form_Opcje.SB_Wierszami.Value = False Then
                Try
                    For i = 1 To App.Geometry.ImpositionState.PlateColumnsCount Step 1
                        For j = 1 To App.Geometry.ImpositionState.PlateRowCount Step 1

                            ZajmijUzytek(i, j, App.Geometry.ImpositionState.ActiveSheetIndex, wybrana_strona, CType(DGW_ListaPlikowI.Item(0, DGW_ListaPlikowI.CurrentCell.RowIndex).Value, Integer))
                            If ButtonX_UzytekWieloarkuszowy.Checked = True Then
                                Dim jjjj As Integer = App.Geometry.ImpositionState.FoldMarkFlagGrid(i, j, App.Geometry.ImpositionState.ActiveSheetIndex, wybrana_strona)
                                Dim poprzedniArkusz As Integer = App.Geometry.ImpositionState.ActiveSheetIndex
                                For App.Geometry.ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount Step 1
                                    ZajmijUzytek(i, j, App.Geometry.ImpositionState.ActiveSheetIndex, wybrana_strona, jjjj)
                                Next
                                App.Geometry.ImpositionState.ActiveSheetIndex = poprzedniArkusz
                            End If
                        Next
                    Next
                Catch ex As Exception
                End Try
            End If

        End If
        ' The print area is recalculated only when processing was cancelled. The summary,
        ' renumbering and redraw below run even when the tab check skipped the fill.
        If App.Geometry.ImpositionState.IsProcessingCanceled Then SettingsExport.SettingsExporter.RecalculatePrintArea()

        Podsumuj_skladke_I()
        Przenumeruj()
        Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' Fills each column of the selected row wybrany_wiersz on the active sheet. There is no
    ''' source-tab check and no Try here.
    ''' </summary>
    Private Sub FillSelectedRow(d As Object, e As EventArgs) Handles Item_UmiescNaUzytkachWiersz.Click
        For i = 1 To App.Geometry.ImpositionState.PlateColumnsCount Step 1
            ZajmijUzytek(i, wybrany_wiersz, App.Geometry.ImpositionState.ActiveSheetIndex, wybrana_strona, CType(DGW_ListaPlikowI.Item(0, DGW_ListaPlikowI.CurrentCell.RowIndex).Value, Integer))
            If ButtonX_UzytekWieloarkuszowy.Checked = True Then
                ' Same multi-sheet copy as the whole-plate fill, but only for cells in the
                ' selected row.
                Dim jjjj As Integer = App.Geometry.ImpositionState.FoldMarkFlagGrid(i, wybrany_wiersz, App.Geometry.ImpositionState.ActiveSheetIndex, wybrana_strona)
                Dim poprzedniArkusz As Integer = App.Geometry.ImpositionState.ActiveSheetIndex
                For App.Geometry.ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount Step 1
                    ZajmijUzytek(i, wybrany_wiersz, App.Geometry.ImpositionState.ActiveSheetIndex, wybrana_strona, jjjj)
                Next
                App.Geometry.ImpositionState.ActiveSheetIndex = poprzedniArkusz
            End If
        Next
        If App.Geometry.ImpositionState.IsProcessingCanceled Then SettingsExport.SettingsExporter.RecalculatePrintArea()

        Podsumuj_skladke_I()
        Przenumeruj()
        Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' Fills each row of the selected column wybrana_kolumna, with the same multi-sheet handling
    ''' and the same closing summary, renumbering and redraw.
    ''' </summary>
    Private Sub FillSelectedColumn(d As Object, e As EventArgs) Handles Item_UmiescNaUzytkachKolumna.Click
        For i = 1 To App.Geometry.ImpositionState.PlateRowCount Step 1
            ZajmijUzytek(wybrana_kolumna, i, App.Geometry.ImpositionState.ActiveSheetIndex, wybrana_strona, CType(DGW_ListaPlikowI.Item(0, DGW_ListaPlikowI.CurrentCell.RowIndex).Value, Integer))
            If ButtonX_UzytekWieloarkuszowy.Checked = True Then
                Dim jjjj As Integer = App.Geometry.ImpositionState.FoldMarkFlagGrid(wybrana_kolumna, i, App.Geometry.ImpositionState.ActiveSheetIndex, wybrana_strona)
                Dim poprzedniArkusz As Integer = App.Geometry.ImpositionState.ActiveSheetIndex
                For App.Geometry.ImpositionState.ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount Step 1
                    ZajmijUzytek(wybrana_kolumna, i, App.Geometry.ImpositionState.ActiveSheetIndex, wybrana_strona, jjjj)
                Next
                App.Geometry.ImpositionState.ActiveSheetIndex = poprzedniArkusz
            End If
        Next
        If App.Geometry.ImpositionState.IsProcessingCanceled Then SettingsExport.SettingsExporter.RecalculatePrintArea()

        Podsumuj_skladke_I()
        Przenumeruj()
        Rysuj_ctp(False)
    End Sub

End Class
End Namespace
