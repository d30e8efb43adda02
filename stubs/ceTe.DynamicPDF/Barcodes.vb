' A stand-in for ceTe DynamicPDF (the PDF writing and merging library), doing the work through PDFsharp 6.
' Barcodes drawn from their data: Code 128 and EAN-13/EAN-8 (with 2/5-digit add-ons) coded here from the
' symbology rules, QR through the Net.Codecrete.QrCodeGenerator package.
Imports PdfSharp.Drawing
Imports Net.Codecrete.QrCodeGenerator

Namespace ceTe.DynamicPDF.PageElements.BarCoding

    ''' <summary>A barcode: dark and light modules drawn from (X, Y), bars Height high, with its text below if shown.</summary>
    Public MustInherit Class BarCode
        Inherits RotatingPageElement
        Public Property Color As Color = Grayscale.Black
        Public Property TextColor As Color
        Public Property Font As Font
        Public Property FontSize As Single
        Public Property ShowText As Boolean = True
        Public Property TextAlign As Align = Align.Center
        Public Property XDimension As Single = 1
        ''' <summary>The widths, in modules, of alternate bars and spaces (a bar first).</summary>
        Friend MustOverride Function Runs() As List(Of Integer)
        Public Overridable Function GetSymbolWidth() As Single
            Return Runs().Sum() * XDimension
        End Function
        Friend Sub DrawBars(ctx As DrawContext, left As Single, top As Single, barHeight As Single)
            Dim brush As XBrush = DrawContext.BrushFor(If(Color, Grayscale.Black))
            Dim xPos As Single = left
            Dim isBar As Boolean = True
            For Each w In Runs()
                If isBar Then ctx.Gfx.DrawRectangle(brush, xPos, top, w * XDimension, barHeight)
                xPos += w * XDimension
                isBar = Not isBar
            Next
        End Sub
        Protected Shared Sub AddPattern(runs As List(Of Integer), widths As String)
            For Each ch In widths
                runs.Add(AscW(ch) - 48)
            Next
        End Sub
    End Class

    ''' <summary>Code 128 (code sets B and C, A for control characters), with its check character.</summary>
    Public Class Code128
        Inherits BarCode
        Private ReadOnly _text As String
        Private Shared ReadOnly Patterns As String() = {
            "212222", "222122", "222221", "121223", "121322", "131222", "122213", "122312", "132212", "221213",
            "221312", "231212", "112232", "122132", "122231", "113222", "123122", "123221", "223211", "221132",
            "221231", "213212", "223112", "312131", "311222", "321122", "321221", "312212", "322112", "322211",
            "212123", "212321", "232121", "111323", "131123", "131321", "112313", "132113", "132311", "211313",
            "231113", "231311", "112133", "112331", "132131", "113123", "113321", "133121", "313121", "211331",
            "231131", "213113", "213311", "213131", "311123", "311321", "331121", "312113", "312311", "332111",
            "314111", "221411", "431111", "111224", "111422", "121124", "121421", "141122", "141221", "112214",
            "112412", "122114", "122411", "142112", "142211", "241211", "221114", "413111", "241112", "134111",
            "111242", "121142", "121241", "114212", "124112", "124211", "411212", "421112", "421211", "212141",
            "214121", "412121", "111143", "111341", "131141", "114113", "114311", "411113", "411311", "113141",
            "114131", "311141", "411131", "211412", "211214", "211232", "2331112"}
        Public Sub New(text As String, x As Single, y As Single, height As Single, xDimension As Single)
            _text = If(text, "") : Me.X = x : Me.Y = y : Me.Height = height : Me.XDimension = xDimension
            FontSize = 8
        End Sub
        Public Sub New(text As String, x As Single, y As Single, height As Single)
            Me.New(text, x, y, height, 1)
        End Sub
        Public ReadOnly Property Text As String
            Get
                Return _text
            End Get
        End Property
        ''' <summary>The symbol values: start, data, check, stop.</summary>
        Private Function Values() As List(Of Integer)
            Dim v As New List(Of Integer)
            Dim s As String = _text
            Dim setNow As Char = " "c
            Dim i As Integer = 0
            While i < s.Length
                Dim digits As Integer = 0
                While i + digits < s.Length AndAlso Char.IsDigit(s(i + digits))
                    digits += 1
                End While
                Dim useC As Boolean = digits >= 4 OrElse (digits >= 2 AndAlso digits = s.Length)
                If useC Then
                    If digits Mod 2 = 1 Then
                        ' An odd run starts with one digit in B (or A), then goes on in C.
                        AddOne(v, s(i), setNow) : i += 1 : digits -= 1
                    End If
                    If setNow <> "C"c Then v.Add(If(v.Count = 0, 105, 99)) : setNow = "C"c
                    For k = 0 To digits - 1 Step 2
                        v.Add(CInt(s.Substring(i + k, 2)))
                    Next
                    i += digits
                Else
                    AddOne(v, s(i), setNow) : i += 1
                End If
            End While
            If v.Count = 0 Then v.Add(104)
            Dim sum As Integer = v(0)
            For k = 1 To v.Count - 1
                sum += v(k) * k
            Next
            v.Add(sum Mod 103)
            v.Add(106)
            Return v
        End Function
        Private Shared Sub AddOne(v As List(Of Integer), ch As Char, ByRef setNow As Char)
            Dim c As Integer = AscW(ch)
            If c > 127 Then c = AscW("?"c)
            If c < 32 Then
                If setNow <> "A"c Then v.Add(If(v.Count = 0, 103, 101)) : setNow = "A"c
                v.Add(c + 64)
            Else
                If setNow = "A"c AndAlso c < 96 Then v.Add(c - 32) : Return
                If setNow <> "B"c Then v.Add(If(v.Count = 0, 104, 100)) : setNow = "B"c
                v.Add(c - 32)
            End If
        End Sub
        Friend Overrides Function Runs() As List(Of Integer)
            Dim r As New List(Of Integer)
            For Each value In Values()
                AddPattern(r, Patterns(value))
            Next
            Return r
        End Function
        Friend Overrides Sub Draw(ctx As DrawContext)
            ctx.Turned(X, Y, Angle, Sub()
                                        Dim textH As Single = If(ShowText, FontSize * 1.2F, 0)
                                        DrawBars(ctx, X, Y, Math.Max(Height - textH, 1))
                                        If ShowText AndAlso FontSize > 0 Then
                                            Dim ta As TextAlign = If(TextAlign = Align.Left, DynamicPDF.TextAlign.Left, If(TextAlign = Align.Right, DynamicPDF.TextAlign.Right, DynamicPDF.TextAlign.Center))
                                            TextLayout.DrawText(ctx, _text, If(Font, Font.Helvetica), FontSize, ta, VAlign.Top, If(TextColor, Color), Nothing, 0, X, Y + Height - textH, GetSymbolWidth(), textH, False)
                                        End If
                                    End Sub)
        End Sub
    End Class

    ''' <summary>EAN-13 and EAN-8, scaled from their nominal size (0.33 mm modules), with an optional 2 or 5 digit add-on.</summary>
    Public MustInherit Class EanBase
        Inherits BarCode
        Private Shared ReadOnly LCodes As String() = {"3211", "2221", "2122", "1411", "1132", "1231", "1114", "1312", "1213", "3112"}
        Private Shared ReadOnly Parity13 As String() = {"LLLLLL", "LLGLGG", "LLGGLG", "LLGGGL", "LGLLGG", "LGGLLG", "LGGGLL", "LGLGLG", "LGLGGL", "LGGLGL"}
        Private Shared ReadOnly Parity5 As String() = {"GGLLL", "GLGLL", "GLLGL", "GLLLG", "LGGLL", "LLGGL", "LLLGG", "LGLGL", "LGLLG", "LLGLG"}
        Private Const NominalModule As Single = 0.33F * 72 / 25.4F
        Private ReadOnly _mainLength, _supLength As Integer
        Protected ReadOnly Main As String
        Protected ReadOnly Supplement As String
        Protected Sub New(text As String, x As Single, y As Single, scale As Single, mainLength As Integer, supLength As Integer)
            _mainLength = mainLength : _supLength = supLength
            Dim d As String = New String(If(text, "").Where(Function(c) Char.IsDigit(c)).ToArray())
            If supLength > 0 AndAlso d.Length >= supLength Then Supplement = d.Substring(d.Length - supLength) : d = d.Substring(0, d.Length - supLength)
            If d.Length < mainLength - 1 OrElse d.Length > mainLength Then Throw New ArgumentException("EAN-" & mainLength & " value must be " & (mainLength - 1) & " or " & mainLength & " digits.")
            d = d.Substring(0, mainLength - 1)
            Main = d & CheckDigit(d)
            If supLength > 0 AndAlso Supplement Is Nothing Then Supplement = New String("0"c, supLength)
            Me.X = x : Me.Y = y
            XDimension = NominalModule * scale
            Height = (If(mainLength = 13, 22.85F, 18.23F) * 72 / 25.4F) * scale
            FontSize = 9 * scale
        End Sub
        Private Shared Function CheckDigit(d As String) As Char
            Dim sum As Integer = 0
            For i = 0 To d.Length - 1
                ' Weights 3 and 1 alternate from the rightmost digit (which weighs 3).
                sum += (AscW(d(d.Length - 1 - i)) - 48) * If(i Mod 2 = 0, 3, 1)
            Next
            Return ChrW(48 + (10 - sum Mod 10) Mod 10)
        End Function
        Private ReadOnly Property LeftQuiet As Integer
            Get
                Return If(_mainLength = 13, 11, 7)
            End Get
        End Property
        Private Shared Sub AddDigit(r As List(Of Integer), digit As Char, parity As Char)
            Dim w As String = LCodes(AscW(digit) - 48)
            ' L and R codes have the same widths (R starts with a bar); G is L reversed.
            If parity = "G"c Then w = New String(w.Reverse().ToArray())
            AddPattern(r, w)
        End Sub
        ''' <summary>Runs from the left quiet zone through the end of the add-on; the first run is a space.</summary>
        Friend Overrides Function Runs() As List(Of Integer)
            Dim r As New List(Of Integer) From {0, LeftQuiet}
            AddPattern(r, "111")
            Dim leftDigits As String, rightDigits As String, parity As String
            If _mainLength = 13 Then
                leftDigits = Main.Substring(1, 6) : rightDigits = Main.Substring(7, 6) : parity = Parity13(AscW(Main(0)) - 48)
            Else
                leftDigits = Main.Substring(0, 4) : rightDigits = Main.Substring(4, 4) : parity = "LLLL"
            End If
            For i = 0 To leftDigits.Length - 1
                AddDigit(r, leftDigits(i), parity(i))
            Next
            AddPattern(r, "11111")
            For Each c In rightDigits
                AddDigit(r, c, "R"c)
            Next
            AddPattern(r, "111")
            If Supplement IsNot Nothing Then
                r.Add(9)
                AddPattern(r, "112")
                Dim sp As String
                If Supplement.Length = 2 Then
                    sp = {"LL", "LG", "GL", "GG"}(CInt(Supplement) Mod 4)
                Else
                    Dim s = Supplement.Select(Function(c) AscW(c) - 48).ToArray()
                    sp = Parity5((3 * (s(0) + s(2) + s(4)) + 9 * (s(1) + s(3))) Mod 10)
                End If
                For i = 0 To Supplement.Length - 1
                    If i > 0 Then AddPattern(r, "11")
                    AddDigit(r, Supplement(i), sp(i))
                Next
            End If
            r.Add(If(Supplement Is Nothing, 7, 5))
            Return r
        End Function
        Friend Overrides Sub Draw(ctx As DrawContext)
            ctx.Turned(X, Y, Angle, Sub() DrawSymbol(ctx))
        End Sub
        Private Sub DrawSymbol(ctx As DrawContext)
            Dim m As Single = XDimension
            Dim textH As Single = FontSize * 1.1F
            Dim barH As Single = Math.Max(Height - textH / 2, 1)
            Dim brush As XBrush = DrawContext.BrushFor(If(Color, Grayscale.Black))
            Dim runs = Me.Runs()
            Dim mainEnd As Integer = LeftQuiet + If(_mainLength = 13, 95, 67)
            Dim pos As Integer = 0
            For i = 0 To runs.Count - 1
                If i Mod 2 = 0 AndAlso runs(i) > 0 Then
                    ' Bars: guard bars run down into the text line; add-on bars start below its digits.
                    Dim rel As Integer = pos - LeftQuiet
                    Dim guard As Boolean = pos < mainEnd AndAlso (rel < 3 OrElse (rel >= If(_mainLength = 13, 45, 31) AndAlso rel < If(_mainLength = 13, 50, 36)) OrElse rel >= If(_mainLength = 13, 92, 64))
                    Dim top As Single = If(pos >= mainEnd, Y + textH, Y)
                    Dim h As Single = If(guard, barH + textH / 2, If(pos >= mainEnd, barH + textH / 2 - textH, barH - textH / 2))
                    ctx.Gfx.DrawRectangle(brush, X + pos * m, top, runs(i) * m, h)
                End If
                pos += runs(i)
            Next
            If FontSize <= 0 OrElse Not ShowText Then Return
            Dim f As Font = If(Font, Font.Helvetica)
            Dim tc As Color = If(TextColor, Color)
            Dim ty As Single = Y + barH - textH / 2
            Dim half As Integer = If(_mainLength = 13, 42, 28)
            If _mainLength = 13 Then
                TextLayout.DrawText(ctx, Main.Substring(0, 1), f, FontSize, DynamicPDF.TextAlign.Center, VAlign.Top, tc, Nothing, 0, X, ty, (LeftQuiet - 1) * m, textH, False)
                TextLayout.DrawText(ctx, Main.Substring(1, 6), f, FontSize, DynamicPDF.TextAlign.Center, VAlign.Top, tc, Nothing, 0, X + (LeftQuiet + 3) * m, ty, half * m, textH, False)
                TextLayout.DrawText(ctx, Main.Substring(7, 6), f, FontSize, DynamicPDF.TextAlign.Center, VAlign.Top, tc, Nothing, 0, X + (LeftQuiet + 50) * m, ty, half * m, textH, False)
            Else
                TextLayout.DrawText(ctx, Main.Substring(0, 4), f, FontSize, DynamicPDF.TextAlign.Center, VAlign.Top, tc, Nothing, 0, X + (LeftQuiet + 3) * m, ty, half * m, textH, False)
                TextLayout.DrawText(ctx, Main.Substring(4, 4), f, FontSize, DynamicPDF.TextAlign.Center, VAlign.Top, tc, Nothing, 0, X + (LeftQuiet + 36) * m, ty, half * m, textH, False)
            End If
            If Supplement IsNot Nothing Then
                Dim supW As Integer = If(Supplement.Length = 2, 20, 47)
                TextLayout.DrawText(ctx, Supplement, f, FontSize, DynamicPDF.TextAlign.Center, VAlign.Top, tc, Nothing, 0, X + (mainEnd + 7 + 9) * m, Y, supW * m, textH, False)
            End If
        End Sub
    End Class

    Public Class Ean13
        Inherits EanBase
        Public Sub New(text As String, x As Single, y As Single, scale As Single)
            MyBase.New(text, x, y, scale, 13, 0)
        End Sub
        Public Sub New(text As String, x As Single, y As Single)
            Me.New(text, x, y, 1)
        End Sub
    End Class
    Public Class Ean13Sup2
        Inherits EanBase
        Public Sub New(text As String, x As Single, y As Single, scale As Single)
            MyBase.New(text, x, y, scale, 13, 2)
        End Sub
    End Class
    Public Class Ean13Sup5
        Inherits EanBase
        Public Sub New(text As String, x As Single, y As Single, scale As Single)
            MyBase.New(text, x, y, scale, 13, 5)
        End Sub
    End Class
    Public Class Ean8
        Inherits EanBase
        Public Sub New(text As String, x As Single, y As Single, scale As Single)
            MyBase.New(text, x, y, scale, 8, 0)
        End Sub
        Public Sub New(text As String, x As Single, y As Single)
            Me.New(text, x, y, 1)
        End Sub
    End Class
    Public Class Ean8Sup2
        Inherits EanBase
        Public Sub New(text As String, x As Single, y As Single, scale As Single)
            MyBase.New(text, x, y, scale, 8, 2)
        End Sub
    End Class
    Public Class Ean8Sup5
        Inherits EanBase
        Public Sub New(text As String, x As Single, y As Single, scale As Single)
            MyBase.New(text, x, y, scale, 8, 5)
        End Sub
    End Class

    Public Enum QrCodeErrorCorrectionLevel
        L
        M
        Q
        H
    End Enum
    ''' <summary>QR versions 1..40 (numbered from 0).</summary>
    Public Enum QrCodeVersion
        Version1
        Version2
        Version3
        Version4
        Version5
        Version6
        Version7
        Version8
        Version9
        Version10
        Version11
        Version12
        Version13
        Version14
        Version15
        Version16
        Version17
        Version18
        Version19
        Version20
        Version21
        Version22
        Version23
        Version24
        Version25
        Version26
        Version27
        Version28
        Version29
        Version30
        Version31
        Version32
        Version33
        Version34
        Version35
        Version36
        Version37
        Version38
        Version39
        Version40
    End Enum
    Public Enum QrCodeEncoding
        [Auto]
        byteenc
        alphaNumeric
        numeric
        kanjimode
        ECI
    End Enum

    ''' <summary>A QR code of the given data, encoding, error correction level and (smallest) version; no quiet zone.</summary>
    Public Class QrCode
        Inherits BarCode
        Private ReadOnly _qr As Net.Codecrete.QrCodeGenerator.QrCode
        Public Sub New(text As String, x As Single, y As Single, encoding As QrCodeEncoding, level As QrCodeErrorCorrectionLevel, version As QrCodeVersion)
            Me.X = x : Me.Y = y
            text = If(text, "")
            Dim ecc As Net.Codecrete.QrCodeGenerator.QrCode.Ecc = CType(CInt(level), Net.Codecrete.QrCodeGenerator.QrCode.Ecc)
            Dim v As Integer = Math.Max(1, Math.Min(40, CInt(version) + 1))
            Try
                Select Case encoding
                    Case QrCodeEncoding.byteenc, QrCodeEncoding.ECI
                        Dim eci As ECI = If(encoding = QrCodeEncoding.ECI, ECI.FromValue(26), ECI.None)
                        _qr = Net.Codecrete.QrCodeGenerator.QrCode.EncodeSegments(DataSegment.FromBinaryData(System.Text.Encoding.UTF8.GetBytes(text), eci, v, False), ecc, v, 40, False)
                    Case Else
                        Dim kanji As KanjiStrategy = If(encoding = QrCodeEncoding.kanjimode, KanjiStrategy.Enabled, KanjiStrategy.Disabled)
                        _qr = Net.Codecrete.QrCodeGenerator.QrCode.EncodeTextAdvanced(text, ecc, False, v, 40, ECI.Automatic, Nothing, kanji, Nothing)
                End Select
            Catch ex As Exception When TypeOf ex IsNot DataTooLongException
                _qr = Net.Codecrete.QrCodeGenerator.QrCode.EncodeText(text, ecc)
            End Try
        End Sub
        Public Property XDimensionMilliMeters As Single
            Get
                Return XDimension * 25.4F / 72
            End Get
            Set(value As Single)
                XDimension = value * 72 / 25.4F
            End Set
        End Property
        Friend Overrides Function Runs() As List(Of Integer)
            Return New List(Of Integer) From {_qr.Size}
        End Function
        Public Function GetSymbolHeight() As Single
            Return _qr.Size * XDimension
        End Function
        Friend Overrides Sub Draw(ctx As DrawContext)
            ctx.Turned(X, Y, Angle, Sub()
                                        Dim brush As XBrush = DrawContext.BrushFor(If(Color, Grayscale.Black))
                                        For row = 0 To _qr.Size - 1
                                            For col = 0 To _qr.Size - 1
                                                If _qr.GetModule(col, row) Then ctx.Gfx.DrawRectangle(brush, X + col * XDimension, Y + row * XDimension, XDimension, XDimension)
                                            Next
                                        Next
                                    End Sub)
        End Sub
    End Class
End Namespace
