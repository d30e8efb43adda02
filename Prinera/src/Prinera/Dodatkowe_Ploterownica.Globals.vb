Namespace Prinera
Partial Public Class Dodatkowe_Ploterownica
    ''' <summary>
    ''' Reads the old text settings file of this tool before PrzetworzPlik deletes it. That file holds only the
    ''' header, version and closing lines of SettingsExporter.WriteBasicConfig, none of which is an XML setting,
    ''' so xmlInterface keeps the values loaded from the XML settings file.
    ''' </summary>
    Sub OdczytajBiezaceUstawienia_Ploterownica(ByVal plik As String)
    End Sub
End Class
End Namespace
