' Collects PDF paths into a list box from a file dialog, a folder or drag and drop, lets the user
' reorder or remove them, and merges them in list order into one document with the DynamicPDF
' merger. Because list order is merge order, the sort and move buttons directly shape the output.
' Escape sets a shared stop flag that the merge loop checks between files. The progress control's
' visibility switches the layout and the form's cancel button. SettingsExporter saves the result
' and also holds the output suffix and the decoration setting used while this form is open.
Imports ceTe.DynamicPDF.Merger
Imports DevComponents.DotNetBar
Imports SettingsExport

Namespace Prinera
Public Class Dodatkowe_Scalacz_OK
    ''' <summary>
    ''' Set by Escape and read by the merge loop between files; reset on load and before each merge.
    ''' </summary>
    Dim MyZatrzymajDzialanie As Boolean = False
    Private Sub Dodatkowe_Scalacz_OK_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            MyZatrzymajDzialanie = True
        End If
    End Sub
    Private Sub Dodatkowe_Scalacz_OK_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Kept invisible until the Shown handler raises the opacity, so the color scheme and
        ' layout are applied first.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        ListaPlikow.Items.Clear()
        TLP.Dock = DockStyle.None

        CP.Visible = False
        CP.IsRunning = False
        MyZatrzymajDzialanie = False

        ' Merging needs at least two files; every handler that changes the list re-applies this
        ' count rule.
        Button_Polacz.Enabled = False
        Lbl_ListaPlikow.Text = My.Resources.ResourceStrings.txtListaPlikow & ":   " & ListaPlikow.Items.Count & " " & "PDF"
    End Sub
    Private Sub Button_Polacz_Click(sender As Object, e As EventArgs) Handles Button_Polacz.Click
        ' The suffix is stored on the shared exporter and used for the suggested name: a first
        ' entry C:\Docs\raport.pdf suggests raport_Merge.pdf.
        SettingsExporter.OutputFileSuffix = "_Merge"

        ' ****************************************************************************************************************************************
        ' Wybranie podejmna dla np. wynikowego pliku nazwe na bazie pierwsze pliku z listy
        ' podajemy jus koncowke pliku
        SaveFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(ListaPlikow.SelectedItem)
        SaveFileDialog1.FileName = IO.Path.GetFileNameWithoutExtension(ListaPlikow.Items.Item(0)) & SettingsExporter.OutputFileSuffix & ".pdf"

        Dim newfile As String
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            newfile = SaveFileDialog1.FileName


            ' Refuses an output path that exactly equals one of the inputs, so a source file is
            ' not chosen as the merge target.
            For Each Plik In ListaPlikow.Items
                If CStr(Plik) = newfile Then
                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtUzywanaNazwaPliku & ":   " & My.Resources.ResourceStrings.txtPodaj_inna_nazwa_pliku, My.Resources.ResourceStrings.txtKomunikat, "", "", "0", "?"c, False)
                    CP.Value = 0
                    CP.Visible = False

                    Exit Sub
                End If
            Next

            MyZatrzymajDzialanie = False
            CP.Visible = True
            CP.Value = 1
            CP.Maximum = ListaPlikow.Items.Count

            Dim ptResult As New MergeDocument

            For cnt As Integer = 0 To ListaPlikow.Items.Count - 1
                ' Lets pending input, including the Escape key, be processed so the stop flag can
                ' change during the loop.
                Application.DoEvents()

                If MyZatrzymajDzialanie = True Then
                    Dim pyt As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)
                    ' Confirming returns without saving anything; declining clears the flag and
                    ' merging continues with the current file.
                    If pyt = DialogResult.OK Then
                        CP.Value = 0
                        CP.Visible = False
                        Exit Sub
                    Else
                        MyZatrzymajDzialanie = False
                    End If
                End If
                Try
                    Cursor.Current = Cursors.WaitCursor

                    ' Files are appended in list order; a file that fails to append is reported
                    ' and skipped, and the progress value is not advanced for it.
                    ptResult.Append(ListaPlikow.Items.Item(cnt))
                    CP.Value = CP.Value + 1

                    Me.Refresh()
                Catch ex As Exception
                    SettingsExporter.ShowMessageDialog(CStr(ListaPlikow.Items.Item(cnt)) & ":   " & ex.Message, My.Resources.ResourceStrings.txtKomunikat, "", "", "0", "?"c, False)
                End Try
            Next

            ' Saving happens only after the loop, even if some files were skipped; the switch
            ' value tells the exporter whether to optimize the output.
            SettingsExporter.SaveDocument(ptResult, newfile, ChB_Optymalizacja.Value)

            'Otwarcie scalnego
            Try
                ' Opens the merged file and then its folder through the shell; any failure here is
                ' ignored because the file is already saved.
                System.Diagnostics.Process.Start(newfile)
                ' Otwarcie folderu
                Process.Start(IO.Path.GetDirectoryName(newfile))

            Catch ex As Exception

            End Try

            CP.Value = 0
            CP.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' While progress is shown the form has no cancel button, so Escape reaches the KeyDown handler
    ''' as a stop request instead of closing the form; the layout panel fills the form only during
    ''' that time.
    ''' </summary>
    Private Sub CP_VisibleChanged(sender As Object, e As EventArgs) Handles CP.VisibleChanged
        If CP.Visible = True Then
            Me.CancelButton = Nothing
            TLP.Dock = DockStyle.Fill
            Cursor.Current = Cursors.WaitCursor
        Else
            TLP.Dock = DockStyle.None
            Me.CancelButton = BTB_Anuluj
            Cursor.Current = Cursors.Default
        End If
        Me.Refresh()
    End Sub

    Private Sub ListaPlikow_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        Cursor.Current = Cursors.WaitCursor

        ' Every dropped path is added without an extension check; DragOver inspects only the first
        ' one.
        Dim files() As String = e.Data.GetData("FileDrop", True)
        For Each File In files
            ListaPlikow.Items.Add(File)
        Next
        ' Turning Sorted off keeps the current order and stops later additions from being sorted
        ' automatically.
        ListaPlikow.Sorted = False

        Lbl_ListaPlikow.Text = My.Resources.ResourceStrings.txtListaPlikow & ":   " & ListaPlikow.Items.Count & " " & "PDF"

        If ListaPlikow.Items.Count > 1 Then
            Button_Polacz.Enabled = True
        Else
            Button_Polacz.Enabled = False
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Button_Otworz1_Click(sender As Object, e As EventArgs) Handles Button_Otworz1.Click
        Dim DialogResult As DialogResult
        Dim AFN As String
        DialogResult = OpenFileDialog1.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            For Each AFN In OpenFileDialog1.FileNames
                ListaPlikow.Items.Add(AFN)
            Next
            ListaPlikow.Sorted = False
        End If

        If ListaPlikow.Items.Count > 1 Then
            Button_Polacz.Enabled = True
        Else
            Button_Polacz.Enabled = False
        End If

        Lbl_ListaPlikow.Text = My.Resources.ResourceStrings.txtListaPlikow & ":   " & ListaPlikow.Items.Count & " " & "PDF"

        Cursor.Current = Cursors.Default
    End Sub

