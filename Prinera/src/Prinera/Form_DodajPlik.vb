' A dialog that shows a page of the current PDF beside a page of a newly chosen file, so the user
' can pick which page of the new file to use. Loading reads the paths and page numbers from
' App.Geometry.ImpositionState. Choosing a file converts it, writes its path, page count and
' starting page back into that shared state, and refreshes the viewer and page spinner. The
' spinner then drives which page the new viewer shows.
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Annotations
Namespace Prinera
Public Class Form_DodajPlik

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Form_DodajPlik_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The form stays invisible until the Shown handler raises its opacity, so the viewers
        ' appear already loaded.
        Me.Opacity = 0
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        PdfDocumentSTARY.FilePath = App.Geometry.ImpositionState.ExportPath
        ' Viewer page numbers are zero-based while the stored page codes are one-based.
        ViewerSTARY.PageNumber = App.Geometry.ImpositionState.MarginCheckCode - 1
        Button_Open.Text = App.Geometry.ImpositionState.ExportFormat

        ' The remembered page is reused only if the new document has that many pages. For example,
        ' a code of 5 with 3 pages falls back to page 1.
        If App.Geometry.ImpositionState.MarginCheckCode <= App.Geometry.ImpositionState.MarginColumnIndex Then
            App.Geometry.ImpositionState.MarginRowIndex = App.Geometry.ImpositionState.MarginCheckCode
        Else
            App.Geometry.ImpositionState.MarginRowIndex = 1
        End If
        Label_IloscStron.Text = My.Resources.ResourceStrings.txtIlosc_stron_w_dokumencie + " " + CStr(App.Geometry.ImpositionState.MarginColumnIndex)

        ' MaxValue is set before Value so the assigned page falls within range.
        NUD_Strona.MaxValue = App.Geometry.ImpositionState.MarginColumnIndex
        NUD_Strona.Value = App.Geometry.ImpositionState.MarginRowIndex

        PdfDocumentNowy.FilePath = App.Geometry.ImpositionState.ExportFormat
        ViewerNOWY.PageNumber = App.Geometry.ImpositionState.MarginRowIndex - 1


    End Sub


    Private Sub NUD_Strona_ValueChanged(sender As Object, e As EventArgs)
        Label_IloscStron.Visible = NUD_Strona.Enabled
    End Sub

    Private Sub Button_Open_Click(sender As Object, e As EventArgs) Handles Button_Open.Click
        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            App.Geometry.ImpositionState.ExportFormat = OpenFileDialog2.FileName
            ' A non-empty result from the conversion counts as success. The page count text is
            ' then parsed with CInt, which throws if it isn't numeric.
            If App.Geometry.ImpositionState.ConvertSourceToPdf(App.Geometry.ImpositionState.ExportFormat, 1) <> "" Then


                App.Geometry.ImpositionState.MarginColumnIndex = CInt(App.Geometry.ImpositionState.SourcePageCountText)
                ' The same rule applies as on load: keep the remembered page if it exists,
                ' otherwise use page 1.
                If App.Geometry.ImpositionState.MarginColumnIndex >= App.Geometry.ImpositionState.MarginCheckCode Then
                    App.Geometry.ImpositionState.MarginRowIndex = App.Geometry.ImpositionState.MarginCheckCode
                Else
                    App.Geometry.ImpositionState.MarginRowIndex = 1
                End If

                ' The labels, spinner and viewer are refreshed only when the chosen page measures
                ' successfully.
                If SettingsExport.SettingsExporter.TryMeasureFilePage(App.Geometry.ImpositionState.ExportFormat, App.Geometry.ImpositionState.MarginRowIndex, True) Then
                    'po wybraniu Pliku OK, nowego dokumentu.
                    Me.Label_IloscStron.Text = My.Resources.ResourceStrings.txtIlosc_stron_w_dokumencie + " " + CStr(App.Geometry.ImpositionState.MarginColumnIndex)

                    Me.Button_Open.Text = App.Geometry.ImpositionState.ExportFormat

                    NUD_Strona.MaxValue = App.Geometry.ImpositionState.MarginColumnIndex
                    NUD_Strona.Value = App.Geometry.ImpositionState.MarginRowIndex
                    NUD_Strona.Enabled = True
                    PdfDocumentNowy.FilePath = App.Geometry.ImpositionState.ExportFormat
                    ViewerNOWY.PageNumber = App.Geometry.ImpositionState.MarginRowIndex - 1

                End If

                Cursor.Current = Cursors.Default
            End If

        End If


    End Sub

    ''' <summary>
    ''' The spinner is one-based, so a value of 3 shows viewer page index 2.
    ''' </summary>
    Private Sub NUD_Strona_ValueChanged_1(sender As Object, e As EventArgs) Handles NUD_Strona.ValueChanged
        ViewerNOWY.PageNumber = NUD_Strona.Value - 1
    End Sub

    Private Sub Form_DodajPlik_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Opacity = 100

    End Sub
End Class
End Namespace
