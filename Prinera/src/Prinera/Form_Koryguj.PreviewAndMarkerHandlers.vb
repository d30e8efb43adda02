' Keeps the four crop margin spinners, the two net size spinners and the movable net-region
' annotation in the PDF preview consistent with one another, and drives zoom, annotation
' visibility and marker colour in the viewer. Editing a margin recomputes either the net size or
' the opposite margin, chosen by sb_Blokada, and then redraws through RysujCropPDF. Moving or
' resizing the annotation writes the margins back from its rectangle, mapped by the rotation
' stored in column 18 of the current row of Form_Glowna.tabela. Handlers that write spinner values
' share the zamiana flag, setting it False before and True after, so OnCropValueChanged ignores
' those programmatic changes instead of feeding them back.
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Graphics
Imports O2S.Components.PDFView4NET.Annotations
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Numeric UP/Down"

    ''' <summary>
    ''' Shared handler for the four margin spinners; the sender's name picks the branch. Each branch
    ''' keeps Hnl + HNetto + Hnp = PDF_H_oryg (or Vnd + VNetto + Vng = PDF_V_oryg). Example:
    ''' PDF_H_oryg 210, Hnl 10, Hnp 5 with the lock off gives HNetto 195; with the lock on and
    ''' HNetto 190, Hnp becomes 210 - (10 + 190) = 10.
    ''' </summary>
    Private Sub OnCropValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Crop_Hnp.ValueChanged, NUD_Crop_Hnl.ValueChanged, NUD_Crop_Vng.ValueChanged, NUD_Crop_Vnd.ValueChanged

        ' False means another handler is writing spinners right now; returning here stops those
        ' writes from triggering a second recalculation.
        If zamiana = False Then Return
        ' Margin edits are ignored until the preview PDF has been loaded, since PDF_H_oryg and
        ' PDF_V_oryg describe that document.
        If PDFprev_Wczytany = False Then Return
        If DirectCast(sender, System.Windows.Forms.NumericUpDown).Name = NameOf(NUD_Crop_Hnl) = True Then
            ' Cleared so that writing NUD_Crop_Hnp below, which raises this same handler again,
            ' returns at the first guard.
            zamiana = False
            If sb_Blokada.Value = False Then NUD_HNetto.Value = PDF_H_oryg - NUD_Crop_Hnl.Value - NUD_Crop_Hnp.Value
            ' NumericUpDown throws ArgumentOutOfRangeException for a value outside its
            ' Minimum..Maximum. The margins' Minimum is -100000, so a derived margin may go
            ' negative; only one below that fails here, and zamiana is then left False.
            If sb_Blokada.Value = True Then NUD_Crop_Hnp.Value = PDF_H_oryg - (NUD_Crop_Hnl.Value + NUD_HNetto.Value)
            zamiana = True
            ' Redraw runs after the flag is restored and the dependent spinner holds its final
            ' value.
            RysujCropPDF()
        End If

        ' Mirror of the branch above: with the lock on, the left margin absorbs the change to the
        ' right one so the net width stays fixed.
        If DirectCast(sender, System.Windows.Forms.NumericUpDown).Name = NameOf(NUD_Crop_Hnp) = True Then
            zamiana = False
            If sb_Blokada.Value = False Then NUD_HNetto.Value = PDF_H_oryg - NUD_Crop_Hnl.Value - NUD_Crop_Hnp.Value
            If sb_Blokada.Value = True Then NUD_Crop_Hnl.Value = PDF_H_oryg - (NUD_Crop_Hnp.Value + NUD_HNetto.Value)
            zamiana = True
            RysujCropPDF()
        End If

        ' Vertical counterpart; with the lock on, Vng is derived from Vnd and the fixed VNetto.
        If DirectCast(sender, System.Windows.Forms.NumericUpDown).Name = NameOf(NUD_Crop_Vnd) = True Then
            zamiana = False
            If sb_Blokada.Value = False Then NUD_VNetto.Value = PDF_V_oryg - NUD_Crop_Vnd.Value - NUD_Crop_Vng.Value
            If sb_Blokada.Value = True Then NUD_Crop_Vng.Value = PDF_V_oryg - (NUD_Crop_Vnd.Value + NUD_VNetto.Value)
            zamiana = True
            RysujCropPDF()
        End If

        ' Mirror of the vertical branch; with the lock on, Vnd absorbs the change.
        If DirectCast(sender, System.Windows.Forms.NumericUpDown).Name = NameOf(NUD_Crop_Vng) = True Then
            zamiana = False
            If sb_Blokada.Value = False Then NUD_VNetto.Value = PDF_V_oryg - NUD_Crop_Vnd.Value - NUD_Crop_Vng.Value
            If sb_Blokada.Value = True Then NUD_Crop_Vnd.Value = PDF_V_oryg - (NUD_Crop_Vng.Value + NUD_VNetto.Value)
            zamiana = True
            RysujCropPDF()
        End If

    End Sub

