' Creates default configuration and layout files under BasePath and seeds two more files by
' copying a template chosen by My.Settings.Zestaw. Every file name and every written line comes
' from LookupString, and the application's major and minor version numbers are spliced into the
' second line. WriteSettingsFiles and WriteLayoutFiles each follow the same path: check whether a
' target exists or has zero length, write a fixed block of lines through a StreamWriter, report
' any exception in a message dialog, then copy a template over a target that is missing or empty.
' WriteVersionFile2 writes one file named after My.Settings.Version, and only when that file is
' missing or empty.
Imports System.IO
Imports StringTable.StringTable

Namespace SettingsExport
Partial Module SettingsExporter

    ' Procedure : WriteSettingsFiles
    ' DateTime  : 06/08/2009 12:22
    ' Purpose   : Utworzenie pliku z ustawieniami konfiguracyjnymi
    Public Sub WriteSettingsFiles(ByVal d As Boolean)
        ' f marks a file that exists but has zero length, so the write condition below treats it
        ' like a missing file.
        Dim f As Boolean = False
        'poprawanie testu na wielkość pliku 
        If File.Exists(BasePath & LookupString(148692)) Then
            ' GetFileInfo is reached only after File.Exists succeeds, so it never looks up a
            ' missing path here.
            If My.Computer.FileSystem.GetFileInfo(BasePath & LookupString(148692)).Length = 0 Then
                f = True
            End If
        End If
        ' The file is written when it is missing, when it exists and d is True, or when it exists
        ' but is empty. Example: an existing 200-byte file with d False gives False, False and
        ' False, so it is kept.
        If Not File.Exists(BasePath & LookupString(148692)) Or (File.Exists(BasePath & LookupString(148692)) And d) Or f Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ' StreamWriter opened on a path creates the file or truncates an existing one, so
                ' old content is replaced rather than appended.
                Using sw As New StreamWriter(BasePath & LookupString(148692))
                sw.WriteLine(LookupString(148764))
                ' Example: for version 3.7 the line is the looked-up text, then 3, then the
                ' LookupString(40474) separator, then 7.
                sw.WriteLine(LookupString(148806) & My.Application.Info.Version.Major & LookupString(40474) & My.Application.Info.Version.Minor)
                sw.WriteLine(LookupString(148814))
                sw.WriteLine(LookupString(148400))
                sw.WriteLine(LookupString(68022))
                sw.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' A failure is reported in a dialog instead of being raised, so the method still
                ' goes on to the remaining files.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & LookupString(148848), My.Resources.ResourceStrings.txtKomunikat, LookupString(40466), "", "", "!"c, False)
            End Try
        End If

        'utworzenie pliku domyślnego
        f = False
        'poprawanie testu na wielkość pliku 
        If File.Exists(BasePath & LookupString(148902)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & LookupString(148902)).Length = 0 Then
                f = True
            End If
        End If
        ' The second file receives exactly the same lines as the first, so both start out
        ' identical.
        If Not File.Exists(BasePath & LookupString(148902)) Or (File.Exists(BasePath & LookupString(148902)) And d) Or f Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using sw As New StreamWriter(BasePath & LookupString(148902))
                sw.WriteLine(LookupString(148764))
                sw.WriteLine(LookupString(148806) & My.Application.Info.Version.Major & LookupString(40474) & My.Application.Info.Version.Minor)
                sw.WriteLine(LookupString(148814))
                sw.WriteLine(LookupString(148400))
                sw.WriteLine(LookupString(68022))
                sw.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & LookupString(148848), My.Resources.ResourceStrings.txtKomunikat, LookupString(40466), "", "", "!"c, False)
            End Try
        End If

        ' The third target is never generated from text; it can only be filled by copying a
        ' template.
        f = False
        If File.Exists(BasePath & LookupString(77656)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & LookupString(77656)).Length = 0 Then 'jezeli plik jest niepoprawny to i tak go załadowuje
                f = True
            End If
        End If
        ' A missing file also sets f, so from here f means missing or empty. d plays no part in
        ' this step, so an existing non-empty file is never replaced.
        If Not File.Exists(BasePath & LookupString(77656)) Then
            f = True
        End If

        ' The template path is BasePath, a prefix, the current Zestaw value and a suffix. If no
        ' template exists for that set, nothing is copied and the target stays missing or empty.
        If f AndAlso File.Exists(BasePath & LookupString(145634) & My.Settings.Zestaw & LookupString(145480)) Then
            ' Overwrite is True because the target may already exist as an empty file.
            File.Copy(BasePath & LookupString(145634) & My.Settings.Zestaw & LookupString(145480), BasePath & LookupString(77656), True)
        End If
    End Sub

    ' Procedure : WriteLayoutFiles
    ' DateTime  : 06/08/2009 12:36
    ' Purpose   : Utworzenie pliku objętości strony
    Public Sub WriteLayoutFiles(ByVal d As Boolean)
        Dim f As Boolean = False
        If File.Exists(BasePath & LookupString(148974)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & LookupString(148974)).Length = 0 Then
                f = True
            End If
        End If
        ' Same three-way condition as for the settings files: missing, forced by d, or empty.
        If Not File.Exists(BasePath & LookupString(148974)) Or (File.Exists(BasePath & LookupString(148974)) And d) Or f Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using sw As New StreamWriter(BasePath & LookupString(148974))
                sw.WriteLine(LookupString(149042))
                sw.WriteLine(LookupString(149080) & My.Application.Info.Version.Major & LookupString(40474) & My.Application.Info.Version.Minor)
                sw.WriteLine(LookupString(149090))
                sw.WriteLine(LookupString(149180))
                ' The fifth line is the only difference between the two layout files. Here it is
                ' LookupString(149386), while the second file repeats LookupString(149486) in its
                ' place.
                sw.WriteLine(LookupString(149386))
                sw.WriteLine(LookupString(149486))
                sw.WriteLine(LookupString(149548))
                sw.WriteLine(LookupString(149486))
                sw.WriteLine(LookupString(149604))
                ' The empty line splits the written block into two groups of looked-up lines.
                sw.WriteLine("")
                sw.WriteLine(LookupString(149666))
                sw.WriteLine(LookupString(149702))
                sw.WriteLine(LookupString(149756))
                sw.WriteLine(LookupString(149810))
                sw.WriteLine(LookupString(149864))
                sw.WriteLine(LookupString(149918))
                sw.WriteLine(LookupString(150008))
                sw.WriteLine(LookupString(150074))
                sw.WriteLine(LookupString(53362))
                sw.WriteLine(LookupString(150268))
                sw.WriteLine(LookupString(150316))
                sw.WriteLine(LookupString(150342))
                sw.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' The dialog text uses its own suffix, LookupString(150366), instead of the one
                ' used for the settings files.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & LookupString(150366), My.Resources.ResourceStrings.txtKomunikat, LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        f = False
        If File.Exists(BasePath & LookupString(150416)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & LookupString(150416)).Length = 0 Then
                f = True
            End If
        End If
        If Not File.Exists(BasePath & LookupString(150416)) Or (File.Exists(BasePath & LookupString(150416)) And d) Or f Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using sw As New StreamWriter(BasePath & LookupString(150416))
                sw.WriteLine(LookupString(149042))
                sw.WriteLine(LookupString(149080) & My.Application.Info.Version.Major & LookupString(40474) & My.Application.Info.Version.Minor)
                sw.WriteLine(LookupString(149090))
                sw.WriteLine(LookupString(149180))
                ' The fifth line differs from the first layout file; every other line matches it
                ' in order.
                sw.WriteLine(LookupString(149486))
                sw.WriteLine(LookupString(149486))
                sw.WriteLine(LookupString(149548))
                sw.WriteLine(LookupString(149486))
                sw.WriteLine(LookupString(149604))
                sw.WriteLine("")
                sw.WriteLine(LookupString(149666))
                sw.WriteLine(LookupString(149702))
                sw.WriteLine(LookupString(149756))
                sw.WriteLine(LookupString(149810))
                sw.WriteLine(LookupString(149864))
                sw.WriteLine(LookupString(149918))
                sw.WriteLine(LookupString(150008))
                sw.WriteLine(LookupString(150074))
                sw.WriteLine(LookupString(53362))
                sw.WriteLine(LookupString(150268))
                sw.WriteLine(LookupString(150316))
                sw.WriteLine(LookupString(150342))
                sw.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & LookupString(150366), My.Resources.ResourceStrings.txtKomunikat, LookupString(40466), "", "", "!"c, False)
            End Try
        End If

        ' Same copy step as in WriteSettingsFiles, but with template prefix LookupString(145830)
        ' and target LookupString(91976). It shares the template suffix LookupString(145480).
        f = False
        If File.Exists(BasePath & LookupString(91976)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & LookupString(91976)).Length = 0 Then 'jezeli plik jest niepoprawny to i tak go załadowuje
                f = True
            End If
        End If
        If Not File.Exists(BasePath & LookupString(91976)) Then
            f = True
        End If

        ' The template is chosen by the current Zestaw setting, so changing that setting changes
        ' which file gets copied.
        If f AndAlso File.Exists(BasePath & LookupString(145830) & My.Settings.Zestaw & LookupString(145480)) Then
            File.Copy(BasePath & LookupString(145830) & My.Settings.Zestaw & LookupString(145480), BasePath & LookupString(91976), True)
        End If
    End Sub

    ' Procedure : WriteVersionFile2
    ' DateTime  : 07/08/2009 16:38
    ' Purpose   : Plik wersji
    Public Sub WriteVersionFile2()
        Dim f As Boolean = False
        ' The file name embeds the version text, so each version gets its own file and files
        ' written for earlier versions stay in place.
        If File.Exists(BasePath & LookupString(150484) & My.Settings.Version.ToString & LookupString(94782)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & LookupString(150484) & My.Settings.Version.ToString & LookupString(94782)).Length = 0 Then
                f = True
            End If
        End If
        If Not File.Exists(BasePath & LookupString(150484) & My.Settings.Version.ToString & LookupString(94782)) Or f Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using sw As New StreamWriter(BasePath & LookupString(150484) & My.Settings.Version.ToString & LookupString(94782))
                ' The file's content is the same version text that appears in its name.
                sw.WriteLine(My.Settings.Version.ToString)
                sw.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' The message joins the version and the suffix with LookupString(40474), the same
                ' string that separates the major and minor numbers above.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & LookupString(40474) & My.Settings.Version.ToString & LookupString(94782), My.Resources.ResourceStrings.txtKomunikat, LookupString(40466), "", "", "!"c, False)
            End Try
        End If
    End Sub

End Module
End Namespace
