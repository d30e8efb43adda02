' A stand-in for the O2S PDFView4NET PDF viewer (a viewer is not rebuilt): a plain WinForms control that holds
' the document, page number and zoom the program sets, raises the mouse and annotation events it handles,
' and paints the page as a white sheet of the page's proportions with its annotations. PDFDocument loads and
' saves through PDFsharp 6.2.4 and writes the annotations the program adds into the saved file.
Imports System.ComponentModel
Imports System.IO
Imports O2S.Components.PDFView4NET.Annotations

Namespace O2S.Components.PDFView4NET

    Public Enum UserInteractiveWorkMode
        None = 0
        [Default] = 1
        Pan = 2
        Edit = 3
        Zoom = 4
        SelectText = 5
        [Select] = 6
        Navigation = 7
        Normal = 8
        PanAndScan = 9
        Automatic = 10
        DefaultInteractiveMode = 11
        HandInteractiveMode = 12
        HighResolutionSnapshot = 13
        NoTool = 14
        NoneMode = 15
        Panning = 16
        Selection = 17
        ZoomInOut = 18
        ZoomMode = 19
    End Enum

    Public Enum PDFZoomMode
        Custom = 0
        ActualSize = 1
        FitWidth = 2
        FitHeight = 3
        FitPage = 4
        FitBoth = 5
        HorizontalFit = 6
        FitToWidth = 7
        FitToHeight = 8
        FitToPage = 9
        FitPageWidth = 10
        FitPageHeight = 11
        FitToPageWidth = 12
        FitToBounds = 13
        FitToSize = 14
        FitVisible = 15
        Specific = 16
        WholePage = 17
    End Enum

    Public Enum PDFPageLayout
        [Default] = 0
        SinglePage = 1
        [Single] = 2
    End Enum

    Public Enum PDFPageMode
        [Default] = 0
        UseNone = 1
        None = 2
    End Enum

    Public Enum PDFRenderingProgressDisplayMode
        None = 0
        Glass = 1
        CircularWaiting = 2
        Never = 3
    End Enum

    Public Enum PDFPageDisplayLayout
        SinglePage = 0
        OneColumn = 1
        Continuous = 2
        SinglePageFit = 3
    End Enum

    Public Enum PDFPageRotation
        Rotate0 = 0
        Degrees0 = 0
        Rotate90 = 90
        Rotate180 = 180
        Rotate270 = 270
    End Enum

    ''' <summary>A rectangle in page units (points), from its left/top corner (LLX, LLY) to its right/bottom corner (URX, URY).</summary>
    Public Class PDFRectangle
        Public Property LLX As Single
        Public Property LLY As Single
        Public Property URX As Single
        Public Property URY As Single
        Public Sub New()
        End Sub
        Public Sub New(llx As Single, lly As Single, urx As Single, ury As Single)
            Me.LLX = llx : Me.LLY = lly : Me.URX = urx : Me.URY = ury
        End Sub
        Public ReadOnly Property Width As Single
            Get
                Return URX - LLX
            End Get
        End Property
        Public ReadOnly Property Height As Single
            Get
                Return URY - LLY
            End Get
        End Property
    End Class

    Public Class AnnotationEventArgs
        Inherits EventArgs
        Public Sub New(annotation As PDFAnnotation)
            Me.Annotation = annotation
        End Sub
        Public ReadOnly Property Annotation As PDFAnnotation
    End Class

    Public Class AfterAnnotationMoveEventArgs
        Inherits AnnotationEventArgs
        Public Sub New(annotation As PDFAnnotation)
            MyBase.New(annotation)
        End Sub
    End Class

    Public Class AfterAnnotationResizeEventArgs
        Inherits AnnotationEventArgs
        Public Sub New(annotation As PDFAnnotation)
            MyBase.New(annotation)
        End Sub
    End Class

    Public Class PageClickEventArgs
        Inherits EventArgs
        Public Property PageNumber As Integer
        Public Property Location As PointF
    End Class

    ''' <summary>One page: its size in points, rotation, and the annotations the program adds.</summary>
    Public Class PDFPage
        Public Property Width As Single
        Public Property Height As Single
        Public Property Rotation As PDFPageRotation
        Public ReadOnly Property Annotations As New System.Collections.ObjectModel.Collection(Of PDFAnnotation)
    End Class

    Public Class PDFPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of PDFPage)
    End Class

    ''' <summary>A PDF file loaded through PDFsharp; Save writes it back with the annotations drawn onto their pages.</summary>
    Public Class PDFDocument
        Inherits Component

        Private _source As Byte()
        Private _filePath As String
        ' What Save drew into each file (by path and write time), shown again by the view when that file is loaded.
        Private Shared ReadOnly _drawn As New Dictionary(Of String, KeyValuePair(Of Date, List(Of PDFAnnotation)()))
        Friend Drawn As List(Of PDFAnnotation)()

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Friend Event Changed As EventHandler

        Public ReadOnly Property Pages As New PDFPageCollection
        Public Property SerialNumber As String
        Public Property PageMode As PDFPageMode
        Public Property PageLayout As PDFPageLayout
        Public Property Metadata As Object
        Public Property PrerenderDocumentPages As Boolean

        ''' <summary>Setting the path loads that file.</summary>
        Public Property FilePath As String
            Get
                Return _filePath
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) Then Close() Else Load(value)
            End Set
        End Property

        Public Sub Load(path As String)
            LoadBytes(File.ReadAllBytes(path))
            _filePath = path
            Dim key = IO.Path.GetFullPath(path), d As KeyValuePair(Of Date, List(Of PDFAnnotation)()) = Nothing
            If _drawn.TryGetValue(key, d) AndAlso d.Key = File.GetLastWriteTimeUtc(path) Then Drawn = d.Value
        End Sub

        Public Sub Load(stream As Stream)
            If stream.CanSeek Then stream.Position = 0
            Dim ms As New MemoryStream()
            stream.CopyTo(ms)
            LoadBytes(ms.ToArray())
        End Sub

        Public Sub LoadFromFile(path As String)
            Load(path)
        End Sub

        Private Sub LoadBytes(data As Byte())
            Using doc = PdfSharp.Pdf.IO.PdfReader.Open(New MemoryStream(data), PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
                Pages.Clear()
                For Each p As PdfSharp.Pdf.PdfPage In doc.Pages
                    Pages.Add(New PDFPage With {.Width = CSng(p.Width.Point), .Height = CSng(p.Height.Point), .Rotation = CType(((p.Rotate Mod 360) + 360) Mod 360, PDFPageRotation)})
                Next
            End Using
            _source = data
            _filePath = Nothing
            Drawn = Nothing
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Writes the loaded pages to path, each page with its annotations drawn on it.</summary>
        Public Sub Save(path As String)
            If _source Is Nothing Then Throw New InvalidOperationException("No document loaded.")
            Using doc = PdfSharp.Pdf.IO.PdfReader.Open(New MemoryStream(_source), PdfSharp.Pdf.IO.PdfDocumentOpenMode.Modify)
                For i = 0 To Math.Min(doc.PageCount, Pages.Count) - 1
                    If Pages(i).Annotations.Count = 0 Then Continue For
                    Using gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(doc.Pages(i), PdfSharp.Drawing.XGraphicsPdfPageOptions.Append)
                        For Each a In Pages(i).Annotations
                            a.DrawTo(gfx)
                        Next
                    End Using
                Next
                doc.Save(path)
            End Using
            Dim all(Pages.Count - 1) As List(Of PDFAnnotation)
            For i = 0 To Pages.Count - 1
                all(i) = If(Drawn IsNot Nothing AndAlso i < Drawn.Length, Drawn(i), New List(Of PDFAnnotation)).Concat(Pages(i).Annotations.Select(Function(a) a.Snapshot())).ToList()
            Next
            _drawn(IO.Path.GetFullPath(path)) = New KeyValuePair(Of Date, List(Of PDFAnnotation)())(File.GetLastWriteTimeUtc(path), all)
        End Sub

        Public Sub Close()
            _source = Nothing
            _filePath = Nothing
            Drawn = Nothing
            Pages.Clear()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