#End Region

#Region "Podgląd PDF (O2S view)"

    ' Pokazuje kompletny PDF w programie o2s view
    Private Sub OnFitHeightClicked(sender As System.Object, e As System.EventArgs) Handles btn_Wys.Click
        ' The viewer computes the zoom for FitHeight itself; reading it back into nud_Zoom keeps
        ' the spinner in step, and that assignment also passes through OnZoomValueChanged.
        Viewer.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitHeight
        nud_Zoom.Value = Viewer.Zoom
        Viewer.WorkMode = UserInteractiveWorkMode.SelectText
    End Sub

    ' Ustawienie zoom w programie PDFview4net
    Private Sub OnZoomValueChanged(sender As System.Object, e As System.EventArgs) Handles nud_Zoom.ValueChanged
        ' The preset buttons set nud_Zoom rather than the viewer, so they all reach Viewer.Zoom
        ' through this handler.
        Viewer.Zoom = nud_Zoom.Value
    End Sub

    ' Ukrywanie czerwonego zaznaczenia w podglądzie PDF
    Private Sub OnShowAnnotationsChanged(sender As System.Object, e As System.EventArgs) Handles RB_RegionNetto.Click
        ' The Click handler reads Checked after the click has toggled it; the caption then names
        ' the next action, showing txtUkryj while annotations are visible.
        If RB_RegionNetto.Checked = True Then
            Viewer.ShowAnnotations = True
            RB_RegionNetto.Text = My.Resources.ResourceStrings.txtUkryj
        Else
            Viewer.ShowAnnotations = False
            RB_RegionNetto.Text = My.Resources.ResourceStrings.txtPokaz
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler or called directly.
    ''' </summary>
    Private Sub OnHideAnnotationsClicked(sender As System.Object, e As System.EventArgs)
        Viewer.ShowAnnotations = False
    End Sub

    ' Ustawienie zoom 50% w programie PDFview4net
    Private Sub OnZoom50Clicked(sender As System.Object, e As System.EventArgs) Handles btn_50.Click
        ' Goes through OnZoomValueChanged, which applies the value to the viewer.
        nud_Zoom.Value = 50
    End Sub

    ' Ustawienie zoom 100% w programie PDFview4net
    Private Sub OnZoom100Clicked(sender As System.Object, e As System.EventArgs) Handles btn_100.Click
        nud_Zoom.Value = 100
    End Sub

    ' Ustawienie zoom 500% w programie PDFview4net
    Private Sub OnZoom500Clicked(sender As System.Object, e As System.EventArgs) Handles btn_500.Click
        nud_Zoom.Value = 500
    End Sub

    ' Ustawienie zoom 1000% w programie PDFview4net
    Private Sub OnZoom1000Clicked(sender As System.Object, e As System.EventArgs) Handles btn_1000.Click
        nud_Zoom.Value = 1000
    End Sub

    ' Po przemieszczeniu regionu netto
    Private Sub OnAfterAnnotationMove(ByVal sender As Object, ByVal e As O2S.Components.PDFView4NET.AfterAnnotationMoveEventArgs) Handles Viewer.AfterAnnotationMove
        ' Column 18 of the current grid row holds the page rotation in degrees; only 0, 90, 180
        ' and 270 are handled, and any other value leaves the spinners unchanged. A move keeps the
        ' net size, so the offsets come from the rectangle's lower-left corner and the opposite
        ' margins are derived from the unchanged net values.
        Select Case CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value)
            Case 0
                zamiana = False
                ' Offset from the media box edge, scaled into spinner units. Example with
                ' ScaleFactor 2: LLX 30, Left 10 gives Hnl 40; with PDF_H_oryg 200 and HNetto 100,
                ' Hnp becomes 60.
                NUD_Crop_Hnl.Value = (netto_prev.PDFRectangle.LLX - SettingsExporter.CurrentPage.MediaBox.Left) * SettingsExporter.ScaleFactor
                NUD_Crop_Hnp.Value = PDF_H_oryg - (NUD_Crop_Hnl.Value + NUD_HNetto.Value)
                NUD_Crop_Vnd.Value = (netto_prev.PDFRectangle.LLY - SettingsExporter.CurrentPage.MediaBox.Top) * SettingsExporter.ScaleFactor
                NUD_Crop_Vng.Value = PDF_V_oryg - (NUD_Crop_Vnd.Value + NUD_VNetto.Value)
                zamiana = True
            Case 90
                zamiana = False
                ' At 90 degrees the axes swap: LLY drives the horizontal margin, and LLX drives
                ' Vng rather than Vnd.
                NUD_Crop_Hnl.Value = (netto_prev.PDFRectangle.LLY - SettingsExporter.CurrentPage.MediaBox.Left) * SettingsExporter.ScaleFactor
                NUD_Crop_Hnp.Value = PDF_H_oryg - (NUD_Crop_Hnl.Value + NUD_HNetto.Value)
                NUD_Crop_Vng.Value = (netto_prev.PDFRectangle.LLX - SettingsExporter.CurrentPage.MediaBox.Top) * SettingsExporter.ScaleFactor
                NUD_Crop_Vnd.Value = PDF_V_oryg - (NUD_Crop_Vng.Value + NUD_VNetto.Value)
                zamiana = True
            Case 180
                zamiana = False
                ' At 180 degrees the LLX offset belongs to the right margin, so Hnl is the derived
                ' one.
                NUD_Crop_Hnp.Value = (netto_prev.PDFRectangle.LLX - SettingsExporter.CurrentPage.MediaBox.Left) * SettingsExporter.ScaleFactor
                NUD_Crop_Hnl.Value = PDF_H_oryg - (NUD_Crop_Hnp.Value + NUD_HNetto.Value)
                NUD_Crop_Vng.Value = (netto_prev.PDFRectangle.LLY - SettingsExporter.CurrentPage.MediaBox.Top) * SettingsExporter.ScaleFactor
                NUD_Crop_Vnd.Value = PDF_V_oryg - (NUD_Crop_Vng.Value + NUD_VNetto.Value)
                zamiana = True
            Case 270
                zamiana = False
                ' At 270 degrees LLY feeds the right margin and LLX feeds Vnd, combining the axis
                ' swap with the reversed side.
                NUD_Crop_Hnp.Value = (netto_prev.PDFRectangle.LLY - SettingsExporter.CurrentPage.MediaBox.Left) * SettingsExporter.ScaleFactor
                NUD_Crop_Hnl.Value = PDF_H_oryg - (NUD_Crop_Hnp.Value + NUD_HNetto.Value)
                NUD_Crop_Vnd.Value = (netto_prev.PDFRectangle.LLX - SettingsExporter.CurrentPage.MediaBox.Top) * SettingsExporter.ScaleFactor
                NUD_Crop_Vng.Value = PDF_V_oryg - (NUD_Crop_Vnd.Value + NUD_VNetto.Value)
                zamiana = True
        End Select

    End Sub

#End Region

#Region "Praca na znacznikach"

    ' Zmiana koloru znaczników invert
    Private Sub OnYellowColorClicked(sender As Object, e As EventArgs) Handles yellow.Click
        ' Each colour handler tints the radial menu buttons and recolours the net-region
        ' annotation; Refresh repaints the form so the new colour shows at once.
        RadialMenu1.Colors.RadialMenuButtonBackground = System.Drawing.Color.Yellow
        RadialMenu1.BackColor = Color.Transparent
        Dim pdfColor As New PDFRgbColor(Color.Yellow)
        netto_prev.Color = pdfColor
        Me.Refresh()
    End Sub

    ' Zmiana koloru znaczników invert
    Private Sub OnGreenColorClicked(sender As Object, e As EventArgs) Handles green.Click
        RadialMenu1.Colors.RadialMenuButtonBackground = System.Drawing.Color.Green
        RadialMenu1.BackColor = Color.Transparent
        Dim pdfColor As New PDFRgbColor(Color.Green)
        netto_prev.Color = pdfColor
        Me.Refresh()
    End Sub

    ' Zmiana koloru znaczników invert
    Private Sub OnBlueColorClicked(sender As Object, e As EventArgs) Handles blue.Click
        RadialMenu1.Colors.RadialMenuButtonBackground = System.Drawing.Color.Blue
        RadialMenu1.BackColor = Color.Transparent
        Dim pdfColor As New PDFRgbColor(Color.Blue)
        netto_prev.Color = pdfColor
        Me.Refresh()
    End Sub

    ' Zmiana koloru znaczników invert
    Private Sub OnRedColorClicked(sender As Object, e As EventArgs) Handles red.Click
        RadialMenu1.Colors.RadialMenuButtonBackground = System.Drawing.Color.Red
        RadialMenu1.BackColor = Color.Transparent
        Dim pdfColor As New PDFRgbColor(Color.Red)
        netto_prev.Color = pdfColor
        Me.Refresh()
    End Sub

    ' Zmiana koloru znaczników invert
    Private Sub OnBlackColorClicked(sender As Object, e As EventArgs) Handles black.Click
        RadialMenu1.Colors.RadialMenuButtonBackground = System.Drawing.Color.Black
        RadialMenu1.BackColor = Color.Transparent
        Dim pdfColor As New PDFRgbColor(Color.Black)
        netto_prev.Color = pdfColor
        Me.Refresh()
    End Sub

#End Region

#Region "Podglad PDF"

    Private Sub OnFitPageClicked(sender As Object, e As EventArgs) Handles btn_Fit.Click
        Viewer.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitPage
        nud_Zoom.Value = Viewer.Zoom
        Viewer.WorkMode = UserInteractiveWorkMode.SelectText
    End Sub

    ' Po zmianie wielkości regionu netto
    Private Sub Viewer_AfterAnnotationResize(ByVal sender As Object, ByVal e As O2S.Components.PDFView4NET.AfterAnnotationResizeEventArgs) Handles Viewer.AfterAnnotationResize
        ' A resize changes the net size itself, so the lock is switched off and the net spinners
        ' are rewritten from the rectangle before the margins are derived from them.
        sb_Blokada.Value = False
        Select Case CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value)
            Case 0
                zamiana = False
                ' Net size is the rectangle's size scaled into spinner units; the margin lines
                ' below read NUD_HNetto and NUD_VNetto, so these must be set first.
                NUD_HNetto.Value = netto_prev.PDFRectangle.Width * SettingsExporter.ScaleFactor
                NUD_VNetto.Value = netto_prev.PDFRectangle.Height * SettingsExporter.ScaleFactor
                NUD_Crop_Hnl.Value = (netto_prev.PDFRectangle.LLX - SettingsExporter.CurrentPage.MediaBox.Left) * SettingsExporter.ScaleFactor
                NUD_Crop_Hnp.Value = PDF_H_oryg - (NUD_Crop_Hnl.Value + NUD_HNetto.Value)
                NUD_Crop_Vnd.Value = (netto_prev.PDFRectangle.LLY - SettingsExporter.CurrentPage.MediaBox.Top) * SettingsExporter.ScaleFactor
                NUD_Crop_Vng.Value = PDF_V_oryg - (NUD_Crop_Vnd.Value + NUD_VNetto.Value)
                zamiana = True
            Case 90
                zamiana = False
                ' At 90 degrees the rectangle's height is the net width and its width the net
                ' height.
                NUD_HNetto.Value = netto_prev.PDFRectangle.Height * SettingsExporter.ScaleFactor
                NUD_VNetto.Value = netto_prev.PDFRectangle.Width * SettingsExporter.ScaleFactor
                NUD_Crop_Hnl.Value = (netto_prev.PDFRectangle.LLY - SettingsExporter.CurrentPage.MediaBox.Left) * SettingsExporter.ScaleFactor
                NUD_Crop_Hnp.Value = PDF_H_oryg - (NUD_Crop_Hnl.Value + NUD_HNetto.Value)
                NUD_Crop_Vng.Value = (netto_prev.PDFRectangle.LLX - SettingsExporter.CurrentPage.MediaBox.Top) * SettingsExporter.ScaleFactor
                NUD_Crop_Vnd.Value = PDF_V_oryg - (NUD_Crop_Vng.Value + NUD_VNetto.Value)
                zamiana = True
            Case 180
                zamiana = False
                NUD_HNetto.Value = netto_prev.PDFRectangle.Width * SettingsExporter.ScaleFactor
                NUD_VNetto.Value = netto_prev.PDFRectangle.Height * SettingsExporter.ScaleFactor
                ' At 180 degrees the size maps directly, but the LLX offset goes to the right
                ' margin, as in OnAfterAnnotationMove.
                NUD_Crop_Hnp.Value = (netto_prev.PDFRectangle.LLX - SettingsExporter.CurrentPage.MediaBox.Left) * SettingsExporter.ScaleFactor
                NUD_Crop_Hnl.Value = PDF_H_oryg - (NUD_Crop_Hnp.Value + NUD_HNetto.Value)
                NUD_Crop_Vng.Value = (netto_prev.PDFRectangle.LLY - SettingsExporter.CurrentPage.MediaBox.Top) * SettingsExporter.ScaleFactor
                NUD_Crop_Vnd.Value = PDF_V_oryg - (NUD_Crop_Vng.Value + NUD_VNetto.Value)
                zamiana = True
            Case 270
                zamiana = False
                ' At 270 degrees the sizes swap as at 90, and the offsets map as in the 270 case
                ' of OnAfterAnnotationMove.
                NUD_HNetto.Value = netto_prev.PDFRectangle.Height * SettingsExporter.ScaleFactor
                NUD_VNetto.Value = netto_prev.PDFRectangle.Width * SettingsExporter.ScaleFactor
                NUD_Crop_Hnp.Value = (netto_prev.PDFRectangle.LLY - SettingsExporter.CurrentPage.MediaBox.Left) * SettingsExporter.ScaleFactor
                NUD_Crop_Hnl.Value = PDF_H_oryg - (NUD_Crop_Hnp.Value + NUD_HNetto.Value)
                NUD_Crop_Vnd.Value = (netto_prev.PDFRectangle.LLX - SettingsExporter.CurrentPage.MediaBox.Top) * SettingsExporter.ScaleFactor
                NUD_Crop_Vng.Value = PDF_V_oryg - (NUD_Crop_Vnd.Value + NUD_VNetto.Value)
                zamiana = True
        End Select

    End Sub

    Private Sub OnCropRangeVisibilityChanged(sender As Object, e As EventArgs) Handles sb_KorektaZakres.ValueChanged
        ' The range panel is visible exactly while the switch is on.
        tlp_Zakres.Visible = sb_KorektaZakres.Value
    End Sub

    Private Sub OnSetFullOpacity(sender As Object, e As EventArgs) Handles Me.Shown
        ' Runs when the form is first shown; WinForms treats any Opacity at or above 1.0 as fully
        ' opaque.
        Me.Opacity = 100
    End Sub

#End Region

End Class
End Namespace
