' These handlers load a stored folding scheme into the form's controls, write the in-memory scheme
' document back to disk, and finish showing the form. Choosing an entry in ListaSchematow reads,
' for each tag, the element at the selected index from ConfigXml, converts it, and then
' regenerates the preview. Saving serialises every child of the formatsource root of that same
' ConfigXml. Loading therefore relies on each tag occurring once per scheme, in the same order as
' the list entries.
Imports System.Management
Imports System.Environment
Imports System.Math
Imports System.Xml
Imports System.Globalization
Imports System.Text
Imports ceTe.DynamicPDF
Namespace Prinera
Partial Public Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Controls are filled only while ButtonX_New is enabled; otherwise only the preview is
    ''' rebuilt. _isDirty stays False while the controls change and becomes True only after loading
    ''' ends.
    ''' </summary>
    Private Sub UpdateSchemeParameters(d As Object, e As EventArgs) Handles ListaSchematow.SelectedIndexChanged
        _isDirty = False
        If ButtonX_New.Enabled = True Then
            ' Commas are turned into dots and the text is parsed with the invariant culture, so
            ' "2,5" and "2.5" both read as 2.5. Distances are multiplied by ScaleFactor; with a
            ' ScaleFactor of 2, "2,5" shows as 5. Mark thickness on the next line is not scaled.
            ZnacznikiFalcOdleglosc.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageFoldeMarkDistance")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExport.SettingsExporter.ScaleFactor
            ZnacznikiFalcGrubosc.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageFoldeMarksThickness")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture)
            PageSpinner1.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageSheetsGap1")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExport.SettingsExporter.ScaleFactor
            PageSpinner2.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageSheetsGap2")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExport.SettingsExporter.ScaleFactor
            PageSpinner3.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageSheetsGap3")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExport.SettingsExporter.ScaleFactor
            PageSpinner4.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageSheetsGap4")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExport.SettingsExporter.ScaleFactor
            PageSpinner5.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageSheetsGap5")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExport.SettingsExporter.ScaleFactor
            PageSpinner6.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageSheetsGap6")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExport.SettingsExporter.ScaleFactor
            FoldRowSpinner1.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageSheetsOverlap1")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExport.SettingsExporter.ScaleFactor
            FoldRowSpinner2.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageSheetsOverlap2")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExport.SettingsExporter.ScaleFactor
            FoldRowSpinner3.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageSheetsOverlap3")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExport.SettingsExporter.ScaleFactor
            FoldRowSpinner4.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageSheetsOverlap4")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExport.SettingsExporter.ScaleFactor
            FoldRowSpinner5.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageSheetsOverlap5")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExport.SettingsExporter.ScaleFactor
            ' The sixth overlap value goes to PI6 rather than a FoldRowSpinner, with the same
            ' parsing and scaling.
            PI6.Value = Single.Parse(ConfigXml.GetElementsByTagName("UsageSheetsOverlap6")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExport.SettingsExporter.ScaleFactor
            ' These are three independent checks on the same text. If it matches none of the three
            ' markers, the radio buttons keep their previous state.
            If ConfigXml.GetElementsByTagName("UsageSheetsOneSide")(ListaSchematow.SelectedIndex).InnerText = "XXALL_PAGEXX" Then RB_All.Checked = True
            If ConfigXml.GetElementsByTagName("UsageSheetsOneSide")(ListaSchematow.SelectedIndex).InnerText = "XXFRONTPAGEXX" Then RB_Recto.Checked = True
            If ConfigXml.GetElementsByTagName("UsageSheetsOneSide")(ListaSchematow.SelectedIndex).InnerText = "XXREARPAGEXX" Then RB_Verso.Checked = True

            ' Colour percentages are stored as whole numbers from 0 to 100. CInt rounds them and
            ' dividing by 100 gives CmykColor components from 0 to 1, so "40" becomes 0.4. The
            ' button caption shows the rounded percentages themselves.
            If ConfigXml.GetElementsByTagName("UsageMarkColorType")(ListaSchematow.SelectedIndex).InnerText = "XXCMYKSPECTRUMXX" Then
                _lineColor = New CmykColor(CInt(ConfigXml.GetElementsByTagName("ColoursCyan")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("ColoursMagenta")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("ColoursYellow")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("ColoursBlack")(ListaSchematow.SelectedIndex).InnerText) / 100)
                Button_KolorZnacznikaFalcu.Text = My.Resources.ResourceStrings.txtKolor & " CMYK " & CInt(ConfigXml.GetElementsByTagName("ColoursCyan")(ListaSchematow.SelectedIndex).InnerText) & "% " & CInt(ConfigXml.GetElementsByTagName("ColoursMagenta")(ListaSchematow.SelectedIndex).InnerText) & "% " & CInt(ConfigXml.GetElementsByTagName("ColoursYellow")(ListaSchematow.SelectedIndex).InnerText) & "% " & CInt(ConfigXml.GetElementsByTagName("ColoursBlack")(ListaSchematow.SelectedIndex).InnerText)
            End If

            ' The approximate-match type defines the mark colour as a spot ink. The name
            ' XXNOREPLACEMENTXX means the cut mark ink and colour already held in ImpositionState
            ' are reused as they are.
            If ConfigXml.GetElementsByTagName("UsageMarkColorType")(ListaSchematow.SelectedIndex).InnerText = "XXAPROXIMATEMATCHXX" Then
                If ConfigXml.GetElementsByTagName("ColorsSpotColorName")(ListaSchematow.SelectedIndex).InnerText = "XXNOREPLACEMENTXX" Then
                    SpotInk = App.Geometry.ImpositionState.CutMarkInk
                    _lineColor = App.Geometry.ImpositionState.CutMarkSpotColor
                Else
                    ' The four CMYK percentages become the ink's alternate colour. The stored name
                    ' becomes the ink name.
                    Dim cmykinks As CmykColor
                    cmykinks = New CmykColor(CInt(ConfigXml.GetElementsByTagName("ColoursCyan")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("ColoursMagenta")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("ColoursYellow")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("ColoursBlack")(ListaSchematow.SelectedIndex).InnerText) / 100)
                    SpotInk = New SpotColorInk(ConfigXml.GetElementsByTagName("ColorsSpotColorName")(ListaSchematow.SelectedIndex).InnerText, cmykinks)
                    ' The shade is also a percentage divided by 100, so "75" gives a tint of 0.75
                    ' of SpotInk.
                    _lineColor = New SpotColor(CInt(ConfigXml.GetElementsByTagName("ColorsSpotColorShade")(ListaSchematow.SelectedIndex).InnerText) / 100, SpotInk)

                End If
                ' The caption takes the name from SpotInk, which in the no-replacement branch is
                ' the cut mark ink. The shade is copied from the XML text unchanged in both
                ' branches.
                Button_KolorZnacznikaFalcu.Text = My.Resources.ResourceStrings.txtKolor & " " & SpotInk.Name & " " & My.Resources.ResourceStrings.txtOdcien & " " & ConfigXml.GetElementsByTagName("ColorsSpotColorShade")(ListaSchematow.SelectedIndex).InnerText & "%"
            End If
        End If
        _isDirty = True
        ' The preview is regenerated for the page in nud_Filepage even when no scheme values were
        ' loaded.
        GenerujPodglad(CInt(nud_Filepage.Value))
    End Sub
    ''' <summary>
    ''' FoldingSchemes.xml under BasePath is rewritten in full as UTF-8 with a fresh formatsource
    ''' root. Every existing child node of ConfigXml's root is copied into it.
    ''' </summary>
    Private Sub SaveXmlDocument(d As Object, e As EventArgs) Handles ButtonX_Zapisz.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Using writer As New XmlTextWriter(SettingsExport.SettingsExporter.BasePath & "FoldingSchemes.xml", System.Text.Encoding.UTF8)
            writer.Formatting = Formatting.Indented
            writer.WriteStartDocument()
            writer.WriteStartElement("formatsource")

            ' The loop runs 1 to Count and indexes with i - 1, so it visits children 0 to Count -
            ' 1. With no children, only an empty root is written.
            For i As Integer = 1 To ConfigXml.GetElementsByTagName("formatsource")(0).ChildNodes.Count
                ' WriteRaw emits each child's markup exactly as produced by OuterXml, without
                ' re-escaping it.
                writer.WriteRaw(ConfigXml.GetElementsByTagName("formatsource")(0).ChildNodes(i - 1).OuterXml)
            Next

            writer.WriteEndElement()
            writer.WriteEndDocument()
        End Using
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Once the form is first displayed, it is made opaque and DecorationsEnabled in
    ''' SettingsExporter is switched off.
    ''' </summary>
    Private Sub RestoreFormOpacity(d As Object, e As EventArgs) Handles Me.Shown
        Me.Opacity = 100
        SettingsExport.SettingsExporter.DecorationsEnabled = False
    End Sub

End Class
End Namespace
