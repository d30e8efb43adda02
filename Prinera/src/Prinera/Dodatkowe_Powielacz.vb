' Runs a form that writes a copy of a PDF in which chosen pages are repeated a set number of times
' and every other page appears once. The open button converts the picked source to a PDF and
' records its path; the start button builds the output name, checks the typed page range, fills
' the Strony flags and calls Powiel, which does the copying. A shared Anuluj_Operacje flag, set by
' Escape and read inside the copy loop, lets the user stop midway. DecorationsEnabled on
' SettingsExporter is off while the form is shown and is turned back on when it closes.
Imports ceTe.DynamicPDF.Merger
Imports System.Windows
Imports SettingsExport
Imports App.Geometry
Namespace Prinera
Public Class Dodatkowe_Powielacz
    Private N As Integer = 0
    ''' <summary>
    ''' Set by the Escape key and polled by Powiel between pages; each run of Powiel clears it
    ''' first.
    ''' </summary>
    Private Anuluj_Operacje As Boolean = False
    Private Plik_PDF As String = ""
    Private Plik_PDF_Output As String
    Private ReadOnly IloscDodatkowychPowiel As Integer
    Private Szerokosc As Single
    Private Wysokosc As Single
    Private PDF_OK As Boolean = False
    ''' <summary>
    ''' Per-page selection flags indexed from 1 to the page count; slot 0 is never read.
    ''' </summary>
    Private Strony() As Boolean
    Sub New()
        InitializeComponent()

        Strony = New Boolean(1) {}
    End Sub
    Private Sub Me_KeyDown(ByVal d As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Anuluj_Operacje = True
    End Sub
    Private Sub Dodatkowe_Powielacz_Load(ByVal d As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays invisible until Shown raises its opacity.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False
        Anuluj_Operacje = False
        SB_ZakresStron.Value = False
        Me.GroupPanel3.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & ":"
        Plik_PDF = ""
        TextBox_Zakres.Text = ""

        Button_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
    End Sub
    Private Sub Button_Start_Click(ByVal d As System.Object, ByVal e As System.EventArgs) Handles Button_Start.Click
        If Plik_PDF = "" Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWybierz_plik_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "!"c, False)
            Exit Sub
        Else
            SettingsExporter.OutputFileSuffix = "_powielone"
            ' The output goes next to the source with the suffix before the extension, so
            ' report.pdf becomes report_powielone.pdf in the same folder.
            Plik_PDF_Output = IO.Path.GetDirectoryName(Plik_PDF) & "\" & IO.Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsExporter.OutputFileSuffix & IO.Path.GetExtension(Plik_PDF)
            ' Keeps retrying the output file until it can be prepared, and abandons the run once
            ' ImpositionState reports it locked.
            Do Until ImpositionState.TryPrepareOutputFile(Plik_PDF_Output)
                If ImpositionState.IsOutputFileLocked Then Exit Sub
            Loop
            If ImpositionState.IsOutputFileLocked = False Then
                If SB_ZakresStron.Value = True Then
                    If TextBox_Zakres.Text.Length = 0 Then
                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPodaj_numery_stron_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                        Exit Sub
                    Else
                        Dim i As Integer
                        ' Mid is 1-based, so i walks every character; anything other than digits,
                        ' comma, space or hyphen stops the run and shows the offending character.
                        For i = 1 To TextBox_Zakres.Text.Length
                            If Mid(TextBox_Zakres.Text, i, 1) = "0" Or Mid(TextBox_Zakres.Text, i, 1) = "1" Or Mid(TextBox_Zakres.Text, i, 1) = "2" Or Mid(TextBox_Zakres.Text, i, 1) = "3" Or Mid(TextBox_Zakres.Text, i, 1) = "4" Or Mid(TextBox_Zakres.Text, i, 1) = "5" Or Mid(TextBox_Zakres.Text, i, 1) = "6" Or Mid(TextBox_Zakres.Text, i, 1) = "7" Or Mid(TextBox_Zakres.Text, i, 1) = "8" Or Mid(TextBox_Zakres.Text, i, 1) = "9" Or Mid(TextBox_Zakres.Text, i, 1) = "," Or Mid(TextBox_Zakres.Text, i, 1) = " " Or Mid(TextBox_Zakres.Text, i, 1) = "-" Then
                            Else
                                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNiedozwolony_znak_w_definicji_zakresu & ": " & Mid(TextBox_Zakres.Text, i, 1), My.Resources.ResourceStrings.txtKomunikat, "", "", "", "!"c, False)
                                Exit Sub
                            End If
                        Next i
                    End If
                End If
                ' N must be read before Strony is resized, because the array needs indices 1..N to
                ' match the 1-based page numbers used by GetPage.
                N = CInt(ImpositionState.SourcePageCountText)
                ReDim Strony(0) : ReDim Strony(N)
                ' With no range chosen, every page is marked and so gets repeated.
                If SB_ZakresStron.Value = False Then
                    Dim i As Integer
                    For i = 1 To N
                        Strony(i) = True
                    Next i
                    Powiel()
                Else
                    ' ParsePageRange fills Strony from the typed text; when it returns False,
                    ' nothing is written.
                    If SettingsExporter.ParsePageRange(TextBox_Zakres.Text, Strony, CInt(ImpositionState.SourcePageCountText)) Then
                        Powiel()
                    End If
                End If
                Me.Refresh()
            End If
        End If
    End Sub
    Public Sub Powiel()
        Anuluj_Operacje = False
        Dim PDF_KopiixyzOut As New MergeDocument()
        Dim PDF_KopiixyzIn As New PdfDocument(Plik_PDF)

        Dim PDF_Strona_In As PdfPage = Nothing

        ' CP's Value starts at 1 with Maximum N and goes up by one for each page handled.
        CP.Visible = True : CP.Value = 1 : CP.Maximum = N : Me.Refresh()
        Dim i As Integer
        For i = 1 To N
            ' DoEvents lets the KeyDown handler run during the loop, so an Escape press can reach
            ' Anuluj_Operacje before the next page.
            Application.DoEvents()
            If Anuluj_Operacje = True Then
                ' Only an OK result stops the run, leaving no output file; any other answer clears
                ' the flag and goes on with the same page.
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                    CP.Value = 0
                    CP.Visible = False
                    Exit Sub
                Else
                    Anuluj_Operacje = False
                End If
            End If

            PDF_Strona_In = PDF_KopiixyzIn.GetPage(i)

            Dim impPage As New ImportedPage(PDF_Strona_In, 0.0F)

            ' A marked page is added as many times as the counter says; with 3 pages, page 2
            ' marked and a count of 3, the output order is 1, 2, 2, 2, 3, five pages in all.
            If Strony(i) Then
                Dim o As Integer = 1
                For o = 1 To Convert.ToInt32(Me.nud_LicznikPowielen.Value)
                    If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(impPage)
                    PDF_KopiixyzOut.Pages.Add(impPage)
                Next o
            End If
            ' Unmarked pages are still copied once, so the output keeps every source page in its
            ' original order.
            If Not Strony(i) Then
                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(impPage)
                PDF_KopiixyzOut.Pages.Add(impPage)
            End If
            CP.Value = CP.Value + 1
        Next i
        ' The optimization switch is handed to SaveDocument as it stands when saving happens, not
        ' when it was toggled.
        SettingsExporter.SaveDocument(PDF_KopiixyzOut, Plik_PDF_Output, ChB_Optymalizacja.Value)
        ' Opening the file and its folder may fail without harm; the catch only resets CP, and the
        ' same reset follows anyway.
        Try
            Process.Start(Plik_PDF_Output)
            Process.Start(IO.Path.GetDirectoryName(Plik_PDF_Output))
        Catch ex As Exception
            CP.Visible = False
            CP.Value = 0
        End Try
        CP.Value = 0
        CP.Visible = False
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub Button_Otworz_Click(ByVal d As System.Object, ByVal e As System.EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Plik_PDF = ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)

            ' ConvertSourceToPdf signals failure with an empty path, which leaves Plik_PDF empty
            ' so Start refuses to run.
            If If(Plik_PDF <> "", True, False) Then
                Button_Otworz.Text = SettingsExporter.Abbreviate(Plik_PDF, 48)
                Szerokosc = SettingsExporter.CurrentPage.CropBox.Width
                Wysokosc = SettingsExporter.CurrentPage.CropBox.Height
                PDF_OK = True
                Me.GroupPanel3.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & ":" _
                    & vbNewLine _
                    & vbNewLine _
                    & ImpositionState.SourcePageCountText & ":" _
                    & vbNewLine _
                    & vbNewLine _
                    & My.Resources.ResourceStrings.txtStron.ToLower & "."
            Else
                PDF_OK = False
            End If
        End If
        Me.Refresh()
    End Sub
    Private Sub SB_ZakresStron_ValueChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles SB_ZakresStron.ValueChanged
        TextBox_Zakres.Visible = SB_ZakresStron.Value
        LabelX1.Visible = SB_ZakresStron.Value
        TextBox_Zakres.Focus()
    End Sub
    Private Sub ChB_Optymalizacja_ValueChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles ChB_Optymalizacja.ValueChanged
        If ChB_Optymalizacja.Value Then
            ' The warning appears only while the main form's flag is set; ticking the dialog's "do
            ' not show" box clears that flag with either answer, so it is not shown again.
            If My.Forms.Form_Glowna.Komunikat_sb_Optymalizacja Then
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, My.Resources.ResourceStrings.txtOstrzezenie, "", "", "", "?"c, True) = DialogResult.Cancel Then
                    If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked Then
                        My.Forms.Form_Glowna.Komunikat_sb_Optymalizacja = False
                        Exit Sub
                    End If
                Else
                    If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked Then
                        My.Forms.Form_Glowna.Komunikat_sb_Optymalizacja = False
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub CP_VisibleChanged(ByVal d As System.Object, ByVal e As System.EventArgs) Handles CP.VisibleChanged
        If CP.Visible Then
            ' While CP is shown, Escape is not routed to BTB_Anuluj, so the key only sets the stop
            ' flag instead of closing the form mid-copy.
            Me.CancelButton = Nothing
            TLP.Dock = DockStyle.Fill
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Else
            TLP.Dock = DockStyle.None
            Me.CancelButton = BTB_Anuluj
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

        Me.Refresh()
    End Sub
    Private Sub Dodatkowe_Powielacz_Shown(ByVal d As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Opacity = 100
        ' Decorations stay off only while this form is open; the Closing handler turns them back
        ' on.
        SettingsExporter.DecorationsEnabled = False
    End Sub
    Private Sub Dodatkowe_Powielacz_Closing(ByVal d As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        SettingsExporter.DecorationsEnabled = True
    End Sub

End Class
End Namespace
