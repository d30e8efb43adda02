' When the scheme list loses focus while ButtonX_New is disabled, the code copies the template
' node wezelkopiowany under the name typed into the list and resets its settings. It then rewrites
' schematy.xml from ConfigXml and reloads it from disk, rebuilds the list and selects the new
' scheme. Finally it loads that scheme's fold, page and row values and its mark colour into the
' controls. Small helpers read one value from the Nth child of the first element with a given tag,
' converting it to Single, Integer, String or Boolean.
Imports DevComponents.DotNetBar

Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Xml

Imports ceTe.DynamicPDF

Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Dodatkowe_Falcownica_OK : Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub DuplicateScheme(sender As Object, e As EventArgs) Handles ListaSchematow.Leave

        ' The copy is made only while ButtonX_New is disabled; in every other case the handler
        ' just re-enables that button at the end.
        If ButtonX_New.Enabled = False Then

            ' Deep clone, so the copy carries all child elements of the template.
            ' XmlAttributeCollection.Append replaces any existing attribute with the same name
            ' rather than adding a second one.
            Dim clized As XmlNode = wezelkopiowany.CloneNode(True)
            Dim Nazwae As XmlAttribute = ConfigXml.CreateAttribute("name")
            Nazwae.Value = ListaSchematow.Text

            clized.Attributes.Append(Nazwae)

            ' The children are addressed by position, so the clone needs at least 22 child nodes
            ' in this fixed order. A missing position yields Nothing, and the assignment then
            ' throws.
            clized.ChildNodes(0).InnerText = "0"
            clized.ChildNodes(1).InnerText = "0"
            clized.ChildNodes(2).InnerText = "0"
            clized.ChildNodes(3).InnerText = "0"

            clized.ChildNodes(4).InnerText = "0"
            clized.ChildNodes(5).InnerText = "0"
            clized.ChildNodes(6).InnerText = "0"
            clized.ChildNodes(7).InnerText = "0"
            clized.ChildNodes(8).InnerText = "0"
            clized.ChildNodes(9).InnerText = "0"
            clized.ChildNodes(10).InnerText = "0"
            clized.ChildNodes(11).InnerText = "0"

            clized.ChildNodes(12).InnerText = "AWF"
            clized.ChildNodes(13).InnerText = "FaPaL"

            clized.ChildNodes(14).InnerText = "Wszystkie"
            clized.ChildNodes(15).InnerText = "Magenta"

            clized.ChildNodes(16).InnerText = "All"
            clized.ChildNodes(17).InnerText = "0"
            clized.ChildNodes(18).InnerText = "0"
            clized.ChildNodes(19).InnerText = "0"
            clized.ChildNodes(20).InnerText = "Wyla¥ne"
            clized.ChildNodes(21).InnerText = "Czarny"

            ' The new scheme becomes the last child of the root. The list rebuilt below selects
            ' its last item, which relies on this.
            ConfigXml.DocumentElement.AppendChild(clized)

            Cursor.Current = Cursors.WaitCursor

            Dim fss As FileStream
            ' The whole file is rewritten, not patched. Each scheme's OuterXml is written raw
            ' under a fresh root element, in the current child order.
            Using xmltwr = New XmlTextWriter(SettingsExporter.BasePath & "\xml\schematy.xml", Encoding.UTF8)
                With xmltwr
                    .Formatting = Formatting.Indented
                    .WriteStartDocument()
                    .WriteStartElement("schematy")

                    Dim il_node As Integer = ConfigXml.GetElementsByTagName("schematy")(0).ChildNodes.Count
                    Dim ix_node As Integer

                    For ix_node = 1 To il_node
                        .WriteRaw(ConfigXml.GetElementsByTagName("schematy")(0).ChildNodes(ix_node - 1).OuterXml)
                    Next ix_node

                    .WriteEndElement()
                    .WriteEndDocument()
                End With
            End Using

            ' Reloading replaces the in-memory document with what was just written, so ConfigXml
            ' and the file agree before the controls are filled.
            fss = New FileStream(SettingsExporter.BasePath & "\xml\schematy.xml", FileMode.Open, FileAccess.Read)
            ConfigXml.Load(fss)
            fss.Close()

            ListaSchematow.Items.Clear()
            Dim i_node As Integer = ConfigXml.GetElementsByTagName("schematy")(0).ChildNodes.Count
            Dim i_lop As Integer
            For i_lop = 1 To i_node
                ' Each scheme's first attribute is taken as its display name, so list index i
                ' matches child i of the root.
                ListaSchematow.Items.Add(ConfigXml.GetElementsByTagName("schematy")(0).ChildNodes(i_lop - 1).Attributes(0).InnerText)
            Next
            ListaSchematow.SelectedIndex = ListaSchematow.Items.Count - 1

            ' Each value comes from the SelectedIndex-th element with that tag. This matches the
            ' new scheme only when every scheme holds exactly one such element. A comma is turned
            ' into a dot before invariant parsing, and lengths are multiplied by ScaleFactor. For
            ' example, "12,5" becomes 12.5, then 12.5 × ScaleFactor.
            ZnacznikiFalcOdleglosc.Value = Single.Parse(ConfigXml.GetElementsByTagName("odl_falca")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor
            ' Thickness is parsed the same way but is not scaled.
            ZnacznikiFalcGrubosc.Value = Single.Parse(ConfigXml.GetElementsByTagName("grb_falca")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture)

            PageSpinner1.Value = Single.Parse(ConfigXml.GetElementsByTagName("pz1")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor
            PageSpinner2.Value = Single.Parse(ConfigXml.GetElementsByTagName("pz2")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor
            PageSpinner3.Value = Single.Parse(ConfigXml.GetElementsByTagName("pz3")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor
            PageSpinner4.Value = Single.Parse(ConfigXml.GetElementsByTagName("pz4")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor
            PageSpinner5.Value = Single.Parse(ConfigXml.GetElementsByTagName("pz5")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor
            PageSpinner6.Value = Single.Parse(ConfigXml.GetElementsByTagName("pz6")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor

            FoldRowSpinner1.Value = Single.Parse(ConfigXml.GetElementsByTagName("pi1")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor
            FoldRowSpinner2.Value = Single.Parse(ConfigXml.GetElementsByTagName("pi2")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor
            FoldRowSpinner3.Value = Single.Parse(ConfigXml.GetElementsByTagName("pi3")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor
            FoldRowSpinner4.Value = Single.Parse(ConfigXml.GetElementsByTagName("pi4")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor
            FoldRowSpinner5.Value = Single.Parse(ConfigXml.GetElementsByTagName("pi5")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor
            PI6.Value = Single.Parse(ConfigXml.GetElementsByTagName("pi6")(ListaSchematow.SelectedIndex).InnerText.Replace(",", "."), CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor

            ' These are exact text matches. A value matching none of the three leaves the radio
            ' buttons as they were.
            If ConfigXml.GetElementsByTagName("wybor_falca")(ListaSchematow.SelectedIndex).InnerText = "Wszystkie" Then RB_All.Checked = True
            If ConfigXml.GetElementsByTagName("wybor_falca")(ListaSchematow.SelectedIndex).InnerText = "Recto" Then RB_Recto.Checked = True
            If ConfigXml.GetElementsByTagName("wybor_falca")(ListaSchematow.SelectedIndex).InnerText = "Verso" Then RB_Verso.Checked = True

            ' Each CMYK component is stored as a whole percentage and divided by 100. For example,
            ' c = "25" gives 0.25.
            If ConfigXml.GetElementsByTagName("kolor_falca")(ListaSchematow.SelectedIndex).InnerText = "Magenta" Then
                _lineColor = New CmykColor(CInt(ConfigXml.GetElementsByTagName("kolor_falca_c")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("kolor_falca_m")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("kolor_falca_y")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("kolor_falca_k")(ListaSchematow.SelectedIndex).InnerText) / 100)
                Button_KolorZnacznikaFalcu.Text = My.Resources.ResourceStrings.txtKolor & ": c=" & CInt(ConfigXml.GetElementsByTagName("kolor_falca_c")(ListaSchematow.SelectedIndex).InnerText) & " m=" & CInt(ConfigXml.GetElementsByTagName("kolor_falca_m")(ListaSchematow.SelectedIndex).InnerText) & " y=" & CInt(ConfigXml.GetElementsByTagName("kolor_falca_y")(ListaSchematow.SelectedIndex).InnerText) & " k=" & CInt(ConfigXml.GetElementsByTagName("kolor_falca_k")(ListaSchematow.SelectedIndex).InnerText)
            End If
            If ConfigXml.GetElementsByTagName("kolor_falca")(ListaSchematow.SelectedIndex).InnerText = "Dodatkowy" Then

                ' "All" reuses the shared cut-mark ink and colour from ImpositionState. Any other
                ' text becomes the name of a new spot ink, with the stored CMYK values as its
                ' alternate colour.
                If ConfigXml.GetElementsByTagName("nazwa_koloru_dodatkowego")(ListaSchematow.SelectedIndex).InnerText = "All" Then
                    SpotInk = ImpositionState.CutMarkInk
                    _lineColor = ImpositionState.CutMarkSpotColor
                Else
                    Dim kSpotCColConst As New CmykColor(CInt(ConfigXml.GetElementsByTagName("kolor_falca_c")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("kolor_falca_m")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("kolor_falca_y")(ListaSchematow.SelectedIndex).InnerText) / 100, CInt(ConfigXml.GetElementsByTagName("kolor_falca_k")(ListaSchematow.SelectedIndex).InnerText) / 100)
                    SpotInk = New SpotColorInk(ConfigXml.GetElementsByTagName("nazwa_koloru_dodatkowego")(ListaSchematow.SelectedIndex).InnerText, kSpotCColConst)
                    ' Tint is stored as a percentage. For example, "50" gives a 0.5 tint of
                    ' SpotInk.
                    _lineColor = New SpotColor(CInt(ConfigXml.GetElementsByTagName("odcien_dodatkowego")(ListaSchematow.SelectedIndex).InnerText) / 100, SpotInk)
                End If

                ' In the "All" branch, SpotInk.Name is the name of the shared cut-mark ink, not
                ' the text stored in the scheme.
                Button_KolorZnacznikaFalcu.Text = My.Resources.ResourceStrings.txtKolor & ": [" & SpotInk.Name & "], " & My.Resources.ResourceStrings.txtOdcien & ": [" & ConfigXml.GetElementsByTagName("odcien_dodatkowego")(ListaSchematow.SelectedIndex).InnerText & "]%"
            End If

            ' Once the new name has been taken from the editable text, the list is made pick-only
            ' again.
            If ListaSchematow.DropDownStyle = ComboBoxStyle.DropDown Then ListaSchematow.DropDownStyle = ComboBoxStyle.DropDownList

            ' Deletion is allowed only while more than one scheme exists, so the last scheme
            ' cannot be removed with ButtonX_Usun.
            If ConfigXml.GetElementsByTagName("schematy")(0).ChildNodes.Count > 1 Then
                ButtonX_Usun.Enabled = True
            Else
                ButtonX_Usun.Enabled = False
            End If

        End If

        ' This runs on every Leave, whether or not a copy was made.
        ButtonX_New.Enabled = True

    End Sub

    ''' <summary>
    ''' Unlike DuplicateScheme, this indexes the children of the first NodeName element rather than
    ''' the Nth element with that tag. Parsing follows the same comma-to-dot invariant rule. For
    ''' example, "3,75" returns 3.75.
    ''' </summary>
    Function NodeSng_F(NodeName As String, NodeIndeks As Integer) As Single
        NodeSng_F = Single.Parse(ConfigXml.GetElementsByTagName(NodeName)(0).ChildNodes(NodeIndeks).InnerText.Replace(",", "."), CultureInfo.InvariantCulture)
    End Function

    Function NodeInt_F(NodeName As String, NodeIndeks As Integer) As Integer
        ' The String is converted to Integer implicitly, so text that is not numeric throws
        ' InvalidCastException.
        NodeInt_F = ConfigXml.GetElementsByTagName(NodeName)(0).ChildNodes(NodeIndeks).InnerText
    End Function

    Function NodeStr_F(NodeName As String, NodeIndeks As Integer) As String
        ' This empty default is always overwritten by the next assignment.
        NodeStr_F = ""
        NodeStr_F = ConfigXml.GetElementsByTagName(NodeName)(0).ChildNodes(NodeIndeks).InnerText
    End Function

    Function NodeBol_F(NodeName As String, NodeIndeks As Integer) As Boolean
        ' The implicit String-to-Boolean conversion accepts "True" or "False", or a number where
        ' zero gives False.
        NodeBol_F = ConfigXml.GetElementsByTagName(NodeName)(0).ChildNodes(NodeIndeks).InnerText
    End Function

    ''' <summary>
    ''' Closing always switches decorations back on. The cancel flag is never set, so this handler
    ''' never stops the form from closing.
    ''' </summary>
    Private Sub HandleFormClosing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.FormClosing
        SettingsExporter.DecorationsEnabled = True
    End Sub

End Class
End Namespace
