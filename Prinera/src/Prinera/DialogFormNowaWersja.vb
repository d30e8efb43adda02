Imports System.IO
Imports Microsoft.VisualBasic
Imports SettingsExport

Namespace Prinera
''' <summary>
''' Dialog that shows the version notes for a new version and can open the download page.
''' </summary>
Public Class DialogFormNowaWersja
    ' The download page opened by ButtonX_Wykonaj (same host as the version notes below).
    Friend widac As String = "http://updates.example/prinera/"


    Private Sub ButtonX_Wykonaj_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX_Wykonaj.Click
        ' Passes the page address to the shell, which opens it with the system's default handler.
        Process.Start(widac)

    End Sub

    Private Sub ButtonX_Nie_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        Me.Close()


    End Sub

    ''' <summary>
    ''' The outer Try catches failures from LoadFile, since each download step swallows its own
    ''' errors.
    ''' </summary>
    Private Sub DialogFormNowaWersja_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        Try
            Try


                ' Removes any earlier copy first, so the File.Exists checks below only see a file
                ' downloaded now.
                If File.Exists(SettingsExporter.BasePath & "version_notes.rtf") Then
                    File.Delete(SettingsExporter.BasePath & "version_notes.rtf")
                End If
            Catch ex As Exception
            End Try
            Try
                If File.Exists(SettingsExporter.BasePath & "version_notes.rtf") = False Then
                    ' Downloads without a progress dialog, with a 2000 ms timeout, overwriting any
                    ' existing file.
                    My.Computer.Network.DownloadFile("http://updates.example/prinera/zmiany/zmiany.rtf", Path.Combine(SettingsExporter.BasePath & "version_notes.rtf"), "", "", False, 2000, True)

                End If
            Catch ex As Exception
            End Try

            Try

                ' A second source is tried only when the first download left no file.
                If File.Exists(SettingsExporter.BasePath & "version_notes.rtf") = False Then
                    My.Computer.Network.DownloadFile("http://updates.example/images/version_notes.rtf", Path.Combine(SettingsExporter.BasePath & "version_notes.rtf"), "<username>", "<password>", False, 1500, True)

                End If

            Catch ex As Exception

            End Try

            ' If both downloads failed, the box keeps its previous content.
            If File.Exists(SettingsExporter.BasePath & "version_notes.rtf") Then

                RichTextBox1.LoadFile(SettingsExporter.BasePath & "version_notes.rtf")

            End If
        Catch ex As Exception
            ' Deletes a file that could not be loaded, so it is not kept until the next showing,
            ' and restores the default cursor.
            FileClose(1)
            If File.Exists(SettingsExporter.BasePath & "version_notes.rtf") Then
                File.Delete(SettingsExporter.BasePath & "version_notes.rtf")
            End If

            Cursor.Current = Cursors.Default

        End Try
    End Sub

End Class
End Namespace
