' Sets up a fold-mark form: the Load handler clears toolbar toggles, reads scheme definitions from
' an XML file, fills the scheme list and loads the first scheme's distances, orientation and mark
' color into the controls. A separate routine draws a reference grid of thin, medium and thick
' lines across a PDF page's crop box. Pressing Escape only raises a cancel flag that Load resets.
' The handlers share form fields such as ConfigXml, _lineColor, SpotInk, _isDirty and
' _cancelRequested.
Imports System.IO
Imports System.Xml
Imports App.Geometry
Imports SettingsExport
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Text
Imports ceTe.DynamicPDF


Namespace Prinera
Partial Public Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Draws one vertical line per whole unit across the crop box width, then one horizontal line
    ''' per unit down its height, each placed at X times UnitScale. The loop bound is Width times
    ''' ScaleFactor, rounded to five decimals and then converted to the Integer loop type. For
    ''' example, a product of 100.4 gives X from 0 to 100: 101 thin lines, 21 medium lines and 11
    ''' thick lines.
    ''' </summary>
    Public Sub Rysuj_Siatke_mm(MyPage As Page)

        ' A single 30% black tint serves every grid line; only the widths 0.1, 0.3 and 0.6 tell
        ' the levels apart.
        Dim zzz As New CmykColor(0.0F, 0.0F, 0.0F, 0.3)
        For X As Integer = 0 To Math.Round(((SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor)), 5)
            MyPage.Elements.Add(New Line((X * SettingsExporter.UnitScale), 0, (X * SettingsExporter.UnitScale), SettingsExporter.CurrentPage.CropBox.Height, 0.1, zzz))
        Next

        ' Multiples of 5 are drawn a second time at width 0.3 over the thin lines already added at
        ' those positions.
        For X As Integer = 0 To Math.Round(((SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor)), 5) Step 5
            MyPage.Elements.Add(New Line((X * SettingsExporter.UnitScale), 0, (X * SettingsExporter.UnitScale), SettingsExporter.CurrentPage.CropBox.Height, 0.3, zzz))
        Next

        ' Multiples of 10 get a third, widest line, so each one stacks three lines of growing
        ' width.
        For X As Integer = 0 To Math.Round(((SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor)), 5) Step 10
            MyPage.Elements.Add(New Line((X * SettingsExporter.UnitScale), 0, (X * SettingsExporter.UnitScale), SettingsExporter.CurrentPage.CropBox.Height, 0.6, zzz))
        Next

        ' Horizontal lines follow the same three-pass scheme along the height and span the full
        ' crop box width.
        For X As Integer = 0 To Math.Round(((SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor)), 5)
            MyPage.Elements.Add(New Line(0, (X * SettingsExporter.UnitScale), SettingsExporter.CurrentPage.CropBox.Width, (X * SettingsExporter.UnitScale), 0.1, zzz))
        Next

        For X As Integer = 0 To Math.Round(((SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor)), 5) Step 5
            MyPage.Elements.Add(New Line(0, (X * SettingsExporter.UnitScale), SettingsExporter.CurrentPage.CropBox.Width, (X * SettingsExporter.UnitScale), 0.3, zzz))
        Next

        For X As Integer = 0 To Math.Round(((SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor)), 5) Step 10
            MyPage.Elements.Add(New Line(0, (X * SettingsExporter.UnitScale), SettingsExporter.CurrentPage.CropBox.Width, (X * SettingsExporter.UnitScale), 0.6, zzz))
        Next

    End Sub

    Private Sub OnEscapeKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only the flag is set; the form is not closed here.
        If e.KeyCode = Keys.Escape Then
            _cancelRequested = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on Load. Every spinner, radio button and color below reads the entry at
    ''' ListaSchematow.SelectedIndex, so the list must be filled and index 0 selected before those
    ''' reads.
    ''' </summary>
    Private Sub InitializeFoldForm(sender As Object, e As EventArgs) Handles Me.Load

        ' The form starts fully transparent while its controls are filled in.
        Me.Opacity = 0

        SettingsExporter.ApplyColorScheme(Me)

        ' All viewer toggles start unchecked; only btn_PreviewTrue is checked, at the end of Load.
        btn_ViewerSzerokosc.Checked = False
        btn_ViewerFit.Checked = False
        btn_ViewerWysokosc.Checked = False
        btn_Zoom100.Checked = False
        btn_WorkMode.Checked = False
        btn_Lupka.Checked = False
        btn_ZoomPlus30.Checked = False
        btn_ZoomMinus30.Checked = False
        btn_PaskiPrzewijania.Checked = False
        btn_SIATKA_I.Checked = False
        ' _isDirty stays False during setup and is set to True only after every control has been
        ' filled.
        _isDirty = False

        ButtonX_Usun.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        ButtonX_Zapisz.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        ButtonX_Usun.BackColor = System.Drawing.Color.Transparent
        ButtonX_Zapisz.BackColor = System.Drawing.Color.Transparent

        ButtonX_Usun.Checked = False
        ButtonX_Zapisz.Checked = False

        TLP.Dock = DockStyle.None

        CP.Visible = False

        Button_Otworz.Text = My.Resources.ResourceStrings.txtOtworz

        _cancelRequested = False

        GP_PDF.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany

        _currentFilePath = ""

        Viewer.Visible = False

        ' The path is BasePath plus \xml\schematy.xml. If the file is missing, the FileStream
        ' constructor throws and Load stops here.
        Dim xwwz As New FileStream(SettingsExporter.BasePath & "\xml\schematy.xml", FileMode.Open, FileAccess.Read)
        ConfigXml.Load(xwwz)
        xwwz.Close()

        ' Each child of the first Schemat element is one scheme. Its first attribute supplies the
        ' name shown in the list, and child i-1 fills list slot i-1.
        Dim IloscSchematow As Integer = ConfigXml.GetElementsByTagName("Schemat")(0).ChildNodes.Count

        For i As Integer = 1 To IloscSchematow
            ListaSchematow.Items.Add(ConfigXml.GetElementsByTagName("Schemat")(0).ChildNodes(i - 1).Attributes(0).InnerText)
        Next

        ' If there are no schemes, setting index 0 throws, because the list is empty.
        ListaSchematow.SelectedIndex = 0


        ' The tag name is built by concatenation, so "F12" & CDbl(1) becomes "F121". Decimal
        ' commas become dots before the invariant parse, so "2,5" reads as 2.5, which is then
        ' multiplied by ScaleFactor. The Nth occurrence of each tag must belong to the Nth scheme.
        ZnacznikiFalcOdleglosc.Value = (Single.Parse((ConfigXml.GetElementsByTagName("F12" & CDbl(1))(ListaSchematow.SelectedIndex).InnerText.Replace(",", ".")), Globalization.CultureInfo.InvariantCulture)) * SettingsExporter.ScaleFactor

        ' Unlike the distances, the thickness is stored without applying ScaleFactor.
        ZnacznikiFalcGrubosc.Value = (Single.Parse(ConfigXml.GetElementsByTagName("GrubM_Falca" & CDbl(1))(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture))

        ' The three vertical distances and three heights are each scaled by ScaleFactor.
        PageSpinner1.Value = (Single.Parse(ConfigXml.GetElementsByTagName("Pionowy_Zawijka_odleglosc_1")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)) * SettingsExporter.ScaleFactor
        PageSpinner2.Value = (Single.Parse(ConfigXml.GetElementsByTagName("Pionowy_Zawijka_odleglosc_2")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)) * SettingsExporter.ScaleFactor
        PageSpinner3.Value = (Single.Parse(ConfigXml.GetElementsByTagName("Pionowy_Zawijka_odleglosc_3")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)) * SettingsExporter.ScaleFactor
        PageSpinner4.Value = (Single.Parse(ConfigXml.GetElementsByTagName("Pionowy_Zawijka_wysokosc_1")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)) * SettingsExporter.ScaleFactor
        PageSpinner5.Value = (Single.Parse(ConfigXml.GetElementsByTagName("Pionowy_Zawijka_wysokosc_2")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)) * SettingsExporter.ScaleFactor
        PageSpinner6.Value = (Single.Parse(ConfigXml.GetElementsByTagName("Pionowy_Zawijka_wysokosc_3")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)) * SettingsExporter.ScaleFactor

        ' Horizontal values use the same parsing and scaling; the third height goes into PI6.
        FoldRowSpinner1.Value = (Single.Parse(ConfigXml.GetElementsByTagName("Poziomy_Zawijka_odleglosc_1")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)) * SettingsExporter.ScaleFactor
        FoldRowSpinner2.Value = (Single.Parse(ConfigXml.GetElementsByTagName("Poziomy_Zawijka_odleglosc_2")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)) * SettingsExporter.ScaleFactor
        FoldRowSpinner3.Value = (Single.Parse(ConfigXml.GetElementsByTagName("Poziomy_Zawijka_odleglosc_3")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)) * SettingsExporter.ScaleFactor
        FoldRowSpinner4.Value = (Single.Parse(ConfigXml.GetElementsByTagName("Poziomy_Zawijka_wysokosc_1")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)) * SettingsExporter.ScaleFactor
        FoldRowSpinner5.Value = (Single.Parse(ConfigXml.GetElementsByTagName("Poziomy_Zawijka_wysokosc_2")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)) * SettingsExporter.ScaleFactor
        PI6.Value = (Single.Parse(ConfigXml.GetElementsByTagName("Poziomy_Zawijka_wysokosc_3")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)) * SettingsExporter.ScaleFactor

        ' The comparisons are exact and case-sensitive. A value other than ALL, RECTO or VERSO
        ' leaves the radio buttons as they were.
        If ConfigXml.GetElementsByTagName("Orientacja")(ListaSchematow.SelectedIndex).InnerText = "ALL" Then
            RB_All.Checked = True
        End If

        If ConfigXml.GetElementsByTagName("Orientacja")(ListaSchematow.SelectedIndex).InnerText = "RECTO" Then
            RB_Recto.Checked = True
        End If

        If ConfigXml.GetElementsByTagName("Orientacja")(ListaSchematow.SelectedIndex).InnerText = "VERSO" Then
            RB_Verso.Checked = True
        End If

        ' The CMYK fields are whole percentages: CInt rounds the text, and dividing by 100 yields
        ' a Double, so 40 becomes 0.4. The button shows the same integers separated by " /".
        If ConfigXml.GetElementsByTagName("Ink_Type")(ListaSchematow.SelectedIndex).InnerText = "PROCESS" Then
            _lineColor = New CmykColor(CInt(ConfigXml.GetElementsByTagName("CMYK_Cyan")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("CMYK_Magenta")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("CMYK_Yellow")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("CMYK_Black")(ListaSchematow.SelectedIndex).InnerText) / 100)
            Button_KolorZnacznikaFalcu.Text = My.Resources.ResourceStrings.txtKolor + ": " & CInt(ConfigXml.GetElementsByTagName("CMYK_Cyan")(ListaSchematow.SelectedIndex).InnerText) & " /" & CInt(ConfigXml.GetElementsByTagName("CMYK_Magenta")(ListaSchematow.SelectedIndex).InnerText) & " /" & CInt(ConfigXml.GetElementsByTagName("CMYK_Yellow")(ListaSchematow.SelectedIndex).InnerText) & " /" & CInt(ConfigXml.GetElementsByTagName("CMYK_Black")(ListaSchematow.SelectedIndex).InnerText)
        End If

        If ConfigXml.GetElementsByTagName("Ink_Type")(ListaSchematow.SelectedIndex).InnerText = "SPOT" Then
            ' A spot name equal to the localized txtPersonalizowany string takes both the ink and
            ' the line color from ImpositionState instead of the XML.
            If ConfigXml.GetElementsByTagName("Spot_Name")(ListaSchematow.SelectedIndex).InnerText = My.Resources.ResourceStrings.txtPersonalizowany Then
                SpotInk = ImpositionState.CutMarkInk
                _lineColor = ImpositionState.CutMarkSpotColor
            Else
                ' Otherwise a named spot ink is built with the scheme's CMYK values as its
                ' alternate color, and its tint is SPOT100 divided by 100, so 50 gives 0.5.
                Dim AK As New CmykColor(CInt(ConfigXml.GetElementsByTagName("CMYK_Cyan")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("CMYK_Magenta")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("CMYK_Yellow")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("CMYK_Black")(ListaSchematow.SelectedIndex).InnerText) / 100)
                SpotInk = New SpotColorInk(ConfigXml.GetElementsByTagName("Spot_Name")(ListaSchematow.SelectedIndex).InnerText, AK)
                _lineColor = New SpotColor((CInt(ConfigXml.GetElementsByTagName("SPOT100")(ListaSchematow.SelectedIndex).InnerText) / 100), SpotInk)

            End If
            ' The button shows the ink name and the raw SPOT100 text. If Ink_Type is neither
            ' PROCESS nor SPOT, _lineColor and this button text are left unchanged.
            Button_KolorZnacznikaFalcu.Text = My.Resources.ResourceStrings.txtKolor + ": " & SpotInk.Name & ", " + My.Resources.ResourceStrings.txtOdcien + ": " & ConfigXml.GetElementsByTagName("SPOT100")(ListaSchematow.SelectedIndex).InnerText & " %"
        End If


        ' Delete is enabled only when more than one scheme exists, so the last remaining scheme
        ' cannot be removed with this button.
        If ConfigXml.GetElementsByTagName("Schemat")(0).ChildNodes.Count > 1 Then
            ButtonX_Usun.Enabled = True
        Else
            ButtonX_Usun.Enabled = False
        End If

        btn_PreviewTrue.Checked = True
        _isDirty = True

    End Sub


End Class
End Namespace
