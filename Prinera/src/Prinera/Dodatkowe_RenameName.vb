' Builds a batch renamer for the PDF files in one folder, with the Desktop as the default.
' Choosing a folder or leaving the name box re-reads the source and refreshes the labels, tooltips
' and Start button. Start creates an output folder named after the chosen base name inside the
' source folder. It then copies or moves the PDFs into it as Name_NNN.pdf, grouped into subfolders
' named after their first and last numbers. Pressing Escape during the run sets a flag that the
' file loop checks after each file, and it asks before stopping.
Imports System.IO

Namespace Prinera
Public Class Dodatkowe_RenameName

    ''' <summary>
    ''' Set only by the Escape handler and read once per file in the Start loop; every path that
    ''' reads it clears it again so it does not trigger twice.
    ''' </summary>
    Private AnulujDzialanieModulu As Boolean = False

    Dim Folder_Zrodlowy As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
    Dim Folder_Docelowy As String
    ''' <summary>
    ''' Base name for the output folder, its subfolders and the files; falls back to the textbox
    ''' watermark while still empty.
    ''' </summary>
    Dim NazwaPliku_Docelowa As String
    ''' <summary>
    ''' Number of files with an exact .pdf extension found by the last source read; it drives the
    ''' Start button's enabled state.
    ''' </summary>
    Dim Licznoscfolderu As Integer

    Private Sub oo_Button_Start_Click(sender As Object, e As EventArgs) Handles Button_Start.Click
        ' Re-reads the source first so the file count and the fallback base name are current
        ' before anything is created.
        OdczytajFolderZrodlowy(Folder_Zrodlowy)
        AnulujDzialanieModulu = False
        CP.Visible = True
        CP.Value = 0
        Tlp2.Visible = False

        Try
            ' Avoids reusing an existing folder: if Name and Name_1 both exist, the loop stops at
            ' 2 and creates Name_2.
            If Directory.Exists(Folder_Zrodlowy & "\" & NazwaPliku_Docelowa) Then
                Dim stw As Integer = 1
                Do While Directory.Exists(Folder_Zrodlowy & "\" & NazwaPliku_Docelowa & "_" & stw.ToString)
                    stw += 1
                Loop
                Folder_Docelowy = Folder_Zrodlowy & "\" & NazwaPliku_Docelowa & "_" & stw.ToString
                Directory.CreateDirectory(Folder_Docelowy)
            Else
                Folder_Docelowy = Folder_Zrodlowy & "\" & NazwaPliku_Docelowa
                Directory.CreateDirectory(Folder_Docelowy)
            End If
        Catch ex As Exception
            SettingsExport.SettingsExporter.ShowMessageDialog(ex.Message, My.Resources.ResourceStrings.txtKomunikat, "", "", "OK", "?"c, False)
            CP.Value = 0
            CP.Visible = False
            Tlp2.Visible = True
            Me.Refresh()
            Exit Sub
        End Try
        ' The "*.pdf" search pattern can also match longer extensions, so an exact,
        ' case-insensitive comparison keeps only real .pdf files.
        Dim pdffiles() As String = Array.FindAll(Directory.GetFiles(Folder_Zrodlowy, "*.pdf"), Function(f) LCase(Path.GetExtension(f)) = ".pdf") 'tablica plików '<--- single file extension
        Dim opcja_renamename As Integer
        ' grupowanie w podfolderach
        If Chb_GrupujWPodfolderach.Checked Then
            opcja_renamename = nud_Grupuj.Value
        Else
            opcja_renamename = pdffiles.Length
        End If
        ' Ceiling division, for example 10 files in groups of 4 gives (10 + 3) \ 4 = 3 subfolders.
        Dim LiczbaFolderów As Integer = ((pdffiles.Length + opcja_renamename - 1) \ opcja_renamename)
        Dim stp As Integer

        ' "/" yields a Double that is rounded when assigned to Integer, so 40 files give 0.4, then
        ' 0, which the next line turns into 1.
        stp = (pdffiles.Length / 100)
        If stp = 0 Then stp = 1 'dla liczby plików mniejszej od 100

        ' When stp is 1 the bar's maximum equals the file count, and each file advances it by one
        ' step.
        If stp = 1 Then
            CP.Maximum = pdffiles.Length
        Else
            CP.Maximum = 100
        End If


        For folder_docelowy_licznik As Integer = 1 To LiczbaFolderów
            Cursor.Current = Cursors.WaitCursor

            ' Gives each group a scratch subfolder named from three Rnd values, retrying until the
            ' name is unused; it is renamed once the group is known.
            Dim rnd_stemp As String = Folder_Docelowy & "\" & Rnd(10) & Rnd(10) & Rnd(10)
            Do While Directory.Exists(rnd_stemp)
                rnd_stemp = Folder_Docelowy & "\" & Rnd(10) & Rnd(10) & Rnd(10)
            Loop
            Directory.CreateDirectory(rnd_stemp)
            Dim i As Integer
            ' Group k covers indexes (k-1)*size to k*size-1, so group 3 of size 4 spans 8..11;
            ' indexes past the last file end the loop at the next check.
            For i = (folder_docelowy_licznik - 1) * opcja_renamename To (folder_docelowy_licznik * opcja_renamename) - 1
                Dim NSP As Integer

                If i > pdffiles.Length - 1 Then Exit For
                ' RB_1 selects numbering from 1; otherwise the file number is the zero-based
                ' index.
                If RB_1.Checked Then NSP = i + 1
                If Not RB_1.Checked Then NSP = i
                Dim sti As String = NSP.ToString
                ' Pads to the digit count of the total, so with 120 files index 7 becomes "008"
                ' when RB_1 is checked.
                Do While Len(sti) < Len(pdffiles.Length.ToString)
                    sti = "0" & sti
                Loop

                If i Mod stp = 0 Then
                    CP.Value = CP.Value + 1
                    CP.Refresh()
                End If

                ' When Chb_Copy is checked, files are copied. When it is
                ' unchecked, they are moved out of the source folder.
                If Chb_Copy.Checked = True Then File.Copy(pdffiles(i), Path.Combine(rnd_stemp, NazwaPliku_Docelowa & "_" & sti & ".pdf"))
                If Chb_Copy.Checked = False Then File.Move(pdffiles(i), Path.Combine(rnd_stemp, NazwaPliku_Docelowa & "_" & sti & ".pdf"))

                ' 20120801 -> Anulowanie dzialania modulu
                'Wymuszenie wyświetlania modułu po kazdym przebiegu petli - na wypadek duzej ilosci plikow
                System.Windows.Forms.Application.DoEvents()
                ' The flag is read only here, after DoEvents lets the KeyDown handler run, so the
                ' current file has already been written.
                Select Case AnulujDzialanieModulu
                    Case True
                        If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                            ' "+" between a number and a string converts the string to a number,
                            ' so FIP is the group's first number, not a concatenation.
                            Dim FIP As String = ((folder_docelowy_licznik - 1) * opcja_renamename + (1).ToString)
                            If RB_1.Checked = False Then FIP = ((folder_docelowy_licznik - 1) * opcja_renamename).ToString
                            Do While Len(FIP) < Len(pdffiles.Length.ToString)
                                FIP = "0" & FIP
                            Loop
                            ' Includes the file just written, so with 120 files, groups of 50 and
                            ' a stop at index 57 (RB_1 checked), the folder becomes "Name_051 -
                            ' 058".
                            Dim FIPK As String = (i + (1).ToString)
                            If RB_1.Checked = False Then FIPK = i.ToString
                            Do While Len(FIPK) < Len(pdffiles.Length.ToString)
                                FIPK = "0" & FIPK
                            Loop
                            ' RenameDirectory takes only the new name, so the folder stays inside
                            ' Folder_Docelowy.
                            My.Computer.FileSystem.RenameDirectory(rnd_stemp, NazwaPliku_Docelowa & "_" & FIP.ToString & " - " & FIPK.ToString)
                            CP.Value = 0
                            CP.Visible = False
                            Tlp2.Visible = True
                            Try
                                ' Opens the output folder in the shell; any failure is ignored so
                                ' the form still resets.
                                Process.Start(Folder_Docelowy)
                            Catch ex As Exception

                            End Try
                            AnulujDzialanieModulu = False
                            Me.Refresh()
                            Exit Sub
                        Else
                            ' Answering No clears the flag so the same key press does not prompt
                            ' again on the next file.
                            AnulujDzialanieModulu = False 'bez tego program sie powtarza
                        End If

                End Select
                ' 20120801 <-
            Next
            Dim FI As String = ((folder_docelowy_licznik - 1) * opcja_renamename + (1).ToString)
            If RB_1.Checked = False Then FI = ((folder_docelowy_licznik - 1) * opcja_renamename).ToString
            Do While Len(FI) < Len(pdffiles.Length.ToString)
                FI = "0" & FI
            Loop
            ' After the inner loop, i is one past the last index processed, whether the loop ended
            ' normally or by Exit For. With 10 files in groups of 4, group 3 exits at i=10, giving
            ' "09 - 10", or "08 - 09" with zero-based numbering.
            Dim FK As String = i.ToString
            If RB_1.Checked = False Then FK = (i - (1).ToString)
            Do While Len(FK) < Len(pdffiles.Length.ToString)
                FK = "0" & FK
            Loop

            My.Computer.FileSystem.RenameDirectory(rnd_stemp, NazwaPliku_Docelowa & "_" & FI.ToString & " - " & FK.ToString)

            ' Clears any stray flag before the next group starts.
            AnulujDzialanieModulu = False

        Next
        '20131107-dodane-> ------------------------------------------------------
        Tlp2.Visible = True
        Try
            ' Shows the result; a failure to open the folder is swallowed.
            Process.Start(Folder_Docelowy)
        Catch ex As Exception

        End Try
        AnulujDzialanieModulu = False

        '20131107 <-------------------------
        CP.Value = 0
        CP.Visible = False
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Fires on the progress bar's visibility rather than Tlp2's. While running it hides Start and
    ''' removes the CancelButton, so Escape only reaches the cancel flag; otherwise it restores the
    ''' idle layout.
    ''' </summary>
    Private Sub Tlp2_VisibleChanged(sender As Object, e As EventArgs) Handles CP.VisibleChanged
        If CP.Visible Then
            Button_Start.Visible = False
            TLP.Dock = DockStyle.Fill
            Me.CancelButton = Nothing
            Cursor.Current = Cursors.WaitCursor
        Else
            TLP.Dock = DockStyle.None
            Button_Start.Visible = True
            Me.CancelButton = BTB_Anuluj
            Cursor.Current = Cursors.Default
        End If
        Me.Refresh()
    End Sub

    Public Sub New()

        ' Wywołanie jest wymagane przez projektanta.
        InitializeComponent()

        ' Dodaj wszelkie inicjatory po wywołaniu InitializeComponent().

    End Sub

    Private Sub Dodatkowe_RenameName_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)

        Btn_Folder.Checked = False
        ' Keeps the group-size controls in step with the checkbox from the first display.
        nud_Grupuj.Enabled = Chb_GrupujWPodfolderach.Checked
        lbl_Grupuj.Enabled = Chb_GrupujWPodfolderach.Checked
        OdczytajFolderZrodlowy(Folder_Zrodlowy)
        AnulujDzialanieModulu = False

    End Sub
    Public Sub OdczytajFolderZrodlowy(ByVal nazwafolderu As String)

        ToolTip1.SetToolTip(lbl_FolderZrodlowy, nazwafolderu)
        ToolTip1.SetToolTip(lbl_FolderZrodlowy, nazwafolderu)
        ' Uses the same exact-extension filter as Start so the shown count matches what will be
        ' processed.
        Licznoscfolderu = System.IO.Directory.GetFiles(nazwafolderu, "*.pdf").Count(Function(f) LCase(Path.GetExtension(f)) = ".pdf")
        GP_Foldery.Text = "Lista plików PDF z katalogu źródłowego (" & Licznoscfolderu & ")"

        ' Clears the tooltip before rebuilding it, because the list below appends to the current
        ' text.
        ToolTip1.SetToolTip(Btn_Folder, Nothing)
        ToolTip1.SetToolTip(Btn_Folder, "Lista plików PDF z folderu źródłowego")

        If Licznoscfolderu > 0 Then
            Button_Start.Enabled = True

            Dim liczbaplikow As Integer = 0
            ' Lists at most 15 matching paths, then the line after the loop adds "..." as a
            ' marker.
            For Each pdfFile In Directory.GetFiles(nazwafolderu, "*.pdf")
                If LCase(Path.GetExtension(pdfFile)) = ".pdf" Then
                    liczbaplikow += 1
                    If pdfFile <> "" Then ToolTip1.SetToolTip(Btn_Folder, ToolTip1.GetToolTip(Btn_Folder) & vbNewLine & pdfFile)
                    If liczbaplikow = 15 Then Exit For

                End If
            Next
            If ToolTip1.GetToolTip(Btn_Folder) <> "" Then ToolTip1.SetToolTip(Btn_Folder, ToolTip1.GetToolTip(Btn_Folder) & vbNewLine & "...")

        Else
            Button_Start.Enabled = False
            ToolTip1.SetToolTip(Btn_Folder, Nothing)

        End If

        ' Labels show at most 55 characters plus "..."; the tooltip keeps the full path.
        If Len(nazwafolderu) > 55 Then
            lbl_FolderZrodlowy.Text = Strings.Left(nazwafolderu, 55) & "..."
        Else
            lbl_FolderZrodlowy.Text = nazwafolderu
        End If
        OdczytajFolderDocelowy(nazwafolderu)


        If Licznoscfolderu > 0 Then
            Button_Start.Enabled = True
        Else
            Button_Start.Enabled = False
        End If

    End Sub

    Public Sub OdczytajFolderDocelowy(ByVal nazwafolderu As String)

        ' An empty base name falls back to the watermark, so Start always has a name to build
        ' paths with.
        If NazwaPliku_Docelowa = "" Then NazwaPliku_Docelowa = TB_NowaNazaPliku.WatermarkText
        ' Start rebuilds Folder_Docelowy itself, so this value mainly serves until a run begins.
        Folder_Docelowy = nazwafolderu & "\" & NazwaPliku_Docelowa
        lbl_FolderDocelowy.Text = "RenameNames_" & NazwaPliku_Docelowa

    End Sub

    Private Sub BTB_Anuluj_Click(sender As Object, e As EventArgs)
        Me.DialogResult = DialogResult.No
        Me.Close()

    End Sub

    Private Sub Dodatkowe_RenameName_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only raises the flag; the file loop decides whether to stop after asking.
        If e.KeyCode = Keys.Escape Then AnulujDzialanieModulu = True
    End Sub

    Private Sub Dodatkowe_RenameName_DragOver(sender As Object, e As DragEventArgs) Handles Me.DragOver

        Dim buforplikow() As String = e.Data.GetData(DataFormats.FileDrop, True)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim AfterDropFormatSupport As Boolean = False
            ' Only the first dropped path's extension decides whether the drop cursor shows Copy.
            Select Case LCase(Path.GetExtension(buforplikow(0)))
                Case ".pdf"
                    AfterDropFormatSupport = True
            End Select
            If AfterDropFormatSupport = True Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End If

    End Sub

    Private Sub Chb_GrupujWPodfolderach_CheckedChanged(sender As Object, e As EventArgs) Handles Chb_GrupujWPodfolderach.CheckedChanged
        nud_Grupuj.Enabled = Chb_GrupujWPodfolderach.Checked
        lbl_Grupuj.Enabled = Chb_GrupujWPodfolderach.Checked

    End Sub

    Private Sub TB_NowaNazaPliku_Leave(sender As Object, e As EventArgs) Handles TB_NowaNazaPliku.Leave

        ' Each entry is converted to Char, which keeps only its first character, so ": " tests for
        ' ':'.
        Dim zakazaneZnaki = {"<", ">", ": ", """", "/", "\", "|", "?", "*"}

        For j As Integer = 1 To Len(TB_NowaNazaPliku.Text)

            Dim pojedynczyznak As Char = Mid(TB_NowaNazaPliku.Text, j, 1)

            For Each Znak As Char In zakazaneZnaki
                If Znak = pojedynczyznak Then
                    SettingsExport.SettingsExporter.ShowMessageDialog("Nie można odnosić się do zasobu przy użyciu nazwy, która zawiera zabronione znaki: " & Znak, My.Resources.ResourceStrings.txtKomunikat, "", "", "OK", "?"c, False)
                    TB_NowaNazaPliku.Select()
                    ' On a forbidden character the previous base name is kept and focus returns to
                    ' the box.
                    Exit Sub
                End If
            Next

        Next j

        NazwaPliku_Docelowa = TB_NowaNazaPliku.Text
        OdczytajFolderDocelowy(NazwaPliku_Docelowa)

    End Sub

    Private Sub Btn_Folder_Click(sender As Object, e As EventArgs) Handles Btn_Folder.Click

        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            ' Replacing the source triggers a full re-read: count, tooltips, labels and the output
            ' name.
            Folder_Zrodlowy = FolderBrowserDialog1.SelectedPath
            OdczytajFolderZrodlowy(Folder_Zrodlowy)
        End If

        Me.Refresh()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub TB_NowaNazaPliku_TextChanged(sender As Object, e As EventArgs) Handles TB_NowaNazaPliku.TextChanged

    End Sub

End Class
End Namespace
