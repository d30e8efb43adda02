Imports System.Text
Imports System.Xml
Imports SettingsExport

Namespace Prinera
''' <summary>Handlers of fold-tool controls that no source method holds, written from their names and the sibling handlers.</summary>
Partial Public Class Dodatkowe_Falcownica_OK

    ''' <summary>Removes the selected scheme and rewrites the scheme file the way DuplicateScheme writes it.</summary>
    Private Sub ButtonX_Usun_Click(sender As Object, e As EventArgs) Handles ButtonX_Usun.Click
        ConfigXml.DocumentElement.RemoveChild(ConfigXml.DocumentElement.ChildNodes(ListaSchematow.SelectedIndex))
        Using xmltwr = New XmlTextWriter(SettingsExporter.BasePath & "\xml\schematy.xml", Encoding.UTF8)
            xmltwr.Formatting = Formatting.Indented
            xmltwr.WriteStartDocument()
            xmltwr.WriteStartElement("schematy")
            For Each wezel As XmlNode In ConfigXml.DocumentElement.ChildNodes
                xmltwr.WriteRaw(wezel.OuterXml)
            Next
            xmltwr.WriteEndElement()
            xmltwr.WriteEndDocument()
        End Using
        ListaSchematow.Items.Clear()
        For Each wezel As XmlNode In ConfigXml.DocumentElement.ChildNodes
            ListaSchematow.Items.Add(wezel.Attributes(0).InnerText)
        Next
        ListaSchematow.SelectedIndex = 0
        ButtonX_Usun.Enabled = ConfigXml.DocumentElement.ChildNodes.Count > 1
    End Sub

    ''' <summary>The optimisation warning of the sibling tools (Dodatkowe_Obracacz_OK).</summary>
    Private Sub ChB_Optymalizacja_ValueChanged(sender As Object, e As EventArgs) Handles ChB_Optymalizacja.ValueChanged
        If ChB_Optymalizacja.Value = True AndAlso Form_Glowna.Komunikat_sb_Optymalizacja Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, My.Resources.ResourceStrings.txtOstrzezenie, "", "", "", "?"c, True)
            If DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then Form_Glowna.Komunikat_sb_Optymalizacja = False
        End If
    End Sub

End Class
End Namespace
