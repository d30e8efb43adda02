' Creates a set of settings and version files under BasePath, taking every file name and most line
' contents from StringTable.LookupString. Each public method handles one file on its own: it
' checks whether the file exists and is non-empty, and writes it only when it is absent or
' zero-length. CreateDefaultSettings can also be forced to overwrite. Several of the writers put
' the running application's Major and Minor version into one line. The methods share no state
' apart from BasePath, so they can be called in any order. A write failure is reported through
' ShowMessageDialog and is not rethrown.
Imports System
Imports System.IO

Namespace SettingsExport
Partial Module SettingsExporter

#Region "ZapiszDo"

    ''' <summary>
    ''' Writes the default settings file. Passing d as True rewrites the file even when it already
    ''' exists with content. With d False, an existing non-empty file is left untouched.
    ''' </summary>
    Public Sub CreateDefaultSettings(ByVal d As Boolean)

        ' An existing file of zero bytes is treated like a missing one. This lets a stray empty
        ' file be replaced by full content.
        Dim jest_rozmiar_zero As Boolean = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(100476)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(100476)).Length = 0 Then
                jest_rozmiar_zero = True
            End If
        End If

        ' In effect this is: file missing, or d True, or file empty. For example, a 120-byte file
        ' with d False skips the write, while the same file with d True is overwritten. VB's Or
        ' evaluates every operand, so File.Exists is called twice here, which only costs time.
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(100476)) = False Or _
        (System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(100476)) = True And d = True) Or _
        jest_rozmiar_zero = True Then

            Try

                ' The wait cursor is shown while the file is written and is set back to the
                ' default after a successful write.
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                Dim fajl_w As System.IO.StreamWriter
                ' The StreamWriter(path) constructor creates the file, or truncates an existing
                ' one. Any earlier content is gone before the first WriteLine. Errors such as a
                ' missing directory or denied access are thrown here and land in the Catch block.
                fajl_w = New StreamWriter(BasePath & StringTable.StringTable.LookupString(100476))
                Using fajl_w

                fajl_w.WriteLine(StringTable.StringTable.LookupString(49088))

                ' Each of the next five lines is this looked-up prefix followed by its own
                ' looked-up suffix.
                Dim begining As String = StringTable.StringTable.LookupString(156234)
                begining = StringTable.StringTable.LookupString(156234)
                fajl_w.WriteLine(begining & StringTable.StringTable.LookupString(156260))
                fajl_w.WriteLine(begining & StringTable.StringTable.LookupString(156294))
                fajl_w.WriteLine(begining & StringTable.StringTable.LookupString(156328))
                fajl_w.WriteLine(begining & StringTable.StringTable.LookupString(156362))
                fajl_w.WriteLine(begining & StringTable.StringTable.LookupString(156396))
                fajl_w.Close()
                End Using

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

            Catch x As Exception

                ' The exception detail is not shown. The message is a common resource text plus a
                ' suffix looked up per method, so the user can tell which file failed.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(156428), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Writes the version file only when it is missing or empty. Unlike CreateDefaultSettings,
    ''' there is no way to force an overwrite, so a file with content keeps its old version number.
    ''' </summary>
    Public Sub WriteVersionFile()

        Dim jest_rozmiar_zero As Boolean = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(114010)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(114010)).Length = 0 Then
                jest_rozmiar_zero = True
            End If
        End If

        ' This writes only on the two conditions above: file missing, or file present but zero
        ' bytes long.
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(114010)) = False _
        Or jest_rozmiar_zero = True Then

            Try

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                Dim fajl_w As System.IO.StreamWriter
                fajl_w = New StreamWriter(BasePath & StringTable.StringTable.LookupString(114010))
                Using fajl_w

                fajl_w.WriteLine(StringTable.StringTable.LookupString(156454))
                ' Builds the version line from the application's own version. For version 3.7 the
                ' line is the looked-up prefix, then 3, then the looked-up separator, then 7.
                ' Build and revision numbers are not written.
                fajl_w.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)

                fajl_w.WriteLine(StringTable.StringTable.LookupString(156478))

                fajl_w.Close()
                End Using

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

            Catch x As Exception

                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(156574), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Follows the same missing-or-empty rule as WriteVersionFile. It writes its own file with a
    ''' header line, the version line and a closing line, each taken from its own table entries.
    ''' </summary>
    Public Sub WriteVersionHeader()

        Dim jest_rozmiar_zero As Boolean = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(114050)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(114050)).Length = 0 Then
                jest_rozmiar_zero = True
            End If
        End If

        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(114050)) = False _
        Or jest_rozmiar_zero = True Then

            Try

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                Dim fajl_w As System.IO.StreamWriter
                fajl_w = New StreamWriter(BasePath & StringTable.StringTable.LookupString(114050))
                Using fajl_w

                fajl_w.WriteLine(StringTable.StringTable.LookupString(156596))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)

                fajl_w.WriteLine(StringTable.StringTable.LookupString(156620))

                fajl_w.Close()
                End Using

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

            Catch x As Exception

                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(156720), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Writes the extended config file when it is missing or empty. Its version line uses a
    ''' different prefix entry from the other writers, and it is followed by fixed lines, three
    ''' blank lines and a final line.
    ''' </summary>
    Public Sub WriteExtendedConfig()

        Dim jest_rozmiar_zero As Boolean = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(87324)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(87324)).Length = 0 Then
                jest_rozmiar_zero = True
            End If
        End If

        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(87324)) = False _
        Or jest_rozmiar_zero = True Then

            Try

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                Dim fajl_w As System.IO.StreamWriter
                fajl_w = New StreamWriter(BasePath & StringTable.StringTable.LookupString(87324))
                Using fajl_w
                fajl_w.WriteLine(StringTable.StringTable.LookupString(87410))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(87438) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                fajl_w.WriteLine(StringTable.StringTable.LookupString(53532))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(53422))
                ' The same table entry is written twice in a row. WriteFullConfig also uses this
                ' entry, so changing it in the table affects both files.
                fajl_w.WriteLine(StringTable.StringTable.LookupString(53422))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(156742))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(150316))

                ' WriteLine("") emits only a line terminator, which gives three empty lines before
                ' the last entry.
                fajl_w.WriteLine("")
                fajl_w.WriteLine("")
                fajl_w.WriteLine("")
                fajl_w.WriteLine(StringTable.StringTable.LookupString(156782))

                fajl_w.Close()
                End Using

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

            Catch x As Exception

                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(156800), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Writes the basic config file, with a header, the version line and one more line, under the
    ''' same missing-or-empty rule.
    ''' </summary>
    Public Sub WriteBasicConfig()

        Dim jest_rozmiar_zero As Boolean = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(67938)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(67938)).Length = 0 Then
                jest_rozmiar_zero = True
            End If
        End If

        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(67938)) = False _
        Or jest_rozmiar_zero = True Then

            Try

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                Dim fajl_w As System.IO.StreamWriter
                fajl_w = New StreamWriter(BasePath & StringTable.StringTable.LookupString(67938))
                Using fajl_w
                fajl_w.WriteLine(StringTable.StringTable.LookupString(67514))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                fajl_w.WriteLine(StringTable.StringTable.LookupString(156826))

                fajl_w.Close()
                End Using

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

            Catch x As Exception

                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(156982), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Writes the full config file under the same missing-or-empty rule. The output is fourteen
    ''' looked-up lines followed by four empty lines. Several entries repeat and some also appear in
    ''' WriteExtendedConfig.
    ''' </summary>
    Public Sub WriteFullConfig()

        Dim jest_rozmiar_zero As Boolean = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(53200)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(53200)).Length = 0 Then
                jest_rozmiar_zero = True
            End If
        End If

        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(53200)) = False _
        Or jest_rozmiar_zero = True Then

            Try

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                Dim fajl_w As System.IO.StreamWriter
                fajl_w = New StreamWriter(BasePath & StringTable.StringTable.LookupString(53200))
                Using fajl_w

                fajl_w.WriteLine(StringTable.StringTable.LookupString(53046))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(53328) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)

                fajl_w.WriteLine(StringTable.StringTable.LookupString(53362))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(53374))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(53422))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(53470))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(53422))

                fajl_w.WriteLine(StringTable.StringTable.LookupString(53362))

                fajl_w.WriteLine(StringTable.StringTable.LookupString(53502))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(53532))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(53502))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(53532))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(53584))
                fajl_w.WriteLine(StringTable.StringTable.LookupString(53626))
                fajl_w.WriteLine("")
                fajl_w.WriteLine("")
                fajl_w.WriteLine("")
                fajl_w.WriteLine("")
                fajl_w.Close()
                End Using

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

            Catch x As Exception

                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(157004), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Ensures the state file exists. Because a zero-byte file counts as needing a write, every
    ''' call recreates it, which leaves it empty again.
    ''' </summary>
    Public Sub CreateEmptyStateFile()

        Dim jest_rozmiar_zero As Boolean = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(145326)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(145326)).Length = 0 Then
                jest_rozmiar_zero = True
            End If
        End If

        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(145326)) = False _
        Or jest_rozmiar_zero = True Then

            Try

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                Dim fajl_w As System.IO.StreamWriter
                ' The writer is opened and closed without writing anything, which leaves a file of
                ' length zero. An existing file at this path would also be truncated, but that
                ' only happens when it is already empty.
                fajl_w = New StreamWriter(BasePath & StringTable.StringTable.LookupString(145326))

                fajl_w.Close()

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

            Catch x As Exception

                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(157026), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Does the same as CreateEmptyStateFile for a different looked-up file name. Repeated calls
    ''' keep recreating the zero-length file.
    ''' </summary>
    Public Sub CreateEmptyFile()

        Dim jest_rozmiar_zero As Boolean = False
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(145380)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(145380)).Length = 0 Then
                jest_rozmiar_zero = True
            End If
        End If

        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(145380)) = False _
        Or jest_rozmiar_zero = True Then

            Try

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                Dim fajl_w As System.IO.StreamWriter
                fajl_w = New StreamWriter(BasePath & StringTable.StringTable.LookupString(145380))

                fajl_w.Close()

                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

            Catch x As Exception

                ' This reports the failure with the shared message plus this method's own suffix.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(157062), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)

            End Try

        End If

    End Sub
#End Region

End Module
End Namespace
