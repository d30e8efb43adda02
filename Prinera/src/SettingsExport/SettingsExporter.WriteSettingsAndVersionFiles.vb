' Writes default configuration files under BasePath, with every file name and every line of text
' fetched by number from StringTable.StringTable.LookupString. WriteSettingsFile and the first two
' blocks of WriteVersionAndPresetFiles share one gate: a file is created or rewritten when it is
' missing, when it exists but is zero bytes long, or when the caller passes d = True to force an
' overwrite. The version blocks stamp the running application's major and minor version into their
' text. The last block fills a target file by copying a source file chosen through
' My.Settings.Zestaw, and it ignores d. Write failures in the text blocks are reported through
' ShowMessageDialog rather than thrown.
Imports System.Net.Mail
Imports System.IO
Imports DevComponents.DotNetBar
Imports System.Windows.Forms
Imports Infralution.Licensing
Imports DevComponents.DotNetBar.Controls
Imports System.Math
Imports System.Drawing.Printing
Imports O2S
Imports System.Runtime.InteropServices
Imports Drawing = System.Drawing

'##############################################################################

Namespace SettingsExport
Partial Module SettingsExporter


    ''' <summary>
    ''' Regenerates the settings file at BasePath plus table string 144408. Pass d = True to
    ''' overwrite a file that already has content, or False to write it only when it is missing or
    ''' empty.
    ''' </summary>
    Public Sub WriteSettingsFile(ByVal d As Boolean)
        '------------------------------------------------------------------------------------------------------------
        Dim a_ As Boolean = False
        ' An existing zero-length file is treated like a missing one, so a_ records that case
        ' before the write decision below.
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(144408)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(144408)).Length = 0 Then
                a_ = True
            End If
        End If
        '---------------------------------------------------------------------------------------------------------------
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(144408)) = False Or _
                                    System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(144408)) = True And _
                                                                                d = True Or a_ = True Then

            ' Reaching here means, since And binds tighter than Or, that (missing) Or (exists And
            ' d) Or (empty) held. For example, an existing 2 KB file with d = False gives False Or
            ' False Or False and the whole block is skipped, while the same file with d = True is
            ' rewritten.
            Try
                ' The wait cursor is shown for the write and is set back to the default once the
                ' Using block completes without error.
                Cursor.Current = Cursors.WaitCursor
                ' Create an instance of StreamWriter to write text to a file.
                Using r1 As New IO.StreamWriter(BasePath & StringTable.StringTable.LookupString(144408))

                ' A StreamWriter opened on a path creates the file or truncates an existing one,
                ' so the lines below replace the whole content. They are written in this fixed
                ' order, one table string per line, with no runtime values mixed in.
                r1.WriteLine(StringTable.StringTable.LookupString(144464))
                r1.WriteLine(StringTable.StringTable.LookupString(152744))
                r1.WriteLine(StringTable.StringTable.LookupString(152762))
                r1.WriteLine(StringTable.StringTable.LookupString(152780))
                r1.WriteLine(StringTable.StringTable.LookupString(152798))
                r1.WriteLine(StringTable.StringTable.LookupString(152816))
                r1.WriteLine(StringTable.StringTable.LookupString(152834))
                r1.WriteLine(StringTable.StringTable.LookupString(152852))
                r1.WriteLine(StringTable.StringTable.LookupString(152870))
                r1.WriteLine(StringTable.StringTable.LookupString(152888))
                r1.WriteLine(StringTable.StringTable.LookupString(152906))
                r1.WriteLine(StringTable.StringTable.LookupString(152924))
                r1.WriteLine(StringTable.StringTable.LookupString(152942))
                r1.WriteLine(StringTable.StringTable.LookupString(152960))
                r1.WriteLine(StringTable.StringTable.LookupString(152978))
                r1.WriteLine(StringTable.StringTable.LookupString(152996))
                r1.WriteLine(StringTable.StringTable.LookupString(153014))
                r1.WriteLine(StringTable.StringTable.LookupString(153032))
                r1.WriteLine(StringTable.StringTable.LookupString(153050))
                r1.WriteLine(StringTable.StringTable.LookupString(153068))
                r1.WriteLine(StringTable.StringTable.LookupString(153086))
                r1.WriteLine(StringTable.StringTable.LookupString(153104))
                r1.WriteLine(StringTable.StringTable.LookupString(153122))
                r1.WriteLine(StringTable.StringTable.LookupString(153140))
                r1.WriteLine(StringTable.StringTable.LookupString(153158))
                r1.WriteLine(StringTable.StringTable.LookupString(153176))
                r1.WriteLine(StringTable.StringTable.LookupString(153194))
                r1.WriteLine(StringTable.StringTable.LookupString(153212))
                r1.WriteLine(StringTable.StringTable.LookupString(153230))
                r1.WriteLine(StringTable.StringTable.LookupString(153250))
                r1.WriteLine(StringTable.StringTable.LookupString(153270))
                r1.WriteLine(StringTable.StringTable.LookupString(153290))
                r1.WriteLine(StringTable.StringTable.LookupString(153310))
                r1.WriteLine(StringTable.StringTable.LookupString(153330))
                r1.WriteLine(StringTable.StringTable.LookupString(153350))
                r1.WriteLine(StringTable.StringTable.LookupString(153370))
                r1.WriteLine(StringTable.StringTable.LookupString(153390))
                r1.WriteLine(StringTable.StringTable.LookupString(153410))
                r1.WriteLine(StringTable.StringTable.LookupString(153430))
                r1.WriteLine(StringTable.StringTable.LookupString(153450))
                r1.WriteLine(StringTable.StringTable.LookupString(153470))
                r1.WriteLine(StringTable.StringTable.LookupString(153490))
                r1.WriteLine(StringTable.StringTable.LookupString(153510))
                r1.WriteLine(StringTable.StringTable.LookupString(153530))
                r1.WriteLine(StringTable.StringTable.LookupString(153550))
                r1.WriteLine(StringTable.StringTable.LookupString(153570))
                r1.WriteLine(StringTable.StringTable.LookupString(153588))
                r1.WriteLine(StringTable.StringTable.LookupString(153606))
                r1.WriteLine(StringTable.StringTable.LookupString(153624))
                r1.WriteLine(StringTable.StringTable.LookupString(153642))
                r1.WriteLine(StringTable.StringTable.LookupString(153660))
                r1.WriteLine(StringTable.StringTable.LookupString(153678))
                r1.WriteLine(StringTable.StringTable.LookupString(153696))
                r1.WriteLine(StringTable.StringTable.LookupString(153714))
                r1.WriteLine(StringTable.StringTable.LookupString(153732))
                r1.WriteLine(StringTable.StringTable.LookupString(153750))
                r1.WriteLine(StringTable.StringTable.LookupString(153768))
                r1.WriteLine(StringTable.StringTable.LookupString(153786))
                r1.WriteLine(StringTable.StringTable.LookupString(153804))
                r1.WriteLine(StringTable.StringTable.LookupString(153822))
                r1.WriteLine(StringTable.StringTable.LookupString(153840))
                r1.WriteLine(StringTable.StringTable.LookupString(153858))
                r1.WriteLine(StringTable.StringTable.LookupString(153876))
                r1.WriteLine(StringTable.StringTable.LookupString(153894))
                r1.WriteLine(StringTable.StringTable.LookupString(153912))
                r1.WriteLine(StringTable.StringTable.LookupString(153930))
                r1.WriteLine(StringTable.StringTable.LookupString(153948))
                r1.WriteLine(StringTable.StringTable.LookupString(153966))
                r1.WriteLine(StringTable.StringTable.LookupString(153984))
                r1.WriteLine(StringTable.StringTable.LookupString(154002))
                r1.WriteLine(StringTable.StringTable.LookupString(154020))
                r1.WriteLine(StringTable.StringTable.LookupString(154038))
                r1.WriteLine(StringTable.StringTable.LookupString(154056))
                r1.WriteLine(StringTable.StringTable.LookupString(154076))
                r1.WriteLine(StringTable.StringTable.LookupString(154096))
                r1.WriteLine(StringTable.StringTable.LookupString(154116))
                r1.WriteLine(StringTable.StringTable.LookupString(154136))
                r1.WriteLine(StringTable.StringTable.LookupString(154156))
                r1.WriteLine(StringTable.StringTable.LookupString(154176))
                r1.WriteLine(StringTable.StringTable.LookupString(154196))
                r1.WriteLine(StringTable.StringTable.LookupString(154216))
                r1.WriteLine(StringTable.StringTable.LookupString(154236))
                r1.WriteLine(StringTable.StringTable.LookupString(154256))
                r1.WriteLine(StringTable.StringTable.LookupString(154276))
                r1.WriteLine(StringTable.StringTable.LookupString(154296))
                r1.WriteLine(StringTable.StringTable.LookupString(154316))
                r1.WriteLine(StringTable.StringTable.LookupString(154336))
                r1.WriteLine(StringTable.StringTable.LookupString(154356))
                r1.WriteLine(StringTable.StringTable.LookupString(154376))
                ' Close flushes the buffered lines to disk, and the End Using that follows
                ' disposes the already closed writer.
                r1.Close()
                End Using

                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' Any failure opening or writing the file, such as a locked or read-only path,
                ' lands here. The resource message is joined with table string 154396 so the
                ' dialog can tell this file apart from those written in
                ' WriteVersionAndPresetFiles, and the exception is not rethrown.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(154396), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Creates two version-stamped text files and then a preset copy, each handled independently: a
    ''' failure in one text block is shown in a dialog and the next block still runs. d forces
    ''' overwriting only for the two text files.
    ''' </summary>
    Public Sub WriteVersionAndPresetFiles(ByVal d As Boolean)
        '---------------------------------------------------------------------------------------------------------------------------------------------------
        Dim a_ As Boolean = False

        ' Same missing, empty or forced gate as WriteSettingsFile, applied to the file at table
        ' string 154434.
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(154434)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(154434)).Length = 0 Then
                a_ = True
            End If
        End If
        '-----------------------------------------------------------------------------------------------------------------------------------
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(154434)) = False Or _
                                    System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(154434)) = True And _
                                                                                d = True Or a_ = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ' Create an instance of StreamWriter to write text to a file.
                Using r1 As New IO.StreamWriter(BasePath & StringTable.StringTable.LookupString(154434))

                ' Three lines are written: a fixed first line, the version line, and a fixed last
                ' line.
                r1.WriteLine(StringTable.StringTable.LookupString(154494))
                r1.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                r1.WriteLine(StringTable.StringTable.LookupString(154532))
                r1.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' Suffix 154620 differs from the other two dialogs and identifies this file as the
                ' one that failed.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(154620), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        '----------------------------------------------------------------------------------------------------------------
        '----------------------------------------------------------------------------------------------------------------
        a_ = False

        ' a_ was reset just before, so the empty-file flag from the first file cannot leak into
        ' the decision for this second file at table string 154662.
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(154662)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(154662)).Length = 0 Then
                a_ = True
            End If
        End If
        '-------------------------------------------------------------------------------------------------------------------------------------
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(154662)) = False Or _
                                    System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(154662)) = True And _
                                                                                d = True Or a_ = True Then
            ' Same gate again, evaluated for the second file on its own.
            Try
                Cursor.Current = Cursors.WaitCursor
                ' Create an instance of StreamWriter to write text to a file.
                Using r1 As New IO.StreamWriter(BasePath & StringTable.StringTable.LookupString(154662))

                ' These are identical lines to the first file (same table numbers 154494, 154524
                ' and 154532), so when both files are rewritten in one call they carry the same
                ' version text.
                r1.WriteLine(StringTable.StringTable.LookupString(154494))
                r1.WriteLine(StringTable.StringTable.LookupString(154524) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                r1.WriteLine(StringTable.StringTable.LookupString(154532))
                r1.Close()
                End Using

                Cursor.Current = Cursors.Default

            Catch ex As Exception
                ' Suffix 154722 marks this second file in the error dialog.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(154722), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        '-------------------------------------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------------------------------------
        a_ = False
        ' Unlike the two blocks above, this target at table string 90866 is filled by copying, and
        ' d plays no part, so an existing non-empty target is never replaced by this method.
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(90866)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(90866)).Length = 0 Then
                a_ = True
            End If
        End If
        ' A missing target also sets a_, so the copy runs only for a missing or zero-length
        ' target.
        If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(90866)) = False Then
            a_ = True
        End If
        If a_ = True Then
            ' The source path is built from table string 146050, the current My.Settings.Zestaw
            ' value and table string 145480. If that source file does not exist, the target is
            ' silently left missing or empty.
            If System.IO.File.Exists(BasePath & StringTable.StringTable.LookupString(146050) & My.Settings.Zestaw & StringTable.StringTable.LookupString(145480)) Then
                ' Overwrite is True so that an existing zero-length target can be replaced. This
                ' call sits outside any Try, so an IO or access exception from it goes to the
                ' caller instead of a dialog, and no wait cursor is shown for it.
                System.IO.File.Copy(BasePath & StringTable.StringTable.LookupString(146050) & My.Settings.Zestaw & StringTable.StringTable.LookupString(145480), BasePath & StringTable.StringTable.LookupString(90866), True)
            End If
        End If
        '--------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

End Module
End Namespace
