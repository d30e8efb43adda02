' A stand-in for the O2S PDFView4NET colour, font and barcode types the program uses. The EAN-13 and GS1-128
' (Code 128) barcodes are encoded from the symbologies' public rules and drawn as bars, on screen through
' System.Drawing and into a PDF through PDFsharp 6.2.4.
Imports PdfSharp.Drawing
Imports O2S.Components.PDFView4NET.Graphics.Fonts

Namespace O2S.Components.PDFView4NET.Graphics

    Public MustInherit Class PDFColor
        Public MustOverride Function ToColor() As Color
        Public Overridable Function ToXColor() As XColor
            Return XColor.FromArgb(ToColor().ToArgb())
        End Function
    End Class

    Public Class PDFRgbColor
        Inherits PDFColor
        Private ReadOnly _color As Color
        Public Sub New(color As Color)
            _color = color
        End Sub
        Public Overrides Function ToColor() As Color
            Return _color
        End Function
    End Class

    ''' <summary>A CMYK colour, each part from 0 to 1.</summary>
    Public Class PDFCmykColor
        Inherits PDFColor
        Public Property C As Double
        Public Property M As Double
        Public Property Y As Double
        Public Property K As Double
        Public Sub New(c As Double, m As Double, y As Double, k As Double)
            Me.C = c : Me.M = m : Me.Y = y : Me.K = k
        End Sub
        Public Overrides Function ToColor() As Color
            Dim f = Function(v As Double) CInt(Math.Max(0, Math.Min(255, 255 * (1 - v) * (1 - K))))
            Return Color.FromArgb(f(C), f(M), f(Y))
        End Function
        Public Overrides Function ToXColor() As XColor
            Return XColor.FromCmyk(C, M, Y, K)
        End Function
    End Class

End Namespace

Namespace O2S.Components.PDFView4NET.Graphics.Fonts

    Public Class PDFFontBase
        Public Property Name As String = "DejaVu Sans"
        Public Property Size As Double = 9
        Public Property Bold As Boolean
    End Class

    Public Class TrueTypeFont
        Inherits PDFFontBase
        Public Sub New(font As Font, embed As Boolean, subset As Boolean)
            Name = font.Name : Size = font.SizeInPoints : Bold = font.Bold
        End Sub
    End Class

End Namespace

Namespace O2S.Components.PDFView4NET.Graphics.Barcodes

    Public Enum BarcodeTextLocation
        None = 0
        NoDisplay = 0
        AboveJustified
        AboveRegular
        BelowJustified
        BelowRegular
        AboveBottomEmbedded
        AboveBottomNonEmbedded
        BelowTopEmbedded
        BelowTopNonEmbedded
    End Enum

    ''' <summary>A one-dimensional barcode: its modules ("1" bar, "0" space) of XDimension width and YDimension height, quiet zones around, and its text above or below.</summary>
    Public MustInherit Class PDFBarcode
        Public Property Data As String = ""
        Public Property Font As PDFFontBase
        Public Property DisplayStartStopSymbols As Boolean
        Public Property DisplayCheckSum As Boolean
        Public Property EnableCheckSum As Boolean = True
        Public Property DataDisplayLocation As BarcodeTextLocation = BarcodeTextLocation.BelowRegular
        Public Property XDimension As Double = 1
        Public Property YDimension As Double = 50
        Public Property TopQuietZone As Double
        Public Property BottomQuietZone As Double
        Public Property LeftQuietZone As Double
        Public Property RightQuietZone As Double
        Public Property BarWidthReduction As Double
        Public Property BarReductionFactor As Double
        Public Property BarColor As PDFColor = New PDFRgbColor(Color.Black)
        Public Property TextColor As PDFColor = New PDFRgbColor(Color.Black)
        Public Property BackColor As PDFColor = New PDFRgbColor(Color.White)

        Protected MustOverride Function Modules() As String
        Protected MustOverride Function HumanText() As String

        Friend Function Clone() As PDFBarcode
            Return DirectCast(MemberwiseClone(), PDFBarcode)
        End Function

        Private ReadOnly Property FontSize As Double
            Get
                Return If(Font Is Nothing, 9, Font.Size)
            End Get
        End Property

        Private ReadOnly Property TextHeight As Double
            Get
                Return If(DataDisplayLocation = BarcodeTextLocation.None, 0, FontSize * 1.2)
            End Get
        End Property

        Private ReadOnly Property TextAbove As Boolean
            Get
                Select Case DataDisplayLocation
                    Case BarcodeTextLocation.AboveJustified, BarcodeTextLocation.AboveRegular, BarcodeTextLocation.AboveBottomEmbedded, BarcodeTextLocation.AboveBottomNonEmbedded
                        Return True
                End Select
                Return False
            End Get
        End Property

        Public ReadOnly Property Width As Double
            Get
                Return LeftQuietZone + Modules().Length * XDimension + RightQuietZone
            End Get
        End Property

        Public ReadOnly Property Height As Double
            Get
                Return TopQuietZone + YDimension + TextHeight + BottomQuietZone
            End Get
        End Property

        ''' <summary>Draws the barcode scaled into the rectangle x, y, w, h.</summary>
        Friend Sub Draw(c As BarcodeCanvas, x As Double, y As Double, w As Double, h As Double)
            If Width <= 0 OrElse Height <= 0 Then Return
            Dim sx = w / Width, sy = h / Height
            c.Fill(BackColor, x, y, w, h)
            Dim m = Modules()
            Dim barTop = y + (TopQuietZone + If(TextAbove, TextHeight, 0)) * sy
            Dim i = 0
            While i < m.Length
                If m(i) = "1"c Then
                    Dim n = 1
                    While i + n < m.Length AndAlso m(i + n) = "1"c
                        n += 1
                    End While
                    Dim bw = Math.Max(n * XDimension - BarWidthReduction, XDimension * 0.1)
                    c.Fill(BarColor, x + (LeftQuietZone + i * XDimension + (n * XDimension - bw) / 2) * sx, barTop, bw * sx, YDimension * sy)
                    i += n
                Else
                    i += 1
                End If
            End While
            If TextHeight > 0 Then
                Dim ty = If(TextAbove, y + TopQuietZone * sy, barTop + YDimension * sy)
                c.Text(HumanText(), If(Font Is Nothing, New PDFFontBase(), Font), FontSize * sy, TextColor, x + LeftQuietZone * sx, ty, m.Length * XDimension * sx, TextHeight * sy)
            End If
        End Sub

        Protected Shared Function DigitsOnly(s As String) As String
            Return New String((If(s, "")).Where(AddressOf Char.IsDigit).ToArray())
        End Function
    End Class

    ''' <summary>EAN-13: 12 data digits and a check digit; the first digit sets the parity of the left half.</summary>
    Public Class PDFEAN13Barcode
        Inherits PDFBarcode

        Private Shared ReadOnly LCodes As String() = {"0001101", "0011001", "0010011", "0111101", "0100011", "0110001", "0101111", "0111011", "0110111", "0001011"}
        Private Shared ReadOnly Parity As String() = {"LLLLLL", "LLGLGG", "LLGGLG", "LLGGGL", "LGLLGG", "LGGLLG", "LGGGLL", "LGLGLG", "LGLGGL", "LGGLGL"}

        Private Function Digits13() As String
            Dim d = (DigitsOnly(Data) & "000000000000").Substring(0, 12)
            Dim sum = 0
            For i = 0 To 11
                sum += (AscW(d(i)) - 48) * If(i Mod 2 = 0, 1, 3)
            Next
            Return d & ((10 - sum Mod 10) Mod 10).ToString()
        End Function

        Protected Overrides Function Modules() As String
            Dim d = Digits13()
            Dim sb As New System.Text.StringBuilder("101")
            For i = 1 To 12
                Dim l = LCodes(AscW(d(i)) - 48)
                Dim r = New String(l.Select(Function(ch) If(ch = "1"c, "0"c, "1"c)).ToArray())
                If i <= 6 Then
                    sb.Append(If(Parity(AscW(d(0)) - 48)(i - 1) = "L"c, l, StrReverse(r)))
                Else
                    sb.Append(r)
                End If
                If i = 6 Then sb.Append("01010")
            Next
            Return sb.Append("101").ToString()
        End Function

        Protected Overrides Function HumanText() As String
            Return Digits13()
        End Function
    End Class

    ''' <summary>GS1-128: Code 128 with FNC1, the application identifier and the data, in code set C when all digits (even count), else code set B.</summary>
    Public Class PDFEAN128Barcode
        Inherits PDFBarcode

        Public Property ApplicationIdentifier As String = ""

        Private Shared ReadOnly Patterns As String() = ("212222 222122 222221 121223 121322 131222 122213 122312 132212 221213 221312 231212 112232 122132 122231 113222 " &
            "123122 123221 223211 221132 221231 213212 223112 312131 311222 321122 321221 312212 322112 322211 212123 212321 232121 111323 131123 131321 " &
            "112313 132113 132311 211313 231113 231311 112133 112331 132131 113123 113321 133121 313121 211331 231131 213113 213311 213131 311123 311321 " &
            "331121 312113 312311 332111 314111 221411 431111 111224 111422 121124 121421 141122 141221 112214 112412 122114 122411 142112 142211 241211 " &
            "221114 413111 241112 134111 111242 121142 121241 114212 124112 124211 411212 421112 421211 212141 214121 412121 111143 111341 131141 114113 " &
            "114311 411113 411311 113141 114131 311141 411131 211412 211214 211232 2331112").Split(" "c)

        Protected Overrides Function Modules() As String
            Dim text = If(ApplicationIdentifier, "") & If(Data, "")
            Dim codes As New List(Of Integer)
            If text.Length > 0 AndAlso text.Length Mod 2 = 0 AndAlso DigitsOnly(text) = text Then
                codes.Add(105) : codes.Add(102)
                For i = 0 To text.Length - 1 Step 2
                    codes.Add(CInt(text.Substring(i, 2)))
                Next
            Else
                codes.Add(104) : codes.Add(102)
                For Each ch In text
                    codes.Add(Math.Max(0, Math.Min(94, AscW(ch) - 32)))
                Next
            End If
            Dim sum = codes(0)
            For i = 1 To codes.Count - 1
                sum += i * codes(i)
            Next
            codes.Add(sum Mod 103) : codes.Add(106)
            Dim sb As New System.Text.StringBuilder()
            For Each c In codes
                Dim bar = True
                For Each w In Patterns(c)
                    sb.Append(If(bar, "1"c, "0"c), AscW(w) - 48)
                    bar = Not bar
                Next
            Next
            Return sb.ToString()
        End Function

        Protected Overrides Function HumanText() As String
            Return If(String.IsNullOrEmpty(ApplicationIdentifier), "", "(" & ApplicationIdentifier & ")") & Data
        End Function
    End Class

    ''' <summary>Where a barcode is drawn: a System.Drawing surface or a PDFsharp page.</summary>
    Friend Class BarcodeCanvas
        Private ReadOnly _g As System.Drawing.Graphics
        Private ReadOnly _x As XGraphics

        Public Sub New(g As System.Drawing.Graphics)
            _g = g
        End Sub
        Public Sub New(x As XGraphics)
            _x = x
        End Sub

        Public Sub Fill(color As PDFColor, x As Double, y As Double, w As Double, h As Double)
            If _g IsNot Nothing Then
                Using b As New SolidBrush(color.ToColor())
                    _g.FillRectangle(b, CSng(x), CSng(y), CSng(w), CSng(h))
                End Using
            Else
                _x.DrawRectangle(New XSolidBrush(color.ToXColor()), x, y, w, h)
            End If
        End Sub

        Public Sub Text(s As String, font As PDFFontBase, size As Double, color As PDFColor, x As Double, y As Double, w As Double, h As Double)
            If size < 1 Then Return
            Try
                If _g IsNot Nothing Then
                    Using f As New Font(font.Name, CSng(size), If(font.Bold, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.Pixel), b As New SolidBrush(color.ToColor())
                        _g.DrawString(s, f, b, New RectangleF(CSng(x), CSng(y), CSng(w), CSng(h)), New StringFormat With {.Alignment = StringAlignment.Center})
                    End Using
                Else
                    FontSupport.EnsureResolver()
                    Dim f As New XFont(font.Name, size, If(font.Bold, XFontStyleEx.Bold, XFontStyleEx.Regular))
                    _x.DrawString(s, f, New XSolidBrush(color.ToXColor()), New XRect(x, y, w, h), XStringFormats.TopCenter)
                End If
            Catch ex As Exception
                ' No usable font: the bars stay without their text.
            End Try
        End Sub
    End Class

    ''' <summary>Gives PDFsharp the DejaVu fonts of the system when nothing else has set a font resolver.</summary>
    Friend Class FontSupport
        Implements PdfSharp.Fonts.IFontResolver

        Friend Shared Sub EnsureResolver()
            If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New FontSupport()
        End Sub

        Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
            Return New PdfSharp.Fonts.FontResolverInfo(If(bold, "DejaVuSans-Bold", "DejaVuSans"))
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
            Return IO.File.ReadAllBytes("/usr/share/fonts/truetype/dejavu/" & faceName & ".ttf")
        End Function
    End Class

End Namespace
