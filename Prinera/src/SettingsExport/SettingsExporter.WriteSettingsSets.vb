' Creates default settings and print-layout files under BasePath when they are absent or unusable.
' Each WriteSettingsSet method writes the same three lines (header, version, footer) into two
' files. It then fills a third file by copying a template whose path includes My.Settings.Zestaw.
' WriteDefaultPrintLayout writes a single file of sixteen looked-up lines. Text files are written
' when missing, zero bytes long, or when overwrite is True; the copy step ignores overwrite and
' runs only for a missing or empty target. None of the four methods reads what another writes, so
' their call order does not matter to this code.
Imports DevComponents.DotNetBar
Imports System
Imports System.IO
Imports System.Windows.Forms


Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Ensures the first settings set: two text files with identical content plus one template
    ''' copy. overwrite forces both text files to be rewritten even when they already hold data, but
    ''' it has no effect on the copy step.
    ''' </summary>
    Public Sub WriteSettingsSetOne(ByVal overwrite As Boolean)
        ' A zero-length file counts as absent. An empty file left by an earlier failed write is
        ' therefore written again on the next call, even when overwrite is False.
        Dim firstFileEmpty As Boolean = False
        If File.Exists(BasePath & StringTable.StringTable.LookupString(154764)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(154764)).Length = 0 Then
                firstFileEmpty = True
            End If
        End If
        ' Or does not short-circuit in VB, so every operand is evaluated, including the extra
        ' File.Exists call. The test reduces to missing Or overwrite Or empty. With overwrite
        ' False, a 0-byte file is rewritten and a 120-byte file is left alone. With overwrite
        ' True, any existing file is replaced.
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(154764)) = False) Or (((File.Exists(BasePath & StringTable.StringTable.LookupString(154764))) = True) And overwrite = True) Or (firstFileEmpty = True) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim writer As StreamWriter
                ' This StreamWriter constructor creates the file or truncates an existing one, and
                ' writes UTF-8 without a byte-order mark. It throws if the folder is missing or
                ' access is denied, and that exception lands in the Catch below.
                writer = New StreamWriter(BasePath & StringTable.StringTable.LookupString(154764))
                Using writer
                writer.WriteLine(StringTable.StringTable.LookupString(154828))
                ' The version line is a looked-up prefix, the major number, a looked-up separator
                ' and the minor number. For version 3.7 it is prefix & "3" & separator & "7", with
                ' & turning the integers into text. Build and revision numbers are not written.
                writer.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                writer.WriteLine(StringTable.StringTable.LookupString(154862))
                ' Close flushes the three lines; End Using then disposes the writer a second time,
                ' which StreamWriter tolerates.
                writer.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' Shows the shared resource message plus a suffix specific to this file, then
                ' falls through to the second file. A failed write therefore does not stop the
                ' rest of the method.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(155032), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        ' The second file uses the same decision rule and receives the same three lines as the
        ' first. It is checked on its own, so one file can be rewritten while the other is kept.
        Dim secondFileEmpty As Boolean = False
        If File.Exists(BasePath & StringTable.StringTable.LookupString(155078)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(155078)).Length = 0 Then
                secondFileEmpty = True
            End If
        End If
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(155078)) = False) Or (((File.Exists(BasePath & StringTable.StringTable.LookupString(155078))) = True) And overwrite = True) Or (secondFileEmpty = True) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim secondWriter As StreamWriter
                secondWriter = New StreamWriter(BasePath & StringTable.StringTable.LookupString(155078))
                Using secondWriter
                secondWriter.WriteLine(StringTable.StringTable.LookupString(154828))
                secondWriter.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                secondWriter.WriteLine(StringTable.StringTable.LookupString(154862))
                secondWriter.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(155142), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        ' The copy step decides independently of overwrite: it runs only when the target is
        ' missing or empty. A target that already holds data is never replaced here, even with
        ' overwrite True.
        Dim copyNeeded As Boolean = False
        If File.Exists(BasePath & StringTable.StringTable.LookupString(145964)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(145964)).Length = 0 Then
                copyNeeded = True
            End If
        End If
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(145964)) = False) Then
            copyNeeded = True
        End If
        If copyNeeded = True Then
            ' The source path is BasePath, a looked-up prefix, the current My.Settings.Zestaw
            ' value and a looked-up suffix, so each Zestaw value picks a different template. If
            ' that template is absent, nothing is copied and no message is shown, leaving the
            ' target missing or empty.
            If (File.Exists(BasePath & StringTable.StringTable.LookupString(145918) & My.Settings.Zestaw & StringTable.StringTable.LookupString(145480))) Then
                ' The True argument lets File.Copy replace an existing zero-length target. This
                ' call is outside the method's Try blocks, so an IOException or
                ' UnauthorizedAccessException propagates to the caller instead of appearing in a
                ' dialog.
                System.IO.File.Copy(BasePath & StringTable.StringTable.LookupString(145918) & My.Settings.Zestaw & StringTable.StringTable.LookupString(145480), BasePath & StringTable.StringTable.LookupString(145964), True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same procedure as WriteSettingsSetOne, but with its own pair of target files, header and
    ''' footer lines, and template prefix. The version line and the rewrite and copy rules are
    ''' identical.
    ''' </summary>
    Public Sub WriteSettingsSetTwo(ByVal overwrite As Boolean)
        Dim firstFileEmpty As Boolean = False
        If File.Exists(BasePath & StringTable.StringTable.LookupString(155188)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(155188)).Length = 0 Then
                firstFileEmpty = True
            End If
        End If
        ' Rewritten when missing, empty or when overwrite is True; an existing non-empty file
        ' survives a call with overwrite False.
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(155188)) = False) Or (((File.Exists(BasePath & StringTable.StringTable.LookupString(155188))) = True) And overwrite = True) Or (firstFileEmpty = True) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim writer As StreamWriter
                writer = New StreamWriter(BasePath & StringTable.StringTable.LookupString(155188))
                Using writer
                writer.WriteLine(StringTable.StringTable.LookupString(155242))
                ' The version comes from the running application at call time, so calling with
                ' overwrite True after an upgrade writes the new major and minor numbers.
                writer.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                writer.WriteLine(StringTable.StringTable.LookupString(155266))
                writer.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(155290), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        ' The second file of this set gets the same three lines as the first, and its failure
        ' dialog uses a different suffix from the first file's.
        Dim secondFileEmpty As Boolean = False
        If File.Exists(BasePath & StringTable.StringTable.LookupString(155326)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(155326)).Length = 0 Then
                secondFileEmpty = True
            End If
        End If
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(155326)) = False) Or (((File.Exists(BasePath & StringTable.StringTable.LookupString(155326))) = True) And overwrite = True) Or (secondFileEmpty = True) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim secondWriter As StreamWriter
                secondWriter = New StreamWriter(BasePath & StringTable.StringTable.LookupString(155326))
                Using secondWriter
                secondWriter.WriteLine(StringTable.StringTable.LookupString(155242))
                secondWriter.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                secondWriter.WriteLine(StringTable.StringTable.LookupString(155266))
                secondWriter.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(155380), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        ' Zestaw is read again at copy time. If its value changes between calls, the next missing
        ' or empty target receives the template for the new value.
        Dim copyNeeded As Boolean = False
        If File.Exists(BasePath & StringTable.StringTable.LookupString(90526)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(90526)).Length = 0 Then
                copyNeeded = True
            End If
        End If
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(90526)) = False) Then
            copyNeeded = True
        End If
        If copyNeeded = True Then
            ' Uses the same suffix lookup as set one but a different prefix, so each set copies
            ' from its own templates for the same Zestaw.
            If (File.Exists(BasePath & StringTable.StringTable.LookupString(146014) & My.Settings.Zestaw & StringTable.StringTable.LookupString(145480))) Then
                System.IO.File.Copy(BasePath & StringTable.StringTable.LookupString(146014) & My.Settings.Zestaw & StringTable.StringTable.LookupString(145480), BasePath & StringTable.StringTable.LookupString(90526), True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Third set, built the same way as the first two, with its own file names, header, footer and
    ''' template prefix.
    ''' </summary>
    Public Sub WriteSettingsSetThree(ByVal overwrite As Boolean)
        Dim firstFileEmpty As Boolean = False
        If File.Exists(BasePath & StringTable.StringTable.LookupString(155416)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(155416)).Length = 0 Then
                firstFileEmpty = True
            End If
        End If
        ' With overwrite True, the truncating writer below replaces any existing content of this
        ' file with just the three lines.
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(155416)) = False) Or (((File.Exists(BasePath & StringTable.StringTable.LookupString(155416))) = True) And overwrite = True) Or (firstFileEmpty = True) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim writer As StreamWriter
                writer = New StreamWriter(BasePath & StringTable.StringTable.LookupString(155416))
                Using writer
                writer.WriteLine(StringTable.StringTable.LookupString(155472))
                writer.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                ' The footer is the last of the three lines; nothing else goes into the file.
                writer.WriteLine(StringTable.StringTable.LookupString(155498))
                writer.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(155556), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        Dim secondFileEmpty As Boolean = False
        If File.Exists(BasePath & StringTable.StringTable.LookupString(155594)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(155594)).Length = 0 Then
                secondFileEmpty = True
            End If
        End If
        ' The second file is judged separately, so an empty second file is rewritten even when the
        ' first was kept.
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(155594)) = False) Or (((File.Exists(BasePath & StringTable.StringTable.LookupString(155594))) = True) And overwrite = True) Or (secondFileEmpty = True) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim secondWriter As StreamWriter
                secondWriter = New StreamWriter(BasePath & StringTable.StringTable.LookupString(155594))
                Using secondWriter
                secondWriter.WriteLine(StringTable.StringTable.LookupString(155472))
                secondWriter.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                secondWriter.WriteLine(StringTable.StringTable.LookupString(155498))
                secondWriter.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(155650), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        ' The target here is distinct from the two text files above. It is checked only for
        ' absence or zero length, never for overwrite.
        Dim copyNeeded As Boolean = False
        If File.Exists(BasePath & StringTable.StringTable.LookupString(93014)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(93014)).Length = 0 Then
                copyNeeded = True
            End If
        End If
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(93014)) = False) Then
            copyNeeded = True
        End If
        If copyNeeded = True Then
            ' The existence check just before this call keeps a missing template from throwing.
            ' Any other copy failure still reaches the caller.
            If (File.Exists(BasePath & StringTable.StringTable.LookupString(145880) & My.Settings.Zestaw & StringTable.StringTable.LookupString(145480))) Then
                System.IO.File.Copy(BasePath & StringTable.StringTable.LookupString(145880) & My.Settings.Zestaw & StringTable.StringTable.LookupString(145480), BasePath & StringTable.StringTable.LookupString(93014), True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes one print-layout file of sixteen looked-up lines under the same missing, empty or
    ''' overwrite rule as the settings files. Unlike the settings sets, it writes no version line,
    ''' handles a single file and copies no template.
    ''' </summary>
    Public Sub WriteDefaultPrintLayout(ByVal overwrite As Boolean)
        Dim layoutFileEmpty As Boolean = False
        If File.Exists(BasePath & StringTable.StringTable.LookupString(100416)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(100416)).Length = 0 Then
                layoutFileEmpty = True
            End If
        End If
        ' With overwrite False and an existing non-empty layout file, the method does nothing at
        ' all.
        If (File.Exists(BasePath & StringTable.StringTable.LookupString(100416)) = False) Or (((File.Exists(BasePath & StringTable.StringTable.LookupString(100416))) = True) And overwrite = True) Or (layoutFileEmpty = True) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim layoutWriter As StreamWriter
                ' Every line comes from the string table in the order written below. Changing the
                ' default layout means changing those entries or this sequence of calls.
                layoutWriter = New StreamWriter(BasePath & StringTable.StringTable.LookupString(100416))
                Using layoutWriter
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(55494))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(155688))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(155720))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(155768))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(155804))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(155846))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(155880))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(155914))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(155946))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(155978))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(156014))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(156048))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(156080))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(156112))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(156144))
                layoutWriter.WriteLine(StringTable.StringTable.LookupString(156176))
                ' Flushes all sixteen lines before the cursor is set back to the default.
                layoutWriter.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' After a failure, a later call with overwrite False retries only if the file is
                ' missing or has zero length.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(156208), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
    End Sub

End Module
End Namespace
