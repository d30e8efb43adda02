Imports System.Linq
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO
Imports PdfSharp.Pdf.Content

' The barcode tools as the main window opens them (Global.My.Forms default instances), driven through
' their own buttons; the save/open dialogs are answered with the name they show.
Public Class BarcodeTests

    Private Shared Function NewFolder(name As String) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "prinera-tests", name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ' One page holding the drawn symbol (every bar is drawn: a code has more than 30), wider than tall.
    Private Shared Sub AssertOneBarcodePage(pdfFile As String)
        Using pdf = PdfReader.Open(pdfFile, PdfDocumentOpenMode.Import)
            Assert.Equal(1, pdf.PageCount)
            Assert.True(ContentReader.ReadContent(pdf.Pages(0)).Count > 30)
            Assert.True(pdf.Pages(0).Width.Point > pdf.Pages(0).Height.Point)
        End Using
    End Sub

    <Fact>
    Public Sub Code128WritesTheTypedCode()
        Dim dir = NewFolder("code128")
        Dim dlg = Global.My.MyProject.Forms.Dodatkowe_Code128
        Using New ModalAnswerer()
            dlg.Show()
            dlg.TB_SingleCode.Text = "ABC123"
            dlg.SaveFileDialog1.InitialDirectory = dir
            dlg.ButtonX_Wykonaj.PerformClick()
        End Using
        dlg.Close()
        AssertOneBarcodePage(Path.Combine(dir, "ABC123.pdf"))
    End Sub

    <Fact>
    Public Sub Ean13WritesTheTypedCode()
        Dim dir = NewFolder("ean13")
        Dim dlg = Global.My.MyProject.Forms.Dodatkowe_EAN13_v1
        Using New ModalAnswerer()
            dlg.Show()
            dlg.TB_SingleCode.Text = "590123412345"
            dlg.SaveFileDialog1.InitialDirectory = dir
            dlg.ButtonX_Wykonaj.PerformClick()
        End Using
        dlg.Close()
        AssertOneBarcodePage(Path.Combine(dir, "590123412345.pdf"))
    End Sub

    <Fact>
    Public Sub QrWritesTheTypedText()
        Dim dir = NewFolder("qr")
        Dim dlg = Global.My.MyProject.Forms.Dodatkowe_QR
        Using New ModalAnswerer()
            dlg.Show()
            dlg.TB_SingleCode.Text = "HELLO"
            dlg.SaveFileDialog1.InitialDirectory = dir
            dlg.ButtonX_Wykonaj.PerformClick()
        End Using
        dlg.Close()
        Using pdf = PdfReader.Open(Path.Combine(dir, "HELLO.pdf"), PdfDocumentOpenMode.Import)
            Assert.Equal(1, pdf.PageCount)
            Assert.True(ContentReader.ReadContent(pdf.Pages(0)).Count > 30)
        End Using
    End Sub

    ' The list tool: a text file of codes opened, one page per valid code with its barcode drawn.
    <Fact>
    Public Sub Ean13AnnotationsOnePagePerValidCode()
        Dim dir = NewFolder("ean13annot")
        File.WriteAllLines(Path.Combine(dir, "lista.txt"), {"590123412345", "not a code", "400638133393"})
        Dim dlg = Global.My.MyProject.Forms.DodatkoweEAN13
        Using New ModalAnswerer()
            dlg.Show()
            dlg.OpenFileDialog1.InitialDirectory = dir
            dlg.OpenFileDialog1.FileName = "lista.txt"
            dlg.Button_Otworz1.PerformClick()
            dlg.ButtonX_Wykonaj.PerformClick()
        End Using
        dlg.Close()
        Using pdf = PdfReader.Open(Path.Combine(dir, "lista_ANNOT_slE.pdf"), PdfDocumentOpenMode.Import)
            Assert.Equal(2, pdf.PageCount)
            For Each page As PdfPage In pdf.Pages
                Assert.True(ContentReader.ReadContent(page).Count > 30)
            Next
        End Using
    End Sub

    ' The EAN-13 list tool in combined mode: the save dialog's suggested name (no overwrite question)
    ' gives a PDF beside the list, and the list itself is left as it was.
    <Fact>
    Public Sub Ean13ListSavesAPdfBesideTheList()
        Dim dir = NewFolder("ean13list")
        Dim lista = Path.Combine(dir, "kody.txt")
        File.WriteAllLines(lista, {"590123412345", "400638133393"})
        Dim dlg = Global.My.MyProject.Forms.Dodatkowe_EAN13_v1
        Using New ModalAnswerer()
            dlg.Show()
            dlg.OpenFileDialog1.InitialDirectory = dir
            dlg.OpenFileDialog1.FileName = "kody.txt"
            dlg.SaveFileDialog1.InitialDirectory = dir
            dlg.SaveFileDialog1.OverwritePrompt = False
            dlg.Button_Otworz1.PerformClick()
        End Using
        dlg.Close()
        Assert.Equal({"590123412345", "400638133393"}, File.ReadAllLines(lista))
        Using pdf = PdfReader.Open(Path.Combine(dir, "kody.pdf"), PdfDocumentOpenMode.Import)
            Assert.Equal(2, pdf.PageCount)
        End Using
    End Sub

    ' The EAN-13 tool with its bars in a spot colour at 50 % tint (the colour dialog hands the choice
    ' back through the tool's spot fields): the bars print at half the strength of the ink's black.
    <Fact>
    Public Sub Ean13SpotBarsAtHalfTint()
        Dim dir = NewFolder("ean13spot")
        Dim dlg = Global.My.MyProject.Forms.Dodatkowe_EAN13_v1
        Using New ModalAnswerer()
            dlg.Show()
            dlg.kkSpot = True
            dlg.kkSpotName = "Pantone 300"
            dlg.kkSpotTinta = 50
            dlg.TB_SingleCode.Text = "590123412345"
            dlg.SaveFileDialog1.InitialDirectory = dir
            dlg.ButtonX_Wykonaj.PerformClick()
        End Using
        dlg.Close()
        Using pdf = PdfReader.Open(Path.Combine(dir, "590123412345.pdf"), PdfDocumentOpenMode.Import)
            Dim fills = ContentReader.ReadContent(pdf.Pages(0)).OfType(Of Objects.COperator)().Where(Function(o) o.OpCode.Name = "k").Select(Function(o) String.Join(" ", o.Operands.Select(Function(v) v.ToString()))).ToList()
            Assert.Contains("0 0 0 0.5", fills)
        End Using
    End Sub

End Class
