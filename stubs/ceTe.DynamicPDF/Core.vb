' A stand-in for ceTe DynamicPDF (the PDF writing and merging library), doing the work through PDFsharp 6.
' Written from what the program calls: documents, pages, their boxes and margins, colours, page elements.
' Units are points (1/72 inch); the origin is the top-left corner of a page and y grows downward.
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.Security

Namespace ceTe.DynamicPDF

    Public Enum LineStyle
        Solid
        Dash
        DashLarge
        DashSmall
        Dots
        None
    End Enum
    Public Enum TextAlign
        Left
        Center
        Right
        Justify
    End Enum
    Public Enum VAlign
        Top
        Center
        Bottom
    End Enum
    Public Enum Align
        Left
        Center
        Right
    End Enum
    Public Enum PdfFormat
        Normal
        Linearized
    End Enum
    Public Enum PdfXVersion
        None
        PDF_X_1a_2001
        PDF_X_3_2002
        PDF_X_3_2003
    End Enum
    Public Enum PdfVersion
        v1_3 = 13
        v1_4 = 14
        v1_5 = 15
        v1_6 = 16
        v1_7 = 17
    End Enum

    ''' <summary>A colour of a page element. Each kind writes itself as the nearest colour PDFsharp can write.</summary>
    Public MustInherit Class Color
        Friend MustOverride Function ToXColor() As XColor
        ''' <summary>The colour's cyan, magenta, yellow and black parts (0..1).</summary>
        Public ReadOnly Property C As Single
            Get
                Return CSng(ToXColor().C)
            End Get
        End Property
        Public ReadOnly Property M As Single
            Get
                Return CSng(ToXColor().M)
            End Get
        End Property
        Public ReadOnly Property Y As Single
            Get
                Return CSng(ToXColor().Y)
            End Get
        End Property
        Public ReadOnly Property K As Single
            Get
                Return CSng(ToXColor().K)
            End Get
        End Property
    End Class

    Public Class RgbColor
        Inherits Color
        Public Property R As Single
        Public Property G As Single
        Public Property B As Single
        Public Sub New(red As Single, green As Single, blue As Single)
            R = red : G = green : B = blue
        End Sub
        Friend Overrides Function ToXColor() As XColor
            Return XColor.FromArgb(ToByte(R), ToByte(G), ToByte(B))
        End Function
        Friend Shared Function ToByte(v As Single) As Integer
            Return CInt(Math.Max(0, Math.Min(1, v)) * 255)
        End Function
        Private Shared Function Named(c As System.Drawing.Color) As RgbColor
            Return New RgbColor(c.R / 255.0F, c.G / 255.0F, c.B / 255.0F)
        End Function
        Public Shared ReadOnly Property White As RgbColor = Named(System.Drawing.Color.White)
        Public Shared ReadOnly Property Black As RgbColor = Named(System.Drawing.Color.Black)
        Public Shared ReadOnly Property DimGray As RgbColor = Named(System.Drawing.Color.DimGray)
        Public Shared ReadOnly Property LightGrey As RgbColor = Named(System.Drawing.Color.LightGray)
        Public Shared ReadOnly Property DarkRed As RgbColor = Named(System.Drawing.Color.DarkRed)
        Public Shared ReadOnly Property Red As RgbColor = Named(System.Drawing.Color.Red)
        Public Shared ReadOnly Property Silver As RgbColor = Named(System.Drawing.Color.Silver)
        Public Shared ReadOnly Property Orange As RgbColor = Named(System.Drawing.Color.Orange)
        Public Shared ReadOnly Property LightGreen As RgbColor = Named(System.Drawing.Color.LightGreen)
        Public Shared ReadOnly Property Gray As RgbColor = Named(System.Drawing.Color.Gray)
        Public Shared ReadOnly Property Gold As RgbColor = Named(System.Drawing.Color.Gold)
        Public Shared ReadOnly Property DeepSkyBlue As RgbColor = Named(System.Drawing.Color.DeepSkyBlue)
        Public Shared ReadOnly Property Teal As RgbColor = Named(System.Drawing.Color.Teal)
        Public Shared ReadOnly Property SteelBlue As RgbColor = Named(System.Drawing.Color.SteelBlue)
        Public Shared ReadOnly Property Sienna As RgbColor = Named(System.Drawing.Color.Sienna)
        Public Shared ReadOnly Property RoyalBlue As RgbColor = Named(System.Drawing.Color.RoyalBlue)
        Public Shared ReadOnly Property Purple As RgbColor = Named(System.Drawing.Color.Purple)
        Public Shared ReadOnly Property Olive As RgbColor = Named(System.Drawing.Color.Olive)
        Public Shared ReadOnly Property Maroon As RgbColor = Named(System.Drawing.Color.Maroon)
        Public Shared ReadOnly Property LightSkyBlue As RgbColor = Named(System.Drawing.Color.LightSkyBlue)
        Public Shared ReadOnly Property Green As RgbColor = Named(System.Drawing.Color.Green)
        Public Shared ReadOnly Property DarkOrange As RgbColor = Named(System.Drawing.Color.DarkOrange)
    End Class

    Public Class CmykColor
        Inherits Color
        Public Shadows Property C As Single
        Public Shadows Property M As Single
        Public Shadows Property Y As Single
        Public Shadows Property K As Single
        Public Sub New(cyan As Single, magenta As Single, yellow As Single, black As Single)
            C = cyan : M = magenta : Y = yellow : K = black
        End Sub
        Friend Overrides Function ToXColor() As XColor
            Return XColor.FromCmyk(Clamp(C), Clamp(M), Clamp(Y), Clamp(K))
        End Function
        Friend Shared Function Clamp(v As Double) As Double
            Return Math.Max(0, Math.Min(1, v))
        End Function
        Public Shared ReadOnly Property White As CmykColor
            Get
                Return New CmykColor(0, 0, 0, 0)
            End Get
        End Property
    End Class

    Public Class Grayscale
        Inherits Color
        Public Property GrayLevel As Single
        Public Sub New(level As Single)
            GrayLevel = level
        End Sub
        Friend Overrides Function ToXColor() As XColor
            Return XColor.FromGrayScale(CmykColor.Clamp(GrayLevel))
        End Function
        Public Shared ReadOnly Property Black As Grayscale = New Grayscale(0)
        Public Shared ReadOnly Property White As Grayscale = New Grayscale(1)
    End Class

    ''' <summary>A named ink with the colour that stands for it where the ink is not available.</summary>
    Public Class SpotColorInk
        Public Property Name As String
        Public Property AlternateColor As Color
        Public Sub New(name As String, alternateColor As Color)
            Me.Name = name : Me.AlternateColor = alternateColor
        End Sub
    End Class

    ''' <summary>A tint (0..1) of a spot ink. PDFsharp writes no Separation colour space: it is written as the tinted alternate colour.</summary>
    Public Class SpotColor
        Inherits Color
        Public Property Tint As Single
        Public Property Ink As SpotColorInk
        Public Sub New(tint As Single, ink As SpotColorInk)
            Me.Tint = tint : Me.Ink = ink
        End Sub
        Public ReadOnly Property Name As String
            Get
                Return If(Ink Is Nothing, "", Ink.Name)
            End Get
        End Property
        Friend Overrides Function ToXColor() As XColor
            Dim t As Double = CmykColor.Clamp(Tint)
            Dim alt As Color = If(Ink Is Nothing, Nothing, Ink.AlternateColor)
            If TypeOf alt Is CmykColor Then
                Dim c As CmykColor = DirectCast(alt, CmykColor)
                Return XColor.FromCmyk(CmykColor.Clamp(c.C * t), CmykColor.Clamp(c.M * t), CmykColor.Clamp(c.Y * t), CmykColor.Clamp(c.K * t))
            End If
            Dim x As XColor = If(alt Is Nothing, XColor.FromCmyk(0, 0, 0, 1), alt.ToXColor())
            Return XColor.FromArgb(CInt(255 - (255 - x.R) * t), CInt(255 - (255 - x.G) * t), CInt(255 - (255 - x.B) * t))
        End Function
    End Class

    ''' <summary>A standard font named by the program (Helvetica).</summary>
    Public Class Font
        Public ReadOnly Property Name As String
        Friend ReadOnly FamilyName As String
        Friend ReadOnly Bold As Boolean
        Protected Sub New(name As String, family As String, bold As Boolean)
            Me.Name = name : FamilyName = family : Me.Bold = bold
        End Sub
        Public Shared ReadOnly Property Helvetica As Font = New Font("Helvetica", "DejaVu Sans", False)
        Public Shared ReadOnly Property HelveticaBold As Font = New Font("Helvetica-Bold", "DejaVu Sans", True)
        ''' <summary>The width, in points, of text set in this font at the given size.</summary>
        Public Function GetTextWidth(text As String, fontSize As Single) As Single
            If String.IsNullOrEmpty(text) Then Return 0
            Return CSng(XGraphics.CreateMeasureContext(New XSize(1000, 1000), XGraphicsUnit.Point, XPageDirection.Downwards).MeasureString(text, ToXFont(fontSize)).Width)
        End Function
        Public Sub Dispose()
        End Sub
        Friend Function ToXFont(size As Double) As XFont
            FontFiles.Install()
            Return New XFont(FamilyName, Math.Max(size, 0.1), If(Bold, XFontStyleEx.Bold, XFontStyleEx.Regular))
        End Function
    End Class

    ''' <summary>Looks fonts up for PDFsharp: a named font file when it is there, DejaVu otherwise.</summary>
    Friend Class FontFiles
        Implements IFontResolver
        Friend Const DejaVuFolder As String = "/usr/share/fonts/truetype/dejavu"
        Private Shared ReadOnly Lock As New Object
        Private Shared _installed As Boolean
        Friend Shared Sub Install()
            SyncLock Lock
                If _installed Then Return
                If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New FontFiles()
                _installed = True
            End SyncLock
        End Sub
        ''' <summary>Family names that start with "file:" name a font file.</summary>
        Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            If familyName.StartsWith("file:") Then Return New FontResolverInfo(familyName)
            Dim f As String = familyName.ToLowerInvariant()
            isBold = isBold OrElse f.Contains("bold")
            Dim face As String = "DejaVuSans"
            If f.Contains("mono") OrElse f.Contains("courier") Then
                face = "DejaVuSansMono"
            ElseIf f.Contains("serif") AndAlso Not f.Contains("sans") OrElse f.Contains("times") Then
                face = "DejaVuSerif"
            ElseIf f.Contains("narrow") OrElse f.Contains("condensed") Then
                face = "DejaVuSansCondensed"
            End If
            If isBold AndAlso isItalic Then
                face &= If(face = "DejaVuSerif", "-BoldItalic", "-BoldOblique")
            ElseIf isBold Then
                face &= "-Bold"
            ElseIf isItalic Then
                face &= If(face = "DejaVuSerif", "-Italic", "-Oblique")
            End If
            If Not File.Exists(Path.Combine(DejaVuFolder, face & ".ttf")) Then face = "DejaVuSans"
            Return New FontResolverInfo(face)
        End Function
        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            If faceName.StartsWith("file:") Then Return File.ReadAllBytes(faceName.Substring(5))
            Return File.ReadAllBytes(Path.Combine(DejaVuFolder, faceName & ".ttf"))
        End Function
    End Class

    ''' <summary>A rectangle on a page: Left, Top, Right, Bottom in points from the top-left corner of the page.</summary>
    Public Class Dimensions
        Public Property Left As Single
        Public Property Top As Single
        Public Property Right As Single
        Public Property Bottom As Single
        Public Sub New()
        End Sub
        Public Sub New(width As Single, height As Single)
            Right = width : Bottom = height
        End Sub
        Public Sub New(left As Single, top As Single, right As Single, bottom As Single)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
        Public Property Width As Single
            Get
                Return Right - Left
            End Get
            Set(value As Single)
                Right = Left + value
            End Set
        End Property
        Public Property Height As Single
            Get
                Return Bottom - Top
            End Get
            Set(value As Single)
                Bottom = Top + value
            End Set
        End Property
        Friend Function Copy() As Dimensions
            Return If(Me Is Nothing, Nothing, New Dimensions(Left, Top, Right, Bottom))
        End Function
        Friend Function SameAs(o As Dimensions) As Boolean
            Return o IsNot Nothing AndAlso Left = o.Left AndAlso Top = o.Top AndAlso Right = o.Right AndAlso Bottom = o.Bottom
        End Function
    End Class

    ''' <summary>The size of an area and its margins: Edge is the whole area, Body the part inside the margins.</summary>
    Public Class AreaDimensions
        Public Property Edge As Dimensions
        Public Property TopMargin As Single
        Public Property BottomMargin As Single
        Public Property LeftMargin As Single
        Public Property RightMargin As Single
        Public Sub New(width As Single, height As Single, margin As Single)
            Edge = New Dimensions(width, height)
            SetMargins(margin)
        End Sub
        Public Sub New(edge As Dimensions, body As Dimensions)
            Me.Edge = If(edge, New Dimensions()).Copy()
            If body IsNot Nothing Then
                TopMargin = body.Top - Me.Edge.Top : LeftMargin = body.Left - Me.Edge.Left
                BottomMargin = Me.Edge.Bottom - body.Bottom : RightMargin = Me.Edge.Right - body.Right
            End If
        End Sub
        Public Property Width As Single
            Get
                Return Edge.Width
            End Get
            Set(value As Single)
                Edge.Width = value
            End Set
        End Property
        Public Property Height As Single
            Get
                Return Edge.Height
            End Get
            Set(value As Single)
                Edge.Height = value
            End Set
        End Property
        Public ReadOnly Property Body As Dimensions
            Get
                Return New Dimensions(Edge.Left + LeftMargin, Edge.Top + TopMargin, Edge.Right - RightMargin, Edge.Bottom - BottomMargin)
            End Get
        End Property
        Public Sub SetMargins(margin As Single)
            SetMargins(margin, margin, margin, margin)
        End Sub
        Public Sub SetMargins(top As Single, right As Single, bottom As Single, left As Single)
            TopMargin = top : RightMargin = right : BottomMargin = bottom : LeftMargin = left
        End Sub
    End Class

    ''' <summary>A page's size, margins and boxes. Boxes that are not given are the page edge.</summary>
    Public Class PageDimensions
        Inherits AreaDimensions
        Private _crop, _bleed, _trim, _art As Dimensions
        Public Sub New(width As Single, height As Single)
            MyBase.New(width, height, 0)
        End Sub
        Public Sub New(width As Single, height As Single, margin As Single)
            MyBase.New(width, height, margin)
        End Sub
        Public Sub New(edge As Dimensions, body As Dimensions)
            MyBase.New(edge, body)
        End Sub
        Public Property MediaBox As Dimensions
            Get
                Return Edge
            End Get
            Set(value As Dimensions)
                Edge = value
            End Set
        End Property
        Public Property CropBox As Dimensions
            Get
                If _crop Is Nothing Then _crop = Edge.Copy()
                Return _crop
            End Get
            Set(value As Dimensions)
                _crop = value
            End Set
        End Property
        Public Property BleedBox As Dimensions
            Get
                If _bleed Is Nothing Then _bleed = CropBox.Copy()
                Return _bleed
            End Get
            Set(value As Dimensions)
                _bleed = value
            End Set
        End Property
        Public Property TrimBox As Dimensions
            Get
                If _trim Is Nothing Then _trim = CropBox.Copy()
                Return _trim
            End Get
            Set(value As Dimensions)
                _trim = value
            End Set
        End Property
        Public Property ArtBox As Dimensions
            Get
                If _art Is Nothing Then _art = CropBox.Copy()
                Return _art
            End Get
            Set(value As Dimensions)
                _art = value
            End Set
        End Property
        Friend Function BoxIfSet(which As Integer) As Dimensions
            Select Case which
                Case 1 : Return _crop
                Case 2 : Return _bleed
                Case 3 : Return _trim
                Case Else : Return _art
            End Select
        End Function
    End Class

    ''' <summary>Page dimensions that carry all five boxes.</summary>
    Public Class ExtendedPageDimensions
        Inherits PageDimensions
        Public Sub New(edge As Dimensions, body As Dimensions)
            MyBase.New(edge, body)
        End Sub
        Public Sub New(mediaBox As Dimensions, cropBox As Dimensions, bleedBox As Dimensions, trimBox As Dimensions)
            MyBase.New(mediaBox, Nothing)
            Me.CropBox = cropBox.Copy() : Me.BleedBox = bleedBox.Copy() : Me.TrimBox = trimBox.Copy()
        End Sub
        Public Sub New(mediaBox As Dimensions, cropBox As Dimensions, bleedBox As Dimensions, trimBox As Dimensions, artBox As Dimensions)
            Me.New(mediaBox, cropBox, bleedBox, trimBox)
            Me.ArtBox = artBox.Copy()
        End Sub
    End Class

    ''' <summary>The dimensions read from a page of a PDF file.</summary>
    Public Class AutoPageDimensions
        Inherits PageDimensions
        Friend Sub New(mediaBox As Dimensions)
            MyBase.New(mediaBox, Nothing)
        End Sub
    End Class

    ''' <summary>Something drawn on a page.</summary>
    Public MustInherit Class PageElement
        Friend MustOverride Sub Draw(ctx As DrawContext)
    End Class

    ''' <summary>What an element draws with: the graphics of the page being written.</summary>
    Friend Class DrawContext
        Friend Gfx As XGraphics
        Friend Target As PdfSharp.Pdf.PdfDocument
        Friend Forms As Dictionary(Of Object, XPdfForm)
        Friend Function PenFor(color As Color, width As Single, style As LineStyle) As XPen
            If color Is Nothing OrElse style = LineStyle.None OrElse width <= 0 Then Return Nothing
            Dim p As New XPen(color.ToXColor(), width)
            Select Case style
                Case LineStyle.Dash : p.DashPattern = {3.0, 3.0}
                Case LineStyle.DashLarge : p.DashPattern = {6.0, 4.0}
                Case LineStyle.DashSmall : p.DashPattern = {1.5, 1.5}
                Case LineStyle.Dots : p.DashPattern = {0.5, 1.5}
            End Select
            Return p
        End Function
        Friend Shared Function BrushFor(color As Color) As XBrush
            Return If(color Is Nothing, Nothing, New XSolidBrush(color.ToXColor()))
        End Function
        ''' <summary>Runs draw with the graphics turned by angle degrees (clockwise) about (x, y).</summary>
        Friend Sub Turned(x As Double, y As Double, angle As Single, draw As Action)
            Dim state = Gfx.Save()
            Try
                If angle <> 0 Then Gfx.RotateAtTransform(angle, New XPoint(x, y))
                draw()
            Finally
                Gfx.Restore(state)
            End Try
        End Sub
    End Class

    ''' <summary>Packing options for writing a document.</summary>
    Public Class DocumentOptimization
        Public Property Enabled As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(enabled As Boolean)
            Me.Enabled = enabled
        End Sub
    End Class

    ''' <summary>Where a document may keep temporary data while it is written (PDFsharp works in memory).</summary>
    Public Class DiskBufferingOptions
        Public Property Enabled As Boolean
        Public Property Location As String
    End Class
End Namespace
