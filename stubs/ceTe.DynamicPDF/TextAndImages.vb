' A stand-in for ceTe DynamicPDF (the PDF writing and merging library), doing the work through PDFsharp 6.
' Fonts read from font files and bitmaps placed on pages.
Imports System.IO
Imports PdfSharp.Drawing

Namespace ceTe.DynamicPDF.Text
    ''' <summary>
    ''' A font from a TrueType font file, given by path or file name. Where the file is not there, or holds outlines
    ''' PDFsharp cannot embed, DejaVu Sans stands in for it.
    ''' </summary>
    Public Class OpenTypeFont
        Inherits Font
        Public Property Embed As Boolean = True
        Public Sub New(fontFile As String)
            MyBase.New(IO.Path.GetFileNameWithoutExtension(If(fontFile, "")), FamilyFor(fontFile), False)
        End Sub
        Private Shared Function FamilyFor(fontFile As String) As String
            If String.IsNullOrEmpty(fontFile) Then Return "DejaVu Sans"
            For Each candidate In {fontFile, IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), IO.Path.GetFileName(fontFile))}
                Try
                    If candidate <> "" AndAlso File.Exists(candidate) AndAlso IsTrueType(candidate) Then Return "file:" & IO.Path.GetFullPath(candidate)
                Catch ex As Exception
                End Try
            Next
            Dim n As String = fontFile.ToLowerInvariant()
            Dim bold As Boolean = n.Contains("bd.") OrElse n.Contains("bold")
            Return If(n.Contains("narrow") OrElse n.Contains("condensed"), "DejaVu Sans Condensed", "DejaVu Sans") & If(bold, " Bold", "")
        End Function
        Private Shared Function IsTrueType(file As String) As Boolean
            Dim head(3) As Byte
            Using f = IO.File.OpenRead(file)
                If f.Read(head, 0, 4) < 4 Then Return False
            End Using
            Return (head(0) = 0 AndAlso head(1) = 1 AndAlso head(2) = 0 AndAlso head(3) = 0) OrElse System.Text.Encoding.ASCII.GetString(head) = "true"
        End Function
    End Class
End Namespace

Namespace ceTe.DynamicPDF.Imaging
    ''' <summary>A bitmap read from a file; Width and Height are in pixels.</summary>
    Public Class ImageData
        Private ReadOnly _bytes As Byte()
        Public ReadOnly Property Width As Integer
        Public ReadOnly Property Height As Integer
        Private Sub New(bytes As Byte(), w As Integer, h As Integer)
            _bytes = bytes : Width = w : Height = h
        End Sub
        ''' <summary>Reads a bitmap; kinds PDFsharp does not read itself (TIFF, GIF, ...) are turned into PNG first.</summary>
        Public Shared Function GetImage(filePath As String) As ImageData
            Dim bytes As Byte() = File.ReadAllBytes(filePath)
            Using ms As New MemoryStream(bytes), bmp As New System.Drawing.Bitmap(ms)
                Dim fmt = bmp.RawFormat
                If Not (fmt.Equals(System.Drawing.Imaging.ImageFormat.Jpeg) OrElse fmt.Equals(System.Drawing.Imaging.ImageFormat.Png) OrElse fmt.Equals(System.Drawing.Imaging.ImageFormat.Bmp)) Then
                    Using outMs As New MemoryStream()
                        bmp.Save(outMs, System.Drawing.Imaging.ImageFormat.Png)
                        bytes = outMs.ToArray()
                    End Using
                End If
                Return New ImageData(bytes, bmp.Width, bmp.Height)
            End Using
        End Function
        Friend Sub DrawAt(ctx As DrawContext, x As Single, y As Single, w As Single, h As Single)
            Using img As XImage = XImage.FromStream(New MemoryStream(_bytes, False))
                ctx.Gfx.DrawImage(img, x, y, w, h)
            End Using
        End Sub
    End Class
End Namespace
