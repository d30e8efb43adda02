' Keeps a page's target width, height and percentage scale in the xmlInterface settings document
' consistent with each other and with the form's numeric controls, then optionally redraws the
' preview. Oblicz_Skalowanie picks one of several update paths from boolean settings read through
' ReadBool, using the current page's crop box as the 100 percent reference. Dropping a PDF loads
' it through ImpositionState and resets page navigation. It then runs the scaling once without a
' redraw and draws the preview explicitly. The shared _isUpdating flag is raised around
' programmatic control writes so that change handlers, such as the protective-area one, skip their
' own work.
Imports DevComponents.DotNetBar.Controls
Imports System.IO
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports SettingsExport
Imports App.Geometry
Namespace Prinera
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Values are stored in the XML as invariant-culture strings and read back with ReadFloat, so
    ''' each step reads what the previous step wrote, and the order of writes within a branch
    ''' matters.
    ''' </summary>
    Public Sub Oblicz_Skalowanie(NarysujPodglad As Boolean)
        'Skalowanie
        If ReadBool(StringTable.StringTable.LookupString(67162)) Then
            xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67352))(0).InnerText = ((SettingsExporter.CurrentPage.CropBox.Width / 100) * ReadFloat(StringTable.StringTable.LookupString(67266))).ToString(Globalization.CultureInfo.InvariantCulture)
            xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67310))(0).InnerText = ((SettingsExporter.CurrentPage.CropBox.Height / 100) * ReadFloat(StringTable.StringTable.LookupString(67224))).ToString(Globalization.CultureInfo.InvariantCulture)

            ' The previous flag value is restored rather than cleared, so a call made while
            ' already updating stays suppressed. Writing the controls here would otherwise fire
            ' their change handlers.
            Dim previousUpdating As Boolean = _isUpdating
            _isUpdating = True
            ' Stored sizes are multiplied by ScaleFactor for display, the reverse direction of the
            ' UnitScale conversion applied when reading the controls below.
            nud_SzerokoscWartosc.Value = (ReadFloat(StringTable.StringTable.LookupString(67352)) * SettingsExporter.ScaleFactor)
            nud_WysokoscWartosc.Value = (ReadFloat(StringTable.StringTable.LookupString(67310)) * SettingsExporter.ScaleFactor)
            _isUpdating = previousUpdating
        End If
        ' Otherwise the absolute sizes in the controls drive the percentages. The two other flags
        ' select which dimension comes from the user, and when both are set none of the three
        ' branches runs.
        If ReadBool(StringTable.StringTable.LookupString(67162)) = False Then
            ' With neither flag set, both sizes are taken from their controls independently and
            ' each percentage is recomputed, so width and height may scale unequally.
            If ReadBool(StringTable.StringTable.LookupString(67396)) = False And ReadBool(StringTable.StringTable.LookupString(67432)) = False Then
                xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67352))(0).InnerText = (CSng(nud_SzerokoscWartosc.Value) * SettingsExporter.UnitScale).ToString(Globalization.CultureInfo.InvariantCulture)
                xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67310))(0).InnerText = (CSng(nud_WysokoscWartosc.Value) * SettingsExporter.UnitScale).ToString(Globalization.CultureInfo.InvariantCulture)

                Dim previousUpdating As Boolean = _isUpdating
                _isUpdating = True
                ' Each percentage is the stored size divided by the crop size times 100, and it is
                ' written before the percentage controls are refreshed from it.
                xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67266))(0).InnerText =
                    ((ReadFloat(StringTable.StringTable.LookupString(67352)) / SettingsExporter.CurrentPage.CropBox.Width) * 100.0!).ToString(Globalization.CultureInfo.InvariantCulture)
                xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67224))(0).InnerText =
                    ((ReadFloat(StringTable.StringTable.LookupString(67310)) / SettingsExporter.CurrentPage.CropBox.Height) * 100.0!).ToString(Globalization.CultureInfo.InvariantCulture)
                nud_ProcentSzerokosc.Value = ReadFloat(StringTable.StringTable.LookupString(67266))
                nud_ProcentWysokosc.Value = ReadFloat(StringTable.StringTable.LookupString(67224))
                _isUpdating = previousUpdating

            End If
            ' With only the first flag set, height comes from its control and width follows
            ' proportionally. For example, a crop box of 600 by 800 and a stored height of 400
            ' give a ratio of 0.5, a width of 300, and both percentages at 50.
            If ReadBool(StringTable.StringTable.LookupString(67396)) And ReadBool(StringTable.StringTable.LookupString(67432)) = False Then
                xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67310))(0).InnerText = (CSng(nud_WysokoscWartosc.Value) * SettingsExporter.UnitScale).ToString(Globalization.CultureInfo.InvariantCulture)

                ' The ratio is kept in the _heightScale field rather than a local, so it persists
                ' after this call.
                _heightScale = (ReadFloat(StringTable.StringTable.LookupString(67310)) / SettingsExporter.CurrentPage.CropBox.Height)
                xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67352))(0).InnerText = (SettingsExporter.CurrentPage.CropBox.Width * _heightScale).ToString(Globalization.CultureInfo.InvariantCulture)

                Dim previousUpdating As Boolean = _isUpdating
                _isUpdating = True

                nud_SzerokoscWartosc.Value = (ReadFloat(StringTable.StringTable.LookupString(67352)) * SettingsExporter.ScaleFactor)


                xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67266))(0).InnerText =
                    ((ReadFloat(StringTable.StringTable.LookupString(67352)) / SettingsExporter.CurrentPage.CropBox.Width) * 100.0!).ToString(Globalization.CultureInfo.InvariantCulture)
                xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67224))(0).InnerText =
                    ((ReadFloat(StringTable.StringTable.LookupString(67310)) / SettingsExporter.CurrentPage.CropBox.Height) * 100.0!).ToString(Globalization.CultureInfo.InvariantCulture)
                nud_ProcentSzerokosc.Value = ReadFloat(StringTable.StringTable.LookupString(67266))
                nud_ProcentWysokosc.Value = ReadFloat(StringTable.StringTable.LookupString(67224))
                _isUpdating = previousUpdating

            End If
            ' With only the second flag set, this is the mirror case: width comes from its control
            ' and height follows with the same ratio.
            If ReadBool(StringTable.StringTable.LookupString(67396)) = False And ReadBool(StringTable.StringTable.LookupString(67432)) Then
                xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67352))(0).InnerText = (CSng(nud_SzerokoscWartosc.Value) * SettingsExporter.UnitScale).ToString(Globalization.CultureInfo.InvariantCulture)

                ' The width ratio is stored in _scaleY and applied to the crop height, which keeps
                ' the page's aspect ratio.
                _scaleY = (ReadFloat(StringTable.StringTable.LookupString(67352)) / SettingsExporter.CurrentPage.CropBox.Width)
                xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67310))(0).InnerText = (SettingsExporter.CurrentPage.CropBox.Height * _scaleY).ToString(Globalization.CultureInfo.InvariantCulture)

                Dim previousUpdating As Boolean = _isUpdating
                _isUpdating = True

                nud_WysokoscWartosc.Value = (ReadFloat(StringTable.StringTable.LookupString(67310)) * SettingsExporter.ScaleFactor)

                xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67266))(0).InnerText =
                    ((ReadFloat(StringTable.StringTable.LookupString(67352)) / SettingsExporter.CurrentPage.CropBox.Width) * 100.0!).ToString(Globalization.CultureInfo.InvariantCulture)
                xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67224))(0).InnerText =
                    ((ReadFloat(StringTable.StringTable.LookupString(67310)) / SettingsExporter.CurrentPage.CropBox.Height) * 100.0!).ToString(Globalization.CultureInfo.InvariantCulture)
                nud_ProcentSzerokosc.Value = ReadFloat(StringTable.StringTable.LookupString(67266))
                nud_ProcentWysokosc.Value = ReadFloat(StringTable.StringTable.LookupString(67224))
                _isUpdating = previousUpdating
            End If
        End If

        ' Callers that redraw the preview themselves pass False to avoid drawing twice.
        If NarysujPodglad Then Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' Only the first dragged item's extension is compared, lower-cased, with the looked-up
    ''' extension. If the data format is absent, the effect is left as it was.
    ''' </summary>
    Private Sub HandlePdfDragEnter(sender As Object, e As DragEventArgs)
        Dim files As String() = CType(e.Data.GetData(StringTable.StringTable.LookupString(50990), True), String())
        If e.Data.GetDataPresent(StringTable.StringTable.LookupString(50990)) Then
            Dim isPdf As Boolean = False
            If Path.GetExtension(files(0)).ToLower() = StringTable.StringTable.LookupString(43468) Then
                isPdf = True
            End If
            If isPdf Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loading succeeds only when ConvertSourceToPdf returns a non-empty string for page 1. The
    ''' page fields and labels are then filled from SettingsExporter.CurrentPage.
    ''' </summary>
    Private Sub HandlePdfDragDrop(sender As Object, e As DragEventArgs)
        Dim files As String() = CType(e.Data.GetData(StringTable.StringTable.LookupString(50990), True), String())
        ' An empty first path marks no document as loaded and skips all control updates.
        If files(0) <> "" Then
            _currentFilePath = files(0)
            ' The page selector is reset before conversion so that page 1 is requested.
            nud_Filepage.Value = 1
            ' The folder dialog is pointed at the dropped file's directory.
            FolderBrowserDialog1.SelectedPath = Path.GetDirectoryName(_currentFilePath)
            If ImpositionState.ConvertSourceToPdf(_currentFilePath, CInt(nud_Filepage.Value)) <> "" Then
                tlp_ZoomViewer.Enabled = True
                ButtonX_Otworz.Text = SettingsExporter.Abbreviate(Path.GetFileName(_currentFilePath), 40)
                ' The crop box size is cached in _pageWidth and _pageHeight at load time.
                _pageWidth = SettingsExporter.CurrentPage.CropBox.Width
                _pageHeight = SettingsExporter.CurrentPage.CropBox.Height
                ' The label shows the absolute crop dimensions, converted with ScaleFactor and
                ' rounded to one decimal place.
                GP_RozmiarNettoStrony.Text = StringTable.StringTable.LookupString(53264) & Math.Round(Math.Abs(SettingsExporter.CurrentPage.CropBox.Width) * SettingsExporter.ScaleFactor, 1) & StringTable.StringTable.LookupString(43408) & Math.Round(Math.Abs(SettingsExporter.CurrentPage.CropBox.Height) * SettingsExporter.ScaleFactor, 1) & StringTable.StringTable.LookupString(43414)
                ' The page range comes from SourcePageCountText, so that text must convert to a
                ' number. Value is set again after Minimum so it lies inside the new range.
                nud_Filepage.Maximum = CDec(ImpositionState.SourcePageCountText)
                nud_Filepage.Minimum = 1
                nud_Filepage.Value = 1
                nud_Filepage.Enabled = True
                Lbl_IloscStron.Text = StringTable.StringTable.LookupString(51040) & CStr(nud_Filepage.Maximum)
                Viewer.Visible = False
                _documentLoaded = True
                ' _isUpdating is cleared so that the scaling pass and later handlers are not
                ' suppressed.
                _isUpdating = False
                ' Scaling runs without its own redraw because the preview is drawn on the next
                ' line, after which the viewer is fitted.
                Oblicz_Skalowanie(False)
                Narysuj_podglad()
                tlp_ZoomViewer.Enabled = True
                btn_ViewerFit.PerformClick()
                ButtonX_Wykonaj.Enabled = True
            Else
                ' On conversion failure the zoom controls are disabled, while the file path,
                ' folder and page selector keep the values already set above.
                _documentLoaded = False
                tlp_ZoomViewer.Enabled = False
            End If
        Else
            _documentLoaded = False
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' This is ignored while controls are being set programmatically. Otherwise the checkbox state
    ''' is saved as True or False text and the preview is redrawn.
    ''' </summary>
    Private Sub HandleProtectiveAreaCheckedChanged(sender As Object, e As EventArgs)
        If Not _isUpdating Then
            xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(64856))(0).InnerText = CStr(chb_RysujPoleOchronne.Checked)
            Narysuj_podglad()
        End If
    End Sub
End Class
End Namespace
