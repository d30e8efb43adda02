Imports System.Linq
Imports Microsoft.VisualBasic.ApplicationServices
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Public Class ImpositionTests

    ' Starts the program its own way and runs job() once the main window shows; modal messages are
    ' answered, the file dialog is answered with its Open/Save button (the name is set beforehand).
    Private Shared Sub RunProgram(job As Action(Of Prinera.Form_Glowna))
        Dim app = CType(Activator.CreateInstance(GetType(Prinera.Form_Glowna).Assembly.GetType("My.MyApplication"), True), WindowsFormsApplicationBase)
        Dim failure As Exception = Nothing, started As Boolean = False
        Dim pressFileButton As EventHandler =
            Sub()
                For Each f As Form In Application.OpenForms
                    If f.Modal AndAlso f.Visible AndAlso f.GetType().FullName.Contains("CommonDialog") Then
                        Dim stack As New Stack(Of Control)({f})
                        Do While stack.Count > 0
                            Dim c = stack.Pop()
                            If TypeOf c Is Button AndAlso (c.Text.Contains("Open") OrElse c.Text.Contains("Save")) Then CType(c, Button).PerformClick() : Exit Sub
                            For Each k As Control In c.Controls : stack.Push(k) : Next
                        Loop
                    End If
                Next
            End Sub
        Dim startJob As EventHandler =
            Sub()
                Dim main = Application.OpenForms.OfType(Of Prinera.Form_Glowna).FirstOrDefault(Function(f) f.Visible)
                If started OrElse main Is Nothing Then Return
                started = True
                main.BeginInvoke(Sub()
                                     Try
                                         job(main)
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                     main.Close()
                                 End Sub)
            End Sub
        AddHandler Application.Idle, pressFileButton
        AddHandler Application.Idle, startJob
        Using New ModalAnswerer()
            Try
                app.Run(New String() {})
            Finally
                RemoveHandler Application.Idle, pressFileButton
                RemoveHandler Application.Idle, startJob
            End Try
        End Using
        If failure IsNot Nothing Then Throw New Exception("job failed", failure)
        Assert.True(started)
    End Sub

    ' A few A4 pages with text, the source job.
    Private Shared Function MakeSourcePdf(folder As String, pages As Integer) As String
        Directory.CreateDirectory(folder)
        ceTe.DynamicPDF.Font.Helvetica.GetTextWidth("x", 10) ' installs the stand-in's font resolver
        Dim doc As New PdfDocument()
        For i = 1 To pages
            Dim pg = doc.AddPage()
            pg.Width = PdfSharp.Drawing.XUnit.FromMillimeter(210) : pg.Height = PdfSharp.Drawing.XUnit.FromMillimeter(297)
            Using g = XGraphics.FromPdfPage(pg)
                g.DrawString("Page " & i, New XFont("DejaVu Sans", 40), XBrushes.Black, 100, 200)
            End Using
        Next
        Dim file = Path.Combine(folder, "job.pdf")
        doc.Save(file)
        Return file
    End Function

    ' MONO: the PDF goes into the page list, its pages fill a row of ups, and "Wykonaj" writes the
    ' imposed PDF into OUT\ beside the source: one page per sheet, each at least as large as an up.
    <Fact>
    Public Sub WykonajWritesTheImposedSheetsOfTheListedPdf()
        Dim work = Path.Combine(Path.GetTempPath(), "prinera-impose-" & Guid.NewGuid().ToString("N"))
        Dim source = MakeSourcePdf(work, 4)
        Dim sheets As Integer = 0
        RunProgram(Sub(fg)
                       fg.CMD_RibbonTabItem_MONO_Click.Execute()
                       fg.OpenFileDialog1.FileName = source
                       SettingsExport.SettingsExporter.OpenPdfFiles()
                       Assert.True(fg.DGW_ListaPlikowI.RowCount > 0)
                       fg.wybrany_wiersz = 1 ' the row of ups picked in the preview
                       fg.Item_UmiescNaUzytkachWiersz.RaiseClick()
                       fg.SB_PytajONazwe2.Value = False
                       fg.ButtonX3_WykonajImpozycje_I.PerformClick()
                       sheets = fg.DGW_Arkusze.ColumnCount
                   End Sub)
        Dim output = PdfSharp.Pdf.IO.PdfReader.Open(Path.Combine(work, "OUT", "job.pdf"), PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
        Assert.Equal(sheets, output.PageCount)
        Assert.True(output.Pages(0).Width.Millimeter >= 210 AndAlso output.Pages(0).Height.Millimeter >= 210)
    End Sub

    ' A project saved through the save button reads back through the load routine with its layout.
    <Fact>
    Public Sub ProjectSavedThenLoadedKeepsTheLayout()
        Dim work = Path.Combine(Path.GetTempPath(), "prinera-project-" & Guid.NewGuid().ToString("N"))
        Dim source = MakeSourcePdf(work, 2)
        Dim project = Path.Combine(work, "job.Prinera")
        Dim columns As Decimal = 0
        RunProgram(Sub(fg)
                       fg.CMD_RibbonTabItem_MONO_Click.Execute()
                       fg.OpenFileDialog1.FileName = source
                       SettingsExport.SettingsExporter.OpenPdfFiles()
                       fg.NUD_UzytkiKolumny.Value = 3
                       App.Geometry.ImpositionState.ExportFileSuffix = project
                       fg.ButtonItem_ZapiszUstawienia2.RaiseClick()
                       fg.NUD_UzytkiKolumny.Value = 1
                       fg.WczytajUstawieniaFull(project)
                       columns = fg.NUD_UzytkiKolumny.Value
                   End Sub)
        Assert.Equal("Project", File.ReadLines(project).First())
        Assert.Equal(3D, columns)
    End Sub

End Class
