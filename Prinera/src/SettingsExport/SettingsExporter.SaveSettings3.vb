' Writes the description settings to a file under BasePath, choosing a numbered file when e is
' True.
Namespace SettingsExport
Partial Module SettingsExporter

    Public Sub SaveSettings3(ByVal d As Integer, ByVal e As Boolean)
        'zapis ustawień do pliku
        Dim i As String
        i = BasePath & StringTable.StringTable.LookupString(91976)
        If e = True Then
            ' Replaces the default path; d sits between two looked-up strings, so d = 3 puts "3"
            ' there.
            i = BasePath & StringTable.StringTable.LookupString(145830) & CStr(d) & StringTable.StringTable.LookupString(145480)
        End If


        ' Opened outside Try, so errors creating the file skip the dialog.
        Dim k As New System.IO.StreamWriter(i)

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            WriteDescriptionSettings(k) 'zapis w pliku konfiguracyjnym
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch r As Exception

            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(161412), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try

        ' Runs after a caught error too.
        k.Close()

    End Sub

End Module
End Namespace
