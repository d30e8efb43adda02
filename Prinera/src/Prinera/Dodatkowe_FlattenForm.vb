' Flattens the form fields of PDF files into fixed page content, for one chosen file or for every
' PDF in a chosen folder, saving each result as "<name> - Roz.pdf". Both click handlers follow the
' same steps: open a MergeDocument, set flatten output, fill metadata from the options form
' (falling back to the output file name), optionally linearize, then draw. The CP progress control
' also switches the layout, because its VisibleChanged handler hides the button panel while a
' batch runs. Escape sets przerwanie, which the folder loop checks before each file.
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports System.ComponentModel
Imports System.Resources
Imports System.Threading.Thread
Imports System.IO.Compression
Imports System.IO
Imports ceTe.DynamicPDF.Viewer

Namespace Prinera
Public Class Dodatkowe_FlattenForm
#Region "Zmienne"
    Private ReadOnly ms As IO.MemoryStream
    ''' <summary>
    ''' Set only by Escape in KeyDown and read only by the folder loop; cleared at the start of each
    ''' batch and again when the user declines to stop.
    ''' </summary>
    Private przerwanie As Boolean = False
    Private ReadOnly opcja_czyscpagedane As Integer = 0
    Private ReadOnly olCENTIMETER As Single = 0.0F
    Private ReadOnly olINCH As Single = 0.0F
    Private ReadOnly olMILLIMETER As Single = 0.0F
    Private ReadOnly olPICAS As Single = 100.0F
    Private ReadOnly olPOINT As Single = 0.0F
    Private ReadOnly staleZTPs As Single = 0.0F
    Private ReadOnly staleZTPs_ As Single = 0.0F
    Private ReadOnly staleCCz As Single = 0.0F
    Public kkSpot As Boolean
    Public kkSpotName As String
    Public kkSpotTinta As Byte
    Public ktSpot As Boolean
    Public ktSpotName As String
    Public ktSpotTinta As Byte
    Private ReadOnly stmAppExe As String = ""
    Private ReadOnly stmAppExe2 As String
    ''' <summary>
    ''' Holds the last file picked in the single-file handler.
    ''' </summary>
    Private pdfpath As String
#End Region

    Private Sub Dodatkowe_FlattenForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps the form invisible while the colour scheme is applied; Shown makes it visible
        ' again.
        Opacity = 0
        CP.Visible = False
        CP.Value = 0
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        Refresh()
    End Sub

    Private Sub Button_OtworzPlik_Click(sender As Object, e As EventArgs) Handles Button_OtworzPlik.Click
        Dim fn_output As String
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            pdfpath = OpenFileDialog1.FileName
            ' Built by string concatenation with a backslash, e.g. C:\a\doc.pdf gives C:\a\doc -
            ' Roz.pdf next to the source, overwriting any earlier result of that name.
            fn_output = Path.GetDirectoryName(pdfpath) & "\" & Path.GetFileNameWithoutExtension(pdfpath) & " - Roz.pdf"

            Try
            Dim doc As New ceTe.DynamicPDF.Merger.MergeDocument(pdfpath)
            ' Flatten output writes the field values into the page content, so the saved file no
            ' longer has fillable fields.
            doc.Form.Output = ceTe.DynamicPDF.Forms.FormOutput.Flatten
            doc.Producer = SettingsExport.SettingsExporter.ProducerName
            doc.Creator = SettingsExport.SettingsExporter.CreatorName
            ' Each of the four metadata fields uses the options text when it is non-empty,
            ' otherwise the output file name, e.g. "doc - Roz.pdf".
            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                doc.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                doc.Author = Path.GetFileName(fn_output)
            End If
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                doc.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                doc.Title = Path.GetFileName(fn_output)
            End If
            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                doc.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                doc.Subject = Path.GetFileName(fn_output)
            End If
            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                doc.Keywords = Path.GetFileName(fn_output)
            End If
            If Form_Opcje.SB_Linearyzacja.Value Then doc.PdfFormat = ceTe.DynamicPDF.PdfFormat.Linearized
            doc.Draw(fn_output)
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                SettingsExport.SettingsExporter.ShowMessageDialog(ex.Message, My.Resources.ResourceStrings.txtKomunikat, "", "", "0", "?"c, False)
                Exit Sub
            End Try

            Try
                ' Both launches share one Try, so if opening the folder throws, the file is not
                ' opened either; errors are ignored.
                Process.Start(Path.GetDirectoryName(fn_output))
                Process.Start(fn_output)
            Catch ex As Exception
            End Try
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub CP_VisibleChanged(sender As Object, e As EventArgs) Handles CP.VisibleChanged
        If CP.Visible Then
            ' Removing CancelButton during a batch stops Escape from acting as a cancel-button
            ' press, so Escape only raises the stop request through KeyDown.
            CancelButton = Nothing
            TableLayoutPanel12.Visible = False
            TLP.Dock = DockStyle.Fill
            Cursor.Current = Cursors.WaitCursor

        Else
            CancelButton = BTB_Anuluj
            TLP.Dock = DockStyle.None
            TableLayoutPanel12.Visible = True
            Cursor.Current = Cursors.Default

        End If
        Refresh()
    End Sub
    Private Sub Dodatkowe_FlattenForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only raises the flag; the folder loop asks for confirmation before stopping.
        If e.KeyCode = Keys.Escape Then
            przerwanie = True
        End If
    End Sub

    Private Sub Button_Otworz1_Click(sender As Object, e As EventArgs) Handles Button_Otworz1.Click
        Dim Path_tempfolder As String = ""
        Dim fn_output As String
        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            ' The extension check keeps only exact ".pdf" names in any letter case, since the
            ' "*.pdf" pattern alone can also match longer extensions that begin with .pdf.
            Dim tablica As String() = Array.FindAll(IO.Directory.GetFiles(FolderBrowserDialog1.SelectedPath, "*.pdf"), Function(f) LCase(IO.Path.GetExtension(f)) = ".pdf")
            przerwanie = False
            CP.Visible = True
            ' Progress starts at 1 and moves up only after a file is saved, so failed files do not
            ' advance it.
            CP.Value = 1
            CP.Maximum = tablica.Length
            ' Results go to a Roz subfolder; if it cannot be created, the check below falls back
            ' to the chosen folder itself, e.g. D:\scans\Roz or else D:\scans.
            If IO.Directory.Exists(FolderBrowserDialog1.SelectedPath & "\Roz") = False Then
                Try
                    System.IO.Directory.CreateDirectory(FolderBrowserDialog1.SelectedPath & "\Roz")
                Catch ex As Exception
                End Try
            End If

            If IO.Directory.Exists(FolderBrowserDialog1.SelectedPath & "\Roz") = False Then
                Path_tempfolder = FolderBrowserDialog1.SelectedPath
            Else
                Path_tempfolder = FolderBrowserDialog1.SelectedPath & "\Roz"
            End If

            For Each stmAppPDF18 As String In tablica

                ' DoEvents lets KeyDown run and the progress bar repaint between files, as the
                ' whole loop runs on the UI thread.
                Application.DoEvents()

                If przerwanie Then
                    ' Confirming returns at once: files already written stay, and the folder is
                    ' not opened.
                    If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                        CP.Value = 0
                        CP.Visible = False
                        Exit Sub
                    Else
                        przerwanie = False
                    End If
                End If
                Try
                    Cursor.Current = Cursors.WaitCursor
                    ' E.g. D:\scans\a.pdf becomes D:\scans\Roz\a - Roz.pdf.
                    fn_output = Path_tempfolder & "\" & Path.GetFileNameWithoutExtension(stmAppPDF18) & " - Roz.pdf"
                    Dim doc As New ceTe.DynamicPDF.Merger.MergeDocument(stmAppPDF18)
                    doc.Form.Output = ceTe.DynamicPDF.Forms.FormOutput.Flatten
                    doc.Producer = SettingsExport.SettingsExporter.ProducerName
                    doc.Creator = SettingsExport.SettingsExporter.CreatorName
                    If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                        doc.Author = Form_Opcje.TextBoxX_Autor.Text
                    Else
                        doc.Author = Path.GetFileName(fn_output)
                    End If
                    If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                        doc.Title = Form_Opcje.TextBoxX_Tytul.Text
                    Else
                        doc.Title = Path.GetFileName(fn_output)
                    End If
                    If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                        doc.Subject = Form_Opcje.TextBoxX_Temat.Text
                    Else
                        doc.Subject = Path.GetFileName(fn_output)
                    End If
                    If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                        doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                    Else
                        doc.Keywords = Path.GetFileName(fn_output)
                    End If
                    If Form_Opcje.SB_Linearyzacja.Value Then doc.PdfFormat = ceTe.DynamicPDF.PdfFormat.Linearized
                    ' Draw writes the flattened copy to disk; only after it returns is progress
                    ' advanced.
                    doc.Draw(fn_output)
                    CP.Value = CP.Value + 1
                    Refresh()
                Catch ex As Exception
                End Try
            Next
            Try
                ' Opens the chosen source folder, not the Roz subfolder, once the loop ends.
                Process.Start(FolderBrowserDialog1.SelectedPath)
            Catch ex As Exception
            End Try
            CP.Value = 0
            CP.Visible = False
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub Dodatkowe_FlattenForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Makes the form visible after the hidden Load has finished.
        Opacity = 100
    End Sub
End Class
End Namespace
