' Creates or rewrites a few text files under BasePath whose file names and line contents all come
' from StringTable lookups; some files also get the application's major and minor version. Each
' public routine checks its target first and writes it when it is missing, when it exists but is
' empty, or whenever the caller passes Czy_wymuszacZapis as True. A write shows the wait cursor
' and replaces any earlier content. On an exception it restores the cursor and reports through
' ShowMessageDialog instead of rethrowing. WriteSettingsFiles2 also fills one more file by copying
' a file chosen by My.Settings.Zestaw.
Imports System.IO

Namespace SettingsExport
Partial Module SettingsExporter


    ''' <summary>
    ''' Handles three targets in a fixed order: two settings files with the same check and nearly
    ''' the same body, then a copied file. When Czy_wymuszacZapis is True, the first two are always
    ''' rewritten. The copied file is never forced; it is copied only when missing or empty.
    ''' </summary>
    Public Sub WriteSettingsFiles2(ByVal Czy_wymuszacZapis As Boolean)
        ' ZapisTak records that the current target exists with zero length, which counts as
        ' missing. It is reset before each target.
        Dim ZapisTak As Boolean = False

        ZapisTak = False
        'Plik z ustawieniami
        If File.Exists(BasePath & StringTable.StringTable.LookupString(150508)) Then
            ' Worked case: flag False and the file exists with length 0, so ZapisTak becomes True
            ' and the file is rewritten. With length 120 and flag False, nothing is written.
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(150508)).Length = 0 Then ZapisTak = True
        End If
        ' The Or terms cover three cases: file missing, file present with the flag set, or file
        ' empty. The middle term reduces to the flag alone, because the first term already covers
        ' the missing file.
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(150508)) = False) Or (File.Exists(BasePath & StringTable.StringTable.LookupString(150508)) = True And Czy_wymuszacZapis = True) Or ZapisTak = True Then
            Try
                ' The wait cursor is set before opening the file, so it also covers a slow open;
                ' both the success path and the Catch reset it to Default.
                Cursor.Current = Cursors.WaitCursor
                ' This StreamWriter constructor opens the path for overwrite, not append, so a
                ' forced write replaces the whole old body rather than adding to it.
                Using file1 As New System.IO.StreamWriter(BasePath & StringTable.StringTable.LookupString(150508))
                file1.WriteLine(StringTable.StringTable.LookupString(150566))
                ' The version line is prefix, Major, separator, Minor; for version 3.7 it reads
                ' prefix + "3" + separator + "7". Build and revision are not written.
                file1.WriteLine(StringTable.StringTable.LookupString(150594) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                file1.WriteLine(StringTable.StringTable.LookupString(53362))
                file1.WriteLine(StringTable.StringTable.LookupString(149666))
                file1.WriteLine(StringTable.StringTable.LookupString(150604))
                file1.WriteLine(StringTable.StringTable.LookupString(150632))
                file1.WriteLine(StringTable.StringTable.LookupString(43630))
                file1.WriteLine(StringTable.StringTable.LookupString(150666))
                file1.WriteLine(StringTable.StringTable.LookupString(150804))
                file1.WriteLine(StringTable.StringTable.LookupString(150858))
                file1.WriteLine(StringTable.StringTable.LookupString(150912))
                file1.WriteLine(StringTable.StringTable.LookupString(150966))

                file1.WriteLine(StringTable.StringTable.LookupString(151020))
                file1.WriteLine(StringTable.StringTable.LookupString(151190))
                file1.WriteLine(StringTable.StringTable.LookupString(151312))
                file1.WriteLine(StringTable.StringTable.LookupString(53362))


                file1.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ' Any failure (open, write, dispose) lands here. The caller gets no exception and
                ' no return value, only the dialog, so later steps of this routine still run.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(151410), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        ' This reset keeps the empty-file result of the first file from forcing a write of the
        ' second.
        ZapisTak = False
        'Plik z ustawieniami błąd
        If File.Exists(BasePath & StringTable.StringTable.LookupString(151450)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(151450)).Length = 0 Then ZapisTak = True
        End If
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(151450)) = False) Or (File.Exists(BasePath & StringTable.StringTable.LookupString(151450)) = True And Czy_wymuszacZapis = True) Or ZapisTak = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using file1 As New System.IO.StreamWriter(BasePath & StringTable.StringTable.LookupString(151450))
                file1.WriteLine(StringTable.StringTable.LookupString(150566))
                file1.WriteLine(StringTable.StringTable.LookupString(150594) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                file1.WriteLine(StringTable.StringTable.LookupString(53362))
                file1.WriteLine(StringTable.StringTable.LookupString(149666))
                file1.WriteLine(StringTable.StringTable.LookupString(150604))
                file1.WriteLine(StringTable.StringTable.LookupString(150632))
                file1.WriteLine(StringTable.StringTable.LookupString(43630))
                file1.WriteLine(StringTable.StringTable.LookupString(150666))
                file1.WriteLine(StringTable.StringTable.LookupString(150804))
                file1.WriteLine(StringTable.StringTable.LookupString(150858))
                file1.WriteLine(StringTable.StringTable.LookupString(150912))
                file1.WriteLine(StringTable.StringTable.LookupString(150966))

                file1.WriteLine(StringTable.StringTable.LookupString(151020))
                file1.WriteLine(StringTable.StringTable.LookupString(151190))
                file1.WriteLine(StringTable.StringTable.LookupString(151312))
                ' This last line is the only line of the body that differs from the first settings
                ' file.
                file1.WriteLine(StringTable.StringTable.LookupString(68022))

                file1.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(151508), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        ' Cleared again so the copy decision below depends only on the third target.
        ZapisTak = False

        'popraw zestaw
        If File.Exists(BasePath & StringTable.StringTable.LookupString(145786)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(145786)).Length = 0 Then ZapisTak = True
        End If
        ' A missing target also sets ZapisTak, so the single test below covers both the missing
        ' case and the empty case.
        If Not File.Exists(BasePath & StringTable.StringTable.LookupString(145786)) Then
            ZapisTak = True
        End If
        If ZapisTak = True Then
            ' The source name is built from the current My.Settings.Zestaw value placed between
            ' two lookups. If that source does not exist, nothing happens and no message is shown.
            If File.Exists(BasePath & StringTable.StringTable.LookupString(145734) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) = True Then
                ' Overwrite is True, so an existing empty target is replaced. This copy is outside
                ' any Try, so an I/O error here reaches the caller.
                File.Copy(BasePath & StringTable.StringTable.LookupString(145734) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), BasePath & StringTable.StringTable.LookupString(145786), True)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Uses the same missing, empty or forced rule as the settings files to write a five-line file.
    ''' This file has no version line.
    ''' </summary>
    Public Sub WriteInfoFile2(ByVal Czy_wymuszacZapis As Boolean)
        Dim ZapisTak As Boolean = False

        If File.Exists(BasePath & StringTable.StringTable.LookupString(147552)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(147552)).Length = 0 Then ZapisTak = True
        End If
        ' Same three-way test as the settings files: with Czy_wymuszacZapis False, an existing
        ' non-empty file is left untouched.
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(147552)) = False) Or (File.Exists(BasePath & StringTable.StringTable.LookupString(147552)) = True And Czy_wymuszacZapis = True) Or ZapisTak = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using file1 As New System.IO.StreamWriter(BasePath & StringTable.StringTable.LookupString(147552))
                file1.WriteLine(StringTable.StringTable.LookupString(151548))
                file1.WriteLine(StringTable.StringTable.LookupString(151606))
                file1.WriteLine(StringTable.StringTable.LookupString(151668))
                file1.WriteLine(StringTable.StringTable.LookupString(151728))
                file1.WriteLine(StringTable.StringTable.LookupString(151792))
                file1.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ' The message adds a lookup specific to this file to the shared text, so the
                ' dialog shows which write failed.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(151842), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Writes the defaults file under the same missing, empty or forced rule. Its body mixes fixed
    ''' lookups, a version line, blank lines and the current My.Settings.Kod_default value.
    ''' </summary>
    Public Sub WriteDefaultsFile(ByVal Czy_wymuszacZapis As Boolean)
        Dim ZapisTak As Boolean = False

        If File.Exists(BasePath & StringTable.StringTable.LookupString(100568)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(100568)).Length = 0 Then ZapisTak = True
        End If
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(100568)) = False) Or (File.Exists(BasePath & StringTable.StringTable.LookupString(100568)) = True And Czy_wymuszacZapis = True) Or ZapisTak = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using file1 As New System.IO.StreamWriter(BasePath & StringTable.StringTable.LookupString(100568))
                file1.WriteLine(StringTable.StringTable.LookupString(112690))
                ' Built like the settings version line, but with its own prefix lookup.
                file1.WriteLine(StringTable.StringTable.LookupString(112720) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                file1.WriteLine(StringTable.StringTable.LookupString(151878))
                file1.WriteLine(StringTable.StringTable.LookupString(152032))
                ' These four WriteLine("") calls each add an empty line, so the file holds four
                ' blank lines at this point. A reader that counts lines depends on them staying.
                file1.WriteLine("")
                file1.WriteLine("")
                file1.WriteLine("")
                file1.WriteLine("")
                file1.WriteLine(StringTable.StringTable.LookupString(53362))
                ' This is the only line taken from user settings, so a rewrite records whatever
                ' Kod_default holds at call time.
                file1.WriteLine(My.Settings.Kod_default)
                file1.WriteLine(StringTable.StringTable.LookupString(152122))
                file1.WriteLine(StringTable.StringTable.LookupString(152188))
                file1.WriteLine(StringTable.StringTable.LookupString(68022))
                file1.WriteLine(StringTable.StringTable.LookupString(53362))
                file1.WriteLine(StringTable.StringTable.LookupString(53362))
                file1.WriteLine(StringTable.StringTable.LookupString(152254))
                file1.WriteLine(StringTable.StringTable.LookupString(152284))
                file1.WriteLine(StringTable.StringTable.LookupString(68022))
                file1.WriteLine(StringTable.StringTable.LookupString(152314))
                file1.WriteLine(StringTable.StringTable.LookupString(152382))
                file1.WriteLine(StringTable.StringTable.LookupString(152450))
                file1.WriteLine(StringTable.StringTable.LookupString(49088))
                file1.WriteLine(StringTable.StringTable.LookupString(152516))
                file1.WriteLine(StringTable.StringTable.LookupString(152576))
                file1.WriteLine(StringTable.StringTable.LookupString(152628))
                file1.WriteLine(StringTable.StringTable.LookupString(152692))
                file1.WriteLine(StringTable.StringTable.LookupString(68022))
                file1.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ' The failure message ends with a lookup specific to this file. The cursor is
                ' already reset on the line before, so it is restored whether or not the write
                ' succeeded.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(152712), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If

    End Sub
End Module

End Namespace
