Namespace Prinera
Partial Public Class Form_Glowna
    ''' <summary>The PDF shown by the imposition preview's first viewer.</summary>
    Public Function GetViewer1IDocument() As O2S.Components.PDFView4NET.PDFDocument
        Return Viewer1I.Document
    End Function

    ''' <summary>The PDF shown by the imposition preview's second viewer.</summary>
    Public Function GetViewer2IDocument() As O2S.Components.PDFView4NET.PDFDocument
        Return Viewer2I.Document
    End Function

    ''' <summary>The PDF shown by the MULTI preview's first viewer.</summary>
    Public Function GetViewer1MDocument() As O2S.Components.PDFView4NET.PDFDocument
        Return Viewer1M.Document
    End Function

    ''' <summary>The PDF shown by the MULTI preview's second viewer.</summary>
    Public Function GetViewer2MDocument() As O2S.Components.PDFView4NET.PDFDocument
        Return Viewer2M.Document
    End Function

    ''' <summary>
    ''' Gives the window the base colours of the chosen theme. The rest of the theme reaches the
    ''' controls through the default instance, so it is applied once the window exists.
    ''' </summary>
    Private Sub SetColors()
        Select Case My.Settings.KolorInterfejsu
            Case 1
                BackColor = ColorBlack
                ForeColor = ColorWhite
            Case 2, 4
                BackColor = ColorWhite
                ForeColor = ColorBlack
            Case 3
                BackColor = ColorSilver
                ForeColor = ColorBlack
        End Select
    End Sub
End Class
End Namespace
