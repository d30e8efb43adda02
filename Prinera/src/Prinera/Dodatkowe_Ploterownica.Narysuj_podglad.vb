' Rebuilds the plotter preview as a one-page PDF and reopens it in the viewer. After recomputing
' the layout, it titles the preview group with the sheet size and builds a page with an optional
' grid, simplified elements, the selected source page and, depending on page parity, markers. It
' then saves the page as ploterowka.pdf under the export base path, rotates it if an output
' rotation is set, and restores the previous view.
Option Explicit On
Option Strict Off

Imports SettingsExport

Namespace Prinera
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Height of the generated preview page, paired with _sheetWidth as its width.
    ''' </summary>
    Private _printPaperHeight As Single

    Public Sub Narysuj_podglad()
        ' Nothing is rebuilt until a document is loaded or while an update is in progress.
        If _documentLoaded And Not _isUpdating Then
            ' The current view is captured before closing so Navigate can restore it afterwards.
            _currentView = Viewer.GetCurrentView()
            Me.Cursor = Cursors.WaitCursor
            Viewer.Visible = True

            ' The viewer is closed before ploterowka.pdf is rewritten and reopened below.
            Viewer.Close()

            pdfFile = New ceTe.DynamicPDF.Document()

            Oblicz_podglad()
            ' Rotations of 90 and 270 swap width and height in the title; any other value leaves
            ' the title unchanged.
            If ReadInt("PLOTE_ROT_OUT") = 0 Or ReadInt("PLOTE_ROT_OUT") = 180 Then
                gp_Podglad.Text = My.Resources.ResourceStrings.txtPloterownicaTytul & ": " & Math.Round(Math.Abs(_sheetWidth) * SettingsExporter.ScaleFactor, 1) & " x " & Math.Round(Math.Abs(_printPaperHeight) * SettingsExporter.ScaleFactor, 1) & " " & My.Resources.ResourceStrings.txtPloterOdlegloscMX & ": " & _markerStepText & " " & My.Resources.ResourceStrings.txtPloterOdlegloscMY & ": " & _gridHeightText
            End If
            If ReadInt("PLOTE_ROT_OUT") = 90 Or ReadInt("PLOTE_ROT_OUT") = 270 Then
                gp_Podglad.Text = My.Resources.ResourceStrings.txtPloterownicaTytul & ": " & Math.Round(Math.Abs(_printPaperHeight) * SettingsExporter.ScaleFactor, 1) & " x " & Math.Round(Math.Abs(_sheetWidth) * SettingsExporter.ScaleFactor, 1) & " " & My.Resources.ResourceStrings.txtPloterOdlegloscMX & ": " & _markerStepText & " " & My.Resources.ResourceStrings.txtPloterOdlegloscMY & ": " & _gridHeightText
            End If

            GP_RozmiarNettoStrony.Text = "PNS: " & Math.Round(Math.Abs(SettingsExporter.CurrentPage.CropBox.Width) * SettingsExporter.ScaleFactor, 1) & " x " & Math.Round(Math.Abs(SettingsExporter.CurrentPage.CropBox.Height) * SettingsExporter.ScaleFactor, 1) & " mm"

            Dim pdfPage As New ceTe.DynamicPDF.Page(_sheetWidth, _printPaperHeight, 0)

            If btn_SIATKA.Checked Then Rysuj_Siatke_mm(pdfPage, _sheetWidth, _printPaperHeight)

            DodajElementyUproszczone(pdfPage)

            DodajStrone(pdfPage, _currentFilePath, CInt(nud_Filepage.Value))
            ' With PLOTE_KRAWEDZ_FORMA 0 every page gets markers, 1 only odd pages, 2 only even
            ' pages; for example, page 3 with value 2 gets none.
            If (nud_Filepage.Value Mod 2 = 0) And (ReadInt("PLOTE_KRAWEDZ_FORMA") = 0 Or ReadInt("PLOTE_KRAWEDZ_FORMA") = 2) Then DodajMarkery(pdfPage)
            If (nud_Filepage.Value Mod 2 = 1) And (ReadInt("PLOTE_KRAWEDZ_FORMA") = 0 Or ReadInt("PLOTE_KRAWEDZ_FORMA") = 1) Then DodajMarkery(pdfPage)

            pdfFile.Pages.Add(pdfPage)

            pdfFile.Producer = SettingsExporter.ProducerName
            pdfFile.Creator = SettingsExporter.CreatorName
            SettingsExporter.SaveDocument(pdfFile, SettingsExporter.BasePath & "ploterowka.pdf", False)

            ' Rotation is applied to the saved file using the unrotated page dimensions.
            If ReadInt("PLOTE_ROT_OUT") <> 0 Then
                ObrotStronyWyjsciowej(SettingsExporter.BasePath & "ploterowka.pdf", ReadInt("PLOTE_ROT_OUT"), pdfFile.Pages.Item(0).Dimensions.Width, pdfFile.Pages.Item(0).Dimensions.Height)
            End If

            Viewer.Open(SettingsExporter.BasePath & "ploterowka.pdf")

            ' A failed navigation is swallowed, so the cursor is still reset.
            Try
                Viewer.Navigate(_currentView, 0, 0)
            Catch ex As Exception
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
End Namespace
