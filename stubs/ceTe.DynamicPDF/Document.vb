' A stand-in for ceTe DynamicPDF (the PDF writing and merging library), doing the work through PDFsharp 6.
' Document and Page: pages with their elements, written to a file or a stream.
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.Security

Namespace ceTe.DynamicPDF

    ''' <summary>The pages of a document.</summary>
    Public Class PageList
        Inherits System.Collections.ObjectModel.Collection(Of Page)
    End Class

    ''' <summary>A new page of the given size; its elements are drawn on it in the order they were added.</summary>
    Public Class Page
        Public Property Dimensions As PageDimensions
        Public ReadOnly Property Elements As New PageElements.Group()
        Public Property Rotate As Integer
        Public Sub New()
            Me.New(612, 792, 0)
        End Sub
        Public Sub New(width As Single, height As Single, margin As Single)
            Dimensions = New PageDimensions(width, height, margin)
        End Sub
        Public Sub New(dimensions As PageDimensions)
            Me.Dimensions = dimensions
        End Sub

        ''' <summary>Adds this page to the target and draws it.</summary>
        Friend Overridable Sub Write(ctx As DrawContext)
            Dim p As PdfSharp.Pdf.PdfPage = ctx.Target.AddPage()
            WriteBoxes(p, Dimensions)
            If Rotate <> 0 Then p.Rotate = Rotate
            DrawElements(ctx, p)
        End Sub

        ''' <summary>Writes the page boxes; the media box is the page edge.</summary>
        Friend Shared Sub WriteBoxes(p As PdfSharp.Pdf.PdfPage, d As PageDimensions)
            Dim e As Dimensions = d.Edge
            p.MediaBox = New PdfRectangle(New XPoint(0, 0), New XPoint(e.Width, e.Height))
            For i = 1 To 4
                Dim b As Dimensions = d.BoxIfSet(i)
                If b Is Nothing OrElse b.SameAs(e) Then Continue For
                Dim r As New PdfRectangle(New XPoint(b.Left - e.Left, e.Bottom - b.Bottom), New XPoint(b.Right - e.Left, e.Bottom - b.Top))
                Select Case i
                    Case 1 : p.CropBox = r
                    Case 2 : p.BleedBox = r
                    Case 3 : p.TrimBox = r
                    Case 4 : p.ArtBox = r
                End Select
            Next
        End Sub

        ''' <summary>Draws the elements with the origin at the top-left corner of the page body.</summary>
        Friend Sub DrawElements(ctx As DrawContext, p As PdfSharp.Pdf.PdfPage)
            If Elements.Count = 0 Then Return
            Using gfx As XGraphics = XGraphics.FromPdfPage(p, XGraphicsPdfPageOptions.Append)
                ctx.Gfx = gfx
                Dim state = gfx.Save()
                ' PDFsharp puts (0, 0) at the left of the page, its height below the top of the media box; the
                ' elements are placed from the top-left corner of the (unrotated) media box.
                gfx.TranslateTransform(p.MediaBox.X1, -p.MediaBox.Y1)
                gfx.TranslateTransform(Dimensions.LeftMargin, Dimensions.TopMargin)
                Elements.Draw(ctx)
                gfx.Restore(state)
            End Using
        End Sub

    End Class

    ''' <summary>A PDF document made of pages, written by Draw.</summary>
    Public Class Document
        Public ReadOnly Property Pages As New PageList()
        Public Property Title As String
        Public Property Author As String
        Public Property Subject As String
        Public Property Keywords As String
        Public Property Creator As String
        Public Property Producer As String
        Public Property PdfFormat As PdfFormat
        Public Property PdfVersion As PdfVersion = DefaultPdfVersion
        Public Property Optimization As DocumentOptimization
        Public Property DiskBuffering As DiskBufferingOptions
        Public Property CompressionLevel As Integer = 6
        Public Property PdfXVersion As PdfXVersion
        Public Property Security As Cryptography.Security
        Public ReadOnly Property Form As New Forms.DocumentForm()
        Public Shared Property DefaultPdfVersion As PdfVersion = PdfVersion.v1_4

        ''' <summary>The product's licence key: this stand-in needs none.</summary>
        Public Shared Sub AddLicense(key As String)
        End Sub

        Public Sub Draw(filePath As String)
            Dim dir As String = Path.GetDirectoryName(Path.GetFullPath(filePath))
            If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
            Using ms As New MemoryStream()
                Draw(ms)
                File.WriteAllBytes(filePath, ms.ToArray())
            End Using
        End Sub

        Public Sub Draw(stream As Stream)
            FontFiles.Install()
            Using target As New PdfSharp.Pdf.PdfDocument()
                target.Version = CInt(PdfVersion)
                If Not String.IsNullOrEmpty(Title) Then target.Info.Title = Title
                If Not String.IsNullOrEmpty(Author) Then target.Info.Author = Author
                If Not String.IsNullOrEmpty(Subject) Then target.Info.Subject = Subject
                If Not String.IsNullOrEmpty(Keywords) Then target.Info.Keywords = Keywords
                If Not String.IsNullOrEmpty(Creator) Then target.Info.Creator = Creator
                Dim packed As Boolean = Optimization Is Nothing OrElse Optimization.Enabled
                target.Options.CompressContentStreams = packed AndAlso CompressionLevel > 0
                target.Options.NoCompression = Not target.Options.CompressContentStreams
                ' Print work: colours are written as CMYK (RGB and grey colours are turned into CMYK).
                target.Options.ColorMode = PdfColorMode.Cmyk
                Dim ctx As New DrawContext With {.Target = target, .Forms = New Dictionary(Of Object, XPdfForm)()}
                For Each pg As Page In Pages
                    pg.Write(ctx)
                Next
                If Form.Output = Forms.FormOutput.Flatten Then FlattenForms(target)
                If Security IsNot Nothing Then Security.Apply(target)
                If target.PageCount = 0 Then target.AddPage()
                target.Save(stream, False)
            End Using
        End Sub

        Private Shared Sub FlattenForms(target As PdfSharp.Pdf.PdfDocument)
            Try
                target.Flatten()
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace

Namespace ceTe.DynamicPDF.Forms
    Public Enum FormOutput
        Retain
        Flatten
        Remove
    End Enum
    ''' <summary>How the form fields of merged pages are written.</summary>
    Public Class DocumentForm
        Public Property Output As FormOutput = FormOutput.Retain
    End Class
