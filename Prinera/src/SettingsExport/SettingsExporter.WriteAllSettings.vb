Imports System.Drawing.Printing

Imports System.Management

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Writes two template lists and fills in the set-name file. Setting d to True forces the two
    ''' template lists to be rewritten even when they already have content. The set-name file is
    ''' only filled when it is missing or empty.
    ''' </summary>
    Public Sub WriteAllSettings(ByVal d As Boolean)

        ' A zero-length file is treated like a missing one, so an empty file is refilled instead
        ' of kept.
        Dim bCreate As Boolean = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(157106)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(157106)).Length = 0 Then
                bCreate = True
            End If
        End If
        ' This reduces to: the file is missing, or d is True, or the file is empty. An existing
        ' file with content survives only when d is False.
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(157106)) = False Or (System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(157106)) = True And d = True) Or bCreate = True Then
            Dim sw As System.IO.StreamWriter = Nothing
            Try
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                ' The StreamWriter constructor that takes a path truncates an existing file, so a
                ' forced rewrite replaces the whole content rather than appending to it.
                sw = New System.IO.StreamWriter(BasePath & StringTable.StringTable.LookupString(157106))
                sw.WriteLine(StringTable.StringTable.LookupString(157162))
                sw.WriteLine(StringTable.StringTable.LookupString(157184) & CStr(My.Application.Info.Version.Major) & StringTable.StringTable.LookupString(40474) & CStr(My.Application.Info.Version.Minor))

                sw.WriteLine(StringTable.StringTable.LookupString(150342))
                sw.WriteLine(StringTable.StringTable.LookupString(157194))

                sw.WriteLine(StringTable.StringTable.LookupString(157212))
                sw.WriteLine(StringTable.StringTable.LookupString(157236))
                ' The repeated entries here and below are written as separate lines, so removing
                ' or reordering one shifts every later line of the file.
                sw.WriteLine(StringTable.StringTable.LookupString(157292))
                sw.WriteLine(StringTable.StringTable.LookupString(157292))
                sw.WriteLine(StringTable.StringTable.LookupString(157330))
                sw.WriteLine(StringTable.StringTable.LookupString(157358))
                sw.WriteLine(StringTable.StringTable.LookupString(157388))
                sw.WriteLine(StringTable.StringTable.LookupString(157446))
                sw.WriteLine(StringTable.StringTable.LookupString(157506))
                sw.WriteLine(StringTable.StringTable.LookupString(68022))
                sw.WriteLine(StringTable.StringTable.LookupString(157560))
                sw.WriteLine(StringTable.StringTable.LookupString(157582))
                sw.WriteLine(StringTable.StringTable.LookupString(68022))
                sw.WriteLine(StringTable.StringTable.LookupString(68022))
                sw.WriteLine(StringTable.StringTable.LookupString(157612))
                sw.WriteLine(StringTable.StringTable.LookupString(157640))
                sw.WriteLine(StringTable.StringTable.LookupString(68022))
                sw.WriteLine(StringTable.StringTable.LookupString(157668))
                sw.WriteLine("")
                sw.WriteLine(StringTable.StringTable.LookupString(157722))
                sw.WriteLine(StringTable.StringTable.LookupString(157738))
                sw.WriteLine(StringTable.StringTable.LookupString(157770))
                sw.WriteLine(StringTable.StringTable.LookupString(157792))
                sw.WriteLine(StringTable.StringTable.LookupString(150342))

                sw.Close()
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Catch ex As Exception
                ' The per-file suffix identifies which file failed. The exception is not rethrown,
                ' so the method goes on to the second template list and the set-name file.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(157876), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            Finally
                If sw IsNot Nothing Then sw.Close()
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            End Try
        End If

        ' Reset so that the empty-file state of the first file does not force a rewrite of the
        ' second.
        bCreate = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(157914)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(157914)).Length = 0 Then
                bCreate = True
            End If
        End If
        ' Same rule as the first list: write when the file is missing, when d is True, or when the
        ' file is empty.
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(157914)) = False Or (System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(157914)) = True And d = True) Or bCreate = True Then
            Dim sw As System.IO.StreamWriter = Nothing
            Try
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                sw = New System.IO.StreamWriter(BasePath & StringTable.StringTable.LookupString(157914))
                sw.WriteLine(StringTable.StringTable.LookupString(157162))
                sw.WriteLine(StringTable.StringTable.LookupString(157184) & CStr(My.Application.Info.Version.Major) & StringTable.StringTable.LookupString(40474) & CStr(My.Application.Info.Version.Minor))

                sw.WriteLine(StringTable.StringTable.LookupString(157970))
                sw.WriteLine(StringTable.StringTable.LookupString(157194))

                sw.WriteLine(StringTable.StringTable.LookupString(157212))
                sw.WriteLine(StringTable.StringTable.LookupString(157236))
                sw.WriteLine(StringTable.StringTable.LookupString(157292))
                sw.WriteLine(StringTable.StringTable.LookupString(157292))
                sw.WriteLine(StringTable.StringTable.LookupString(157330))
                sw.WriteLine(StringTable.StringTable.LookupString(157358))
                sw.WriteLine(StringTable.StringTable.LookupString(157388))
                sw.WriteLine(StringTable.StringTable.LookupString(157446))
                sw.WriteLine(StringTable.StringTable.LookupString(157506))
                sw.WriteLine(StringTable.StringTable.LookupString(68022))
                sw.WriteLine(StringTable.StringTable.LookupString(157560))
                sw.WriteLine(StringTable.StringTable.LookupString(157582))
                sw.WriteLine(StringTable.StringTable.LookupString(68022))
                sw.WriteLine(StringTable.StringTable.LookupString(68022))
                sw.WriteLine(StringTable.StringTable.LookupString(157612))
                sw.WriteLine(StringTable.StringTable.LookupString(157640))
                sw.WriteLine(StringTable.StringTable.LookupString(68022))
                sw.WriteLine(StringTable.StringTable.LookupString(157668))
                sw.WriteLine("")
                sw.WriteLine(StringTable.StringTable.LookupString(157722))
                sw.WriteLine(StringTable.StringTable.LookupString(157738))
                sw.WriteLine(StringTable.StringTable.LookupString(157770))
                sw.WriteLine(StringTable.StringTable.LookupString(157792))
                sw.WriteLine(StringTable.StringTable.LookupString(150342))
                sw.Close()
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(157994), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            Finally
                If sw IsNot Nothing Then sw.Close()
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            End Try
        End If

        ' The set-name file ignores d. It is only replaced when missing or empty, so a forced
        ' rewrite never overwrites it.
        bCreate = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(146346)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(146346)).Length = 0 Then
                bCreate = True
            End If
        End If
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(146346)) = False Then
            bCreate = True
        End If
        If bCreate = True Then
            ' The source name is built as the 146308 text, then CStr(My.Settings.Zestaw), then the
            ' 145480 text. If that source file does not exist, nothing is written and the target
            ' stays missing or empty.
            If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(146308) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
                ' Overwrite is True because the target may already exist as an empty file. This
                ' copy sits outside any Try, so a failure here reaches the caller instead of
                ' showing the message dialog.
                System.IO.File.Copy(BasePath & StringTable.StringTable.LookupString(146308) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), BasePath & StringTable.StringTable.LookupString(146346), True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only a missing or empty file is written. An existing file with content is left untouched
    ''' whatever d holds.
    ''' </summary>
    Public Sub WriteDefaultSettings(ByVal d As Boolean)

        Dim bCreate As Boolean = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(56826)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(56826)).Length = 0 Then
                bCreate = True
            End If
        End If
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(56826)) = False Or bCreate = True Then

            Dim sw As System.IO.StreamWriter = Nothing
            Try
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                sw = New System.IO.StreamWriter(BasePath & StringTable.StringTable.LookupString(56826))

                'wersja pliku
                sw.WriteLine(StringTable.StringTable.LookupString(56908) & CStr(My.Application.Info.Version.Major) & StringTable.StringTable.LookupString(40474) & CStr(My.Application.Info.Version.Minor))
                ' Line order is the file layout. The runs of identical lines (such as the 53112
                ' block) each count as a separate line, so adding or removing one moves everything
                ' after it.
                sw.WriteLine(StringTable.StringTable.LookupString(158032))
                sw.WriteLine(StringTable.StringTable.LookupString(158076))
                sw.WriteLine(StringTable.StringTable.LookupString(158122))
                sw.WriteLine(StringTable.StringTable.LookupString(158172))
                sw.WriteLine(StringTable.StringTable.LookupString(158122))
                sw.WriteLine(StringTable.StringTable.LookupString(158222))
                sw.WriteLine(StringTable.StringTable.LookupString(158270))
                sw.WriteLine(StringTable.StringTable.LookupString(158316))
                sw.WriteLine(StringTable.StringTable.LookupString(158368))
                sw.WriteLine(StringTable.StringTable.LookupString(158414))
                sw.WriteLine(StringTable.StringTable.LookupString(158460))
                sw.WriteLine(StringTable.StringTable.LookupString(158368))
                sw.WriteLine(StringTable.StringTable.LookupString(158316))
                sw.WriteLine(StringTable.StringTable.LookupString(158508))
                sw.WriteLine(StringTable.StringTable.LookupString(158460))
                sw.WriteLine(StringTable.StringTable.LookupString(158554))
                sw.WriteLine(StringTable.StringTable.LookupString(158460))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(53112))
                sw.WriteLine(StringTable.StringTable.LookupString(158606))
                sw.WriteLine(StringTable.StringTable.LookupString(158630))
                sw.WriteLine(StringTable.StringTable.LookupString(158654))
                sw.WriteLine(StringTable.StringTable.LookupString(158686))
                sw.WriteLine(StringTable.StringTable.LookupString(158714))
                sw.WriteLine(StringTable.StringTable.LookupString(158736))
                sw.WriteLine(StringTable.StringTable.LookupString(158760))
                sw.WriteLine(StringTable.StringTable.LookupString(158784))
                sw.WriteLine(StringTable.StringTable.LookupString(158808))
                sw.WriteLine(StringTable.StringTable.LookupString(158834))
                sw.WriteLine(StringTable.StringTable.LookupString(158862))
                sw.WriteLine(StringTable.StringTable.LookupString(158890))
                sw.WriteLine(StringTable.StringTable.LookupString(158922))
                sw.WriteLine(StringTable.StringTable.LookupString(158950))
                sw.WriteLine(StringTable.StringTable.LookupString(158978))

                sw.WriteLine(StringTable.StringTable.LookupString(159010))
                sw.WriteLine(StringTable.StringTable.LookupString(159062))
                sw.WriteLine(StringTable.StringTable.LookupString(159082))
                sw.Close()
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Catch ex As Exception
                ' Shown instead of rethrowing, so the caller continues even when the default
                ' settings could not be written.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(159124), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            Finally
                If sw IsNot Nothing Then sw.Close()
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Writes the user info file only when it is missing or empty. An existing file with content is
    ''' never overwritten.
    ''' </summary>
    Public Sub WriteInfoFile(ByVal d As Boolean)

        Dim bCreate As Boolean = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(64236)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(64236)).Length = 0 Then
                bCreate = True
            End If
        End If
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(64236)) = False Or bCreate = True Then
            Dim sw As System.IO.StreamWriter = Nothing
            Try
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                sw = New System.IO.StreamWriter(BasePath & StringTable.StringTable.LookupString(64236))
                ' Version line built like the others, e.g. version 2.5 writes the 87438 text, then
                ' "2", then the 40474 text, then "5".
                sw.WriteLine(StringTable.StringTable.LookupString(87438) & CStr(My.Application.Info.Version.Major) & StringTable.StringTable.LookupString(40474) & CStr(My.Application.Info.Version.Minor))
                sw.WriteLine(StringTable.StringTable.LookupString(159154))
                sw.WriteLine(StringTable.StringTable.LookupString(159190))
                sw.WriteLine(StringTable.StringTable.LookupString(159248))
                sw.WriteLine(StringTable.StringTable.LookupString(159326))
                ' A literal empty line is part of the layout and separates the header block from
                ' the entries below.
                sw.WriteLine("")
                sw.WriteLine(StringTable.StringTable.LookupString(159358))
                sw.WriteLine(StringTable.StringTable.LookupString(158032))
                sw.WriteLine(StringTable.StringTable.LookupString(158032))
                sw.WriteLine(StringTable.StringTable.LookupString(158460))
                sw.WriteLine(StringTable.StringTable.LookupString(53362))
                sw.Close()
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Catch ex As Exception
                ' The suffix names the info file in the message. The error is swallowed here, as
                ' in the other writers.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(159396), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            Finally
                If sw IsNot Nothing Then sw.Close()
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            End Try
        End If

    End Sub


End Module
End Namespace