#Region "Listbox ZA, AZ i UP, DOWN"
    ''' <summary>
    ''' Setting Sorted to true sorts the items ascending once; setting it back to false keeps that
    ''' order while new items are appended at the end.
    ''' </summary>
    Private Sub ButtonX_AZ_Click(sender As Object, e As EventArgs) Handles ButtonX_AZ.Click
        If ListaPlikow.Items.Count > 0 Then
            ListaPlikow.Sorted = True
        End If
        ListaPlikow.Sorted = False
    End Sub

    Private Sub ButtonX_ZA_Click(sender As Object, e As EventArgs) Handles ButtonX_ZA.Click
        If ListaPlikow.Items.Count > 0 Then
            ' Descending order: sort ascending, copy into an array, reverse it, and reload the
            ' list with sorting off so the reversed order stays.
            Dim myOb(ListaPlikow.Items.Count - 1) As Object
            ListaPlikow.Sorted = True
            ListaPlikow.Items.CopyTo(myOb, 0)
            Array.Reverse(myOb)
            ListaPlikow.Items.Clear()


            ListaPlikow.Sorted = False
            ListaPlikow.Items.AddRange(myOb)
            ListaPlikow.Sorted = False
        End If
    End Sub

    Private Sub ButtonX_Usun_Click(sender As Object, e As EventArgs) Handles ButtonX_Usun.Click
        Try
            ListaPlikow.Sorted = False

            If ListaPlikow.Items.Count > 0 Then
                ' With nothing selected SelectedIndex is -1, RemoveAt throws and the empty Catch
                ' skips the button update; the label is still refreshed afterwards.
                ListaPlikow.Items.RemoveAt(ListaPlikow.SelectedIndex)

                If ListaPlikow.Items.Count > 1 Then
                    Button_Polacz.Enabled = True
                Else
                    Button_Polacz.Enabled = False
                End If
            End If

            ListaPlikow.Sorted = False

        Catch ex As Exception
        End Try
        Lbl_ListaPlikow.Text = My.Resources.ResourceStrings.txtListaPlikow & ":   " & ListaPlikow.Items.Count & " " & "PDF"
    End Sub

    Private Sub ButtonX_MoveUp_Click(sender As Object, e As EventArgs) Handles ButtonX_MoveUp.Click
        If ListaPlikow.Items.Count > 0 Then
            ListaPlikow.Sorted = False
            Dim mySW As Integer = (ListaPlikow.SelectedIndex - 1)
            If (mySW >= 0) Then
                ' A copy goes one slot above, then the selected entry is removed; at the top item
                ' or with no selection mySW is negative and nothing moves.
                ListaPlikow.Items.Insert(mySW, ListaPlikow.SelectedItem)
                ListaPlikow.Items.RemoveAt(ListaPlikow.SelectedIndex)

                ListaPlikow.SelectedIndex = mySW
            End If
            ListaPlikow.Sorted = False
        End If
    End Sub

    Private Sub ButtonX_MoveDown_Click(sender As Object, e As EventArgs) Handles ButtonX_MoveDown.Click
        Try
            Dim mySW As Integer = (ListaPlikow.SelectedIndex + 1)
            If (mySW <= ListaPlikow.Items.Count - 1) Then
                ' Inserts two slots down because the original still occupies its slot: for A,B,C
                ' with A selected, inserting at 2 gives A,B,A,C, removing index 0 gives B,A,C, and
                ' index 1 is selected. At the last item mySW equals the count and nothing moves.
                ListaPlikow.Items.Insert((mySW + 1), ListaPlikow.SelectedItem)
                ListaPlikow.Items.RemoveAt(ListaPlikow.SelectedIndex)

                ListaPlikow.SelectedIndex = mySW
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            ' The *.pdf pattern can also match longer extensions such as .pdfx, so the result is
            ' filtered again to an exact, case-insensitive .pdf extension.
            Dim files() As String = Array.FindAll(IO.Directory.GetFiles(FolderBrowserDialog1.SelectedPath, "*.pdf"), Function(f) LCase(IO.Path.GetExtension(f)) = ".pdf")
            For Each File In files
                ListaPlikow.Items.Add(File)
            Next
        End If

        Lbl_ListaPlikow.Text = My.Resources.ResourceStrings.txtListaPlikow & ":   " & ListaPlikow.Items.Count & " " & "PDF"

        If ListaPlikow.Items.Count > 1 Then
            Button_Polacz.Enabled = True
        Else
            Button_Polacz.Enabled = False
        End If

        Cursor.Current = Cursors.Default
    End Sub
    Private Sub ListaPlikow_DragOver(sender As Object, e As DragEventArgs) Handles Me.DragOver
        Dim pliki() As String = e.Data.GetData("FileDrop", True)

        If e.Data.GetDataPresent("FileDrop") Then
            Dim OK As Boolean = False
            ' Only the first dropped path decides the effect: Copy allows the drop and None
            ' refuses it.
            If IO.Path.GetExtension(pliki(0)).ToLower = ".pdf" Then
                OK = True
            End If

            If OK = True Then
                e.Effect = DragDropEffects.Copy

            Else
                e.Effect = DragDropEffects.None
            End If
        End If

    End Sub

    Private Sub ChB_Optymalizacja_ValueChanged(sender As Object, e As EventArgs) Handles ChB_Optymalizacja.ValueChanged
        If ChB_Optymalizacja.Value = True Then
            ' The warning appears only while the app-wide flag on Form_Glowna is set; whichever
            ' button is pressed, a checked box on the default DialogForm instance clears the flag
            ' so the warning is not shown again.
            If Form_Glowna.Komunikat_sb_Optymalizacja = True Then
                Dim przycisk As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, My.Resources.ResourceStrings.txtOstrzezenie, "", "", "0", "?"c, True)
                If przycisk = 2 Then
                    If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                        Form_Glowna.Komunikat_sb_Optymalizacja = False
                    End If
                Else
                    If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                        Form_Glowna.Komunikat_sb_Optymalizacja = False
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Dodatkowe_Scalacz_OK_Activated(sender As Object, e As EventArgs) Handles Me.Shown
        ' Makes the form visible once shown and turns off the exporter's decorations while it is
        ' open; the Closing handler turns them back on.
        Me.Opacity = 100
        SettingsExporter.DecorationsEnabled = False
    End Sub

    Private Sub Dodatkowe_Scalacz_OK_FormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SettingsExporter.DecorationsEnabled = True
    End Sub
End Class
End Namespace
