' A stand-in for ceTe DynamicPDF (the PDF writing and merging library), doing the work through PDFsharp 6.
' Merger: reading PDF files, importing their pages whole or placed as areas on new pages, merging files.
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Namespace ceTe.DynamicPDF.Merger

    Public Enum MergeOptions
        None
        [Default]
        All
    End Enum

    ''' <summary>A PDF file read into memory, so that the file may change or go once it is opened.</summary>
    Public Class PdfDocument
        Friend ReadOnly Data As Byte()
        Friend ReadOnly Password As String
        Friend ReadOnly Source As PdfSharp.Pdf.PdfDocument
        Public ReadOnly Property Pages As New PdfPageList()
        Public Sub New(filePath As String)
            Me.New(File.ReadAllBytes(filePath), Nothing)
        End Sub
        Public Sub New(filePath As String, password As String)
            Me.New(File.ReadAllBytes(filePath), password)
        End Sub
        Public Sub New(stream As Stream)
            Me.New(ReadAll(stream), Nothing)
        End Sub
        Public Sub New(data As Byte())
            Me.New(data, Nothing)
        End Sub
        Public Sub New(data As Byte(), password As String)
            Me.Data = data : Me.Password = password
            Source = Open(PdfDocumentOpenMode.Import)
            For i = 0 To Source.PageCount - 1
                Pages.Add(New PdfPage(Me, i))
            Next
        End Sub
        Private Shared Function ReadAll(stream As Stream) As Byte()
            If stream.CanSeek Then stream.Position = 0
            Using ms As New MemoryStream()
                stream.CopyTo(ms)
                Return ms.ToArray()
            End Using
        End Function
        Friend Function Open(mode As PdfDocumentOpenMode) As PdfSharp.Pdf.PdfDocument
            Try
                If String.IsNullOrEmpty(Password) Then Return PdfReader.Open(New MemoryStream(Data, False), mode)
                Return PdfReader.Open(New MemoryStream(Data, False), Password, mode)
            Catch ex As PdfReaderException When ex.Message.IndexOf("password", StringComparison.OrdinalIgnoreCase) >= 0
                Throw New Exception("Password required", ex)
            End Try
        End Function
        Private _unrotated As Byte()
        ''' <summary>The file with every page's /Rotate set to 0: PDFsharp turns a form made of a rotated page, and areas place pages as stored.</summary>
        Friend ReadOnly Property UnrotatedData As Byte()
            Get
                If _unrotated Is Nothing Then
                    If Pages.All(Function(p) p.Rotate = 0) Then
                        _unrotated = Data
                    Else
                        Using d = Open(PdfDocumentOpenMode.Modify), ms As New MemoryStream()
                            For Each p As PdfSharp.Pdf.PdfPage In d.Pages
                                p.Elements.Remove("/Rotate")
                            Next
                            d.Save(ms, False)
                            _unrotated = ms.ToArray()
                        End Using
                    End If
                End If
                Return _unrotated
            End Get
        End Property
        ''' <summary>The page with the given number, counted from 1.</summary>
        Public Function GetPage(pageNumber As Integer) As PdfPage
            If pageNumber < 1 OrElse pageNumber > Pages.Count Then Throw New ArgumentOutOfRangeException(NameOf(pageNumber), "Page " & pageNumber & " is not in the document (1.." & Pages.Count & ").")
            Return Pages(pageNumber - 1)
        End Function
        ''' <summary>The producer named in the file's information dictionary.</summary>
        Public ReadOnly Property Producer As String
            Get
                Return Source.Info.Producer
            End Get
        End Property
        Public Sub Draw(filePath As String)
            File.WriteAllBytes(filePath, Data)
        End Sub
    End Class

    Public Class PdfPageList
        Inherits System.Collections.ObjectModel.Collection(Of PdfPage)
    End Class

    ''' <summary>One page of an opened PDF file: its size, boxes and rotation as written in the file.</summary>
    Public Class PdfPage
        Public ReadOnly Property Document As PdfDocument
        Friend ReadOnly Index As Integer
        Friend Sub New(doc As PdfDocument, index As Integer)
            Document = doc : Me.Index = index
        End Sub
        Friend ReadOnly Property Raw As PdfSharp.Pdf.PdfPage
            Get
                Return Document.Source.Pages(Index)
            End Get
        End Property
        Public ReadOnly Property Number As Integer
            Get
                Return Index + 1
            End Get
        End Property
        Public ReadOnly Property Rotate As Integer
            Get
                Return ((Raw.Rotate Mod 360) + 360) Mod 360
            End Get
        End Property
        Public ReadOnly Property Width As Single
            Get
                Return CSng(Raw.MediaBox.Width)
            End Get
        End Property
        Public ReadOnly Property Height As Single
            Get
                Return CSng(Raw.MediaBox.Height)
            End Get
        End Property
        ''' <summary>The boxes of the page, measured from the top-left corner of its media box.</summary>
        Public ReadOnly Property Dimensions As AutoPageDimensions
            Get
                Dim p = Raw
                Dim m As PdfRectangle = p.MediaBox
                Dim d As New AutoPageDimensions(New Dimensions(0, 0, CSng(m.Width), CSng(m.Height)))
                If p.Elements.ContainsKey("/CropBox") Then d.CropBox = Box(p.CropBox, m)
                If p.Elements.ContainsKey("/BleedBox") Then d.BleedBox = Box(p.BleedBox, m)
                If p.Elements.ContainsKey("/TrimBox") Then d.TrimBox = Box(p.TrimBox, m)
                If p.Elements.ContainsKey("/ArtBox") Then d.ArtBox = Box(p.ArtBox, m)
                Return d
            End Get
        End Property
        Private Shared Function Box(r As PdfRectangle, m As PdfRectangle) As Dimensions
            Return New Dimensions(CSng(r.X1 - m.X1), CSng(m.Y2 - r.Y2), CSng(r.X2 - m.X1), CSng(m.Y2 - r.Y1))
        End Function
        ''' <summary>The crop box of the page (the part a viewer shows), from the top-left corner of the media box.</summary>
        Friend ReadOnly Property CropArea As Dimensions
            Get
                Return Dimensions.CropBox
            End Get
        End Property
    End Class

    ''' <summary>A page of a PDF file taken whole into a new document; elements are drawn on top of it.</summary>
    Public Class ImportedPage
        Inherits Page
        Public ReadOnly Property PdfPage As PdfPage
        Public Sub New(page As PdfPage)
            MyBase.New(page.Dimensions)
            PdfPage = page
            Rotate = page.Rotate
        End Sub
        Public Sub New(page As PdfPage, margin As Single)
            Me.New(page)
            Dimensions.SetMargins(margin)
        End Sub
        Public Sub New(filePath As String, pageNumber As Integer)
            Me.New(New PdfDocument(filePath).GetPage(pageNumber))
        End Sub
        Public ReadOnly Property Contents As ImportedPageContents
            Get
                Return New ImportedPageContents(PdfPage)
            End Get
        End Property
        Friend Overrides Sub Write(ctx As DrawContext)
            Dim p As PdfSharp.Pdf.PdfPage = ctx.Target.AddPage(PdfPage.Raw)
            Dim d As PageDimensions = Dimensions
            If TypeOf d IsNot AutoPageDimensions Then
                ' The program gave the page new boxes: they replace those of the file.
                For Each k In {"/CropBox", "/BleedBox", "/TrimBox", "/ArtBox"}
                    p.Elements.Remove(k)
                Next
                Dim m As PdfRectangle = p.MediaBox
                WriteBoxes(p, d)
                If m.X1 <> 0 OrElse m.Y1 <> 0 Then
                    p.MediaBox = New PdfRectangle(New XPoint(m.X1, m.Y1), New XPoint(m.X1 + d.Edge.Width, m.Y1 + d.Edge.Height))
                End If
            End If
            p.Rotate = Rotate
            DrawElements(ctx, p)
        End Sub
    End Class

    ''' <summary>The contents of one source page, with the amounts clipped off each side.</summary>
    Public Class ImportedPageContents
        Public ReadOnly Property PdfPage As PdfPage
        Public Property ClipLeft As Single
        Public Property ClipTop As Single
        Public Property ClipRight As Single
        Public Property ClipBottom As Single
        Public Sub New(page As PdfPage)
            PdfPage = page
        End Sub
        Public Sub New(filePath As String, pageNumber As Integer)
            Me.New(New PdfDocument(filePath).GetPage(pageNumber))
        End Sub
        Public Sub New(document As PdfDocument, pageNumber As Integer)
            Me.New(document.GetPage(pageNumber))
        End Sub
        Friend Function Copy() As ImportedPageContents
            Return New ImportedPageContents(PdfPage) With {.ClipLeft = ClipLeft, .ClipTop = ClipTop, .ClipRight = ClipRight, .ClipBottom = ClipBottom}
        End Function
        Public ReadOnly Property Width As Single
            Get
                Return VisibleWidth
            End Get
        End Property
        Public ReadOnly Property Height As Single
            Get
                Return VisibleHeight
            End Get
        End Property
        ''' <summary>Width of the crop box less the clipped sides.</summary>
        Friend ReadOnly Property VisibleWidth As Single
            Get
                Return PdfPage.CropArea.Width - ClipLeft - ClipRight
            End Get
        End Property
        Friend ReadOnly Property VisibleHeight As Single
            Get
                Return PdfPage.CropArea.Height - ClipTop - ClipBottom
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A source page placed on a page: the visible part of its crop box (after clipping) has its top-left corner at
    ''' (X, Y), is scaled to Width x Height and turned by Angle degrees clockwise about (X, Y). The page's own
    ''' rotation is not applied: the contents are placed as stored in the file.
    ''' </summary>
    Public Class ImportedPageArea
        Inherits PageElements.RotatingPageElement
        Public Property Contents As ImportedPageContents
        Private _scale As Single = 1
        Private _width, _height As Single?
        Public Sub New(page As PdfPage, x As Single, y As Single, scale As Single)
            Me.New(New ImportedPageContents(page), x, y, scale)
        End Sub
        Public Sub New(page As PdfPage, x As Single, y As Single)
            Me.New(page, x, y, 1)
        End Sub
        Public Sub New(contents As ImportedPageContents, x As Single, y As Single, scale As Single)
            Me.Contents = contents
            Me.X = x : Me.Y = y : _scale = scale
        End Sub
        Public Sub New(contents As ImportedPageContents, x As Single, y As Single)
            Me.New(contents, x, y, 1)
        End Sub
        Public Sub New(filePath As String, pageNumber As Integer, x As Single, y As Single, scale As Single)
            Me.New(New ImportedPageContents(filePath, pageNumber), x, y, scale)
        End Sub
        Public Sub New(filePath As String, pageNumber As Integer, x As Single, y As Single)
            Me.New(filePath, pageNumber, x, y, 1)
        End Sub
        Public Property Scale As Single
            Get
                Return _scale
            End Get
            Set(value As Single)
                _scale = value : _width = Nothing : _height = Nothing
            End Set
        End Property
        Public Overrides Property Width As Single
            Get
                Return If(_width, Contents.VisibleWidth * _scale)
            End Get
            Set(value As Single)
                _width = value
            End Set
        End Property
        Public Overrides Property Height As Single
            Get
                Return If(_height, Contents.VisibleHeight * _scale)
            End Get
            Set(value As Single)
                _height = value
            End Set
        End Property
        Public ReadOnly Property Dimensions As AutoPageDimensions
            Get
                Return Contents.PdfPage.Dimensions
            End Get
        End Property
        Public ReadOnly Property Rotate As Integer
            Get
                Return Contents.PdfPage.Rotate
            End Get
        End Property

        Friend Overrides Sub Draw(ctx As DrawContext)
            Dim c As ImportedPageContents = Contents
            Dim vw As Single = c.VisibleWidth, vh As Single = c.VisibleHeight
            If vw <= 0 OrElse vh <= 0 Then Return
            Dim gfx As XGraphics = ctx.Gfx
            Dim state = gfx.Save()
            gfx.TranslateTransform(X, Y)
            If Angle <> 0 Then gfx.RotateTransform(Angle)
            gfx.ScaleTransform(Width / vw, Height / vh)
            gfx.IntersectClip(New XRect(0, 0, vw, vh))
            Dim crop As Dimensions = c.PdfPage.CropArea
            PageGeometry.DrawStoredPage(ctx, c.PdfPage, -(crop.Left + c.ClipLeft), -(crop.Top + c.ClipTop))
            gfx.Restore(state)
        End Sub
    End Class

    ''' <summary>An imported page area that also reports the dimensions of its source page.</summary>
    Public Class ImportedPageData
        Inherits ImportedPageArea
        Public Sub New(filePath As String, pageNumber As Integer, x As Single, y As Single, scale As Single)
            MyBase.New(filePath, pageNumber, x, y, scale)
        End Sub
        Public Sub New(page As PdfPage, x As Single, y As Single, scale As Single)
            MyBase.New(page, x, y, scale)
        End Sub
    End Class

    ''' <summary>A document made by appending whole pages of PDF files.</summary>
    Public Class MergeDocument
        Inherits Document
        Public Sub New()
        End Sub
        Public Sub New(filePath As String)
            Append(filePath)
        End Sub
        Public Sub New(document As PdfDocument)
            Append(document)
        End Sub
        Public Sub New(stream As Stream)
            Append(New PdfDocument(stream))
        End Sub
        Public Sub Append(filePath As String)
            Append(New PdfDocument(filePath))
        End Sub
        Public Sub Append(filePath As String, startPage As Integer, pageCount As Integer)
            Append(New PdfDocument(filePath), startPage, pageCount)
        End Sub
        Public Sub Append(filePath As String, startPage As Integer, pageCount As Integer, options As MergeOptions)
            Append(New PdfDocument(filePath), startPage, pageCount)
        End Sub
        Public Sub Append(document As PdfDocument)
            Append(document, 1, document.Pages.Count)
        End Sub
        Public Sub Append(document As PdfDocument, options As MergeOptions)
            Append(document)
        End Sub
        ''' <summary>Appends pageCount pages from startPage (counted from 1).</summary>
        Public Sub Append(document As PdfDocument, startPage As Integer, pageCount As Integer)
            For n = startPage To Math.Min(document.Pages.Count, startPage + pageCount - 1)
                Pages.Add(New ImportedPage(document.GetPage(n)))
            Next
        End Sub
        Public Sub Append(document As PdfDocument, startPage As Integer, pageCount As Integer, options As MergeOptions)
            Append(document, startPage, pageCount)
        End Sub
        Public Function GetPage(pageNumber As Integer) As Page
            Return Pages(pageNumber - 1)
        End Function
    End Class

    ''' <summary>How a stored (unrotated) source page is drawn and addressed through PDFsharp.</summary>
    Friend Module PageGeometry
        ''' <summary>Draws the source page's contents, as stored, with the top-left corner of its media box at (x, y).</summary>
        Friend Sub DrawStoredPage(ctx As DrawContext, page As PdfPage, x As Double, y As Double)
            Dim form As XPdfForm = Nothing
            If Not ctx.Forms.TryGetValue(page.Document, form) Then
                form = XPdfForm.FromStream(New MemoryStream(page.Document.UnrotatedData, False))
                ctx.Forms(page.Document) = form
            End If
            form.PageNumber = page.Number
            Dim gfx As XGraphics = ctx.Gfx
            Dim state = gfx.Save()
            gfx.TranslateTransform(x, y)
            gfx.DrawImage(form, 0, 0)
            gfx.Restore(state)
        End Sub

    End Module
End Namespace
