' Turns clicks on the page viewers into grid column and row selections. Mouse-down on Viewer1I or
' Viewer2I stores wybrana_kolumna_DOWN and wybrany_wiersz_DOWN, and mouse-up on Viewer1M or
' Viewer2M recomputes wybrana_kolumna and wybrany_wiersz and may open Form_PKlawiszMulti. Each
' handler is skipped while its work-mode or magnifier button is checked.
Imports Prinera.ModulKonfiguracjaProgramu
Imports Prinera.ModulFunkcjeDane
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports Prinera.modul_ObslugaRecent
Imports System.Data.OleDb
Imports Prinera.ModulPapier
Imports Prinera.ModulGlowny
Imports Prinera.ModulKolory
Imports Prinera.ModulParametryProduktuDruk
Imports Prinera.ModulSprawdzenieKsiazek
Imports System.Math
Imports Prinera.ModulStale
Imports Prinera.modul_Stale_Ksiazka
Imports System.Threading.Thread
Imports O2S.Components.PDFView4NET

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm


    Private Sub OnViewerIMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewer1I.MouseDown, Viewer2I.MouseDown
        If Not btn_WorkMode_I.Checked And Not btn_Lupka_I.Checked Then
            If Not SettingsExport.SettingsExporter.IsLoading Then
                If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                    If Not App.Geometry.ImpositionState.IsGripperSingleMode Then
                        ' X is scaled, while Y is scaled and subtracted from PaddingLeft, which
                        ' flips the vertical axis. For example, X=100, Y=40, ScaleFactor=0.5 and
                        ' PaddingLeft=300 give i=50 and j=280.
                        Dim i As Single = (sender.PointToClient(e.Location).X) * SettingsExport.SettingsExporter.ScaleFactor
                        Dim j As Single = (SettingsExport.SettingsExporter.PaddingLeft - ((sender.PointToClient(e.Location).Y) * SettingsExport.SettingsExporter.ScaleFactor))

                        Me.wybrana_kolumna_DOWN = SprawdzKliknietyUzytekNormalKolumna(i, j)
                        Me.wybrany_wiersz_DOWN = SprawdzKliknietyUzytekNormalWiersz(i, j)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub OnViewerMMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewer1M.MouseUp, Viewer2M.MouseUp

        If Not btn_WorkMode_M.Checked And Not btn_Lupka_M.Checked Then
            ' Zeroing these first means the values from a previous click cannot satisfy the check
            ' below.
            Me.wybrana_kolumna = 0
            Me.wybrany_wiersz = 0
            ' Unlike the mouse-down handler, only PaddingLeft is multiplied by UnitScale here, and
            ' the X and Y values are passed unscaled.
            Call SprawdzKliknietyUzytekMulti((sender.PointToClient(e.Location).X), (SettingsExport.SettingsExporter.PaddingLeft * SettingsExport.SettingsExporter.UnitScale - (sender.PointToClient(e.Location).Y)))

            ' The dialog opens only when the right button is released on a positive column and row
            ' while ButtonX3_WykonajImpozycje_M is enabled.
            If (Me.wybrana_kolumna > 0 And Me.wybrany_wiersz > 0) And ButtonX3_WykonajImpozycje_M.Enabled = True Then
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    Form_PKlawiszMulti.ShowDialog()
                End If
            End If
        End If

    End Sub


End Class
End Namespace
