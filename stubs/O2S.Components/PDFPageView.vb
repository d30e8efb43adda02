' A stand-in for the O2S PDFView4NET page view control (a viewer is not rebuilt): it holds the document, page
' number and zoom the program sets, paints the current page as a white sheet of the page's proportions with
' its annotations, lets the user drag (move) or drag the lower-right corner (resize) an annotation and then
' raises AfterAnnotationMove / AfterAnnotationResize, and pans by dragging in the Pan work modes.
Imports O2S.Components.PDFView4NET.Annotations

Namespace O2S.Components.PDFView4NET

    Public Class PDFPageView
        Inherits ScrollableControl

        Private _document As PDFDocument
        Private _pageNumber As Integer
        Private _zoom As Double = 100
        Private _zoomMode As PDFZoomMode = PDFZoomMode.Custom
        Private _drag As PDFAnnotation, _dragResize As Boolean, _dragStart As Point, _dragRect As PDFRectangle, _panStart As Point

        Public Event AfterAnnotationMove As EventHandler(Of AfterAnnotationMoveEventArgs)
        Public Event AfterAnnotationResize As EventHandler(Of AfterAnnotationResizeEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
            AutoScroll = True
            BackColor = Color.Gray
        End Sub

        Public Property ActivePageBorderColor As Color
        Public Property PageBorderColor As Color
        Public Property PageColor As Color = Color.White
        Public Property DefaultEllipseAnnotationBorderWidth As Double
        Public Property DefaultInkAnnotationWidth As Double
        Public Property DefaultRectangleAnnotationBorderWidth As Double
        Public Property DownscaleLargeImages As Boolean
        Public Property EnableRepeatedKeys As Boolean
        Public Property EnableKeyboardScroll As Boolean
        Public Property CacheRenderedPages As Boolean
        Public Property PageDisplayLayout As PDFPageDisplayLayout
        Public Property RenderingProgressColor As Color
        Public Property RenderingProgressDisplay As PDFRenderingProgressDisplayMode
        Public Property RenderPageOnZoomOut As Boolean
        Public Property RequiredFormFieldHighlightColor As Color
        Public Property TextSelectionColor As Color
        Public Property SubstituteFonts As Object
        Public Property MouseWheelScrollDelta As Integer
        Public Property FocusBorderColor As Color
        Public Property FocusBorderWidth As Integer
        Public Property ShowHorizontalScrollbar As Boolean = True
        Public Property ShowVerticalScrollbar As Boolean = True
        Public Property WorkMode As UserInteractiveWorkMode

        Private _showAnnotations As Boolean = True
        Public Property ShowAnnotations As Boolean
            Get
                Return _showAnnotations
            End Get
            Set(value As Boolean)
                _showAnnotations = value : Invalidate()
            End Set
        End Property

        Public Property Document As PDFDocument
            Get
                Return _document
            End Get
            Set(value As PDFDocument)
                If _document IsNot Nothing Then RemoveHandler _document.Changed, AddressOf OnDocumentChanged
                _document = value
                If _document IsNot Nothing Then AddHandler _document.Changed, AddressOf OnDocumentChanged
                OnDocumentChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property PageNumber As Integer
            Get
                Return _pageNumber
            End Get
            Set(value As Integer)
                _pageNumber = Math.Max(0, value) : ApplyZoomMode()
            End Set
        End Property

        ''' <summary>Zoom in percent; setting it leaves the fit modes.</summary>
        Public Property Zoom As Double
            Get
                Return _zoom
            End Get
            Set(value As Double)
                _zoomMode = PDFZoomMode.Custom
                SetZoom(value)
            End Set
        End Property

        Public Property ZoomMode As PDFZoomMode
            Get
                Return _zoomMode
            End Get
            Set(value As PDFZoomMode)
                _zoomMode = value : ApplyZoomMode()
            End Set
        End Property

        ''' <summary>The scroll offset in pixels (positive).</summary>
        Public Property ScrollPosition As Point
            Get
                Return New Point(-AutoScrollPosition.X, -AutoScrollPosition.Y)
            End Get
            Set(value As Point)
                AutoScrollPosition = value
            End Set
        End Property

        Private ReadOnly Property CurrentPage As PDFPage
            Get
                If _document Is Nothing OrElse _pageNumber >= _document.Pages.Count Then Return Nothing
                Return _document.Pages(_pageNumber)
            End Get
        End Property

        ''' <summary>Pixels per page point.</summary>
        Private ReadOnly Property PixelsPerPoint As Double
            Get
                Return _zoom / 100.0 * 96.0 / 72.0
            End Get
        End Property

        Private Function PageSize() As SizeF
            Dim p = CurrentPage
            If p Is Nothing Then Return SizeF.Empty
            If p.Rotation = PDFPageRotation.Rotate90 OrElse p.Rotation = PDFPageRotation.Rotate270 Then Return New SizeF(p.Height, p.Width)
            Return New SizeF(p.Width, p.Height)
        End Function

        Private Sub SetZoom(value As Double)
            _zoom = Math.Max(1, Math.Min(1000, value))
            Dim s = PageSize()
            AutoScrollMinSize = If(s.IsEmpty, Size.Empty, New Size(CInt(s.Width * PixelsPerPoint) + 20, CInt(s.Height * PixelsPerPoint) + 20))
            Invalidate()
        End Sub

        Private Sub ApplyZoomMode()
            Dim s = PageSize()
            If s.IsEmpty OrElse ClientSize.Width < 30 OrElse ClientSize.Height < 30 Then SetZoom(_zoom) : Return
            Dim fw = (ClientSize.Width - 20) / (s.Width * 96.0 / 72.0) * 100.0
            Dim fh = (ClientSize.Height - 20) / (s.Height * 96.0 / 72.0) * 100.0
            Select Case _zoomMode
                Case PDFZoomMode.FitWidth, PDFZoomMode.FitToWidth, PDFZoomMode.FitPageWidth, PDFZoomMode.FitToPageWidth, PDFZoomMode.HorizontalFit
                    SetZoom(fw)
                Case PDFZoomMode.FitHeight, PDFZoomMode.FitToHeight, PDFZoomMode.FitPageHeight
                    SetZoom(fh)
                Case PDFZoomMode.ActualSize
                    SetZoom(100)
                Case PDFZoomMode.Custom, PDFZoomMode.Specific
                    SetZoom(_zoom)
                Case Else
                    SetZoom(Math.Min(fw, fh))
            End Select
        End Sub

        Private Sub OnDocumentChanged(sender As Object, e As EventArgs)
            ApplyZoomMode()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If _zoomMode <> PDFZoomMode.Custom Then ApplyZoomMode()
        End Sub

        ''' <summary>Top-left corner of the page on the control, in pixels.</summary>
        Private Function PageOrigin() As PointF
            Dim s = PageSize()
            Dim x = Math.Max(10.0, (ClientSize.Width - s.Width * PixelsPerPoint) / 2)
            Return New PointF(CSng(x + AutoScrollPosition.X), 10 + AutoScrollPosition.Y)
        End Function

        Public Function ConvertScreenPointToPDFPoint(pt As Point) As PointF
            Dim o = PageOrigin()
            Return New PointF(CSng((pt.X - o.X) / PixelsPerPoint), CSng((pt.Y - o.Y) / PixelsPerPoint))
        End Function

        Friend Function ToScreen(r As PDFRectangle) As RectangleF
            Dim o = PageOrigin()
            Return New RectangleF(CSng(o.X + Math.Min(r.LLX, r.URX) * PixelsPerPoint), CSng(o.Y + Math.Min(r.LLY, r.URY) * PixelsPerPoint), CSng(Math.Abs(r.Width) * PixelsPerPoint), CSng(Math.Abs(r.Height) * PixelsPerPoint))
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim s = PageSize()
            If s.IsEmpty Then Return
            Dim o = PageOrigin()
            Dim page As New RectangleF(o.X, o.Y, CSng(s.Width * PixelsPerPoint), CSng(s.Height * PixelsPerPoint))
            Using b As New SolidBrush(If(PageColor.IsEmpty OrElse PageColor.A = 0, Color.White, PageColor))
                e.Graphics.FillRectangle(b, page)
            End Using
            If PageBorderColor.A > 0 Then
                Using p As New Pen(PageBorderColor)
                    e.Graphics.DrawRectangle(p, page.X, page.Y, page.Width, page.Height)
                End Using
            End If
            Dim drawn = If(_document.Drawn IsNot Nothing AndAlso _pageNumber < _document.Drawn.Length, _document.Drawn(_pageNumber), New List(Of PDFAnnotation))
            For Each a In drawn.Concat(If(_showAnnotations, CurrentPage.Annotations, New PDFAnnotation() {}))
                If a.PDFRectangle IsNot Nothing Then a.DrawTo(e.Graphics, ToScreen(a.PDFRectangle))
            Next
        End Sub

        Private Function Interactive() As Boolean
            Return _showAnnotations AndAlso CurrentPage IsNot Nothing AndAlso Not IsPan()
        End Function

        Private Function IsPan() As Boolean
            Select Case WorkMode
                Case UserInteractiveWorkMode.Pan, UserInteractiveWorkMode.PanAndScan, UserInteractiveWorkMode.Panning, UserInteractiveWorkMode.HandInteractiveMode
                    Return True
            End Select
            Return False
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            _drag = Nothing : _panStart = e.Location
            If e.Button = MouseButtons.Left AndAlso Interactive() Then
                Dim anns = CurrentPage.Annotations
                For i = anns.Count - 1 To 0 Step -1
                    If anns(i).PDFRectangle Is Nothing Then Continue For
                    Dim r = ToScreen(anns(i).PDFRectangle)
                    If r.Contains(e.Location) Then
                        _drag = anns(i) : _dragStart = e.Location
                        _dragRect = New PDFRectangle(_drag.PDFRectangle.LLX, _drag.PDFRectangle.LLY, _drag.PDFRectangle.URX, _drag.PDFRectangle.URY)
                        _dragResize = e.X > r.Right - 8 AndAlso e.Y > r.Bottom - 8
                        Exit For
                    End If
                Next
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If _drag IsNot Nothing Then
                Dim dx = CSng((e.X - _dragStart.X) / PixelsPerPoint), dy = CSng((e.Y - _dragStart.Y) / PixelsPerPoint)
                If _dragResize Then
                    _drag.PDFRectangle = New PDFRectangle(_dragRect.LLX, _dragRect.LLY, Math.Max(_dragRect.LLX + 1, _dragRect.URX + dx), Math.Max(_dragRect.LLY + 1, _dragRect.URY + dy))
                Else
                    _drag.PDFRectangle = New PDFRectangle(_dragRect.LLX + dx, _dragRect.LLY + dy, _dragRect.URX + dx, _dragRect.URY + dy)
                End If
                Invalidate()
            ElseIf e.Button = MouseButtons.Left AndAlso IsPan() Then
                ScrollPosition = New Point(ScrollPosition.X - (e.X - _panStart.X), ScrollPosition.Y - (e.Y - _panStart.Y))
                _panStart = e.Location
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            Dim a = _drag
            _drag = Nothing
            If a IsNot Nothing AndAlso e.Location <> _dragStart Then
                If _dragResize Then RaiseEvent AfterAnnotationResize(Me, New AfterAnnotationResizeEventArgs(a)) Else RaiseEvent AfterAnnotationMove(Me, New AfterAnnotationMoveEventArgs(a))
            End If
            MyBase.OnMouseUp(e)
        End Sub

    End Class

End Namespace
