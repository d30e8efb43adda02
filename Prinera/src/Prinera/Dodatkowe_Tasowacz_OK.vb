' Reorders the pages of a chosen file, once converted to PDF, into a new PDF with the same name
' plus "_tasowanie". It either reverses single pages or reverses pairs of pages while keeping the
' order inside each pair. Button_Otworz converts the chosen file and stores its path in
' PlikZrodlowy_Tasowacz, and Button_Tasuj checks the page count, prepares the output path and then
' calls Tasuj. Tasuj builds a MergeDocument, saves it, and opens the result and its folder. Escape
' sets PRZERWANO, which the page loops check on each pass.
Option Explicit On
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports ceTe.DynamicPDF.Merger
Imports DevComponents.DotNetBar
Imports System.ComponentModel

Namespace Prinera
Public Class Dodatkowe_Tasowacz_OK
    ''' <summary>
    ''' Set by the Escape handler and read by the loops in Tasuj; reset at load and at the start of
    ''' each run so an earlier key press cannot abort a new run.
    ''' </summary>
    Dim PRZERWANO As Boolean = False
    Private ReadOnly Obiekt_Page As ceTe.DynamicPDF.Page
    Private ReadOnly Obiekt_Ipa As ImportedPageArea
    Private ReadOnly IPA_Top As Single
    Private ReadOnly IPA_Left As Single
    Dim PlikZrodlowy_Tasowacz As String
    Dim PlikDocelowy As String
    Private ReadOnly Zwiekszenie(1) As Boolean
    Private Sub Dodatkowe_Tasowacz_OK_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then PRZERWANO = True
    End Sub
    Private Sub Dodatkowe_Tasowacz_OK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Opacity = 0
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False
        PRZERWANO = False
        GroupPanel1.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & " "
        PlikZrodlowy_Tasowacz = ""
        Button_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
        Refresh()
    End Sub
    ''' <summary>
    ''' Returns the text after the last comma, or the whole string when there is no comma; "a,b,c"
    ''' gives "c".
    ''' </summary>
    Function Prawy_przecinek(txt As String) As String
        Dim ex() As String
        ex = txt.Split(","c)
        Return ex(ex.GetUpperBound(0))
    End Function
    Private Sub Button_Tasuj_Click(sender As Object, e As EventArgs) Handles Button_Tasuj.Click
        ' Each guard shows its message and stops before any output path is prepared.
        If PlikZrodlowy_Tasowacz = "" Then SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWybierz_plik_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtOK, "", "", "?"c, False) : Exit Sub
        ' A one-page source has nothing to reorder.
        If PlikZrodlowy_Tasowacz <> "" And App.Geometry.ImpositionState.SourcePageCountText = 1 Then SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtTasowacz_blad1, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtOK, "", "", "i"c, False) : Exit Sub
        ' Pair mode steps down by two and reads page i - 1 on each step, so it needs an even
        ' count; with 5 pages the last step would ask for page 0.
        If PlikZrodlowy_Tasowacz <> "" And SB_TasowanieKartek.Value = True And App.Geometry.ImpositionState.SourcePageCountText Mod 2 <> 0 Then SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtTasowacz_blad2, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtOK, "", "", "i"c, False) : Exit Sub

        SettingsExport.SettingsExporter.OutputFileSuffix = "_tasowanie"
        ' Built from the same pieces as the path passed to TryPrepareOutputFile, so the file that
        ' is saved is the one that was prepared.
        PlikDocelowy = Path.GetDirectoryName(PlikZrodlowy_Tasowacz) & "\" & Path.GetFileNameWithoutExtension(PlikZrodlowy_Tasowacz) & SettingsExport.SettingsExporter.OutputFileSuffix & ".pdf"
        ' Keeps retrying until the output file is ready, and leaves without processing once
        ' ImpositionState reports the file as locked.
        Do Until App.Geometry.ImpositionState.TryPrepareOutputFile(Path.GetDirectoryName(PlikZrodlowy_Tasowacz) & "\" & Path.GetFileNameWithoutExtension(PlikZrodlowy_Tasowacz) & SettingsExport.SettingsExporter.OutputFileSuffix & ".pdf")
            If App.Geometry.ImpositionState.IsOutputFileLocked Then Exit Sub
        Loop

        If App.Geometry.ImpositionState.IsOutputFileLocked = False Then Tasuj()
    End Sub
    Sub Tasuj()
        ' CP.Maximum follows the source page count, and showing CP sets the busy layout through
        ' its VisibleChanged handler.
        PRZERWANO = False
        CP.Visible = True
        CP.Value = 1
        CP.Maximum = App.Geometry.ImpositionState.SourcePageCountText
        Refresh()
        Dim mergeDocument As New MergeDocument()
        Dim pdfDocument As New PdfDocument(PlikZrodlowy_Tasowacz)

        ' Single-page mode adds pages from last to first; 4 pages come out as 4, 3, 2, 1.
        If SB_TasowanieKartek.Value = False Then
            For i As Int32 = App.Geometry.ImpositionState.SourcePageCountText To 1 Step -1
                ' Handles pending messages so an Escape press can set PRZERWANO while this loop
                ' runs.
                Application.DoEvents()
                If PRZERWANO Then
                    ' If the user confirms, the progress is hidden and the method returns before
                    ' anything is saved; otherwise the flag is cleared and the loop goes on.
                    If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then CP.Value = 0 : CP.Visible = False : Exit Sub
                    PRZERWANO = False
                End If
                Dim importedPage As New ImportedPage(pdfDocument.GetPage(i))
                ' The secondary area is added to a page only while merging is enabled in the
                ' exporter.
                If SettingsExport.SettingsExporter.IsMergeEnabled Then SettingsExport.SettingsExporter.DecorateWithSecondaryArea(importedPage)
                mergeDocument.Pages.Add(importedPage)
                CP.Value = CP.Value + 1
            Next i
        End If

        ' Pair mode reverses the order of the pairs but keeps each pair's order; 6 pages give i =
        ' 6, 4, 2 and the output 5, 6, 3, 4, 1, 2.
        If SB_TasowanieKartek.Value Then
            For i As Int32 = App.Geometry.ImpositionState.SourcePageCountText To 1 Step -2
                Application.DoEvents()
                If PRZERWANO Then
                    If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then CP.Value = 0 : CP.Visible = False : Exit Sub
                    PRZERWANO = False
                End If
                Dim importedPage1 As New ImportedPage(pdfDocument.GetPage(i - 1))
                If SettingsExport.SettingsExporter.IsMergeEnabled Then SettingsExport.SettingsExporter.DecorateWithSecondaryArea(importedPage1)
                mergeDocument.Pages.Add(importedPage1)
                Dim importedPage2 As New ImportedPage(pdfDocument.GetPage(i))
                If SettingsExport.SettingsExporter.IsMergeEnabled Then SettingsExport.SettingsExporter.DecorateWithSecondaryArea(importedPage2)
                mergeDocument.Pages.Add(importedPage2)
                CP.Value = CP.Value + 2
            Next i
        End If

        ' The optimisation switch on the form is passed to the save.
        SettingsExport.SettingsExporter.SaveDocument(mergeDocument, PlikDocelowy, ChB_Optymalizacja.Value)

        ' Opens the saved PDF and then its folder; if either call fails, the progress is hidden
        ' and no error is shown.
        Try
            Process.Start(PlikDocelowy)
            Process.Start(Path.GetDirectoryName(PlikDocelowy))
        Catch ex As Exception
            CP.Visible = False
            CP.Value = 0
        End Try

        CP.Value = 0
        CP.Visible = False
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub Button_Otworz_Click(sender As Object, e As EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' An empty result means conversion failed, and IsDoubleSidedOutput is then set to
            ' False; the page count in the caption is read from ImpositionState after conversion.
            PlikZrodlowy_Tasowacz = App.Geometry.ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            If PlikZrodlowy_Tasowacz <> "" Then
                ' A long path is shortened to 48 characters for the button caption.
                Button_Otworz.Text = SettingsExport.SettingsExporter.Abbreviate(PlikZrodlowy_Tasowacz, 48)
                App.Geometry.ImpositionState.IsDoubleSidedOutput = True
                GroupPanel1.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & " '" & App.Geometry.ImpositionState.SourcePageCountText & "' " & My.Resources.ResourceStrings.txtStron.ToLower & "."
            Else
                App.Geometry.ImpositionState.IsDoubleSidedOutput = False
            End If

        End If
    End Sub
    ''' <summary>
    ''' While the progress is visible, the form has no cancel button, so Escape is not tied to
    ''' BTB_Anuluj during a run; hiding the progress restores it and the normal cursor.
    ''' </summary>
    Private Sub CircularProgress1_VisibleChanged(sender As Object, e As EventArgs) Handles CP.VisibleChanged
        If CP.Visible = True Then
            Me.CancelButton = Nothing
            TLP.Dock = DockStyle.Fill
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Else
            TLP.Dock = DockStyle.None
            Me.CancelButton = Me.BTB_Anuluj
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
        Refresh()
    End Sub
    Private Sub Dodatkowe_Tasowacz_OK_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The form stays invisible from Load until it is first shown, after the colour scheme has
        ' been applied.
        Me.Opacity = 100
        ' Exporter decorations stay off while this form is open and are turned back on in the
        ' Closing handler.
        SettingsExport.SettingsExporter.DecorationsEnabled = False
        Button_Otworz.Focus()
    End Sub
    Private Sub ChB_Optymalizacja_ValueChanged(sender As Object, e As EventArgs) Handles ChB_Optymalizacja.ValueChanged
        ' The warning appears only when optimisation is turned on and Form_Glowna still allows the
        ' message; whatever the dialog returns, ticking its "don't show" box turns the message off
        ' for later.
        If ChB_Optymalizacja.Value Then
            If Form_Glowna.Komunikat_sb_Optymalizacja Then
                If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, My.Resources.ResourceStrings.txtOstrzezenie, "", "", My.Resources.ResourceStrings.txtOK, "?"c, True) = DialogResult.Cancel Then
                    If DialogForm.ChB_NiePokazujKomunikatu.Checked Then Form_Glowna.Komunikat_sb_Optymalizacja = False
                Else
                    If DialogForm.ChB_NiePokazujKomunikatu.Checked Then Form_Glowna.Komunikat_sb_Optymalizacja = False
                End If
            End If
        End If
    End Sub
    Private Sub BTB_Anuluj_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    Private Sub Dodatkowe_Tasowacz_OK_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' Restores the decoration setting that the Shown handler turned off.
        SettingsExport.SettingsExporter.DecorationsEnabled = True
    End Sub
End Class
End Namespace
