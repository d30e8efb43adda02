' A stand-in for ceTe DynamicPDF (the PDF writing and merging library), doing the work through PDFsharp 6.
' Page elements: text, lines, rectangles, circles, paths, groups, images, simple tables.
Imports PdfSharp.Drawing

Namespace ceTe.DynamicPDF.PageElements

    ''' <summary>Elements drawn together, in the order they were added.</summary>
    Public Class Group
        Inherits PageElement
        Implements IEnumerable(Of PageElement)
        Private ReadOnly _items As New List(Of PageElement)
        Public Sub Add(element As PageElement)
            If element IsNot Nothing Then _items.Add(element)
        End Sub
        Public Sub Insert(index As Integer, element As PageElement)
            _items.Insert(index, element)
        End Sub
        Public Sub Remove(element As PageElement)
            _items.Remove(element)
        End Sub
        Public Sub Clear()
            _items.Clear()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As PageElement
            Get
                Return _items(index)
            End Get
        End Property
        Friend Overrides Sub Draw(ctx As DrawContext)
            For Each e In _items
                e.Draw(ctx)
            Next
        End Sub
        Public Function GetEnumerator() As IEnumerator(Of PageElement) Implements IEnumerable(Of PageElement).GetEnumerator
            Return _items.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    ''' <summary>An element with a position and size that can be turned by Angle degrees (clockwise) about (X, Y).</summary>
    Public MustInherit Class RotatingPageElement
        Inherits PageElement
        Public Property X As Single
        Public Property Y As Single
        Public Property Angle As Single
        Public Overridable Property Width As Single
        Public Overridable Property Height As Single
    End Class

    ''' <summary>A container whose elements are placed relative to its top-left corner.</summary>
    Public Class ContentArea
        Inherits RotatingPageElement
        Public ReadOnly Property Elements As New Group()
        Public Sub New(x As Single, y As Single, width As Single, height As Single)
            Me.X = x : Me.Y = y : Me.Width = width : Me.Height = height
        End Sub
        Public Sub Add(element As PageElement)
            Elements.Add(element)
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return Elements.Count
            End Get
        End Property
        Friend Overrides Sub Draw(ctx As DrawContext)
            ctx.Turned(X, Y, Angle, Sub()
                                        ctx.Gfx.TranslateTransform(X, Y)
                                        Elements.Draw(ctx)
                                    End Sub)
        End Sub
    End Class

    ''' <summary>Text in a box: one line per line break, aligned in the box; not wrapped.</summary>
    Public Class Label
        Inherits RotatingPageElement
        Public Property Text As String
        Public Property Font As Font
        Public Property FontSize As Single
        Public Property Align As TextAlign
        Public Property VAlign As VAlign = VAlign.Top
        Public Property TextColor As Color
        Public Property TextOutlineColor As Color
        Public Property TextOutlineWidth As Single
        Public Property Underline As Boolean
        Public Sub New(text As String, x As Single, y As Single, width As Single, height As Single, font As Font, fontSize As Single, align As TextAlign, textColor As Color)
            Me.Text = text : Me.X = x : Me.Y = y : Me.Width = width : Me.Height = height
            Me.Font = font : Me.FontSize = fontSize : Me.Align = align : Me.TextColor = textColor
        End Sub
        Public Sub New(text As String, x As Single, y As Single, width As Single, height As Single, font As Font, fontSize As Single, textColor As Color)
            Me.New(text, x, y, width, height, font, fontSize, TextAlign.Left, textColor)
        End Sub
        Public Sub New(text As String, x As Single, y As Single, width As Single, height As Single, font As Font, fontSize As Single, align As TextAlign)
            Me.New(text, x, y, width, height, font, fontSize, align, Grayscale.Black)
        End Sub
        Public Sub New(text As String, x As Single, y As Single, width As Single, height As Single, font As Font, fontSize As Single)
            Me.New(text, x, y, width, height, font, fontSize, TextAlign.Left, Grayscale.Black)
        End Sub
        Public Sub New(text As String, x As Single, y As Single, width As Single, height As Single)
            Me.New(text, x, y, width, height, Font.Helvetica, 12, TextAlign.Left, Grayscale.Black)
        End Sub
        Friend Overrides Sub Draw(ctx As DrawContext)
            If String.IsNullOrEmpty(Text) OrElse FontSize <= 0 Then Return
            ctx.Turned(X, Y, Angle, Sub() TextLayout.DrawText(ctx, Text, If(Font, Font.Helvetica), FontSize, Align, VAlign, TextColor, TextOutlineColor, TextOutlineWidth, X, Y, Width, Height, False))
        End Sub
    End Class

    ''' <summary>Text in a box, wrapped at the box width.</summary>
    Public Class TextArea
        Inherits Label
        Public Sub New(text As String, x As Single, y As Single, width As Single, height As Single, font As Font, fontSize As Single, align As TextAlign, textColor As Color)
            MyBase.New(text, x, y, width, height, font, fontSize, align, textColor)
        End Sub
        Public Sub New(text As String, x As Single, y As Single, width As Single, height As Single, font As Font, fontSize As Single)
            MyBase.New(text, x, y, width, height, font, fontSize)
        End Sub
        Friend Overrides Sub Draw(ctx As DrawContext)
            If String.IsNullOrEmpty(Text) OrElse FontSize <= 0 Then Return
            ctx.Turned(X, Y, Angle, Sub() TextLayout.DrawText(ctx, Text, If(Font, Font.Helvetica), FontSize, Align, VAlign, TextColor, TextOutlineColor, TextOutlineWidth, X, Y, Width, Height, True))
        End Sub
    End Class

    Friend Module TextLayout
        Friend Sub DrawText(ctx As DrawContext, text As String, font As Font, size As Single, align As TextAlign, valign As VAlign, color As Color, outline As Color, outlineWidth As Single, x As Single, y As Single, w As Single, h As Single, wrap As Boolean)
            Dim gfx As XGraphics = ctx.Gfx
            Dim xf As XFont = font.ToXFont(size)
            Dim lineH As Double = xf.GetHeight()
            Dim lines As New List(Of String)
            For Each raw In text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10))
                If wrap Then lines.AddRange(Wrapped(gfx, raw, xf, w)) Else lines.Add(raw)
            Next
            Dim total As Double = lineH * lines.Count
            Dim top As Double = y
            If valign = VAlign.Center Then top = y + (h - total) / 2
            If valign = VAlign.Bottom Then top = y + h - total
            Dim fmt As New XStringFormat With {.LineAlignment = XLineAlignment.Near}
            fmt.Alignment = If(align = TextAlign.Center, XStringAlignment.Center, If(align = TextAlign.Right, XStringAlignment.Far, XStringAlignment.Near))
            Dim brush As XBrush = DrawContext.BrushFor(If(color, Grayscale.Black))
            For i = 0 To lines.Count - 1
                Dim r As New XRect(x, top + i * lineH, Math.Max(w, 0), lineH)
                If outline IsNot Nothing AndAlso outlineWidth > 0 Then
                    Dim gp As New XGraphicsPath()
                    gp.AddString(lines(i), xf.FontFamily, xf.Style, xf.Size, r, fmt)
                    gfx.DrawPath(New XPen(outline.ToXColor(), outlineWidth), brush, gp)
                Else
                    gfx.DrawString(lines(i), xf, brush, r, fmt)
                End If
            Next
        End Sub
        Private Function Wrapped(gfx As XGraphics, line As String, xf As XFont, w As Double) As IEnumerable(Of String)
            Dim result As New List(Of String)
            Dim cur As String = ""
            For Each word In line.Split(" "c)
                Dim tryLine As String = If(cur = "", word, cur & " " & word)
                If cur <> "" AndAlso gfx.MeasureString(tryLine, xf).Width > w Then
                    result.Add(cur) : cur = word
                Else
                    cur = tryLine
                End If
            Next
            result.Add(cur)
            Return result
        End Function
    End Module

    ''' <summary>A straight line from (X1, Y1) to (X2, Y2).</summary>
    Public Class Line
        Inherits PageElement
        Public Property X1 As Single
        Public Property Y1 As Single
        Public Property X2 As Single
        Public Property Y2 As Single
        Public Property Width As Single
        Public Property Color As Color
        Public Property Style As LineStyle
        Public Property Cap As Integer
        Public Sub New(x1 As Single, y1 As Single, x2 As Single, y2 As Single, width As Single, color As Color, style As LineStyle)
            Me.X1 = x1 : Me.Y1 = y1 : Me.X2 = x2 : Me.Y2 = y2 : Me.Width = width : Me.Color = color : Me.Style = style
        End Sub
        Public Sub New(x1 As Single, y1 As Single, x2 As Single, y2 As Single, width As Single, color As Color)
            Me.New(x1, y1, x2, y2, width, color, LineStyle.Solid)
        End Sub
        Public Sub New(x1 As Single, y1 As Single, x2 As Single, y2 As Single)
            Me.New(x1, y1, x2, y2, 1, Grayscale.Black, LineStyle.Solid)
        End Sub
        Friend Overrides Sub Draw(ctx As DrawContext)
            Dim pen As XPen = ctx.PenFor(Color, Width, Style)
            If pen IsNot Nothing Then ctx.Gfx.DrawLine(pen, X1, Y1, X2, Y2)
        End Sub
    End Class

    ''' <summary>A rectangle with an optional border and fill.</summary>
    Public Class Rectangle
        Inherits RotatingPageElement
        Public Property BorderColor As Color
        Public Property FillColor As Color
        Public Property BorderWidth As Single = 1
        Public Property BorderStyle As LineStyle = LineStyle.Solid
        Public Property CornerRadius As Single
        Public Sub New(x As Single, y As Single, width As Single, height As Single)
            Me.X = x : Me.Y = y : Me.Width = width : Me.Height = height
            BorderColor = Grayscale.Black
        End Sub
        Public Sub New(x As Single, y As Single, width As Single, height As Single, borderColor As Color, fillColor As Color, borderWidth As Single, borderStyle As LineStyle)
            Me.New(x, y, width, height)
            Me.BorderColor = borderColor : Me.FillColor = fillColor : Me.BorderWidth = borderWidth : Me.BorderStyle = borderStyle
        End Sub
        Public Sub New(x As Single, y As Single, width As Single, height As Single, borderColor As Color, fillColor As Color, borderWidth As Single)
            Me.New(x, y, width, height, borderColor, fillColor, borderWidth, LineStyle.Solid)
        End Sub
        Public Sub New(x As Single, y As Single, width As Single, height As Single, borderColor As Color, fillColor As Color)
            Me.New(x, y, width, height, borderColor, fillColor, 1, LineStyle.Solid)
        End Sub
        Public Sub New(x As Single, y As Single, width As Single, height As Single, borderColor As Color, borderWidth As Single, borderStyle As LineStyle)
            Me.New(x, y, width, height, borderColor, Nothing, borderWidth, borderStyle)
        End Sub
        Public Sub New(x As Single, y As Single, width As Single, height As Single, borderColor As Color, borderWidth As Single)
            Me.New(x, y, width, height, borderColor, Nothing, borderWidth, LineStyle.Solid)
        End Sub
        ''' <summary>A filled rectangle: the border width comes first, then the fill colour (a width of 0 draws no border).</summary>
        Public Sub New(x As Single, y As Single, width As Single, height As Single, borderWidth As Single, fillColor As Color)
            Me.New(x, y, width, height, fillColor, fillColor, borderWidth, LineStyle.Solid)
        End Sub
        Friend Overrides Sub Draw(ctx As DrawContext)
            ctx.Turned(X, Y, Angle, Sub()
                                        Dim pen As XPen = ctx.PenFor(BorderColor, BorderWidth, BorderStyle)
                                        Dim brush As XBrush = DrawContext.BrushFor(FillColor)
                                        If pen Is Nothing AndAlso brush Is Nothing Then Return
                                        Dim r As New XRect(Math.Min(X, X + Width), Math.Min(Y, Y + Height), Math.Abs(Width), Math.Abs(Height))
                                        If CornerRadius > 0 Then
                                            ctx.Gfx.DrawRoundedRectangle(pen, brush, r, New XSize(CornerRadius * 2, CornerRadius * 2))
                                        Else
                                            ctx.Gfx.DrawRectangle(pen, brush, r)
                                        End If
                                    End Sub)
        End Sub
    End Class

    ''' <summary>A circle about (X, Y).</summary>
    Public Class Circle
        Inherits PageElement
        Public Property X As Single
        Public Property Y As Single
        Public Property RadiusX As Single
        Public Property RadiusY As Single
        Public Property BorderColor As Color
        Public Property FillColor As Color
        Public Property BorderWidth As Single = 1
        Public Property BorderStyle As LineStyle = LineStyle.Solid
        Public Sub New(x As Single, y As Single, radius As Single, borderColor As Color, fillColor As Color, borderWidth As Single, borderStyle As LineStyle)
            Me.X = x : Me.Y = y : RadiusX = radius : RadiusY = radius
            Me.BorderColor = borderColor : Me.FillColor = fillColor : Me.BorderWidth = borderWidth : Me.BorderStyle = borderStyle
        End Sub
        Public Sub New(x As Single, y As Single, radius As Single, borderColor As Color, fillColor As Color, borderWidth As Single)
            Me.New(x, y, radius, borderColor, fillColor, borderWidth, LineStyle.Solid)
        End Sub
        Public Sub New(x As Single, y As Single, radius As Single, borderColor As Color)
            Me.New(x, y, radius, borderColor, Nothing, 1, LineStyle.Solid)
        End Sub
        Public Property Radius As Single
            Get
                Return RadiusX
            End Get
            Set(value As Single)
                RadiusX = value : RadiusY = value
            End Set
        End Property
        Friend Overrides Sub Draw(ctx As DrawContext)
            Dim pen As XPen = ctx.PenFor(BorderColor, BorderWidth, BorderStyle)
            Dim brush As XBrush = DrawContext.BrushFor(FillColor)
            If pen Is Nothing AndAlso brush Is Nothing Then Return
            ctx.Gfx.DrawEllipse(pen, brush, X - RadiusX, Y - RadiusY, RadiusX * 2, RadiusY * 2)
        End Sub
    End Class

    ''' <summary>A part of a path: a straight line to (X, Y).</summary>
    Public MustInherit Class SubPath
        Friend MustOverride Sub AddTo(path As XGraphicsPath, ByRef current As XPoint)
    End Class

    Public Class LineSubPath
        Inherits SubPath
        Public Property X As Single
        Public Property Y As Single
        Public Sub New(x As Single, y As Single)
            Me.X = x : Me.Y = y
        End Sub
        Friend Overrides Sub AddTo(path As XGraphicsPath, ByRef current As XPoint)
            Dim p As New XPoint(X, Y)
            path.AddLine(current, p)
            current = p
        End Sub
    End Class

    Public Class SubPathList
        Inherits System.Collections.ObjectModel.Collection(Of SubPath)
    End Class

    ''' <summary>A path starting at (X, Y) and going through its sub-paths; closed and filled when asked.</summary>
    Public Class Path
        Inherits PageElement
        Public Property X As Single
        Public Property Y As Single
        Public Property LineColor As Color
        Public Property FillColor As Color
        Public Property LineWidth As Single = 1
        Public Property LineStyle As LineStyle = LineStyle.Solid
        Public Property ClosePath As Boolean
        Public ReadOnly Property SubPaths As New SubPathList()
        Public Sub New(x As Single, y As Single)
            Me.New(x, y, Grayscale.Black, Nothing, 1, LineStyle.Solid, False)
        End Sub
        Public Sub New(x As Single, y As Single, lineColor As Color, fillColor As Color, lineWidth As Single, lineStyle As LineStyle, closePath As Boolean)
            Me.X = x : Me.Y = y : Me.LineColor = lineColor : Me.FillColor = fillColor
            Me.LineWidth = lineWidth : Me.LineStyle = lineStyle : Me.ClosePath = closePath
        End Sub
        Public Sub New(x As Single, y As Single, lineColor As Color, lineWidth As Single, lineStyle As LineStyle, closePath As Boolean)
            Me.New(x, y, lineColor, Nothing, lineWidth, lineStyle, closePath)
        End Sub
        Public Sub New(x As Single, y As Single, lineColor As Color, lineWidth As Single, lineStyle As LineStyle)
            Me.New(x, y, lineColor, Nothing, lineWidth, lineStyle, False)
        End Sub
        Friend Overrides Sub Draw(ctx As DrawContext)
            Dim gp As New XGraphicsPath()
            Dim cur As New XPoint(X, Y)
            gp.StartFigure()
            For Each s In SubPaths
                s.AddTo(gp, cur)
            Next
            If ClosePath Then gp.CloseFigure()
            Dim pen As XPen = ctx.PenFor(LineColor, LineWidth, LineStyle)
            Dim brush As XBrush = If(ClosePath, DrawContext.BrushFor(FillColor), Nothing)
            If SubPaths.Count = 0 OrElse (pen Is Nothing AndAlso brush Is Nothing) Then Return
            ctx.Gfx.DrawPath(pen, brush, gp)
        End Sub
    End Class

    ''' <summary>A bitmap placed with its top-left corner at (X, Y), at 72 dpi unless sized or scaled.</summary>
    Public Class Image
        Inherits RotatingPageElement
        Public ReadOnly Property ImageData As Imaging.ImageData
        Private _w, _h As Single?
        Public Sub New(data As Imaging.ImageData, x As Single, y As Single)
            ImageData = data : Me.X = x : Me.Y = y
        End Sub
        Public Sub New(filePath As String, x As Single, y As Single)
            Me.New(Imaging.ImageData.GetImage(filePath), x, y)
        End Sub
        Public Sub New(filePath As String, x As Single, y As Single, scale As Single)
            Me.New(filePath, x, y)
            SetScale(scale)
        End Sub
        Public Property ScaleX As Single
            Get
                Return Width / Math.Max(ImageData.Width, 1)
            End Get
            Set(value As Single)
                _w = ImageData.Width * value
            End Set
        End Property
        Public Property ScaleY As Single
            Get
                Return Height / Math.Max(ImageData.Height, 1)
            End Get
            Set(value As Single)
                _h = ImageData.Height * value
            End Set
        End Property
        Public Sub SetScale(scale As Single)
            _w = ImageData.Width * scale : _h = ImageData.Height * scale
        End Sub
        Public Overrides Property Width As Single
            Get
                Return If(_w, CSng(ImageData.Width))
            End Get
            Set(value As Single)
                _w = value
            End Set
        End Property
        Public Overrides Property Height As Single
            Get
                Return If(_h, CSng(ImageData.Height))
            End Get
            Set(value As Single)
                _h = value
            End Set
        End Property
        Friend Overrides Sub Draw(ctx As DrawContext)
            ctx.Turned(X, Y, Angle, Sub() ImageData.DrawAt(ctx, X, Y, Width, Height))
        End Sub
    End Class

    ''' <summary>One side of a border; what it leaves unset comes from the whole border.</summary>
    Public Class BorderSide
        Public Property Width As Single?
        Public Property Color As Color
        Public Property LineStyle As LineStyle?
    End Class

    ''' <summary>The border of a table or cell: Width, Color and LineStyle for all sides, each side able to differ.</summary>
    Public Class CellBorder
        Public Property Width As Single
        Public Property LineStyle As LineStyle = LineStyle.Solid
        Public Property Color As Color = Grayscale.Black
        Public ReadOnly Property Top As New BorderSide()
        Public ReadOnly Property Bottom As New BorderSide()
        Public ReadOnly Property Left As New BorderSide()
        Public ReadOnly Property Right As New BorderSide()
        Friend Sub Draw(ctx As DrawContext, x As Single, y As Single, w As Single, h As Single)
            DrawSide(ctx, Top, x, y, x + w, y)
            DrawSide(ctx, Bottom, x, y + h, x + w, y + h)
            DrawSide(ctx, Left, x, y, x, y + h)
            DrawSide(ctx, Right, x + w, y, x + w, y + h)
        End Sub
        Private Sub DrawSide(ctx As DrawContext, s As BorderSide, x1 As Single, y1 As Single, x2 As Single, y2 As Single)
            Dim pen As XPen = ctx.PenFor(If(s.Color, Color), If(s.Width, Width), If(s.LineStyle, LineStyle))
            If pen IsNot Nothing Then ctx.Gfx.DrawLine(pen, x1, y1, x2, y2)
        End Sub
        Friend ReadOnly Property IsSet As Boolean
            Get
                Return Width > 0 OrElse {Top, Bottom, Left, Right}.Any(Function(s) s.Width.HasValue)
            End Get
        End Property
    End Class

    ''' <summary>The space inside a cell: Value for all sides; a number may be given in its place.</summary>
    Public Class CellPadding
        Public Property Value As Single
        Public Shared Widening Operator CType(value As Single) As CellPadding
            Return New CellPadding With {.Value = value}
        End Operator
    End Class

    ''' <summary>The look of the cells of a row.</summary>
    Public Class CellDefault
        Public Property Align As TextAlign = TextAlign.Left
        Public Property VAlign As VAlign = VAlign.Top
        Public Property Padding As New CellPadding()
        Public Property BackgroundColor As Color
        Public Property TextColor As Color
        Public ReadOnly Property Border As New CellBorder()
    End Class

    Public Class Column2
        Public Property Width As Single
    End Class
    Public Class Column2List
        Inherits System.Collections.ObjectModel.Collection(Of Column2)
        Public Overloads Function Add(width As Single) As Column2
            Dim c As New Column2 With {.Width = width}
            MyBase.Add(c)
            Return c
        End Function
    End Class

    ''' <summary>A cell holds text or a nested table.</summary>
    Public Class Cell2
        Public Property Text As String
        Public Property Table As Table2
        Public Property Font As Font
        Public Property FontSize As Single
        Public Property TextColor As Color
        Public Property BackgroundColor As Color
        Public Property ColumnSpan As Integer = 1
    End Class
    Public Class Cell2List
        Inherits System.Collections.ObjectModel.Collection(Of Cell2)
        Public Overloads Function Add(text As String) As Cell2
            Dim c As New Cell2 With {.Text = text}
            MyBase.Add(c)
            Return c
        End Function
        Public Overloads Function Add(text As String, font As Font, fontSize As Single) As Cell2
            Return Add(text, font, fontSize, Nothing, Nothing, 1)
        End Function
        Public Overloads Function Add(text As String, font As Font, fontSize As Single, textColor As Color) As Cell2
            Return Add(text, font, fontSize, textColor, Nothing, 1)
        End Function
        Public Overloads Function Add(text As String, font As Font, fontSize As Single, textColor As Color, backgroundColor As Color) As Cell2
            Return Add(text, font, fontSize, textColor, backgroundColor, 1)
        End Function
        Public Overloads Function Add(text As String, font As Font, fontSize As Single, textColor As Color, backgroundColor As Color, columnSpan As Integer) As Cell2
            Dim c As New Cell2 With {.Text = text, .Font = font, .FontSize = fontSize, .TextColor = textColor, .BackgroundColor = backgroundColor, .ColumnSpan = Math.Max(columnSpan, 1)}
            MyBase.Add(c)
            Return c
        End Function
        Public Overloads Function Add(table As Table2) As Cell2
            Dim c As New Cell2 With {.Table = table}
            MyBase.Add(c)
            Return c
        End Function
    End Class

    Public Class Row2
        Public Property Height As Single
        Public Property Font As Font
        Public Property FontSize As Single = 12
        Public Property TextColor As Color
        Public Property BackgroundColor As Color
        Public ReadOnly Property CellDefault As New CellDefault()
        Public ReadOnly Property Cells As New Cell2List()
    End Class
    Public Class Row2List
        Inherits System.Collections.ObjectModel.Collection(Of Row2)
        Public Overloads Function Add() As Row2
            Return Add(0, Nothing, 12, Nothing, Nothing)
        End Function
        Public Overloads Function Add(height As Single) As Row2
            Return Add(height, Nothing, 12, Nothing, Nothing)
        End Function
        Public Overloads Function Add(height As Single, font As Font, fontSize As Single) As Row2
            Return Add(height, font, fontSize, Nothing, Nothing)
        End Function
        Public Overloads Function Add(height As Single, font As Font, fontSize As Single, textColor As Color) As Row2
            Return Add(height, font, fontSize, textColor, Nothing)
        End Function
        Public Overloads Function Add(height As Single, font As Font, fontSize As Single, textColor As Color, backgroundColor As Color) As Row2
            Dim r As New Row2 With {.Height = height, .Font = font, .FontSize = If(fontSize > 0, fontSize, 12), .TextColor = textColor, .BackgroundColor = backgroundColor}
            MyBase.Add(r)
            Return r
        End Function
    End Class

    ''' <summary>A table of rows and columns; rows without a height share what is left of the table height.</summary>
    Public Class Table2
        Inherits RotatingPageElement
        Public ReadOnly Property Columns As New Column2List()
        Public ReadOnly Property Rows As New Row2List()
        Public Property Font As Font
        Public Property FontSize As Single = 12
        Public ReadOnly Property CellDefault As New CellDefault()
        Public ReadOnly Property Border As New CellBorder()
        Public Property CellSpacing As Single
        Public Sub New(x As Single, y As Single, width As Single, height As Single)
            Me.X = x : Me.Y = y : Me.Width = width : Me.Height = height
        End Sub
        Friend Overrides Sub Draw(ctx As DrawContext)
            ctx.Turned(X, Y, Angle, Sub() DrawAt(ctx, X, Y, Width, Height))
        End Sub
        Friend Sub DrawAt(ctx As DrawContext, x As Single, y As Single, w As Single, h As Single)
            If Rows.Count = 0 Then Return
            Dim fixedH As Single = Rows.Sum(Function(r) r.Height)
            Dim free As Integer = Rows.Where(Function(r) r.Height <= 0).Count()
            Dim rowY As Single = y
            For Each r In Rows
                Dim rh As Single = If(r.Height > 0, r.Height, If(free > 0, Math.Max(h - fixedH, 0) / free, 0))
                Dim colX As Single = x
                Dim col As Integer = 0
                For Each c As Cell2 In r.Cells
                    Dim cw As Single = 0
                    For k = col To col + c.ColumnSpan - 1
                        cw += If(k < Columns.Count, Columns(k).Width, Math.Max(w - (colX - x), 0))
                    Next
                    col += c.ColumnSpan
                    Dim d As CellDefault = r.CellDefault
                    Dim back As Color = If(c.BackgroundColor, If(d.BackgroundColor, If(r.BackgroundColor, CellDefault.BackgroundColor)))
                    If back IsNot Nothing Then ctx.Gfx.DrawRectangle(DrawContext.BrushFor(back), colX, rowY, cw, rh)
                    Dim pad As Single = d.Padding.Value
                    If c.Table IsNot Nothing Then
                        c.Table.DrawAt(ctx, colX + pad, rowY + pad, cw - 2 * pad, rh - 2 * pad)
                    ElseIf Not String.IsNullOrEmpty(c.Text) Then
                        Dim fs As Single = If(c.FontSize > 0, c.FontSize, r.FontSize)
                        Dim tc As Color = If(c.TextColor, If(d.TextColor, If(r.TextColor, CellDefault.TextColor)))
                        TextLayout.DrawText(ctx, c.Text, If(c.Font, If(r.Font, If(Font, Font.Helvetica))), fs, d.Align, d.VAlign, tc, Nothing, 0, colX + pad, rowY + pad, cw - 2 * pad, rh - 2 * pad, True)
                    End If
                    Dim cb As CellBorder = If(d.Border.IsSet, d.Border, CellDefault.Border)
                    cb.Draw(ctx, colX, rowY, cw, rh)
                    colX += cw
                Next
                rowY += rh
            Next
            Border.Draw(ctx, x, y, If(Columns.Count > 0, GetRequiredWidth(), w), rowY - y)
        End Sub
        Public Function GetRequiredHeight() As Single
            Return Rows.Sum(Function(r) If(r.Height > 0, r.Height, r.FontSize * 1.2F + 2 * r.CellDefault.Padding.Value))
        End Function
        Public Function GetRequiredWidth() As Single
            Return Columns.Sum(Function(c) c.Width)
        End Function
    End Class
End Namespace
