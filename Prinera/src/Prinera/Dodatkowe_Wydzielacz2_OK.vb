' Splits a chosen PDF into several files of a fixed page count. Opening a file converts it to a
' PDF path and reads its page count from ImpositionState. The file count is then recomputed from
' that count and the pages-per-file spinner. The split button loops once per output file and calls
' Wydziel, which copies one page range into a new PDF saved beside the source. Escape only sets a
' flag, which the loop checks between files, and showing or hiding the progress indicator switches
' the layout, cursor and cancel button.
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Public Class Dodatkowe_Wydzielacz2_OK
    Dim Nrstr As String
    ''' <summary>
    ''' Set by Escape and polled by the split loop between files, so a running split can be stopped
    ''' only at a file boundary.
    ''' </summary>
    Dim anulowano As Boolean = False
    Dim plik As String
    Dim wymx As Single
    Dim wymy As Single
    ''' <summary>
    ''' Number of full output files, and 1 or 0 for a trailing partial file; both are recomputed by
    ''' Oblicz_liczbe_plikow.
    ''' </summary>
    Dim ilosc_plikow As Integer
    Dim reszt As Integer

    Private Sub Dodatkowe_Wydzielacz2_OK_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'ESC
        If e.KeyCode = Keys.Escape Then
            ' Only raises the flag; the split loop asks for confirmation before stopping.
            anulowano = True
        End If
    End Sub
    Private Sub Dodatkowe_Wydzielacz2_OK_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The form stays invisible until Shown, after the color scheme and texts below have been
        ' set.
        Me.Opacity = 0
        Call SettingsExporter.ApplyColorScheme(Me)
        MainLayout.Dock = DockStyle.None
        ProgressIndicator.Visible = False
        ProgressIndicator.IsRunning = False
        anulowano = False
        Button_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
        Nrstr = ": " & Strings.Left(My.Resources.ResourceStrings.txtStrona, 1).ToUpper
        GroupPanel3.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & " ... "
        plik = ""
        Button_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
        GP_LiczbaPlikow.Text = My.Resources.ResourceStrings.txtLiczba_wynikowych_plikow & " - "
    End Sub
    Private Sub ButtonX_Wydziel_Click(sender As Object, e As EventArgs) Handles ButtonX_Wydziel.Click
        ' An empty path means no file was opened, or conversion returned nothing.
        If plik = "" Then
            Call SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWybierz_plik_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
        Else
            anulowano = False
            ProgressIndicator.Visible = True
            ' The progress starts at 1 and has one step per output file, so it reaches the maximum
            ' as the last file is saved.
            ProgressIndicator.Value = 1
            ProgressIndicator.Maximum = ilosc_plikow + reszt
            For i = 0 To (ilosc_plikow + reszt) - 1
                ' Pumps messages so Escape presses and repaints are handled during the otherwise
                ' blocking loop.
                Application.DoEvents()
                If anulowano = True Then
                    ' Confirming stops before the next file, and files already written stay on
                    ' disk; declining clears the flag and continues.
                    If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                        ProgressIndicator.Value = 0
                        ProgressIndicator.Visible = False
                        Exit Sub
                    Else
                        anulowano = False
                    End If
                End If
                If reszt > 0 Then
                    ' Only the last iteration takes the leftover pages. With 25 pages and 10 per
                    ' file, i = 2 starts at page 21 and takes 25 - 20 = 5 pages.
                    If i = (ilosc_plikow + reszt) - 1 Then
                        Call Wydziel(i + 1, (i * II_StronWPliku.Value) + 1, CInt(ImpositionState.SourcePageCountText - (II_StronWPliku.Value * ilosc_plikow)))
                    Else
                        Call Wydziel(i + 1, (i * II_StronWPliku.Value) + 1, CInt(II_StronWPliku.Value))
                    End If
                Else
                    Call Wydziel(i + 1, (i * II_StronWPliku.Value) + 1, CInt(II_StronWPliku.Value))
                End If
                ProgressIndicator.Value = ProgressIndicator.Value + 1
            Next
            Try
                ' Opens the output folder in the shell; if that fails, the split itself has
                ' already finished.
                Process.Start(System.IO.Path.GetDirectoryName(plik))
            Catch ex2 As Exception
                ProgressIndicator.Visible = False
                ProgressIndicator.Value = 0
            End Try
            ProgressIndicator.Value = 0
            ProgressIndicator.Visible = False
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Writes one output file holding ilosc_str pages starting at page ods. The name holds the file
    ''' number zero-padded to the width of the total file count, then the first and last page
    ''' zero-padded to the width of the page count.
    ''' </summary>
    Public Sub Wydziel(nrpliku As Integer, ods As Integer, ilosc_str As Integer)
        Dim objMerger As New ceTe.DynamicPDF.Merger.MergeDocument
        Dim str_nrpl As String = ""
        Dim str_ods As String = ""
        Dim str_ilos As String = ""
        Dim ostr_nazwa_strony As String

        'Numer pliku
        If (Len(CStr(Val(nrpliku))) < Len(CStr(Val(ilosc_plikow + reszt)))) Then
            Dim m As Integer = 0
            Dim v_O_nazwa As String = ""
            For m = 1 To Len(CStr(Val(ilosc_plikow + reszt))) - Len(CStr(Val(nrpliku)))
                v_O_nazwa &= "0"
            Next
            str_nrpl = v_O_nazwa & nrpliku
        Else
            str_nrpl = nrpliku
        End If
        'Strona od
        If (Len(CStr(Val(ods))) < Len(CStr(Val(ImpositionState.SourcePageCountText)))) Then
            Dim m As Integer = 0
            Dim v_O_nazwa As String = ""
            For m = 1 To Len(CStr(Val(ImpositionState.SourcePageCountText))) - Len(CStr(Val(ods)))
                v_O_nazwa &= "0"
            Next
            str_ods = v_O_nazwa & ods
        Else
            str_ods = ods
        End If
        'Strona do
        If (Len(CStr(Val(ods + ilosc_str - 1))) < Len(CStr(Val(ImpositionState.SourcePageCountText)))) Then
            Dim m As Integer = 0
            Dim v_O_nazwa As String = ""
            For m = 1 To Len(CStr(Val(ImpositionState.SourcePageCountText))) - Len(CStr(Val(ods + ilosc_str - 1)))
                v_O_nazwa &= "0"
            Next
            str_ilos = v_O_nazwa & ods + ilosc_str - 1
        Else
            str_ilos = ods + ilosc_str - 1
        End If
        'Scalone
        ostr_nazwa_strony = str_nrpl & " (Str." & str_ods & "--" & str_ilos & ")"
        ' Copies pages ods to ods + ilosc_str - 1 of the source PDF into the new document.
        objMerger.Append(plik, ods, ilosc_str, ceTe.DynamicPDF.Merger.MergeOptions.None)
        ' The output is saved in the source folder as the source base name, a space, the label and
        ' ".pdf". Saving is optimized when the checkbox is on.
        Call SettingsExporter.SaveDocument(objMerger, IO.Path.GetDirectoryName(plik) & "\" & System.IO.Path.GetFileNameWithoutExtension(plik) & " " & ostr_nazwa_strony & ".pdf", Me.ChB_Optymalizacja.Value)
        objMerger = Nothing
    End Sub
    Private Sub Button_Otworz_Click(sender As Object, e As EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The path in plik is the converted PDF, and both the split and the output folder are
            ' based on it.
            plik = ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            If plik <> "" Then
                Button_Otworz.Text = SettingsExporter.Abbreviate(plik, 48)
                ' The crop box size is read from SettingsExporter's current page right after
                ' conversion.
                wymx = SettingsExporter.CurrentPage.CropBox.Width
                wymy = SettingsExporter.CurrentPage.CropBox.Height
                ImpositionState.IsDoubleSidedOutput = True
                GroupPanel3.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & " (" & ImpositionState.SourcePageCountText & ")"
                Oblicz_liczbe_plikow()
            Else
                ImpositionState.IsDoubleSidedOutput = False
            End If
        End If
        Me.Refresh()
    End Sub

    Private Sub Dodatkowe_Wydzielacz2_OK_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Opacity = 100
        ' Turned back on in Closing.
        SettingsExporter.DecorationsEnabled = False
        Me.Button_Otworz.Focus()
    End Sub

    Sub Oblicz_liczbe_plikow()
        ' Integer division gives the full files. With 25 pages and 10 per file this is 2, and the
        ' Mod below gives 5, so reszt = 1 and three files are shown as "3 (Str.5)".
        ilosc_plikow = CInt(CLng(ImpositionState.SourcePageCountText) \ CLng(II_StronWPliku.Value))
        If ImpositionState.SourcePageCountText Mod CDbl(II_StronWPliku.Value) <> 0 Then
            reszt = 1
        Else
            reszt = 0
        End If
        If reszt = 0 Then
            GP_LiczbaPlikow.Text = My.Resources.ResourceStrings.txtLiczba_wynikowych_plikow & " " & CStr(ilosc_plikow + reszt)
        End If
        If reszt > 0 Then
            GP_LiczbaPlikow.Text = My.Resources.ResourceStrings.txtLiczba_wynikowych_plikow & " " & CStr(ilosc_plikow + reszt) & " (Str." & CStr(ImpositionState.SourcePageCountText - (II_StronWPliku.Value * ilosc_plikow)) & ")"
        End If
    End Sub

    Private Sub ChB_Optymalizacja_ValueChanged(sender As Object, e As EventArgs) Handles ChB_Optymalizacja.ValueChanged
        If Me.ChB_Optymalizacja.Value = True Then
            ' The warning appears only while the global flag is set. Ticking "don't show" clears
            ' the flag whichever button closes the dialog, and the checkbox stays on either way.
            If Form_Glowna.Komunikat_sb_Optymalizacja = True Then
                If (SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, My.Resources.ResourceStrings.txtOstrzezenie, "", "", "", "?"c, True)) = DialogResult.Cancel Then
                    If DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                        Form_Glowna.Komunikat_sb_Optymalizacja = False
                        Exit Sub
                    End If
                Else
                    If DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                        Form_Glowna.Komunikat_sb_Optymalizacja = False
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the file count and label in step with the spinner, and the split loop reads the same
    ''' values.
    ''' </summary>
    Private Sub II_StronWPliku_ValueChanged(sender As Object, e As EventArgs) Handles II_StronWPliku.ValueChanged
        Oblicz_liczbe_plikow()
    End Sub

    Private Sub CP_VisibleChanged(sender As Object, e As EventArgs) Handles ProgressIndicator.VisibleChanged
        If Me.ProgressIndicator.Visible = True Then
            ' While running, no cancel button is set, so Escape reaches the KeyDown flag instead.
            ' It is restored when the indicator is hidden.
            Me.CancelButton = Nothing
            Me.MainLayout.Dock = DockStyle.Fill
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Else
            Me.MainLayout.Dock = DockStyle.None
            Me.CancelButton = BTB_Anuluj
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If
        Me.Refresh()
    End Sub

    Private Sub Dodatkowe_Wydzielacz2_OK_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Restores the decorations that were disabled when the form was shown.
        SettingsExporter.DecorationsEnabled = True
    End Sub
End Class
End Namespace
