' Prepares the program's working files and folders on disk and fills the main window's size lists
' from the options grids. EnsureSettingsFiles writes two configuration files with identical
' default lines and restores a process-map file from a template chosen by the Zestaw setting.
' PrepareFolders creates two subfolders and clears matching files from the first one. LoadLookup
' reads a counted key/value list into ImportedBookmarks. FillPaperSizes and FillBoardSizes copy
' rows from grids on Form_Opcje, so those grids must hold their data before either is called.
Namespace SettingsExport
Partial Module SettingsExporter
    ''' <summary>
    ''' sprawdza obecność plików ustawień i tworzy je w razie potrzeby
    ''' </summary>
    ''' <param name="d">d - czy na siłę nadpisać jeżeli pliki istnieją</param>
    Public Sub EnsureSettingsFiles(ByVal d As Boolean)
        ' Marks a file that exists but is zero bytes long, so it is rewritten even when d is
        ' False.
        Dim ob_sc As Boolean = False
        If IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160660)) AndAlso My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(160660)).Length = 0 Then
            ob_sc = True
        End If
        ' The file is written when it is missing, when d forces an overwrite, or when it is empty.
        ' For example, an existing 0-byte file with d False is rewritten, while an existing
        ' non-empty file with d False is left untouched.
        If Not IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160660)) Or (IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160660)) And d) Or ob_sc Then
            Try
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Using fs_st As New IO.StreamWriter(BasePath & StringTable.StringTable.LookupString(160660))
                'zapisuje ustawienia w pliku konfiguracyjnym
                fs_st.WriteLine(StringTable.StringTable.LookupString(160718))
                ' Stores the running application's major and minor version between the looked-up
                ' text pieces. Version 3.2 would give the major 3 and the minor 2 around the
                ' middle separator.
                fs_st.WriteLine(StringTable.StringTable.LookupString(93878) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                fs_st.WriteLine(StringTable.StringTable.LookupString(160746))
                fs_st.WriteLine(StringTable.StringTable.LookupString(160830))
                fs_st.WriteLine(StringTable.StringTable.LookupString(149666))
                fs_st.WriteLine(StringTable.StringTable.LookupString(68022))

                fs_st.Close()
                End Using
                System.Windows.Forms.Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' A write failure shows a warning but does not stop the method, so the imposition
                ' file and the process map are still checked afterwards.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(160848), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try

        End If


        '---------impozycja--------

        ob_sc = False
        If IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160888)) AndAlso My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(160888)).Length = 0 Then
            ob_sc = True
        End If
        ' Uses the same three-way rule as the first file, and writes the same six default lines.
        If Not IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160888)) Or (IO.File.Exists(BasePath & StringTable.StringTable.LookupString(160888)) And d) Or ob_sc Then
            Try
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                'zapisuje ustawienia  impozycji w pliku konfiguracyjnym
                Using fs_st As New IO.StreamWriter(BasePath & StringTable.StringTable.LookupString(160888))

                fs_st.WriteLine(StringTable.StringTable.LookupString(160718))
                fs_st.WriteLine(StringTable.StringTable.LookupString(93878) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
                fs_st.WriteLine(StringTable.StringTable.LookupString(160746))
                fs_st.WriteLine(StringTable.StringTable.LookupString(160830))
                fs_st.WriteLine(StringTable.StringTable.LookupString(149666))
                fs_st.WriteLine(StringTable.StringTable.LookupString(68022))

                fs_st.Close()
                End Using
                System.Windows.Forms.Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(160946), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        '-----mapy procesu---------
        ob_sc = False
        If IO.File.Exists(BasePath & StringTable.StringTable.LookupString(94448)) AndAlso My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.StringTable.LookupString(94448)).Length = 0 Then
            ob_sc = True
        End If
        ' Unlike the two settings files, the process map ignores d. It is restored only when it is
        ' missing or empty, so a filled map is never overwritten here.
        If Not IO.File.Exists(BasePath & StringTable.StringTable.LookupString(94448)) Then
            ob_sc = True
        End If
        If ob_sc Then

            ' The template path includes the current Zestaw value. If no template exists for that
            ' value, the map stays missing or empty and no message is shown.
            If IO.File.Exists(BasePath & StringTable.StringTable.LookupString(145542) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
                IO.File.Copy(BasePath & StringTable.StringTable.LookupString(145542) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), BasePath & StringTable.StringTable.LookupString(94448), True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' tworzy podfoldery na dysku
    ''' </summary>
    Public Sub PrepareFolders()
        ' Each folder is created in its own Try block, so if the first folder cannot be created,
        ' the second is still attempted.
        Try
            If Not IO.Directory.Exists(BasePath & StringTable.StringTable.LookupString(73234)) Then
                IO.Directory.CreateDirectory(BasePath & StringTable.StringTable.LookupString(73234))
            End If
        Catch ex As Exception
            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_utworzyc_folderu & StringTable.StringTable.LookupString(160986), My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try
        Try
            If Not IO.Directory.Exists(BasePath & StringTable.StringTable.LookupString(73134)) Then
                IO.Directory.CreateDirectory(BasePath & StringTable.StringTable.LookupString(73134))
            End If
        Catch ex As Exception
            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_utworzyc_folderu & StringTable.StringTable.LookupString(161002), My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try
        'usuwa pliki z katalogu
        Try
            ' Deletes the files that match the looked-up pattern in the first folder. Only
            ' DirectoryNotFoundException is caught, for example when that folder could not be
            ' created above; other deletion errors reach the caller.
            For Each Plik As String In IO.Directory.GetFiles(BasePath & StringTable.StringTable.LookupString(73234), StringTable.StringTable.LookupString(71084))
                IO.File.Delete(Plik)

            Next
        Catch ex As IO.DirectoryNotFoundException
        End Try
    End Sub

    Public Sub LoadLookup()
        Using fs_ini As New IO.StreamReader(BasePath & StringTable.StringTable.LookupString(144408))
        ' The first line holds the number of entries that follow. Val reads only a leading number,
        ' so a first line of "2 items" gives k = 2 and exactly two more lines are read.
        Dim k As Integer = Val(fs_ini.ReadLine) ' a count written from a hidden string reads as 0
        ImportedBookmarks.Clear()

        ' The array is sized k+1 and filled from index 1, so slot 0 stays unused.
        Dim string_global(k) As String
        For ix As Integer = 1 To k
            string_global(ix) = fs_ini.ReadLine()
            ' Split with no arguments breaks the line on whitespace. The first two tokens become
            ' the key and value, and a line with fewer than two tokens raises an index error.
            Dim fsplit() As String = string_global(ix).Split
            ImportedBookmarks.Add(fsplit(0), fsplit(1))


        Next
        End Using
    End Sub
    Public Sub FillPaperSizes()
        ' Both lists are cleared first, so repeated calls do not duplicate entries.
        My.Forms.Form_Glowna.CB_papier_I.Items.Clear()
        My.Forms.Form_Glowna.CB_papier_cyfra.Items.Clear()
        'uzupełnia listę
        Dim test As String

        For ix As Integer = 0 To My.Forms.Form_Opcje.DGWX_RozmiaryPapierow.RowCount - 1
            ' Each entry joins the grid's columns 1 and 2, then column 0, using the looked-up
            ' separators.
            test = My.Forms.Form_Opcje.DGWX_RozmiaryPapierow(1, ix).Value & StringTable.StringTable.LookupString(43408) & My.Forms.Form_Opcje.DGWX_RozmiaryPapierow(2, ix).Value & StringTable.StringTable.LookupString(81314) & My.Forms.Form_Opcje.DGWX_RozmiaryPapierow(0, ix).Value

            ' Columns 3 and 4 are independent flags. A row can appear in one list, in both lists,
            ' or in neither.
            If My.Forms.Form_Opcje.DGWX_RozmiaryPapierow(3, ix).Value = True Then My.Forms.Form_Glowna.CB_papier_I.Items.Add(test)
            If My.Forms.Form_Opcje.DGWX_RozmiaryPapierow(4, ix).Value = True Then My.Forms.Form_Glowna.CB_papier_cyfra.Items.Add(test)


        Next

        ' The temporary entry is appended after the loop, so it is always the last item in each
        ' list.
        My.Forms.Form_Glowna.CB_papier_I.Items.Add(My.Resources.ResourceStrings.txtTymczasowy)
        My.Forms.Form_Glowna.CB_papier_cyfra.Items.Add(My.Resources.ResourceStrings.txtTymczasowy)

    End Sub
    Public Sub FillBoardSizes()
        My.Forms.Form_Glowna.CB_plyty_I.Items.Clear()

        'uzupełnia listę
        Dim test As String

        For ix As Integer = 0 To My.Forms.Form_Opcje.DGWX_RozmiaryPlyt.RowCount - 1
            ' Board entries add columns 3 and 4 to the paper-style text, with each part separated
            ' by the same looked-up separator.
            test = My.Forms.Form_Opcje.DGWX_RozmiaryPlyt(1, ix).Value & StringTable.StringTable.LookupString(43408) & My.Forms.Form_Opcje.DGWX_RozmiaryPlyt(2, ix).Value & StringTable.StringTable.LookupString(81314) & My.Forms.Form_Opcje.DGWX_RozmiaryPlyt(0, ix).Value & StringTable.StringTable.LookupString(81314) & My.Forms.Form_Opcje.DGWX_RozmiaryPlyt(3, ix).Value & StringTable.StringTable.LookupString(81314) & My.Forms.Form_Opcje.DGWX_RozmiaryPlyt(4, ix).Value
            ' Rows whose column 0 is Nothing are skipped. With late-bound comparison an empty
            ' string also equals Nothing, so blank name cells are skipped as well.
            If My.Forms.Form_Opcje.DGWX_RozmiaryPlyt(0, ix).Value <> Nothing Then My.Forms.Form_Glowna.CB_plyty_I.Items.Add(test)


        Next
        ' Only the board list is cleared and refilled here. The temporary entry again ends up as
        ' the final item.
        My.Forms.Form_Glowna.CB_plyty_I.Items.Add(My.Resources.ResourceStrings.txtTymczasowy)


    End Sub
End Module
End Namespace
