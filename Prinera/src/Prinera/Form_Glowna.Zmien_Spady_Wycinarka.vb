' Keeps the imposition preview in step with the form controls. Most handlers just call
' Rysuj_ctp(False) to redraw, while some redraw only when the watermark is on and pages are not
' split. Zmien_Spady_Wycinarka sets the four bleed fields from the UCHIDA mark spacings, choosing
' which spacing goes to which side from KeyPoint.Symbol and the preview mode. OnSymbolSelected
' stores the clicked item's symbol in KeyPoint first, so the bleed routine reads the new
' orientation.
Imports System.Management
Imports PrineraLicenseService
Imports Infralution.Licensing
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub OnOddShiftXChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DI_X_Nieparzysta.ValueChanged
        ' Redraws only with the watermark on and pages unsplit; IsSplitPages is set true and then
        ' back to false, so it ends as it started.
        If ImpositionState.IsWatermarkEnabled And Not ImpositionState.IsSplitPages Then
            ImpositionState.IsSplitPages = True
            ImpositionState.IsSplitPages = False
            Rysuj_ctp(False)
        End If
    End Sub

    Private Sub OnOddShiftYChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DI_Y_Nieparzysta.ValueChanged
        If ImpositionState.IsWatermarkEnabled And Not ImpositionState.IsSplitPages Then
            ImpositionState.IsSplitPages = True
            ImpositionState.IsSplitPages = False
            Rysuj_ctp(False)
        End If
    End Sub

    Private Sub RB_MakietaNajwyzej_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_MakietaNajwyzej.ValueChanged
        Rysuj_ctp(False)
    End Sub

    Private Sub OnDigitalTemplateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_template_cyfra.SelectedIndexChanged

        Rysuj_ctp(False)
    End Sub

    Private Sub OnStyleChangedRedraw(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_MakietaCyfraNajwyzej.ValueChanged
        Rysuj_ctp(False)
    End Sub

    Private Sub OnFinishingPanelResize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_OpcjeWykonczeniowe.Resize

        Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' Changes the bleeds only when the cutter-marks button is checked, but the cursor is reset to
    ''' default either way.
    ''' </summary>
    Public Sub Zmien_Spady_Wycinarka()
        If ButtonX_ZnacznikiWycinarek.Checked = True Then

            ' Unchecking equal bleeds lets the four sides take different values below.
            ChB_SpadyRowne_i.Checked = False
            Dim sg As Single = 0
            Dim sl As Single = 0

            ' For left or right outside preview mode, sg takes the longitudinal spacing and sl the
            ' transverse one. Preview mode swaps them, and top or bottom uses the opposite
            ' pairing. If the symbol matches none of the four items, both stay 0 and every bleed
            ' becomes 0.
            If KeyPoint.Symbol = itemLeft.Symbol Or KeyPoint.Symbol = itemRight.Symbol Then
                If SettingsExporter.IsPreviewMode = False Then
                    sg = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepWzdluzne(SettingsExporter.ConfigRevision)
                    sl = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepPoprzeczne(SettingsExporter.ConfigRevision)
                End If
                If SettingsExporter.IsPreviewMode = True Then
                    sg = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepPoprzeczne(SettingsExporter.ConfigRevision)
                    sl = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepWzdluzne(SettingsExporter.ConfigRevision)
                End If
            End If
            If KeyPoint.Symbol = itemTop.Symbol Or KeyPoint.Symbol = itemBottom.Symbol Then
                If SettingsExporter.IsPreviewMode = False Then
                    sg = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepPoprzeczne(SettingsExporter.ConfigRevision)
                    sl = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepWzdluzne(SettingsExporter.ConfigRevision)
                End If
                If SettingsExporter.IsPreviewMode = True Then
                    sg = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepWzdluzne(SettingsExporter.ConfigRevision)
                    sl = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepPoprzeczne(SettingsExporter.ConfigRevision)
                End If
            End If
            ' Each spacing is split across two opposite sides: with sl = 6, left and right each
            ' get 3, while sg/2 goes to top and bottom.
            NUD_Sl_i.Value = sl / 2
            NUD_Sp_i.Value = sl / 2
            NUD_Sg_i.Value = sg / 2
            NUD_Sd_i.Value = sg / 2
        End If


        Cursor = Cursors.Default
    End Sub

    Private Sub OnSymbolSelected(sender As Object, e As EventArgs) Handles itemLeft.Click, itemRight.Click, itemTop.Click, itemBottom.Click
        ' The property name passed to CallByName comes from the string table; the value read
        ' becomes the key point symbol that Zmien_Spady_Wycinarka compares against.
        KeyPoint.Symbol = CStr(CallByName(sender, StringTable.StringTable.LookupString(49982), CallType.Get))
        KeyPoint.SymbolSize = 28
        If ImpositionState.IsWatermarkEnabled And Not ImpositionState.IsSplitPages Then
            ' IsSplitPages is held true only while the bleeds are recomputed, then restored to
            ' false before redrawing.
            ImpositionState.IsSplitPages = True
            Zmien_Spady_Wycinarka()
            ImpositionState.IsSplitPages = False

            Rysuj_ctp(False)
        End If
    End Sub

    Private Sub OnTypeSelectionChanged(sender As Object, e As EventArgs) Handles sb_PokazujArkusz.ValueChanged
        ' Redraws only when the active source tab matches one of two table strings; with any other
        ' tab the change is ignored.
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            Rysuj_ctp(False)
        End If
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            Rysuj_ctp(False)
        End If
    End Sub

End Class
End Namespace
