' A stand-in for the O2S PDFView4NET annotation types the program uses: a rectangle on a page with a colour;
' the highlight is drawn as a translucent rectangle, the barcode annotation as its barcode's bars. They are
' drawn on screen by PDFPageView and into the file by PDFDocument.Save.
Imports PdfSharp.Drawing
Imports O2S.Components.PDFView4NET.Graphics
Imports O2S.Components.PDFView4NET.Graphics.Barcodes

Namespace O2S.Components.PDFView4NET.Annotations

    Public Class PDFAnnotation
        Public Property PDFRectangle As PDFRectangle
        Public Property Color As PDFColor

        ''' <summary>The annotation's rectangle in page points, from the top-left corner.</summary>
        Public ReadOnly Property DisplayRectangle As RectangleF
            Get
                If PDFRectangle Is Nothing Then Return RectangleF.Empty
                Return New RectangleF(Math.Min(PDFRectangle.LLX, PDFRectangle.URX), Math.Min(PDFRectangle.LLY, PDFRectangle.URY), Math.Abs(PDFRectangle.Width), Math.Abs(PDFRectangle.Height))
            End Get
        End Property

        Friend Function Snapshot() As PDFAnnotation
            Return DirectCast(MemberwiseClone(), PDFAnnotation)
        End Function

        Friend Overridable Sub DrawTo(g As System.Drawing.Graphics, r As RectangleF)
            Using p As New Pen(If(Color Is Nothing, System.Drawing.Color.Black, Color.ToColor()))
                g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
            End Using
        End Sub

        Friend Overridable Sub DrawTo(gfx As XGraphics)
            Dim r = DisplayRectangle
            gfx.DrawRectangle(New XPen(If(Color Is Nothing, XColors.Black, Color.ToXColor())), r.X, r.Y, r.Width, r.Height)
        End Sub
    End Class

    Public Class PDFTextMarkupAnnotation
        Inherits PDFAnnotation
    End Class

    Public Class PDFHighlightAnnotation
        Inherits PDFTextMarkupAnnotation

        Public Sub New()
            Color = New PDFRgbColor(System.Drawing.Color.Yellow)
        End Sub

        Friend Overrides Sub DrawTo(g As System.Drawing.Graphics, r As RectangleF)
            Using b As New SolidBrush(System.Drawing.Color.FromArgb(96, Color.ToColor()))
                g.FillRectangle(b, r)
            End Using
            MyBase.DrawTo(g, r)
        End Sub

        Friend Overrides Sub DrawTo(gfx As XGraphics)
            Dim r = DisplayRectangle
            gfx.DrawRectangle(New XSolidBrush(XColor.FromArgb(96, Color.ToXColor())), r.X, r.Y, r.Width, r.Height)
        End Sub
    End Class

    ''' <summary>Shows a barcode filling its rectangle. The barcode is copied when set, so a page keeps the code it was given.</summary>
    Public Class PDFBarcodeAnnotation
        Inherits PDFAnnotation

        Private _barcode As PDFBarcode
        Public Property Barcode As PDFBarcode
            Get
                Return _barcode
            End Get
            Set(value As PDFBarcode)
                _barcode = If(value Is Nothing, Nothing, value.Clone())
            End Set
        End Property

        Friend Overrides Sub DrawTo(g As System.Drawing.Graphics, r As RectangleF)
            If _barcode IsNot Nothing Then _barcode.Draw(New BarcodeCanvas(g), r.X, r.Y, r.Width, r.Height)
        End Sub

        Friend Overrides Sub DrawTo(gfx As XGraphics)
            Dim r = DisplayRectangle
            If _barcode IsNot Nothing Then _barcode.Draw(New BarcodeCanvas(gfx), r.X, r.Y, r.Width, r.Height)
        End Sub
    End Class

    Public Class PDFImageAppearance
        Public Property Image As Image
    End Class

End Namespace

Namespace O2S.Components.PDFView4NET

    Public Class PDFAnnotationsView
        Public Property SelectedAnnotation As Annotations.PDFAnnotation
    End Class

End Namespace
