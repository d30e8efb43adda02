' A stand-in for ceTe DynamicPDF's PDF viewer control. A page renderer is not rebuilt: this is a plain WinForms
' control that keeps the settings the program gives it and says which document is open, so the program's code runs.
Imports System.ComponentModel
Imports System.IO

Namespace ceTe.DynamicPDF.Viewer
    Public Enum CursorMode
        DefaultMode
        None
        SelectText
        TextSelection
        TextSelect
        [Select]
        Drag
        Pan
        ZoomIn
        Magnify
    End Enum
    Public Enum Zoom
        None
        DefaultView
        FitPage
        FitWidth
        FitHeight
        FitPageVertically
        FitPageHorizontally
        FitContent
        FitBest
    End Enum
    Public Enum PageDisplayMode
        None
        DefaultView
        SinglePage
        Continuous
    End Enum
    Public Enum NavigationPane
        None
        DefaultView
        Hidden
        Bookmarks
        Thumbnails
    End Enum
    Public Enum Units
        Point
        Millimeters
        Centimeter
        Inch
    End Enum
    Public Enum Orientation
        Portrait
        Landscape
    End Enum

    ''' <summary>A document opened in the viewer.</summary>
    Public Class PdfDocument
        Friend ReadOnly Data As Byte()
        Public Sub New(filePath As String)
            Data = File.ReadAllBytes(filePath)
        End Sub
        Public Sub New(stream As Stream)
            If stream.CanSeek Then stream.Position = 0
            Using ms As New MemoryStream()
                stream.CopyTo(ms)
                Data = ms.ToArray()
            End Using
        End Sub
        Public Sub New(data As Byte())
            Me.Data = data
        End Sub
    End Class

    ''' <summary>Where the viewer is: page, zoom and scroll position.</summary>
    Public Class View
        Public Property PageNumber As Integer
        Public Property Zoom As Single
        Public Property ScrollPosition As Point
    End Class

    Public Class ContextMenuShowingEventArgs
        Inherits CancelEventArgs
    End Class

    ''' <summary>The viewer control: shows the name and page count of the open document.</summary>
    Public Class PdfViewer
        Inherits UserControl
        Private _document As PdfDocument
        Private _pageCount As Integer
        Public Event ContextMenuShowing As EventHandler(Of ContextMenuShowingEventArgs)
        Public Property CursorMode As CursorMode
        Public Property ZoomMode As Zoom = Viewer.Zoom.FitPage
        Public Property Zoom As Single = 100
        Public Property ZoomPercent As Single = 100
        Public Property PageNumber As Integer = 1
        Public Property PageDisplayMode As PageDisplayMode
        Public Property NavigationPane As NavigationPane
        Public Property VisibleNavigationPane As NavigationPane
        Public Property DisplayUnit As Units
        Public Property InitialOrientation As Orientation?
        Public Property InitialPage As Integer?
        Public Property InitialPageMode As PageDisplayMode?
        Public Property InitialVisibleNavigationPane As NavigationPane?
        Public Property InitialZoomMode As Zoom?
        Public Property InitialZoomPercent As Single?
        Public Property FocusBorderColor As System.Drawing.Color
        Public Property FocusBorderWidth As Integer
        Public Property NavigationPanelWidth As Integer
        Public Property PageColor As System.Drawing.Color = System.Drawing.Color.White
        Public Property TextSelectionColor As System.Drawing.Color
        Public Property RightToLeftText As Object
        Public Property ShowBookmarkIcon As Boolean
        Public Property ShowHorizontalScrollbar As Boolean = True
        Public Property ShowVerticalScrollbar As Boolean = True
        Public Property ShowNavigationPanel As Boolean
        Public Property ShowStatusBar As Boolean
        Public Property ShowThumbnailIcon As Boolean
        Public Property ShowToolStrip As Boolean
        Public Property ShowToolbar As Boolean
        Public Property ScrollPosition As Point

        ''' <summary>The product's licence key: this stand-in needs none.</summary>
        Public Shared Sub AddLicense(key As String)
        End Sub

        Public Sub Open(filePath As String)
            Open(New PdfDocument(filePath))
        End Sub
        Public Sub Open(stream As Stream)
            Open(New PdfDocument(stream))
        End Sub
        Public Sub Open(document As PdfDocument)
            _document = document
            Try
                _pageCount = New Merger.PdfDocument(document.Data).Pages.Count
            Catch ex As Exception
                _pageCount = 0
            End Try
            PageNumber = 1
            Invalidate()
        End Sub
        Public Sub Close()
            _document = Nothing : _pageCount = 0
            Invalidate()
        End Sub
        Public ReadOnly Property PageCount As Integer
            Get
                Return _pageCount
            End Get
        End Property
        Public Function GetCurrentView() As View
            Return New View With {.PageNumber = PageNumber, .Zoom = Zoom, .ScrollPosition = ScrollPosition}
        End Function
        Public Sub Navigate(view As View, x As Single, y As Single)
            If view Is Nothing Then Return
            PageNumber = Math.Max(1, Math.Min(Math.Max(_pageCount, 1), view.PageNumber))
            Zoom = view.Zoom : ScrollPosition = view.ScrollPosition
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button = MouseButtons.Right Then RaiseEvent ContextMenuShowing(Me, New ContextMenuShowingEventArgs())
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _document Is Nothing Then Return
            TextRenderer.DrawText(e.Graphics, "PDF: " & _pageCount & " page(s), page " & PageNumber, Font, ClientRectangle, ForeColor)
        End Sub
    End Class
End Namespace
