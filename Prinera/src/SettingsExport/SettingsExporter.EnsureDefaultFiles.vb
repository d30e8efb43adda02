' Creates default configuration files under BasePath when they are missing or empty, or when the
' caller asks for them to be rewritten, using fixed lines from the string table plus the running
' application's major and minor version. Each of the three public routines handles one family of
' files in the same way. It first writes two files line by line, then fills a third by copying a
' template chosen by the current My.Settings.Zestaw value. The blocks do not depend on each other,
' and a failed write only shows a dialog before the routine moves on to the next file.
Imports System.IO

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Writes the two default settings files, then seeds a third file from the template for the
    ''' active set. With overwrite False, a file that exists and holds at least one byte is kept as
    ''' it is.
    ''' </summary>
    Public Sub EnsureDefaultSettingsFiles(overwrite As Boolean)
        Dim a As Boolean = False
        ' A file that exists with a length of zero counts as missing, so a truncated or
        ' half-created file gets rebuilt even when overwrite is False.
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(159430)) AndAlso My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(159430)).Length = 0 Then a = True
        ' Rewrites when the file is absent, when it exists and overwrite is True, or when it is
        ' empty. For example, an existing 120-byte file with overwrite False is skipped, and the
        ' same file with overwrite True is rewritten. Or and And do not short-circuit, but every
        ' operand only reads file state, so the result is the same.
        If Not System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(159430)) Or (System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(159430)) And overwrite) Or a Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ' The StreamWriter path constructor creates the file or truncates an existing one,
                ' so the new content replaces whatever was there.
                Using writer As StreamWriter = New StreamWriter(BasePath & StringTable.StringTable.LookupString(159430))
                writer.WriteLine(StringTable.StringTable.LookupString(159490))
                ' The version line is a prefix string joined to Major, a separator string and
                ' Minor. Version 3.7 gives the prefix, then "3", the separator, then "7".
                writer.WriteLine(StringTable.StringTable.LookupString(159520) & CStr(My.Application.Info.Version.Major) & StringTable.StringTable.LookupString(40474) & CStr(My.Application.Info.Version.Minor))
                writer.WriteLine(StringTable.StringTable.LookupString(159528))
                writer.WriteLine(StringTable.StringTable.LookupString(159558))
                writer.WriteLine(StringTable.StringTable.LookupString(159576))
                writer.WriteLine(StringTable.StringTable.LookupString(159602))
                writer.WriteLine(StringTable.StringTable.LookupString(159652))
                writer.WriteLine(StringTable.StringTable.LookupString(68022))
                writer.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' Any exception from opening or writing lands here. The dialog text is the generic
                ' save-failure message plus a suffix specific to this file, and the routine
                ' carries on to the next file.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(159668), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        ' The empty-file flag is reset before it is reused, so the first file's result cannot
        ' force a rewrite of the second.
        a = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(159710)) AndAlso My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(159710)).Length = 0 Then a = True
        If Not System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(159710)) Or (System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(159710)) And overwrite) Or a Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using writer2 As StreamWriter = New StreamWriter(BasePath & StringTable.StringTable.LookupString(159710))
                writer2.WriteLine(StringTable.StringTable.LookupString(159490))
                ' This file uses a different version-line prefix from the first one, but otherwise
                ' shares its header lines.
                writer2.WriteLine(StringTable.StringTable.LookupString(159770) & CStr(My.Application.Info.Version.Major) & StringTable.StringTable.LookupString(40474) & CStr(My.Application.Info.Version.Minor))
                writer2.WriteLine(StringTable.StringTable.LookupString(159528))
                writer2.WriteLine(StringTable.StringTable.LookupString(159558))
                writer2.WriteLine(StringTable.StringTable.LookupString(159576))
                writer2.WriteLine(StringTable.StringTable.LookupString(159602))
                writer2.WriteLine(StringTable.StringTable.LookupString(159652))
                writer2.WriteLine(StringTable.StringTable.LookupString(68022))
                ' This file ends with the same closing line three times, where the first file has
                ' it once.
                writer2.WriteLine(StringTable.StringTable.LookupString(68022))
                writer2.WriteLine(StringTable.StringTable.LookupString(68022))
                writer2.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(159778), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        Dim flag As Boolean
        flag = False
        ' The third file is handled differently: only a missing or empty target triggers action,
        ' and the overwrite argument is ignored.
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(146222)) AndAlso My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(146222)).Length = 0 Then flag = True
        If Not System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(146222)) Then flag = True
        ' The source template name is built from a prefix, the Zestaw setting and a suffix. If
        ' that template does not exist, the target stays missing or empty. Copy is called with
        ' overwrite True because the target may already exist as a zero-length file. The copy sits
        ' outside any Try, so its exceptions reach the caller.
        If flag AndAlso System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(146180) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then File.Copy(BasePath & StringTable.StringTable.LookupString(146180) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), BasePath & StringTable.StringTable.LookupString(146222), True)
    End Sub

    ''' <summary>
    ''' Does the same for the option files. Its two written files get identical three-line content
    ''' and differ only in path and error suffix.
    ''' </summary>
    Public Sub EnsureDefaultOptionFiles(overwrite As Boolean)
        Dim a As Boolean = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(159818)) AndAlso My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(159818)).Length = 0 Then a = True
        ' Uses the same rewrite rule as the settings files: absent, empty, or overwrite requested.
        If Not System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(159818)) Or (System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(159818)) And overwrite) Or a Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using writer As StreamWriter = New StreamWriter(BasePath & StringTable.StringTable.LookupString(159818))
                writer.WriteLine(StringTable.StringTable.LookupString(159878))
                ' The version line here has its own prefix string, joined to Major, the shared
                ' separator and Minor.
                writer.WriteLine(StringTable.StringTable.LookupString(154524) & CStr(My.Application.Info.Version.Major) & StringTable.StringTable.LookupString(40474) & CStr(My.Application.Info.Version.Minor))
                writer.WriteLine(StringTable.StringTable.LookupString(159908))
                writer.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' The failure is reported and swallowed, so the second option file and the
                ' template copy are still attempted.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(159996), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        ' Cleared so that the second file's emptiness is judged on its own.
        a = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160038)) AndAlso My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(160038)).Length = 0 Then a = True
        If Not System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160038)) Or (System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160038)) And overwrite) Or a Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using writer2 As StreamWriter = New StreamWriter(BasePath & StringTable.StringTable.LookupString(160038))
                writer2.WriteLine(StringTable.StringTable.LookupString(159878))
                writer2.WriteLine(StringTable.StringTable.LookupString(154524) & CStr(My.Application.Info.Version.Major) & StringTable.StringTable.LookupString(40474) & CStr(My.Application.Info.Version.Minor))
                writer2.WriteLine(StringTable.StringTable.LookupString(159908))
                writer2.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(160098), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        Dim flag As Boolean
        flag = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(146134)) AndAlso My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(146134)).Length = 0 Then flag = True
        If Not System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(146134)) Then flag = True
        ' Copies the option template for the current Zestaw only when the target is missing or
        ' empty and the template exists.
        If flag AndAlso System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(146092) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then File.Copy(BasePath & StringTable.StringTable.LookupString(146092) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), BasePath & StringTable.StringTable.LookupString(146134), True)
    End Sub

    ''' <summary>
    ''' Does the same for the profile files. Its two written files differ only in their third line;
    ''' the header, version line and trailing lines are the same.
    ''' </summary>
    Public Sub EnsureDefaultProfileFiles(overwrite As Boolean)
        Dim a As Boolean = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160140)) AndAlso My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(160140)).Length = 0 Then a = True
        ' Rewrite rule: the profile file is missing, empty, or overwrite is True.
        If Not System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160140)) Or (System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160140)) And overwrite) Or a Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using writer As StreamWriter = New StreamWriter(BasePath & StringTable.StringTable.LookupString(160140))
                writer.WriteLine(StringTable.StringTable.LookupString(160196))
                writer.WriteLine(StringTable.StringTable.LookupString(160222) & CStr(My.Application.Info.Version.Major) & StringTable.StringTable.LookupString(40474) & CStr(My.Application.Info.Version.Minor))
                ' This third line is where the first profile file differs from the second.
                writer.WriteLine(StringTable.StringTable.LookupString(160230))
                writer.WriteLine(StringTable.StringTable.LookupString(160366))
                writer.WriteLine(StringTable.StringTable.LookupString(149666))
                writer.WriteLine(StringTable.StringTable.LookupString(68022))
                writer.WriteLine(StringTable.StringTable.LookupString(160384))
                writer.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' The dialog suffix names this particular file, so the user can tell which of the
                ' two profile writes failed.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(160430), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        ' Reset so that the second profile file's check starts from False.
        a = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160468)) AndAlso My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(160468)).Length = 0 Then a = True
        If Not System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160468)) Or (System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160468)) And overwrite) Or a Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using writer2 As StreamWriter = New StreamWriter(BasePath & StringTable.StringTable.LookupString(160468))
                writer2.WriteLine(StringTable.StringTable.LookupString(160196))
                writer2.WriteLine(StringTable.StringTable.LookupString(160222) & CStr(My.Application.Info.Version.Major) & StringTable.StringTable.LookupString(40474) & CStr(My.Application.Info.Version.Minor))
                ' The second profile file puts a different string in the third position and
                ' otherwise matches the first.
                writer2.WriteLine(StringTable.StringTable.LookupString(160524))
                writer2.WriteLine(StringTable.StringTable.LookupString(160366))
                writer2.WriteLine(StringTable.StringTable.LookupString(149666))
                writer2.WriteLine(StringTable.StringTable.LookupString(68022))
                writer2.WriteLine(StringTable.StringTable.LookupString(160384))
                writer2.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(160622), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        Dim flag As Boolean
        flag = False
        ' Like the other template steps, this does not look at overwrite, so a non-empty profile
        ' target is never replaced here.
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(145500)) AndAlso My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(145500)).Length = 0 Then flag = True
        If Not System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(145500)) Then flag = True
        ' Copies the profile template for the active Zestaw over a missing or empty target. Copy
        ' exceptions are not caught here.
        If flag AndAlso System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(145442) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then File.Copy(BasePath & StringTable.StringTable.LookupString(145442) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), BasePath & StringTable.StringTable.LookupString(145500), True)
    End Sub

End Module
End Namespace
