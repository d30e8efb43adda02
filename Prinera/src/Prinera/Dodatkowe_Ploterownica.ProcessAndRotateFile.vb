' Loads a source file into a preview form and rebuilds source files as marked, optionally rotated
' PDFs that replace the input under the same name. Opening a file converts its first page, takes
' the crop box as _pageWidth and _pageHeight, sets up the page counter and draws the preview.
' PrzetworzPlik loads and may rewrite the XML settings file. It then converts each source page,
' lays it on a new sheet with DodajStrone and, for odd or even pages as a setting allows,
' DodajMarkery, and collects every sheet in one Document. That Document is saved to a temporary
' file, which is renamed over the input. When a rotation setting is nonzero, ObrotStronyWyjsciowej
' reads that file again and replaces it with turned pages, guarded by the shared lock flag on
' ImpositionState.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports System.Text
Imports System.IO
Imports System.Xml

Namespace Prinera
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Height given to every output sheet built in PrzetworzPlik, paired with _sheetWidth as its
    ''' width.
    ''' </summary>
    Private WysRzeczShow As Single

#Region "Akcja BW CMYK"

    ''' <summary>
    ''' Only an OK from the dialog starts a load. Cancelling just clears _documentLoaded and
    ''' repaints.
    ''' </summary>
    Private Sub OpenFileClick(d As Object, e As EventArgs) Handles ButtonX_Otworz.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            _currentFilePath = OpenFileDialog1.FileName
            ' Reset before the conversion below, because that conversion reads this counter to
            ' pick which page to convert.
            nud_Filepage.Value = 1
            ' Later folder choices start in the folder of the chosen file.
            FolderBrowserDialog1.SelectedPath = System.IO.Path.GetDirectoryName(_currentFilePath)

            Dim strona As String = App.Geometry.ImpositionState.ConvertSourceToPdf(_currentFilePath, CInt(nud_Filepage.Value))

            ' An empty result means no page could be produced. The Else branch then marks nothing
            ' loaded and disables the zoom controls.
            If strona <> "" Then
                tlp_ZoomViewer.Enabled = True
                ButtonX_Otworz.Text = SettingsExport.SettingsExporter.Abbreviate(System.IO.Path.GetFileName(_currentFilePath), 40)
                _pageWidth = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width
                _pageHeight = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height
                ' Each side is the crop box size times ScaleFactor, made positive with Abs and
                ' rounded to one decimal. For example, a width of 100 with a factor of 0.5 shows
                ' as 50.
                GP_RozmiarNettoStrony.Text = StringTable.StringTable.LookupString(53264) _
                                             & Math.Round(Math.Abs(SettingsExport.SettingsExporter.CurrentPage.CropBox.Width) * SettingsExport.SettingsExporter.ScaleFactor, 1) _
                                             & StringTable.StringTable.LookupString(43408) & Math.Round(Math.Abs(SettingsExport.SettingsExporter.CurrentPage.CropBox.Height) * SettingsExport.SettingsExporter.ScaleFactor, 1) _
                                             & StringTable.StringTable.LookupString(43414)
                ' CDec needs the page count text to be numeric. The value is set to 1 again once
                ' the new range is in place.
                nud_Filepage.Maximum = CDec(App.Geometry.ImpositionState.SourcePageCountText)
                nud_Filepage.Minimum = 1
                nud_Filepage.Value = 1

                nud_Filepage.Enabled = True
                Lbl_IloscStron.Text = StringTable.StringTable.LookupString(51040) & nud_Filepage.Maximum

                ' The flags are set before scaling and drawing, and the preview is then fitted by
                ' running the fit button's own click handler.
                Viewer.Visible = False
                _documentLoaded = True
                _isUpdating = False
                Oblicz_Skalowanie(False)

                Narysuj_podglad()
                tlp_ZoomViewer.Enabled = True
                btn_ViewerFit.PerformClick()

                ButtonX_Wykonaj.Enabled = True
            Else
                _documentLoaded = False
                tlp_ZoomViewer.Enabled = False
            End If
        Else
            _documentLoaded = False
        End If

        ' Repaints in every branch, including a cancelled dialog.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Rebuilds nazwapliku in place, one output sheet per source page that converts, and leaves the
    ''' input untouched when its first page cannot be converted.
    ''' </summary>
    Public Sub PrzetworzPlik(nazwapliku As String)
        _isUpdating = True

        ' The stream is closed right after loading, so the same settings file can be overwritten
        ' further down.
        Dim StreamXML4 As IO.FileStream = New IO.FileStream(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(67894), IO.FileMode.Open, IO.FileAccess.Read)
        xmlInterface.Load(StreamXML4)
        StreamXML4.Close()

        ' Reads the marker colour from the loaded XML and also passes btn_MarkerKolor to the
        ' helper.
        MarkerKolor = UtworzKolorZNode(xmlInterface, StringTable.StringTable.LookupString(68180), btn_MarkerKolor)

        ' When this second settings file exists, it is handed to
        ' OdczytajBiezaceUstawienia_Ploterownica and then deleted, so it is applied once. After
        ' that, xmlInterface is written back over the main settings file.
        If File.Exists(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(67938)) = True Then

            OdczytajBiezaceUstawienia_Ploterownica(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(67938))
            File.Delete(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(67938))
            Using writer As New XmlTextWriter(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(67894), Encoding.UTF8)
                writer.Formatting = System.Xml.Formatting.Indented
                writer.WriteStartDocument()
                ' Only the OuterXml of the first element with this tag follows the XML
                ' declaration, so that element becomes the whole saved file.
                writer.WriteRaw(xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67978)).Item(0).OuterXml)
            End Using
        End If

        ' Probes for a node. With no match, Item(0) is Nothing and reading InnerText throws. The
        ' Catch then appends the node under the first parent element, gives it a default text and
        ' saves the settings file.
        Try
            Dim wartosc As String = xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(64856)).Item(0).InnerText
        Catch ex As Exception
            Dim newKaletxml As XmlElement = xmlInterface.CreateElement(StringTable.StringTable.LookupString(64856))
            xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(68006)).Item(0).AppendChild(newKaletxml)
            xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(64856)).Item(0).InnerText = StringTable.StringTable.LookupString(68022)

            Using writer As New XmlTextWriter(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(67894), Encoding.UTF8)
                writer.Formatting = System.Xml.Formatting.Indented
                writer.WriteStartDocument()
                writer.WriteRaw(xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67978)).Item(0).OuterXml)
            End Using
        End Try

        ' The document is marked not loaded before the page loop starts.
        _documentLoaded = False
        ' One document takes every page, so the input is replaced only after all its pages are
        ' read.
        Dim outputFile As New Document()
        ' The page count is read only after this first conversion has succeeded.
        If App.Geometry.ImpositionState.ConvertSourceToPdf(nazwapliku, 1) <> "" Then
            For strona As Integer = 1 To App.Geometry.ImpositionState.SourcePageCount
                ' A page that fails to convert is skipped, so the output can have fewer pages than
                ' the source.
                If App.Geometry.ImpositionState.ConvertSourceToPdf(nazwapliku, strona) <> "" Then
                    Oblicz_Skalowanie(False)

                    _drawingMarkers = True
                    If nazwapliku <> "" Then
                        If App.Geometry.ImpositionState.ConvertSourceToPdf(nazwapliku, strona) <> "" Then

                            ' Takes this page's crop box, so Oblicz_podglad works on the size of
                            ' the current page.
                            _pageWidth = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width
                            _pageHeight = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height
                            Oblicz_podglad()
                        End If
                    End If
                    Dim page1 As New Page(_sheetWidth, WysRzeczShow, 0)

                    pdfFile.Producer = SettingsExport.SettingsExporter.ProducerName
                    pdfFile.Creator = SettingsExport.SettingsExporter.CreatorName

                    If _drawingMarkers = True Then
                        ' The current _isInitialized is saved, then forced True while the page and
                        ' markers are drawn. As a result, the Else branch never runs here, and
                        ' drawing uses a white CMYK marker with _isAutoFit off. The saved value is
                        ' restored afterwards, and the colour and fit pair is set again from it.
                        Dim parzystosc_strony As Boolean = _isInitialized
                        _isInitialized = True

                        If _isInitialized = True Then
                            MarkerKolorOB = CmykColor.White
                            _isAutoFit = False
                        Else
                            MarkerKolorOB = RgbColor.Red
                            _isAutoFit = True
                        End If

                        DodajStrone(page1, nazwapliku, strona)

                        ' The marker setting 0 marks every page, 2 only even pages and 1 only odd
                        ' pages. Any other value adds no markers. For example, page 3 with setting
                        ' 1 gives 3 Mod 2 = 1, so only the second test passes.
                        If strona Mod 2 = 0 And (ReadInt(StringTable.StringTable.LookupString(67726)) = 0 Or ReadInt(StringTable.StringTable.LookupString(67726)) = 2) Then
                            DodajMarkery(page1)
                        End If
                        If strona Mod 2 = 1 And (ReadInt(StringTable.StringTable.LookupString(67726)) = 0 Or ReadInt(StringTable.StringTable.LookupString(67726)) = 1) Then
                            DodajMarkery(page1)
                        End If

                        _isInitialized = parzystosc_strony
                        If _isInitialized = True Then
                            MarkerKolorOB = CmykColor.White
                            _isAutoFit = False
                        Else
                            MarkerKolorOB = RgbColor.Red
                            _isAutoFit = True
                        End If
                    End If

                    ' Every sheet goes into the single output document. Clearing page1 only drops
                    ' the local reference.
                    outputFile.Pages.Add(page1)

                    outputFile.Producer = SettingsExport.SettingsExporter.ProducerName
                    outputFile.Creator = SettingsExport.SettingsExporter.CreatorName

                    page1 = Nothing
                End If
            Next

            ' The temporary name is built on the input file's folder, so the later Rename stays
            ' within that folder.
            Dim tempFileName As String = System.IO.Path.GetDirectoryName(nazwapliku) & StringTable.StringTable.LookupString(68206)
            ' Retries until the temp file can be prepared. A raised lock flag ends the run.
            Do Until App.Geometry.ImpositionState.TryPrepareOutputFile(tempFileName) = True
                If App.Geometry.ImpositionState.IsOutputFileLocked Then
                    Exit Sub
                End If
            Loop

            ' Even when preparation succeeds, a set lock flag stops the run before anything is
            ' saved.
            If App.Geometry.ImpositionState.IsOutputFileLocked Then Exit Sub

            ' The boolean setting passed here is the same one ObrotStronyWyjsciowej uses to choose
            ' optimization.
            SettingsExport.SettingsExporter.SaveDocument(outputFile, tempFileName, ReadBool(StringTable.StringTable.LookupString(64580)))

            ' The result replaces the input file under its original name.
            If File.Exists(nazwapliku) = True Then
                ' The input is deleted first, because VB Rename fails when the target name already
                ' exists.
                File.Delete(nazwapliku)
            End If
            Rename(tempFileName, nazwapliku)

            ' Rotation is applied only when the setting is nonzero. It receives the unrotated
            ' size of the first page, and swaps the sides itself.
            If ReadInt(StringTable.StringTable.LookupString(67772)) <> 0 Then
                ObrotStronyWyjsciowej(nazwapliku, ReadInt(StringTable.StringTable.LookupString(67772)), outputFile.Pages(0).Dimensions.Width, outputFile.Pages(0).Dimensions.Height)
            End If

            outputFile = Nothing
        End If
        ' Only reached on the normal path. The early Exit Sub returns leave the cursor as it is.
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Rewrites Plik with every page imported and turned by Kat degrees. For Kat 90 and 270 the
    ''' sheet takes the swapped size. For any angle other than 0, 90, 180 and 270, the sheet keeps
    ''' its default size and pages are placed at the origin.
    ''' </summary>
    Public Sub ObrotStronyWyjsciowej(Plik As String, Kat As Integer, WidthPage As Single, HeightPage As Single)
        Dim outputFile As New Document()
        Dim page1 As New Page

        Dim destx As Single
        Dim desty As Single

        If Kat = 0 Or Kat = 180 Then
            page1.Dimensions.Width = WidthPage
            page1.Dimensions.Height = HeightPage
        End If

        If Kat = 90 Or Kat = 270 Then
            page1.Dimensions.Width = HeightPage
            page1.Dimensions.Height = WidthPage
        End If

        page1.Dimensions.SetMargins(0)

        ' The placement point moves to the corner that keeps the turned page on the sheet. For
        ' example, Kat 90 on a 500 by 700 page gives a 700 by 500 sheet with the point at (700,
        ' 0). For Kat 0, both offsets stay 0.
        If Kat = 180 Then
            destx = WidthPage
            desty = HeightPage
        End If
        If Kat = 90 Then
            destx = HeightPage
            desty = 0
        End If
        If Kat = 270 Then
            destx = 0
            desty = WidthPage
        End If

        ' Three Rnd values make up the middle of the temporary name. The loop draws new values
        ' until the name is unused in BasePath.
        Dim tempFileName As String = SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(68246) & Rnd(10) & Rnd(10) & Rnd(10) _
                                         & StringTable.StringTable.LookupString(43468)
        Do While File.Exists(tempFileName)
            tempFileName = SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(68246) & Rnd(10) & Rnd(10) & Rnd(10) _
                                         & StringTable.StringTable.LookupString(43468)
        Loop
        'tutaj uk≥ada strony z Ket
        ' Every page of the file is turned, each onto a page of the same size.
        For nrStrony As Integer = 1 To New ceTe.DynamicPDF.Merger.PdfDocument(Plik).Pages.Count
            ' The first pass reuses the page sized above. Every later page is new, with the same
            ' dimensions and no margin.
            If nrStrony > 1 Then page1 = New Page(page1.Dimensions.Width, page1.Dimensions.Height, 0)
            ' The imported area keeps the unrotated size, and Angle turns it about the placement
            ' point chosen above.
            Dim wydruk As New ImportedPageArea(Plik, nrStrony, destx, desty, 1.0F) With {
                .Width = WidthPage,
                .Height = HeightPage,
                .Angle = Kat
            }
            page1.Elements.Add(wydruk)

            outputFile.Pages.Add(page1)
        Next
        outputFile.Producer = SettingsExport.SettingsExporter.ProducerName
        outputFile.Creator = SettingsExport.SettingsExporter.CreatorName

        If outputFile.Pages.Count > 0 Then
            ' The lock flag is raised before preparation. The loop stops on success or as soon as
            ' the flag is found set, and the drawing below runs only if the flag is clear by then.
            App.Geometry.ImpositionState.IsOutputFileLocked = True

            Do Until App.Geometry.ImpositionState.TryPrepareOutputFile(tempFileName) = True

                If App.Geometry.ImpositionState.IsOutputFileLocked Then
                    Exit Do
                End If
            Loop
            ' Optimization follows the same boolean setting that PrzetworzPlik passes to
            ' SaveDocument.
            Dim opts As New DocumentOptimization(ReadBool(StringTable.StringTable.LookupString(64580)))
            outputFile.Optimization = opts

            outputFile.Producer = SettingsExport.SettingsExporter.ProducerName
            outputFile.Creator = SettingsExport.SettingsExporter.CreatorName

            ' Each metadata field comes from the options form and falls back to the file name of
            ' Plik when its box is empty.
            If My.Forms.Form_Opcje.TextBoxX_Autor.Text <> "" Then
                outputFile.Author = My.Forms.Form_Opcje.TextBoxX_Autor.Text

            Else
                outputFile.Author = System.IO.Path.GetFileName(Plik)
            End If

            If My.Forms.Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                outputFile.Title = My.Forms.Form_Opcje.TextBoxX_Tytul.Text
            Else
                outputFile.Title = System.IO.Path.GetFileName(Plik)
            End If

            If My.Forms.Form_Opcje.TextBoxX_Temat.Text <> "" Then
                outputFile.Subject = My.Forms.Form_Opcje.TextBoxX_Temat.Text
            Else
                outputFile.Subject = System.IO.Path.GetFileName(Plik)
            End If

            If My.Forms.Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                outputFile.Keywords = My.Forms.Form_Opcje.TextBoxX_Keywords.Text
            Else
                outputFile.Keywords = System.IO.Path.GetFileName(Plik)
            End If

            If Not App.Geometry.ImpositionState.IsOutputFileLocked Then
                If ReadBool(StringTable.StringTable.LookupString(64580)) = True Then
                    Try
                        If My.Forms.Form_Opcje.SB_Linearyzacja.Value = True Then
                            outputFile.PdfFormat = CType(2, PdfFormat)
                        End If

                        outputFile.Draw(tempFileName)
                    Catch ex As Exception
                        ' Retries once with optimization off. If that also fails, the dialog shows
                        ' the message of that second attempt.
                        Dim opts2 As New ceTe.DynamicPDF.DocumentOptimization(False)
                        outputFile.Optimization = opts2
                        Try
                            If My.Forms.Form_Opcje.SB_Linearyzacja.Value = True Then
                                outputFile.PdfFormat = CType(2, PdfFormat)
                            End If

                            outputFile.Draw(tempFileName)
                        Catch ex2 As Exception
                            SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku & StringTable.StringTable.LookupString(41552) & tempFileName & StringTable.StringTable.LookupString(68262) & ex2.Message.ToString(), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                        End Try
                    End Try
                Else
                    ' With optimization off there is a single attempt. A failure shows the
                    ' temporary path and the error message in the dialog.
                    Try
                        If My.Forms.Form_Opcje.SB_Linearyzacja.Value = True Then
                            outputFile.PdfFormat = CType(2, PdfFormat)
                        End If

                        outputFile.Draw(tempFileName)
                    Catch ex2 As Exception
                        SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku & StringTable.StringTable.LookupString(41552) & tempFileName & StringTable.StringTable.LookupString(68262) & ex2.Message.ToString(), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                    End Try
                End If
            End If
        End If
        ' Plik is replaced only when a temporary file exists. Otherwise the original file stays as
        ' it was.
        If File.Exists(tempFileName) Then
            File.Delete(Plik)
            Rename(tempFileName, Plik)
        End If
    End Sub

    ''' <summary>
    ''' Swaps the sides only while a document is loaded. The label shows the raw swapped values with
    ''' no ScaleFactor or rounding, followed by an integer setting.
    ''' </summary>
    Private Sub OnSwapOrientationClick(d As Object, e As EventArgs)
        If _documentLoaded = True Then
            Dim tempval As Single = _pageWidth
            _pageWidth = _pageHeight
            _pageHeight = tempval
            GP_RozmiarNettoStrony.Text = StringTable.StringTable.LookupString(53264) & _pageWidth & StringTable.StringTable.LookupString(43408) & _pageHeight & StringTable.StringTable.LookupString(68106) & ReadInt(StringTable.StringTable.LookupString(67834)) & StringTable.StringTable.LookupString(68120)
            Narysuj_podglad()
        End If
    End Sub

#End Region

#Region "MouseEvents"

    Private Sub OnContextMenuShowing(d As Object, e As ceTe.DynamicPDF.Viewer.ContextMenuShowingEventArgs) _
        Handles Viewer.ContextMenuShowing
        ' Cancelling the event suppresses the viewer's built-in context menu.
        e.Cancel = True
    End Sub

#End Region

#Region "Markery"


    ''' <summary>
    ''' Redraws the preview from the current state whenever the event it is attached to fires.
    ''' </summary>
    Private Sub OnRedrawPreview(d As Object, e As EventArgs)
        Narysuj_podglad()

    End Sub

#End Region

End Class
End Namespace
