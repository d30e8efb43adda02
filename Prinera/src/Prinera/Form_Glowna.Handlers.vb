Imports App.Geometry

Namespace Prinera
''' <summary>Handlers of main-window controls that no source method holds, written from their names and the sibling handlers.</summary>
Partial Public Class Form_Glowna

    ''' <summary>Removes the sheets that hold no file (ArrangementFlags False), keeping one, as CopyMirroredSideToBack does.</summary>
    Private Sub Button_UsunNieaktywne_Click(sender As Object, e As EventArgs) Handles Button_UsunNieaktywne.Click
        Podsumuj_skladke_I_KreatorFalse()
        zmiana_arkusza = False
        For k As Integer = DGW_Arkusze.ColumnCount To 1 Step -1
            If ImpositionState.ArrangementFlags(k) = False And DGW_Arkusze.ColumnCount > 1 Then UsunArkusz(k)
        Next
        zmiana_arkusza = True
        DGW_Arkusze.CurrentCell = DGW_Arkusze.Item(0, 0)
        ImpositionState.ActiveSheetIndex = Val(DGW_Arkusze.CurrentCell.Value)
        Podsumuj_skladke_I_KreatorFalse()
        Przenumeruj()
        Rysuj_ctp(False)
    End Sub

    ''' <summary>Zeroes the row and column shift, as a settings file without them does.</summary>
    Private Sub ButtonX_Wyzeruj_Click(sender As Object, e As EventArgs) Handles ButtonX_Wyzeruj.Click
        PageHeightNumeric.Value = 0
        PageWidthNumeric.Value = 0
        AktualizujWierszeKolumnyWykrojnik()
        Rysuj_ctp(False)
    End Sub

    ''' <summary>The sliders follow and set the row and column shift fields, as in CustomMarksDialog.</summary>
    Private Sub SuwakWiersz_PopupOpen(sender As Object, e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles SuwakWiersz.PopupOpen
        SliderWiersz.Minimum = PageHeightNumeric.Minimum : SliderWiersz.Maximum = PageHeightNumeric.Maximum : SliderWiersz.Value = PageHeightNumeric.Value
    End Sub
    Private Sub SliderWiersz_ValueChanged(sender As Object, e As EventArgs) Handles SliderWiersz.ValueChanged
        PageHeightNumeric.Value = SliderWiersz.Value
    End Sub
    Private Sub SuwakKolumna_PopupOpen(sender As Object, e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles SuwakKolumna.PopupOpen
        SliderKolumna.Minimum = PageWidthNumeric.Minimum : SliderKolumna.Maximum = PageWidthNumeric.Maximum : SliderKolumna.Value = PageWidthNumeric.Value
    End Sub
    Private Sub SliderKolumna_ValueChanged(sender As Object, e As EventArgs) Handles SliderKolumna.ValueChanged
        PageWidthNumeric.Value = SliderKolumna.Value
    End Sub

    ''' <summary>The magnifier and the work mode exclude each other, as on the tools' viewers.</summary>
    Private Sub btn_Lupka_I_Click(sender As Object, e As EventArgs) Handles btn_Lupka_I.Click
        If btn_Lupka_I.Checked Then btn_WorkMode_I.Checked = False
        Dim tryb = If(btn_Lupka_I.Checked, O2S.Components.PDFView4NET.UserInteractiveWorkMode.ZoomInOut, O2S.Components.PDFView4NET.UserInteractiveWorkMode.None)
        Viewer1I.WorkMode = tryb : Viewer2I.WorkMode = tryb
        Viewer1I.Cursor = If(btn_Lupka_I.Checked, Cursors.Cross, Cursors.Default) : Viewer2I.Cursor = Viewer1I.Cursor
    End Sub

    ''' <summary>The page list shows whether it holds the focus (focus follows the pointer, FocusListI).</summary>
    Private Sub OnListaPlikowIFocus(sender As Object, e As EventArgs) Handles DGW_ListaPlikowI.GotFocus, DGW_ListaPlikowI.LostFocus
        DGW_ListaPlikowI.DefaultCellStyle.SelectionBackColor = If(DGW_ListaPlikowI.Focused, SystemColors.Highlight, Color.Gray)
    End Sub
End Class
End Namespace
