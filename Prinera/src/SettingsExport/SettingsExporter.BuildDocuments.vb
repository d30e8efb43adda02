' Builds a set of small, fixed-layout PDF files with DynamicPDF and loads two text tables into the
' options form. Each Build method lays out one page from shapes and a label. It copies Author,
' Title, Subject and Keywords from the Form_Opcje text boxes, adds ProducerName and CreatorName,
' and writes the file under BasePath. LoadDocumentInfo writes those same four text boxes, so it
' has to run before any Build method if the stored values should reach the PDFs.
' CreateGridTemplates writes its two grid files only into folders that hold no matching file.
' LoadPlateSizes fills the plate-size grid from a file that starts with a count line.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Text
Imports ceTe.DynamicPDF.PageElements
Imports App.Geometry

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Draws one tall strip, 20 by 400 units, with a dark band at each end, a light band in the
    ''' middle and a rotated label.
    ''' </summary>
    Sub BuildSideLabelDocument()
        Dim doc As Document = New Document()
        ' Every rectangle size below is a number of units multiplied by UnitScale, so the layout
        ' scales with that factor.
        Dim w As Single = 20 * UnitScale
        Dim h As Single = 400 * UnitScale
        Dim page As Page = New Page(w, h, 0)
        Dim color1 As Color = New CmykColor(0.5, 0.5, 0.5, 0.5)
        Dim color2 As Color = New CmykColor(0.1, 0.1, 0.1, 0.1)
        Dim colorBlack As Color = New CmykColor(0, 0, 0, 1)
        page.Elements.Add(New Rectangle(0, 0, 20 * UnitScale, 70 * UnitScale, 0, color1))
        ' The second band starts at h minus 70 units, so its bottom edge meets the bottom of the
        ' page.
        page.Elements.Add(New Rectangle(0, h - 70 * UnitScale, 20 * UnitScale, 70 * UnitScale, 0, color1))
        ' Centring works out as 400 / 2 - 110 = 90 units, so the 220-unit band spans 90 to 310 and
        ' leaves 20 units on each side between it and the end bands.
        page.Elements.Add(New Rectangle(0, h / 2 - 110 * UnitScale, 20 * UnitScale, 220 * UnitScale, 0, color2))
        Dim font As OpenTypeFont = New OpenTypeFont(StringTable.LookupString(101308)) With {
            .Embed = True
            }
        Dim Txt As String = StringTable.LookupString(147736)
        ' The label's position and size are raw numbers that are not multiplied by UnitScale,
        ' unlike the rectangles. Angle 270 turns the text so that it runs along the long side of
        ' the strip.
        page.Elements.Add(New Label(Txt, 10, 830, 512, 14, font, 32, TextAlign.Right, colorBlack) With {.Angle = 270})
        doc.Pages.Add(page)
        doc.Author = Form_Opcje.TextBoxX_Autor.Text
        doc.Title = Form_Opcje.TextBoxX_Tytul.Text
        doc.Subject = Form_Opcje.TextBoxX_Temat.Text
        doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        doc.Producer = ProducerName
        doc.Creator = CreatorName
        ' Draw renders the page built in memory and writes it to the given path in one step.
        doc.Draw(BasePath & StringTable.LookupString(73652))
    End Sub

    ''' <summary>
    ''' Draws a 170 by 10 unit bar filled with 30% black and puts right-aligned full-black text over
    ''' it.
    ''' </summary>
    Sub BuildHeaderBarDocument()
        Dim docBlackColor As Document = New Document()
        Dim black_w As Single = 170 * UnitScale
        Dim black_h As Single = 10 * UnitScale
        Dim pageBlack As Page = New Page(black_w, black_h, 0)
        Dim colorBlack1 As Color = New CmykColor(0, 0, 0, 0.3)
        Dim colorBlack2 As Color = New CmykColor(0, 0, 0, 1)
        pageBlack.Elements.Add(New Rectangle(0, 0, 170 * UnitScale, 10 * UnitScale, 0, colorBlack1))
        Dim fontBlack As OpenTypeFont = New OpenTypeFont(StringTable.LookupString(101308)) With {
            .Embed = True
            }
        Dim txtBlack As String = StringTable.LookupString(147784)
        ' The label box covers the whole page, so TextAlign.Right pushes the text against the
        ' bar's right edge.
        pageBlack.Elements.Add(New Label(txtBlack, 0, 0, 170 * UnitScale, 10 * UnitScale, fontBlack, 24, TextAlign.Right, colorBlack2) With {.Angle = 0})
        docBlackColor.Pages.Add(pageBlack)
        docBlackColor.Author = Form_Opcje.TextBoxX_Autor.Text
        docBlackColor.Title = Form_Opcje.TextBoxX_Tytul.Text
        docBlackColor.Subject = Form_Opcje.TextBoxX_Temat.Text
        docBlackColor.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        docBlackColor.Producer = ProducerName
        docBlackColor.Creator = CreatorName
        docBlackColor.Draw(BasePath & StringTable.LookupString(73702))
    End Sub

    ''' <summary>
    ''' Draws a 6 by 10 unit black diamond outline, hatched with vertical lines that shorten toward
    ''' the sides.
    ''' </summary>
    Sub BuildRulerDocument()
        Dim doc As New Document
        Dim w As Single = 6 * UnitScale
        Dim h As Single = 10 * UnitScale
        Dim page As New Page(w, h, 0)
        Dim black As Color = New CmykColor(0, 0, 0, 1)
        Dim w_white As Color = New CmykColor(0, 0, 0, 0)
        ' The Path arguments are line colour and then fill colour, so this closed path through
        ' (0,5), (3,0), (6,5) and (3,10) is a black-filled diamond that fills the page.
        Dim arrow_up As New Path(0 * UnitScale, 5 * UnitScale, w_white, black, 0, LineStyle.Solid, True)
        arrow_up.SubPaths.Add(New LineSubPath(3 * UnitScale, 0 * UnitScale))
        arrow_up.SubPaths.Add(New LineSubPath(6 * UnitScale, 5 * UnitScale))
        arrow_up.SubPaths.Add(New LineSubPath(3 * UnitScale, 10 * UnitScale))
        page.Elements.Add(arrow_up)
        ' This white diamond is inset by 0.5 at the sides and 0.75 at the tips. It is drawn after
        ' the black one, so only a black rim stays visible, and the lines added next sit on top of
        ' it.
        Dim arrow_down As New Path(0.5 * UnitScale, 5 * UnitScale, w_white, w_white, 0, LineStyle.Solid, True)
        arrow_down.SubPaths.Add(New LineSubPath(3 * UnitScale, 0.75 * UnitScale))
        arrow_down.SubPaths.Add(New LineSubPath(5.5 * UnitScale, 5 * UnitScale))
        arrow_down.SubPaths.Add(New LineSubPath(3 * UnitScale, 9.25 * UnitScale))
        page.Elements.Add(arrow_down)
        ' The centre line at x = 3 is the tallest, running from 0.5 to 9.5.
        page.Elements.Add(New Line(3 * UnitScale, 0.5 * UnitScale, 3 * UnitScale, 9.5 * UnitScale, 0.75, black, LineStyle.Solid))
        ' Each further 0.5 step out from the centre, on either side, trims the line by 1 unit at
        ' each end to follow the diamond's slope. For example, x = 3.5 runs 1 to 9, x = 4 runs 2
        ' to 8 and x = 4.5 runs 3 to 7.
        page.Elements.Add(New Line(3.5 * UnitScale, 1 * UnitScale, 3.5 * UnitScale, 9 * UnitScale, 0.5, black, LineStyle.Solid))
        page.Elements.Add(New Line(4 * UnitScale, 2 * UnitScale, 4 * UnitScale, 8 * UnitScale, 0.5, black, LineStyle.Solid))
        page.Elements.Add(New Line(4.5 * UnitScale, 3 * UnitScale, 4.5 * UnitScale, 7 * UnitScale, 0.5, black, LineStyle.Solid))
        page.Elements.Add(New Line(2.5 * UnitScale, 1 * UnitScale, 2.5 * UnitScale, 9 * UnitScale, 0.5, black, LineStyle.Solid))
        page.Elements.Add(New Line(2 * UnitScale, 2 * UnitScale, 2 * UnitScale, 8 * UnitScale, 0.5, black, LineStyle.Solid))
        page.Elements.Add(New Line(1.5 * UnitScale, 3 * UnitScale, 1.5 * UnitScale, 7 * UnitScale, 0.5, black, LineStyle.Solid))
        doc.Pages.Add(page)
        doc.Author = Form_Opcje.TextBoxX_Autor.Text
        doc.Title = Form_Opcje.TextBoxX_Tytul.Text
        doc.Subject = Form_Opcje.TextBoxX_Temat.Text
        doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        doc.Producer = ProducerName
        doc.Creator = CreatorName
        doc.Draw(BasePath & StringTable.LookupString(111900))
    End Sub

    ''' <summary>
    ''' Creates two grid PDFs, a 2000-unit and a 500-unit square, each in its own folder under
    ''' BasePath.
    ''' </summary>
    Sub CreateGridTemplates()
        Try
            ' A missing folder is created first, so GetFiles below can list it.
            If Not System.IO.Directory.Exists(BasePath & StringTable.LookupString(73196)) Then
                System.IO.Directory.CreateDirectory(BasePath & StringTable.LookupString(73196))
            End If
            Dim files() As String = System.IO.Directory.GetFiles(BasePath & StringTable.LookupString(73196), StringTable.LookupString(38750))
            ' The grid is drawn only when no file matches the pattern, so an existing file is left
            ' as it is.
            If files.Length = 0 Then
                Dim docgrid As Document = New Document()
                Dim grid_w As Single = 2000 * UnitScale
                Dim grid_h As Single = 2000 * UnitScale
                Dim pagegrid As Page = New Page(grid_w, grid_h, 0)
                Dim colorgrid1 As CmykColor = New CmykColor(0, 0, 0, 0.3)
                ' The counter is the shared ImpositionState.OutputPageCount, and this method
                ' leaves it at whatever value the last loop ends on.
                For ImpositionState.OutputPageCount = 0 To grid_w Step 5
                    pagegrid.Elements.Add(New Line(ImpositionState.OutputPageCount * UnitScale, 0 * UnitScale, ImpositionState.OutputPageCount * UnitScale, grid_h + (0) * UnitScale, 0.1, colorgrid1))
                Next
                ' The thicker 0.3-wide lines repeat every 10 steps over the 0.1-wide lines drawn
                ' every 5. For example, counter 10 gets both a thin and a thick line, while
                ' counter 5 gets only a thin one.
                For ImpositionState.OutputPageCount = 0 To grid_w Step 10
                    pagegrid.Elements.Add(New Line(ImpositionState.OutputPageCount * UnitScale, 0 * UnitScale, ImpositionState.OutputPageCount * UnitScale, grid_h + (0) * UnitScale, 0.3, colorgrid1))
                Next
                ' The same two passes are repeated in the horizontal direction, with the counter
                ' now giving the y position.
                For ImpositionState.OutputPageCount = 0 To grid_h + 0 Step 5
                    pagegrid.Elements.Add(New Line(0 * UnitScale, ImpositionState.OutputPageCount * UnitScale, grid_w + (0) * UnitScale, ImpositionState.OutputPageCount * UnitScale, 0.1, colorgrid1))
                Next
                For ImpositionState.OutputPageCount = 0 To grid_h + 0 Step 10
                    pagegrid.Elements.Add(New Line(0 * UnitScale, ImpositionState.OutputPageCount * UnitScale, grid_w + (0) * UnitScale, ImpositionState.OutputPageCount * UnitScale, 0.3, colorgrid1))
                Next
                docgrid.Pages.Add(pagegrid)
                docgrid.Author = Form_Opcje.TextBoxX_Autor.Text
                docgrid.Title = Form_Opcje.TextBoxX_Tytul.Text
                docgrid.Subject = Form_Opcje.TextBoxX_Temat.Text
                docgrid.Keywords = My.Resources.ResourceStrings.txtMakieta_przykladowa
                docgrid.Producer = ProducerName
                docgrid.Creator = CreatorName
                ' The output file name joins a table string, a resource name and a second table
                ' string onto BasePath.
                docgrid.Draw(BasePath & StringTable.LookupString(73948) & My.Resources.ResourceStrings.txtSiatka_centymetrowa & StringTable.LookupString(43468))
            End If
        Catch ex As System.IO.DirectoryNotFoundException
            ' Only DirectoryNotFoundException is caught, and its message is printed. The second
            ' folder's block still runs afterward, but any other exception leaves the method
            ' before it.
            Console.WriteLine(ex.Message)
        End Try

        Try
            If Not System.IO.Directory.Exists(BasePath & StringTable.LookupString(73156)) Then
                System.IO.Directory.CreateDirectory(BasePath & StringTable.LookupString(73156))
            End If
            Dim files() As String = System.IO.Directory.GetFiles(BasePath & StringTable.LookupString(73156), StringTable.LookupString(38750))
            If files.Length = 0 Then
                Dim docgrid As Document = New Document()
                ' Same layout as the first grid, on a 500-unit square page.
                Dim grid_w As Single = 500 * UnitScale
                Dim grid_h As Single = 500 * UnitScale
                Dim pagegrid As Page = New Page(grid_w, grid_h, 0)
                Dim colorgrid1 As CmykColor = New CmykColor(0, 0, 0, 0.3)
                For ImpositionState.OutputPageCount = 0 To grid_w Step 5
                    pagegrid.Elements.Add(New Line(ImpositionState.OutputPageCount * UnitScale, 0 * UnitScale, ImpositionState.OutputPageCount * UnitScale, grid_h + (0) * UnitScale, 0.1, colorgrid1))
                Next
                For ImpositionState.OutputPageCount = 0 To grid_w Step 10
                    pagegrid.Elements.Add(New Line(ImpositionState.OutputPageCount * UnitScale, 0 * UnitScale, ImpositionState.OutputPageCount * UnitScale, grid_h + (0) * UnitScale, 0.3, colorgrid1))
                Next
                For ImpositionState.OutputPageCount = 0 To grid_h + 0 Step 5
                    pagegrid.Elements.Add(New Line(0 * UnitScale, ImpositionState.OutputPageCount * UnitScale, grid_w + (0) * UnitScale, ImpositionState.OutputPageCount * UnitScale, 0.1, colorgrid1))
                Next
                For ImpositionState.OutputPageCount = 0 To grid_h + 0 Step 10
                    pagegrid.Elements.Add(New Line(0 * UnitScale, ImpositionState.OutputPageCount * UnitScale, grid_w + (0) * UnitScale, ImpositionState.OutputPageCount * UnitScale, 0.3, colorgrid1))
                Next
                docgrid.Pages.Add(pagegrid)
                docgrid.Author = Form_Opcje.TextBoxX_Autor.Text
                docgrid.Title = Form_Opcje.TextBoxX_Tytul.Text
                docgrid.Subject = Form_Opcje.TextBoxX_Temat.Text
                docgrid.Keywords = My.Resources.ResourceStrings.txtMakieta_przykladowa
                docgrid.Producer = ProducerName
                docgrid.Creator = CreatorName
                docgrid.Draw(BasePath & StringTable.LookupString(73888) & My.Resources.ResourceStrings.txtSiatka_milimetrowa & StringTable.LookupString(43468))
            End If
        Catch ex As System.IO.DirectoryNotFoundException
            Console.WriteLine(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the plate-size table. The first line is a count N, and each of the next N lines fills
    ''' one row of DGWX_RozmiaryPlyt.
    ''' </summary>
    Sub LoadPlateSizes()
        Dim ReadFile As String = BasePath & StringTable.LookupString(100476)
        ' The Finally below closes the reader even when a row fails to parse.
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(ReadFile)
        Try
        Dim line2 As String = sr.ReadLine()
        If Not IsNumeric(line2) Then sr.Close() : Exit Sub ' a table written from hidden strings holds no count
        Dim N_ As Integer = CType(line2, Integer)
        ' The array has N + 1 slots, and index 0 is never used because the loop fills 1 to N.
        Dim Line(N_) As String
        ' RowCount is set before the loop so that rows 0 to N - 1 exist when the cells are
        ' assigned.
        Form_Opcje.DGWX_RozmiaryPlyt.RowCount = N_
        For I = 1 To N_
            Line(I) = sr.ReadLine()
            ' Split with no arguments splits on whitespace. A line with fewer than five fields
            ' throws IndexOutOfRangeException at the first missing index.
            Dim dane() As String = Line(I).Split()
            Form_Opcje.DGWX_RozmiaryPlyt(0, I - 1).Value = dane(0)
            Form_Opcje.DGWX_RozmiaryPlyt(1, I - 1).Value = dane(1)
            Form_Opcje.DGWX_RozmiaryPlyt(2, I - 1).Value = dane(2)
            Form_Opcje.DGWX_RozmiaryPlyt(3, I - 1).Value = dane(3)
            Form_Opcje.DGWX_RozmiaryPlyt(4, I - 1).Value = dane(4)
        Next
        Finally
        sr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads a count line and then that many lines, and puts the first four into the title, author,
    ''' subject and keywords boxes.
    ''' </summary>
    Sub LoadDocumentInfo()
        Dim ReadFile As String = BasePath & StringTable.LookupString(147836)
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(ReadFile)
        Try
        Dim line2 As String = sr.ReadLine()
        ' A first line that cannot be converted to Integer throws here, before any box is changed.
        Dim N_ As Integer = CType(line2, Integer)
        Dim Line(N_) As String
        For I = 1 To N_
            Line(I) = sr.ReadLine()
        Next
        Form_Opcje.TextBoxX_Tytul.Text = Line(1)
        Form_Opcje.TextBoxX_Autor.Text = Line(2)
        Form_Opcje.TextBoxX_Temat.Text = Line(3)
        Form_Opcje.TextBoxX_Keywords.Text = Line(4)
        Finally
        sr.Close()
        End Try
    End Sub

End Module
End Namespace
