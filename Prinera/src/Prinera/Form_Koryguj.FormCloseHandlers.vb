Namespace Prinera
Partial Public Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' There is no Handles clause, so this runs only once attached with AddHandler. If both this
    ''' and HandleFormClosed are attached, PdfDocumentPrev.Close() is called twice during one closing.
    ''' </summary>
    Private Sub HandleFormClose(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PdfDocumentPrev.Close()
    End Sub

    ''' <summary>
    ''' FormClosed is raised after the window has already closed, so the document closes however the
    ''' window was shut, including a Close() call from code.
    ''' </summary>
    Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        PdfDocumentPrev.Close()
    End Sub

End Class
End Namespace
