' Reacts to changes on this form's scrollbars and numeric inputs. Each handler recalculates the
' print area through SettingsExporter before asking Form_Glowna to redraw, except the
' SB_PaseknaWycince handler, which redraws without recalculating.
Namespace Prinera
Partial Class Znaczniki_Paski
    Inherits DevComponents.DotNetBar.Office2007Form


    Private Sub OnRefreshClicked(ByVal d As Object, ByVal e As System.EventArgs) Handles SB_PasekNaDole.ValueChanged

        SettingsExport.SettingsExporter.RecalculatePrintArea()
        My.Forms.Form_Glowna.Rysuj_ctp(False)

    End Sub

    Private Sub OnCellSizeChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_Paski_WysokoscKostki.ValueChanged, nud_Paski_SzerokoscKostki.ValueChanged

        ' Focus is captured before disabling, since a disabled control loses focus. It is given
        ' back only if the changed input held it.
        Dim hadFocus As Boolean = CType(d, Control).ContainsFocus
        nud_Paski_SzerokoscKostki.Enabled = False
        nud_Paski_WysokoscKostki.Enabled = False
        nud_Paski_SzerokoscKostki.Value = nud_Paski_SzerokoscKostki.Value

        SettingsExport.SettingsExporter.RecalculatePrintArea()

        My.Forms.Form_Glowna.Rysuj_ctp(False)

        nud_Paski_SzerokoscKostki.Enabled = True
        nud_Paski_WysokoscKostki.Enabled = True
        If hadFocus Then CType(d, Control).Focus()
    End Sub

    Private Sub OnZoneCountChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_IloscStref.ValueChanged

        Dim hadFocus As Boolean = nud_IloscStref.ContainsFocus
        ' Uses the same disable, update and re-enable pattern as the cell size handler, applied to
        ' the single zone count input.
        nud_IloscStref.Enabled = False

        SettingsExport.SettingsExporter.RecalculatePrintArea()

        My.Forms.Form_Glowna.Rysuj_ctp(False)

        nud_IloscStref.Enabled = True
        If hadFocus Then nud_IloscStref.Focus()
    End Sub

    Private Sub OnRedrawRequested(d As Object, e As EventArgs) Handles SB_PaseknaWycince.ValueChanged

        My.Forms.Form_Glowna.Rysuj_ctp(False)
    End Sub
End Class
End Namespace
