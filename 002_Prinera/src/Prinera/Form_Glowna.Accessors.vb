Namespace Prinera
Partial Public Class Form_Glowna
    ''' <summary>The PDF shown by the imposition preview's first viewer.</summary>
    Public Function GetPdfDocument() As O2S.Components.PDFView4NET.PDFDocument
        Return Viewer1I.Document
    End Function

    ''' <summary>The PDF shown by the imposition preview's second viewer.</summary>
    Public Function GetSecondaryPdfDocument() As O2S.Components.PDFView4NET.PDFDocument
        Return Viewer2I.Document
    End Function

    ''' <summary>The PDF shown by the MULTI preview's first viewer.</summary>
    Public Function GetPdfDocument1() As O2S.Components.PDFView4NET.PDFDocument
        Return Viewer1M.Document
    End Function

    ''' <summary>The PDF shown by the MULTI preview's second viewer.</summary>
    Public Function GetPdfDocument2() As O2S.Components.PDFView4NET.PDFDocument
        Return Viewer2M.Document
    End Function

    ''' <summary>Applies the program's colour theme to the main window.</summary>
    Private Sub SetColors()
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
    End Sub
End Class
End Namespace
