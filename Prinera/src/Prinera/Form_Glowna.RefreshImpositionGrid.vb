' Responds to a change in the column count of the imposition grid, acting only while
' ImpositionState.IsWatermarkEnabled is set. With PendingAction "0", an odd column count hides the
' viewer split container, shows a message in the backing panel and disables the impose button.
' Otherwise it rebuilds and renumbers the grid, recalculates the print area, resizes the spacing
' arrays to the plate counts, then summarises and redraws unless settings are loading.
Imports O2S.Components.PDF4NET, O2S.Components.PDFView4NET, O2S.Components.PDF4NET.PDFFile, O2S.Components.PDF4NET.Graphics, Infralution.Licensing, DevComponents.DotNetBar, DevComponents.DotNetBar.SuperGrid, DevComponents.SuperGrid, O2S.Components.PDF4NET.Graphics.Fonts, O2S.Components.PDF4NET.Forms
Imports O2S.Components.PDFRender4NET
Imports DynamicPDF, DynamicPDF.Viewer

Imports System.Data.OleDb
Imports System.IO.Compression
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors.ComboItem
Imports System.Management
Imports Prinera
Imports App.Geometry
Imports SettingsExport


Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
#Disable Warning BC42105 ' Function nie zwraca wartości na wszystkich ścieżkach kodu. Czy brakuje wyrażenia Return?

    Private Sub RefreshImpositionGrid(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_UzytkiKolumny.ValueChanged
        Try
            If ImpositionState.IsWatermarkEnabled = True Then
                ' Both conditions are always evaluated because And does not short-circuit; for
                ' example, 3 columns gives 3 Mod 2 = 1, so the viewer is hidden.
                If SettingsExporter.PendingAction = "0" And NUD_UzytkiKolumny.Value Mod 2 <> 0 Then
                    sc_VieweryI.Visible = False
                    sc_VieweryI.Dock = DockStyle.None
                    PanelExI_podklad.Text = My.Resources.ResourceStrings.LiczbaKolumnDNMB
                    ButtonX3_WykonajImpozycje_I.Enabled = False
                    ' Leaving here also skips the caption update at the end of the method.
                    Exit Sub
                Else
                    sc_VieweryI.Visible = True
                    sc_VieweryI.Dock = DockStyle.Fill
                End If

                ' Set for the whole rebuild and cleared once drawing is finished.
                Me.zmiana_kolorow = True


                Me.Cursor = Cursors.WaitCursor

                AktualizujSiatkeUzytkow_IKolumny()

                ' The die-cut column rows are refreshed only for one-sided work after processing
                ' was cancelled.
                If ButtonX_Jednostronny.Checked = True And ImpositionState.IsProcessingCanceled = True Then AktualizujWierszeKolumnyWykrojnik()

                Przenumeruj()

                SettingsExporter.RecalculatePrintArea()

                ' Each upper bound is twice the count, so there are 2n+1 elements: 3 columns gives
                ' indices 0 to 6.
                ReDim ImpositionState.NineCellSpacingA(ImpositionState.PlateColumnsCount * 2)
                ReDim ImpositionState.FiveCellSpacing(ImpositionState.PlateRowCount * 2)
                ReDim ImpositionState.NineCellSpacingB(ImpositionState.PlateColumnsCount * 2)
                ReDim ImpositionState.NineCellSpacingC(ImpositionState.PlateRowCount * 2)
                ReDim ImpositionState.NineGridWidths(ImpositionState.PlateColumnsCount * 2, ImpositionState.PlateRowCount)
                ReDim ImpositionState.NineGridHeights(ImpositionState.PlateRowCount * 2, ImpositionState.PlateColumnsCount)

                ' While settings load, the summary and the plate drawing are both skipped.
                If SettingsExporter.IsLoading = False Then
                    Me.Podsumuj_skladke_I_KreatorFalse()
                End If

                ImpositionState.IsWatermarkEnabled = True


                Me.zmiana_kolorow = False

                If SettingsExporter.IsLoading = False Then
                    Me.Rysuj_ctp(True)
                End If

                Me.Cursor = Cursors.Default

            End If

        Catch ex As Exception
            ' Any error is swallowed here, and only the wait cursor is undone.
            Me.Cursor = Cursors.Default
        End Try

        ' Also runs after a caught error; for example, 4 columns and 3 rows show 12.
        Me.GroupPanel_PRINERA.Text = My.Resources.ResourceStrings.txtSiatka_uzytkow & "|" & (Me.NUD_UzytkiKolumny.Value * Me.NUD_UzytkiWiersze.Value) & My.Resources.ResourceStrings.PozycjeW
    End Sub

End Class

End Namespace
