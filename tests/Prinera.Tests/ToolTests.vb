Imports System.Linq
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO
Imports Prinera

''' <summary>
''' The Dodatkowe_* PDF tools, each driven as a user drives it: the form is opened as the main
''' window opens it, the fields its Open button fills are set, and its action button is clicked.
''' The written PDF is read back with PDFsharp.
''' </summary>
<Collection("Forms")>
Public Class ToolTests
    Implements IDisposable

    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "ToolTests_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly answers As New ModalAnswerer()

    Public Sub New()
        Directory.CreateDirectory(dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        answers.Dispose()
        Try : Directory.Delete(dir, True) : Catch : End Try
    End Sub

    ''' <summary>A PDF of pages h points high whose widths (w, w+10, w+20 ...) tell them apart.</summary>
    Private Function MakePdf(name As String, pages As Integer, Optional w As Double = 200, Optional h As Double = 300) As String
        Dim file = Path.Combine(dir, name)
        Using doc As New PdfDocument()
            For i = 1 To pages
                Dim p = doc.AddPage()
                p.Width = PdfSharp.Drawing.XUnit.FromPoint(w + (i - 1) * 10) : p.Height = PdfSharp.Drawing.XUnit.FromPoint(h)
                Using g = XGraphics.FromPdfPage(p)
                    g.DrawRectangle(XPens.Black, 10, 10, i * 10, 20)
                End Using
            Next
            doc.Save(file)
        End Using
        Return file
    End Function

    ''' <summary>What a tool's Open button leaves behind for a PDF it accepted (ConvertSourceToPdf's tail).</summary>
    Private Shared Sub Opened(file As String)
        App.Geometry.ImpositionState.LastOpenedFile = file
        SettingsExport.SettingsExporter.TryMeasureFilePage(file, 1, True)
    End Sub

    ''' <summary>Sets the private field a tool's Open button fills from its file dialog.</summary>
    Private Shared Sub SetField(form As Object, name As String, value As Object)
        form.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, value)
    End Sub

    ''' <summary>The widths of the pages of a written PDF, in order.</summary>
    Private Shared Function Widths(file As String) As String
        Using doc = ReadPdf(file)
            Return String.Join(",", doc.Pages.Cast(Of PdfPage)().Select(Function(p) CInt(p.Width.Point)))
        End Using
    End Function

    ' A 200 x 300 page whose trim box lies 30 below its top and 10 above its bottom.
    Private Function MakeTrimmedPdf(name As String) As String
        Dim file = Path.Combine(dir, name)
        Using doc As New PdfDocument()
            Dim p = doc.AddPage()
            p.Width = PdfSharp.Drawing.XUnit.FromPoint(200) : p.Height = PdfSharp.Drawing.XUnit.FromPoint(300)
            p.TrimBox = New PdfRectangle(New XPoint(10, 10), New XPoint(190, 270))
            doc.Save(file)
        End Using
        Return file
    End Function

    Private Shared Function ReadPdf(file As String) As PdfDocument
        Assert.True(System.IO.File.Exists(file), "missing output " & file)
        Return PdfReader.Open(file, PdfDocumentOpenMode.Import)
    End Function

    Private Shared Function Size(p As PdfPage) As String
        Return CInt(p.Width.Point) & "x" & CInt(p.Height.Point)
    End Function

    <Fact>
    Public Sub RotatorTurnsEveryPageAQuarter()
        Dim src = MakePdf("rot.pdf", 2)
        Dim f = Global.My.Forms.Dodatkowe_Obracacz_OK
        f.Show()
        Try
            Opened(src)
            f.NazwaPDFprzetwarzany = src
            f.rb90.Checked = True
            f.Button_Obroc.PerformClick()
        Finally
            f.Close()
        End Try
        Using out = ReadPdf(Path.Combine(dir, "rot_R.pdf"))
            Assert.Equal(2, out.PageCount)
            Assert.Equal("300x200", Size(out.Pages(0)))
        End Using
    End Sub

    <Fact>
    Public Sub ScalerScalesPagesByPercent()
        Dim src = MakePdf("sc.pdf", 1)
        Dim f = Global.My.Forms.Dodatkowe_Skalowacz_OK
        f.Show()
        Try
            Opened(src)
            f.NazwaPDFprzetwarzany = src
            f.SB_SkalowanieProcentowe.Value = True
            f.NUD_Hproc.Value = 50
            f.NUD_Vproc.Value = 50
            f.Button_Start.PerformClick()
        Finally
            f.Close()
        End Try
        Using out = ReadPdf(Path.Combine(dir, "sc_CP.pdf"))
            Assert.Equal("100x150", Size(out.Pages(0)))
        End Using
    End Sub

    <Fact>
    Public Sub SplitterWritesOddAndEvenPages()
        Dim src = MakePdf("sp.pdf", 5)
        Dim f = Global.My.Forms.Dodatkowe_Wydzielacz_OK
        f.Show()
        Try
            Opened(src)
            SetField(f, "Sciezka_do_pliku", src)
            f.ButtonX_WydzielParzyste.RaiseClick()
        Finally
            f.Close()
        End Try
        Assert.Equal("200,220,240", Widths(Path.Combine(dir, "sp_nieparzyste.pdf")))
        Assert.Equal("210,230", Widths(Path.Combine(dir, "sp_parzyste.pdf")))
    End Sub

    <Fact>
    Public Sub SplitterNamesTheRestWithoutTheExtractedPages()
        Dim src = MakePdf("wr.pdf", 4)
        Dim f = Global.My.Forms.Dodatkowe_Wydzielacz_OK
        f.Show()
        Try
            Opened(src)
            SetField(f, "Sciezka_do_pliku", src)
            f.TextBox_Zakres.Text = "2"
            f.SB_UtworzBezWydzielonych.Value = True
            f.ButtonX_Wydziel.PerformClick()
        Finally
            f.Close()
        End Try
        Assert.Equal("200,220,230", Widths(Path.Combine(dir, "wr_bez_Wydzielonych.pdf")))
    End Sub

    ' A letter the splitter lets through ("a") reaches the range parser, which names the bad
    ' segment instead of failing on it.
    <Fact>
    Public Sub SplitterReportsARangeWithALetter()
        Dim src = MakePdf("wl.pdf", 4)
        Dim f = Global.My.Forms.Dodatkowe_Wydzielacz_OK
        f.Show()
        Try
            Opened(src)
            SetField(f, "Sciezka_do_pliku", src)
            f.TextBox_Zakres.Text = "2a"
            f.ButtonX_Wydziel.PerformClick()
        Finally
            f.Close()
        End Try
        Assert.Equal({Global.My.Resources.ResourceStrings.txtBledna_wartosc_w_definicji_zakresu_stron & " 2a"}, answers.Messages)
        Assert.Equal({src}, Directory.GetFiles(dir, "*.pdf"))
    End Sub

    <Fact>
    Public Sub Splitter2WritesFilesOfNPages()
        Dim src = MakePdf("s2.pdf", 5)
        Dim f = Global.My.Forms.Dodatkowe_Wydzielacz2_OK
        f.Show()
        Try
            Opened(src)
            SetField(f, "plik", src)
            f.II_StronWPliku.Value = 2
            f.ButtonX_Wydziel.PerformClick()
        Finally
            f.Close()
        End Try
        Assert.Equal("200,210", Widths(Path.Combine(dir, "s2 1 (Str.1--2).pdf")))
        Assert.Equal("240", Widths(Path.Combine(dir, "s2 3 (Str.5--5).pdf")))
    End Sub

    <Fact>
    Public Sub ShufflerReversesThePageOrder()
        Dim src = MakePdf("ta.pdf", 3)
        Dim f = Global.My.Forms.Dodatkowe_Tasowacz_OK
        f.Show()
        Try
            Opened(src)
            SetField(f, "PlikZrodlowy_Tasowacz", src)
            f.Button_Tasuj.PerformClick()
        Finally
            f.Close()
        End Try
        Assert.Equal("220,210,200", Widths(Path.Combine(dir, "ta_tasowanie.pdf")))
    End Sub

    <Fact>
    Public Sub DuplicatorRepeatsEveryPage()
        Dim src = MakePdf("pw.pdf", 2)
        Dim f = Global.My.Forms.Dodatkowe_Powielacz
        f.Show()
        Try
            Opened(src)
            SetField(f, "Plik_PDF", src)
            f.nud_LicznikPowielen.Value = 3
            f.Button_Start.PerformClick()
        Finally
            f.Close()
        End Try
        Assert.Equal("200,200,200,210,210,210", Widths(Path.Combine(dir, "pw_powielone.pdf")))
    End Sub

    <Fact>
    Public Sub InterleaverPutsASeparatorAfterEveryPage()
        Dim a = MakePdf("pa.pdf", 2)
        Dim b = MakePdf("pb.pdf", 2, 100)
        Dim f = Global.My.Forms.Dodatkowe_Przekladacz
        f.Show()
        Try
            SetField(f, "plikA", a)
            SetField(f, "pdf_licznik", 2)
            SetField(f, "plikB", b)
            f.NUD_StronPrzekladki.MaxValue = 2
            f.Button_Przeloz.PerformClick()
        Finally
            f.Close()
        End Try
        Assert.Equal("200,100,210,110", Widths(Path.Combine(dir, "Impozycja", "pa_Przelozone.pdf")))
    End Sub

    <Fact>
    Public Sub MergerJoinsTheDroppedFiles()
        Dim a = MakePdf("ma.pdf", 2)
        Dim b = MakePdf("mb.pdf", 1, 100)
        Dim f = Global.My.Forms.Dodatkowe_Scalacz_OK
        f.Show()
        Try
            Dim drop As New DataObject(DataFormats.FileDrop, New String() {a, b})
            GetType(Form).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
            f.ListaPlikow.SelectedIndex = 0
            f.Button_Polacz.PerformClick()
        Finally
            f.Close()
        End Try
        Assert.Equal("200,210,100", Widths(Path.Combine(dir, "ma_Merge.pdf")))
    End Sub

    <Fact>
    Public Sub CutterCutsEveryPageIntoColumns()
        Dim src = MakePdf("rc.pdf", 1)
        Dim f = Global.My.Forms.Dodatkowe_Rozcinacz_OK
        f.Show()
        Try
            Opened(src)
            SetField(f, "Mk", src)
            f.czesci_w_kolumnach.Value = 2
            f.czesci_w_wierszach.Value = 1
            f.Button_Rozetnij.PerformClick()
        Finally
            f.Close()
        End Try
        Dim parts = Directory.GetFiles(dir, "rc *rozci*.pdf")
        Assert.Equal(2, parts.Length)
        Assert.Equal("100", Widths(parts(0)))
    End Sub

    <Fact>
    Public Sub SpreadCutterSplitsSpreadsIntoSinglePages()
        Dim src = MakePdf("rw.pdf", 2, 400)
        Dim f = Global.My.Forms.Dodatkowe_Rozcinacz_RW
        f.Show()
        Try
            Opened(src)
            SetField(f, "PlikWejsciowyPDF", src)
            f.SB_RozetnijPS.Value = True
            f.SB_RozetnijOS.Value = True
            f.Button_Rozetnij.PerformClick()
        Finally
            f.Close()
        End Try
        Assert.Equal("200,200,205,205", Widths(Path.Combine(dir, "rw rozcięcie.pdf")))
        Assert.Equal("400,410", Widths(src))
    End Sub

    <Fact>
    Public Sub BleedAdderGrowsEveryPageByTheBleed()
        Dim src = MakePdf("bl.pdf", 1)
        Dim f = Global.My.Forms.Dodatkowe_Spadododawacz_OK
        f.Show()
        Try
            Opened(src)
            f.NazwaPDFprzetwarzany = src
            f.Button_DodajSpady.Enabled = True
            For Each n In {f.NUD_SpadL, f.NUD_SpadP, f.NUD_SpadG, f.NUD_SpadD}
                n.Value = 10
            Next
            f.Button_DodajSpady.PerformClick()
        Finally
            f.Close()
        End Try
        Using out = ReadPdf(Path.Combine(dir, "SPD_bl" & SettingsExport.SettingsExporter.OutputFileSuffix & StringTable.StringTable.LookupString(43468)))
            Assert.Equal("257x357", Size(out.Pages(0)))
        End Using
    End Sub

    <Fact>
    Public Sub BleedAdderKeepsTheTrimBoxOverThePageWhenTopAndBottomGapsDiffer()
        Dim src = MakeTrimmedPdf("gap.pdf")
        Dim f = Global.My.Forms.Dodatkowe_Spadododawacz_OK
        f.Show()
        Try
            Opened(src)
            f.NazwaPDFprzetwarzany = src
            f.Button_DodajSpady.Enabled = True
            For Each n In {f.NUD_SpadL, f.NUD_SpadP, f.NUD_SpadG, f.NUD_SpadD}
                n.Value = 10
            Next
            f.Button_DodajSpady.PerformClick()
        Finally
            f.Close()
        End Try
        Using out = ReadPdf(Path.Combine(dir, "SPD_gap" & SettingsExport.SettingsExporter.OutputFileSuffix & StringTable.StringTable.LookupString(43468)))
            ' The page grows by the bleed on the left and at the bottom, so the trim box moves by it.
            Dim b = 10 * SettingsExport.SettingsExporter.UnitScale
            Dim t = out.Pages(0).TrimBox
            Assert.Equal(String.Join(",", {10 + b, 10 + b, 190 + b, 270 + b}.Select(Function(v) Math.Round(v, 1))), String.Join(",", {t.X1, t.Y1, t.X2, t.Y2}.Select(Function(v) Math.Round(v, 1))))
        End Using
    End Sub

    <Fact>
    Public Sub FlattenerWritesTheChosenFileFlattened()
        Dim src = MakePdf("fl.pdf", 2)
        Dim f = Global.My.Forms.Dodatkowe_FlattenForm
        f.Show()
        Try
            f.OpenFileDialog1.InitialDirectory = dir
            f.OpenFileDialog1.FileName = src
            f.Button_OtworzPlik.PerformClick()
        Finally
            f.Close()
        End Try
        Assert.Equal("200,210", Widths(Path.Combine(dir, "fl - Roz.pdf")))
    End Sub

    <Fact>
    Public Sub FlattenerReportsAFileItCannotRead()
        Dim src = Path.Combine(dir, "bad.pdf")
        System.IO.File.WriteAllText(src, "not a pdf")
        Dim f = Global.My.Forms.Dodatkowe_FlattenForm
        f.Show()
        Try
            f.OpenFileDialog1.InitialDirectory = dir
            f.OpenFileDialog1.FileName = src
            f.Button_OtworzPlik.PerformClick()
        Finally
            f.Close()
        End Try
        Assert.False(System.IO.File.Exists(Path.Combine(dir, "bad - Roz.pdf")))
        Assert.Equal(2, answers.Messages.Count)
    End Sub

    ''' <summary>The rasteriser shown with src opened as its open button leaves it, PNG chosen.</summary>
    Private Shared Function OpenRasterizerForPng(src As String) As Dodatkowe_RasteryzatorRGB
        Dim f = Global.My.Forms.Dodatkowe_RasteryzatorRGB
        f.Show()
        Opened(src)
        SetField(f, "SciezkaPlikuPDF", src)
        SetField(f, "myPDF", O2S.Components.PDFRender4NET.PDFFile.Open(src))
        f.RB_PNG.Checked = True
        Return f
    End Function

    <Fact>
    Public Sub RasterizerWritesOneImagePerPageAtTheChosenResolution()
        Dim src = MakePdf("ra.pdf", 2)
        Dim f = OpenRasterizerForPng(src)
        Try
            f.DpiNumeric.Value = 144
            f.ButtonX_Wykonaj.PerformClick()
        Finally
            f.Close()
        End Try
        Dim images = Directory.GetFiles(Path.Combine(dir, "144"), "ra_*")
        Assert.Equal(2, images.Length)
        Using img = System.Drawing.Image.FromFile(images.OrderBy(Function(n) n).First())
            Assert.Equal(New System.Drawing.Size(400, 600), img.Size)
        End Using
    End Sub

    ' With the merge switch on, the page images are also joined into one PDF, which is named as
    ' a PDF whatever image format was chosen.
    <Fact>
    Public Sub RasterizerMergesThePagesIntoAPdfFile()
        Dim src = MakePdf("rm.pdf", 2)
        Dim f = OpenRasterizerForPng(src)
        Try
            f.DpiNumeric.Value = 72
            f.SB_Polacz.Value = True
            f.ButtonX_Wykonaj.PerformClick()
        Finally
            f.Close()
        End Try
        Dim merged = Directory.GetFiles(Path.Combine(dir, "72"), "rm_Print_*").Single()
        Assert.Equal(".pdf", Path.GetExtension(merged))
        Assert.Equal("%PDF", System.Text.Encoding.ASCII.GetString(System.IO.File.ReadAllBytes(merged), 0, 4))
    End Sub

    <Fact>
    Public Sub RenamerCopiesTheFolderPdfsUnderNumberedNames()
        Dim a = MakePdf("x.pdf", 1)
        Dim b = MakePdf("y.pdf", 1, 100)
        Dim f = Global.My.Forms.Dodatkowe_RenameName
        SetField(f, "Folder_Zrodlowy", dir)
        f.Show()
        Dim name = "nr"
        Try
            f.TB_NowaNazaPliku.Text = name
            GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.TB_NowaNazaPliku, {EventArgs.Empty})
            f.Chb_Copy.Checked = True
            f.Button_Start.PerformClick()
        Finally
            f.Close()
        End Try
        Dim made = Directory.GetFiles(Path.Combine(dir, name), "*.pdf", SearchOption.AllDirectories).Select(Function(n) Path.GetFileName(n)).OrderBy(Function(n) n)
        Assert.Equal({name & "_1.pdf", name & "_2.pdf"}, made)
        Assert.True(System.IO.File.Exists(a) AndAlso System.IO.File.Exists(b))
    End Sub

    ' The guards every tool rests on: no file chosen, or a range with a character outside digits,
    ' commas and hyphens, gives a message and writes nothing.
    <Fact>
    Public Sub ToolsRefuseToRunWithoutAFileOrWithABadRange()
        Dim src = MakePdf("g.pdf", 2)
        Dim f = Global.My.Forms.Dodatkowe_Obracacz_OK
        f.Show()
        Try
            f.Button_Obroc.PerformClick()
            Opened(src)
            f.NazwaPDFprzetwarzany = src
            f.SB_ZakresStron.Value = True
            f.TextBox_Zakres.Text = "1;2"
            f.Button_Obroc.PerformClick()
        Finally
            f.Close()
        End Try
        Assert.Equal({Global.My.Resources.ResourceStrings.txtWybierz_plik_do_przetworzenia, Global.My.Resources.ResourceStrings.txtNiedozwolony_znak_w_definicji_zakresu & vbCrLf & ",;"}, answers.Messages)
        Assert.Equal({src}, Directory.GetFiles(dir, "*.pdf"))
    End Sub

    ' A quarter turn keeps the trim box the size of the turned trim, with its left side left of
    ' its right.
    <Fact>
    Public Sub RotatorTurnsTheTrimBoxWithThePage()
        Dim src = MakeTrimmedPdf("rt.pdf")
        Dim f = Global.My.Forms.Dodatkowe_Obracacz_OK
        f.Show()
        Try
            Opened(src)
            f.NazwaPDFprzetwarzany = src
            f.rb90.Checked = True
            f.Button_Obroc.PerformClick()
        Finally
            f.Close()
        End Try
        Using out = ReadPdf(Path.Combine(dir, "rt_R.pdf"))
            Dim t = out.Pages(0).TrimBox
            Assert.Equal("260x180", CInt(t.X2 - t.X1) & "x" & CInt(t.Y2 - t.Y1))
        End Using
    End Sub

    ''' <summary>
    ''' The renumbering tool shown with the test folder as base and fonts folder (the tool lists the
    ''' fonts of the fonts folder and needs one); act runs on it, then it is closed and both folders
    ''' are put back.
    ''' </summary>
    Private Sub WithRenumerator(act As Action(Of Dodatkowe_Renumerator))
        Dim oldBasePath = SettingsExport.SettingsExporter.BasePath
        Dim oldFonts = SettingsExport.SettingsExporter.FontsFolderPath
        SettingsExport.SettingsExporter.BasePath = dir & Path.DirectorySeparatorChar
        SettingsExport.SettingsExporter.FontsFolderPath = dir
        System.IO.File.Copy("/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf", Path.Combine(dir, "DejaVuSans.ttf"))
        Dim f = Global.My.Forms.Dodatkowe_Renumerator
        f.Show()
        Application.DoEvents()
        Try
            act(f)
        Finally
            f.Close()
            SettingsExport.SettingsExporter.BasePath = oldBasePath
            SettingsExport.SettingsExporter.FontsFolderPath = oldFonts
        End Try
    End Sub

    ' The last page measured (here one of another file) is wider than the page shown: the preview
    ' page takes the size of the page shown.
    <Fact>
    Public Sub RenumeratorPreviewTakesTheSizeOfThePageShown()
        Dim src = MakePdf("rn.pdf", 1)
        WithRenumerator(
            Sub(f)
                Opened(MakePdf("inny.pdf", 1, 300))
                ' What its Open button fills for the file.
                SetField(f, "SourceFilePath", src)
                SetField(f, "LabelEnabledPages", New Boolean() {True, True})
                SetField(f, "PageRectangleEnabled", New Boolean() {True, True})
                SetField(f, "IsSourceLoaded", True)
                f.btn_SIATKA.PerformClick()
            End Sub)
        Assert.Equal("200", Widths(Path.Combine(dir, Global.My.Resources.ResourceStrings.trTemporaryfilename)))
    End Sub

    ' The overlay tool writes every line of its layout, the start pages of the items among them
    ' (the save its Save button runs with the name chosen).
    <Fact>
    Public Sub OverlayToolSavesTheWholeLayout()
        Dim file = Path.Combine(dir, "uklad.txt")
        Dim f = Global.My.Forms.Dodatkowe_Nakladacz
        f.Show()
        Application.DoEvents()
        Try
            f.Zapisz_uklad_Nakladacz(file)
        Finally
            f.Close()
        End Try
        Dim lines = System.IO.File.ReadAllLines(file)
        Assert.Equal(3 + CInt(Prinera.Info_ver.usto_5) + 1, lines.Length)
        Assert.Equal("1 1 1 1 1 1 1 1", lines(3 + 24 - 1))
    End Sub

    ' The renumbered file would overwrite a file the main window lists, so the export is refused:
    ' the progress window it opened closes again.
    <Fact>
    Public Sub RenumeratorClosesItsProgressWindowWhenTheOutputIsRefused()
        Dim src = MakePdf("rn.pdf", 2)
        Dim listed = Global.My.Forms.Form_Glowna.DGW_ListaPlikowI
        Dim row = listed.Rows.Add()
        listed(6, row).Value = dir & "\rn_Renumerowane.pdf"
        Try
            WithRenumerator(
                Sub(f)
                    Opened(src)
                    SetField(f, "SourceFilePath", src)
                    f.ButtonX_Wykonaj.PerformClick()
                End Sub)
        Finally
            listed.Rows.RemoveAt(row)
        End Try
        Assert.Empty(Application.OpenForms.OfType(Of Form_PasekWykonajPloterownica)())
    End Sub

    ' With nothing set to open the folder or the PDF (as on this machine), the export still ends:
    ' both pages are written and the progress window closes.
    <Fact>
    Public Sub RenumeratorExportEndsWhenTheResultCannotBeOpened()
        Dim src = MakePdf("rw.pdf", 2)
        WithRenumerator(
            Sub(f)
                Opened(src)
                SetField(f, "SourceFilePath", src)
                SetField(f, "LabelEnabledPages", New Boolean() {True, True, True})
                SetField(f, "PageRectangleEnabled", New Boolean() {True, True, True})
                f.nud_Filepage.Maximum = 2
                f.ButtonX_Wykonaj.PerformClick()
            End Sub)
        Using doc = ReadPdf(Path.Combine(dir, "rw_Renumerowane.pdf"))
            Assert.Equal(2, doc.PageCount)
        End Using
        Assert.Empty(Application.OpenForms.OfType(Of Form_PasekWykonajPloterownica)())
    End Sub

    ' The first image would overwrite a file the main window lists, so the conversion is refused:
    ' its progress circle goes away again.
    <Fact>
    Public Sub RasterizerHidesItsProgressWhenAnImageIsRefused()
        Dim src = MakePdf("rr.pdf", 2)
        Dim listed = Global.My.Forms.Form_Glowna.DGW_ListaPlikowI
        Dim row = listed.Rows.Add()
        listed(6, row).Value = dir & "\144\rr_1." & Global.My.Resources.ResourceStrings.txtPng
        Dim f = OpenRasterizerForPng(src)
        Try
            f.DpiNumeric.Value = 144
            f.ButtonX_Wykonaj.PerformClick()
            Assert.False(f.ProgressCircle.Visible)
        Finally
            f.Close()
            listed.Rows.RemoveAt(row)
        End Try
    End Sub

End Class
