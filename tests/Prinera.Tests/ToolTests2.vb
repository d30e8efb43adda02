Imports System.Linq
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.Content
Imports PdfSharp.Pdf.Content.Objects

' More Dodatkowe_* tools, driven like those in ToolTests.vb: opened as the main window opens
' them, inputs set as a user sets them, the action button clicked, the written PDF read back.
Partial Public Class ToolTests

    ''' <summary>The content operators drawn on a page of a written PDF, in order.</summary>
    Private Shared Function Ops(file As String, Optional page As Integer = 0) As List(Of String)
        Using doc = ReadPdf(file)
            Return ContentReader.ReadContent(doc.Pages(page)).OfType(Of COperator)().Select(Function(o) o.OpCode.Name).ToList()
        End Using
    End Function

    <Fact>
    Public Sub StripDesignerSavesThePreviewedStrip()
        Dim f = Global.My.Forms.Dodatkowe_GeneratorPaskow
        f.Show()
        Try
            f.SaveFileDialogPDF.InitialDirectory = dir
            f.SaveFileDialogPDF.FileName = Path.Combine(dir, "pasek.pdf")
            f.btn_OK.PerformClick()
        Finally
            f.Close()
        End Try
        Dim out = Path.Combine(dir, "pasek.pdf")
        Using doc = ReadPdf(out)
            Assert.Equal(1, doc.PageCount)
        End Using
        Assert.True(Ops(out).LongCount(Function(o) o = "re") >= 4)
    End Sub

    <Fact>
    Public Sub BitmapConverterJoinsTheImagesIntoOnePdf()
        Dim imgs = Path.Combine(dir, "img")
        Directory.CreateDirectory(imgs)
        Dim files As New List(Of String)
        For Each w In {144, 72}
            Dim file = Path.Combine(imgs, "b" & w & ".png")
            Using bmp As New System.Drawing.Bitmap(w, 72)
                bmp.Save(file, System.Drawing.Imaging.ImageFormat.Png)
            End Using
            files.Add(file)
        Next
        Dim f = Global.My.Forms.Dodatkowe_KonwersjaBitmap
        f.Show()
        Dim joined = Path.Combine(dir, "razem.pdf")
        Dim typeName As EventHandler =
            Sub()
                Dim box = CType(GetType(FileDialog).GetField("fileNameComboBox", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f.SaveFileDialog1), ComboBox)
                If box IsNot Nothing AndAlso box.Visible AndAlso box.Text = "" Then box.Text = joined
            End Sub
        Try
            Dim drop As New DataObject(DataFormats.FileDrop, files.ToArray())
            GetType(Form).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
            f.ListaPlikow.SelectedIndex = 0
            f.NUD_PPI.Value = 72
            f.SB_Polacz.Value = True
            AddHandler Application.Idle, typeName
            f.Button_Polacz.PerformClick()
        Finally
            RemoveHandler Application.Idle, typeName
            f.Close()
        End Try
        Assert.Equal("144,72", Widths(joined))
    End Sub

    ' The folding tool's marks are a spot ink at 10 % (as its scheme set them): the colour dialog
    ' opens on that ink, and closed as it opened, the button names that ink and tint again.
    <Fact>
    Public Sub FoldMarkColourDialogOpensOnTheSpotInkSet()
        Dim ink As New ceTe.DynamicPDF.SpotColorInk("Pantone 300", New ceTe.DynamicPDF.CmykColor(1, 0.5, 0, 0))
        App.Geometry.ImpositionState.IsSpotColor = False
        App.Geometry.ImpositionState.SpotColorName = ""
        ' The ink as the saved ink list holds it (the colour dialog lists that list).
        SettingsExport.SettingsExporter.DocumentMetadata("Pantone 300") = "100!50!0!0"
        Dim f As New Dodatkowe_Falcownica_OK()
        Try
            SetField(f, "SpotInk", ink)
            SetField(f, "_lineColor", New ceTe.DynamicPDF.SpotColor(0.1, ink))
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Button_KolorZnacznikaFalcu, {EventArgs.Empty})
            Assert.Equal(Global.My.Resources.ResourceStrings.txtKolor & "Pantone 300" & Global.My.Resources.ResourceStrings.txtOdcien & "10", f.Button_KolorZnacznikaFalcu.Text)
        Finally
            f.Dispose()
            SettingsExport.SettingsExporter.DocumentMetadata.Remove("Pantone 300")
        End Try
    End Sub

    ' The numbering generator's outline set to a spot ink through the colour dialog: the ink is
    ' listed with its C, M, Y and K joined by commas, as the options window lists its inks and
    ' the imposition's ink labels read them.
    <Fact>
    Public Sub OutlineSpotInkIsListedAsTheOtherInksAre()
        SettingsExport.SettingsExporter.DocumentMetadata("Pantone 300") = "100!50!0!0"
        Dim f As New Generator_Zmiennej_Tekstowej()
        Try
            SetField(f, "ThirdBlockFlag", True)
            SetField(f, "ThirdBlockText", "Pantone 300")
            SetField(f, "ThirdBlockAlign", CByte(10))
            SetField(f, "ThirdBlockValue1", 100)
            SetField(f, "ThirdBlockValue2", 50)
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ButtonX_KolorKontur, {EventArgs.Empty})
            Assert.Equal("100,50,0,0", SettingsExport.SettingsExporter.FontCache("Pantone 300"))
        Finally
            f.Dispose()
            SettingsExport.SettingsExporter.DocumentMetadata.Remove("Pantone 300")
            SettingsExport.SettingsExporter.FontCache.Remove("Pantone 300")
        End Try
    End Sub

End Class
