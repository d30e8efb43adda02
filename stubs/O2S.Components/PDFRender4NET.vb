' A stand-in for the O2S PDFRender4NET page renderer (a renderer is not rebuilt): PDFFile opens a PDF through
' PDFsharp 6.2.4 and gives its page count and sizes; GetPageImage gives a white bitmap of the page's size
' at the asked resolution.
Imports System.IO

Namespace O2S.Components.PDFRender4NET

    Public Class PDFFile
        Implements IDisposable

        Private ReadOnly _sizes As New List(Of SizeF)

        Public Property SerialNumber As String

        Public Shared Function Open(path As String) As PDFFile
            Dim f As New PDFFile()
            Using doc = PdfSharp.Pdf.IO.PdfReader.Open(path, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
                For Each p As PdfSharp.Pdf.PdfPage In doc.Pages
                    Dim w = p.Width.Point, h = p.Height.Point
                    If p.Rotate Mod 180 <> 0 Then f._sizes.Add(New SizeF(CSng(h), CSng(w))) Else f._sizes.Add(New SizeF(CSng(w), CSng(h)))
                Next
            End Using
            Return f
        End Function

        Public ReadOnly Property PageCount As Integer
            Get
                Return _sizes.Count
            End Get
        End Property

        ''' <summary>A white bitmap of the page's size (points) at dpi dots per inch.</summary>
        Public Function GetPageImage(pageIndex As Integer, dpi As Double) As Bitmap
            Dim s = _sizes(pageIndex)
            Dim bmp As New Bitmap(Math.Max(1, CInt(s.Width / 72.0 * dpi)), Math.Max(1, CInt(s.Height / 72.0 * dpi)))
            bmp.SetResolution(CSng(dpi), CSng(dpi))
            Using g = System.Drawing.Graphics.FromImage(bmp)
                g.Clear(Color.White)
            End Using
            Return bmp
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
