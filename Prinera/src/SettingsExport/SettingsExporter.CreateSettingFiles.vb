' Writes and seeds the settings files kept under BasePath. WriteHeader writes a three-line header
' to a writer the caller supplies, while the other routines open their own files by path.
' CreateSettingFiles and CreateDefaultFiles each handle two text files and then one copied file.
' Each text file is rewritten when it is missing, empty, or the Boolean argument is True, and the
' copied file comes from a template chosen by My.Settings.Zestaw. WriteMarkerDefinitions writes
' its file only when it is missing or empty. Write failures are caught for each file separately,
' so a failure does not stop the files after it.
Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Writes a fixed line, a version line and a line made of ConfigRevision joined to the Checked
    ''' state of a button on Form_Glowna. The caller owns the writer and must open and close it,
    ''' because this method neither flushes nor disposes it.
    ''' </summary>
    Public Sub WriteHeader(ByVal d As System.IO.StreamWriter)

        d.WriteLine(StringTable.LookupString(93886))

        ' With version 3.7 the line is the lookup text, then 3, the separator text, then 7. The
        ' build and revision numbers are not written.
        d.WriteLine(StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.LookupString(40474) & My.Application.Info.Version.Minor)

        ' Checked is a Boolean, so concatenation writes its string form, True or False.
        d.WriteLine(ConfigRevision & StringTable.LookupString(40474) & My.Forms.Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked)

    End Sub

    ''' <summary>
    ''' d forces an overwrite of the two text files even when they already hold data. Without it,
    ''' only missing or zero-length files are written. The third, copied file is never forced by d.
    ''' </summary>
    Public Sub CreateSettingFiles(ByVal d As Boolean)

        ' Set True when the target exists but has zero length, so an empty file is handled like a
        ' missing one. It is reset before each later file is checked.
        Dim i_plik_istnieje As Boolean = False

        If IO.File.Exists(BasePath & StringTable.LookupString(161912)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.LookupString(161912)).Length = 0 Then
                i_plik_istnieje = True
            End If
        End If

        ' Example: an existing 120-byte file with d False is left as is, but with d True it is
        ' truncated and rewritten. VB Or does not short-circuit, so every part of the test is
        ' evaluated each time.
        If ((IO.File.Exists(BasePath & StringTable.LookupString(161912)) = False) Or ((IO.File.Exists(BasePath & StringTable.LookupString(161912)) = True) And (d = True))) Or (i_plik_istnieje = True) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ' A StreamWriter opened with only a path creates the file or overwrites it from
                ' the start, so any old content is discarded.
                Using sw As New IO.StreamWriter(BasePath & StringTable.LookupString(161912))

                sw.WriteLine(StringTable.LookupString(93886))

                sw.WriteLine(StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.LookupString(40474) & My.Application.Info.Version.Minor)

                sw.WriteLine(StringTable.LookupString(161970))

                sw.Close()
                End Using

                ' Reached only when the Using block finishes without an exception.
                Cursor.Current = Cursors.Default

            Catch ex As Exception
                ' The error is shown and then swallowed, so the method goes on to the next file.
                ' The appended lookup text here differs from the one used for the second file.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupString(161988), My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If

        ' Reset so the empty-file result for the first file does not carry over into the check for
        ' the second.
        i_plik_istnieje = False

        If IO.File.Exists(BasePath & StringTable.LookupString(162028)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.LookupString(162028)).Length = 0 Then
                i_plik_istnieje = True
            End If
        End If

        If ((IO.File.Exists(BasePath & StringTable.LookupString(162028)) = False) Or ((IO.File.Exists(BasePath & StringTable.LookupString(162028)) = True) And (d = True))) Or (i_plik_istnieje = True) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using sw As New IO.StreamWriter(BasePath & StringTable.LookupString(162028))

                sw.WriteLine(StringTable.LookupString(93886))

                sw.WriteLine(StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.LookupString(40474) & My.Application.Info.Version.Minor)

                sw.WriteLine(StringTable.LookupString(161970))

                sw.Close()
                End Using

                Cursor.Current = Cursors.Default

            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupString(162086), My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If

        i_plik_istnieje = False

        ' This target is not written line by line but replaced by a copy when it is empty or
        ' missing, and d plays no part.
        If IO.File.Exists(BasePath & StringTable.LookupString(93784)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.LookupString(93784)).Length = 0 Then
                i_plik_istnieje = True
            End If
        End If

        ' A missing file is folded into the same flag, so the copy happens only for missing or
        ' zero-length targets.
        If IO.File.Exists(BasePath & StringTable.LookupString(93784)) = False Then
            i_plik_istnieje = True
        End If

        If i_plik_istnieje = True Then
            ' The template path is BasePath, a lookup prefix, My.Settings.Zestaw and a lookup
            ' suffix. If no template exists for the current Zestaw, nothing is copied and no
            ' message is shown.
            If IO.File.Exists(BasePath & StringTable.LookupString(146268) & My.Settings.Zestaw & StringTable.LookupString(145480)) Then
                ' Overwrite True lets the copy replace a zero-length file already at the target.
                ' The copy sits outside any Try, so an I/O error here reaches the caller.
                IO.File.Copy(BasePath & StringTable.LookupString(146268) & My.Settings.Zestaw & StringTable.LookupString(145480), BasePath & StringTable.LookupString(93784), True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the marker definition file only when it is missing or zero-length. An existing file
    ''' with content is kept as is, whatever the argument.
    ''' </summary>
    Public Sub WriteMarkerDefinitions(ByVal d As Boolean)

        Dim i_plik_istnieje As Boolean = False

        If IO.File.Exists(BasePath & StringTable.LookupString(93828)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.LookupString(93828)).Length = 0 Then
                i_plik_istnieje = True
            End If
        End If

        If (IO.File.Exists(BasePath & StringTable.LookupString(93828)) = False) Or (i_plik_istnieje = True) Then
            Try
                Cursor.Current = Cursors.WaitCursor

                ' The content is a fixed sequence of lines that mixes lookup texts with resource
                ' strings at set positions. Resource strings are read when the file is created, so
                ' the file keeps the wording in force at that moment.
                Using sw As New IO.StreamWriter(BasePath & StringTable.LookupString(93828))
                ' This version line uses a different prefix lookup from the header's (93878
                ' instead of 154524) but the same separator.
                sw.WriteLine(StringTable.LookupString(93878) & My.Application.Info.Version.Major & StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                sw.WriteLine(StringTable.LookupString(162126))
                sw.WriteLine(My.Resources.ResourceStrings.txtDefinicja_znacznika & StringTable.LookupString(162156))
                sw.WriteLine(StringTable.LookupString(162164))
                sw.WriteLine(StringTable.LookupString(162228))
                sw.WriteLine(StringTable.LookupString(162368))
                sw.WriteLine(StringTable.LookupString(162510))
                sw.WriteLine(My.Resources.ResourceStrings.txtDefinicja_znacznika & StringTable.LookupString(162540))
                sw.WriteLine(StringTable.LookupString(162548))
                sw.WriteLine(StringTable.LookupString(162610))
                sw.WriteLine(StringTable.LookupString(162756))
                sw.WriteLine(StringTable.LookupString(162904))
                sw.WriteLine(My.Resources.ResourceStrings.txtDefinicja_znacznika & StringTable.LookupString(162934))
                sw.WriteLine(StringTable.LookupString(162942))
                sw.WriteLine(StringTable.LookupString(163002))
                sw.WriteLine(StringTable.LookupString(162756))
                sw.WriteLine(StringTable.LookupString(163146))
                sw.WriteLine(My.Resources.ResourceStrings.txtBez_nazwy)
                sw.WriteLine(StringTable.LookupString(163176))
                sw.WriteLine(StringTable.LookupString(163236))
                sw.WriteLine(StringTable.LookupString(162756))
                sw.WriteLine(StringTable.LookupString(163382))
                sw.WriteLine(My.Resources.ResourceStrings.txtBez_nazwy)
                sw.WriteLine(StringTable.LookupString(163176))
                sw.WriteLine(StringTable.LookupString(163236))
                sw.WriteLine(StringTable.LookupString(162756))

                sw.Close()
                End Using
                Cursor.Current = Cursors.Default


            Catch ex As Exception
                ' On failure the file may be left partly written or not created, and the error is
                ' only shown to the user.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupString(163412), My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Follows the same pattern as CreateSettingFiles for two other text files and a copied
    ''' template, with different fixed content. d again forces only the two text files.
    ''' </summary>
    Public Sub CreateDefaultFiles(ByVal d As Boolean)

        Dim i_plik_istnieje As Boolean = False

        If IO.File.Exists(BasePath & StringTable.LookupString(163444)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.LookupString(163444)).Length = 0 Then
                i_plik_istnieje = True
            End If
        End If

        ' Written when the file is missing, empty, or d is True. An existing non-empty file with d
        ' False is kept.
        If ((IO.File.Exists(BasePath & StringTable.LookupString(163444)) = False) Or ((IO.File.Exists(BasePath & StringTable.LookupString(163444)) = True) And (d = True))) Or (i_plik_istnieje = True) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using sw As New IO.StreamWriter(BasePath & StringTable.LookupString(163444))

                ' Seven lines follow: a fixed line, a version line, two lookup texts each written
                ' twice, and a closing lookup text.
                sw.WriteLine(StringTable.LookupString(161296))

                sw.WriteLine(StringTable.LookupString(160222) & My.Application.Info.Version.Major & StringTable.LookupString(40474) & My.Application.Info.Version.Minor)

                sw.WriteLine(StringTable.LookupString(163508))

                sw.WriteLine(StringTable.LookupString(163508))

                sw.WriteLine(StringTable.LookupString(163532))

                sw.WriteLine(StringTable.LookupString(163532))

                sw.WriteLine(StringTable.LookupString(68022))

                sw.Close()
                End Using

                Cursor.Current = Cursors.Default
            Catch ex As Exception

                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupString(163558), My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If

        i_plik_istnieje = False

        If IO.File.Exists(BasePath & StringTable.LookupString(163604)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.LookupString(163604)).Length = 0 Then
                i_plik_istnieje = True
            End If
        End If

        If ((IO.File.Exists(BasePath & StringTable.LookupString(163604)) = False) Or ((IO.File.Exists(BasePath & StringTable.LookupString(163604)) = True) And (d = True))) Or (i_plik_istnieje = True) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ' This second file receives exactly the same seven lines as the first.
                Using sw As New IO.StreamWriter(BasePath & StringTable.LookupString(163604))

                sw.WriteLine(StringTable.LookupString(161296))

                sw.WriteLine(StringTable.LookupString(160222) & My.Application.Info.Version.Major & StringTable.LookupString(40474) & My.Application.Info.Version.Minor)

                sw.WriteLine(StringTable.LookupString(163508))

                sw.WriteLine(StringTable.LookupString(163508))

                sw.WriteLine(StringTable.LookupString(163532))

                sw.WriteLine(StringTable.LookupString(163532))

                sw.WriteLine(StringTable.LookupString(68022))

                sw.Close()
                End Using

                Cursor.Current = Cursors.Default
            Catch ex As Exception

                ' Both files report a failure with the same appended lookup text.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupString(163558), My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If

        i_plik_istnieje = False

        ' The copy below runs when the file at lookup 78294 exists with zero length, or when the
        ' file at lookup 163668 does not exist.
        If IO.File.Exists(BasePath & StringTable.LookupString(78294)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.LookupString(78294)).Length = 0 Then
                i_plik_istnieje = True
            End If
        End If

        If IO.File.Exists(BasePath & StringTable.LookupString(163668)) = False Then
            i_plik_istnieje = True
        End If

        If i_plik_istnieje = True Then
            ' The template uses a prefix lookup (145688) that differs from the one in
            ' CreateSettingFiles but the same suffix and Zestaw. A missing template means no copy.
            If IO.File.Exists(BasePath & StringTable.LookupString(145688) & My.Settings.Zestaw & StringTable.LookupString(145480)) Then
                IO.File.Copy(BasePath & StringTable.LookupString(145688) & My.Settings.Zestaw & StringTable.LookupString(145480), BasePath & StringTable.LookupString(78294), True)
            End If
        End If

    End Sub

End Module
End Namespace