End Namespace

Namespace ceTe.DynamicPDF.Cryptography
    ''' <summary>Encryption of a written document.</summary>
    Public MustInherit Class Security
        Public Property OwnerPassword As String
        Public Property UserPassword As String
        Public Property AllowPrint As Boolean = True
        Public Property AllowEdit As Boolean = True
        Public Property AllowCopy As Boolean = True
        Public Property AllowUpdateAnnotsAndFields As Boolean = True
        Public Property AllowFormFilling As Boolean = True
        Public Property AllowAccessibility As Boolean = True
        Public Property AllowDocumentAssembly As Boolean = True
        Public Property AllowHighResolutionPrinting As Boolean = True
        Friend MustOverride Sub Apply(target As PdfSharp.Pdf.PdfDocument)
        Protected Sub ApplyPermissions(target As PdfSharp.Pdf.PdfDocument)
            Dim s = target.SecuritySettings
            If Not String.IsNullOrEmpty(OwnerPassword) Then s.OwnerPassword = OwnerPassword
            If Not String.IsNullOrEmpty(UserPassword) Then s.UserPassword = UserPassword
            If String.IsNullOrEmpty(OwnerPassword) AndAlso String.IsNullOrEmpty(UserPassword) Then s.OwnerPassword = Guid.NewGuid().ToString("N")
            s.PermitPrint = AllowPrint
            s.PermitModifyDocument = AllowEdit
            s.PermitExtractContent = AllowCopy
            s.PermitAnnotations = AllowUpdateAnnotsAndFields
            s.PermitFormsFill = AllowFormFilling
            s.PermitAssembleDocument = AllowDocumentAssembly
            s.PermitFullQualityPrint = AllowHighResolutionPrinting
        End Sub
    End Class
    ''' <summary>RC4 encryption with a 128-bit key.</summary>
    Public Class RC4128Security
        Inherits Security
        Public Sub New(ownerPassword As String, userPassword As String)
            Me.OwnerPassword = ownerPassword : Me.UserPassword = userPassword
        End Sub
        Friend Overrides Sub Apply(target As PdfSharp.Pdf.PdfDocument)
            ApplyPermissions(target)
            target.SecurityHandler.SetEncryptionToV2With128Bits()
        End Sub
    End Class
End Namespace
