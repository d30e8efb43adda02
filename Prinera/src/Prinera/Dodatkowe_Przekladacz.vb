' Builds a PDF that interleaves the pages of a main document with pages from a second "insert"
' document, and saves it in an Impozycja subfolder next to the main file. Both files are picked
' through the open buttons, and each is converted to PDF first. The open step also records page
' counts that later bound the loops and the insert page selector. Button_Przeloz_Click prepares
' the output path, then runs one of two modes chosen by a switch. The collective mode pairs page n
' of the main file with page n of the insert. The single mode repeats one chosen insert page after
' every main page. Both loops share the ESC flag and the CP progress control, whose visibility
' also toggles the form's layout and cancel button.
Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Public Class Dodatkowe_Przekladacz
    ' Ending of the output file name checked before interleaving (both modes write <name>_Przelozone.pdf).
    Private Const Predruk_Tmp As String = "_Przelozone.pdf"

    ''' <summary>
    ''' Set by the Escape key and polled by both interleaving loops after DoEvents; each loop clears
    ''' it on start and again when the user declines to abort.
    ''' </summary>
    Dim ESC As Boolean = False

    Private Sub Dodatkowe_Przekladacz_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then ESC = True
    End Sub

    ''' <summary>
    ''' Paths of the converted main and insert PDFs; an empty string means no file has been chosen
    ''' yet, which Button_Przeloz_Click refuses to proceed with.
    ''' </summary>
    Dim plikA As String = ""
    Dim plikB As String = ""

    ''' <summary>
    ''' Page count of the main PDF, parsed when it is opened; used as the loop bound and the
    ''' progress maximum in both modes.
    ''' </summary>
    Dim pdf_licznik As Integer

    Private Sub Dodatkowe_Przekladacz_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Keeps the form invisible until the Shown handler raises the opacity, so the colour
        ' scheme and resets below are not seen while being applied.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)

        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False
        CP.Value = 0
        ESC = False

        GroupPanel1.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany + " [0]"
        GroupPanel2.Text = My.Resources.ResourceStrings.txtPrzekladka + " [0]"

        Button_Otworz1.Text = My.Resources.ResourceStrings.txtOtworz
        Button_Otworz2.Text = My.Resources.ResourceStrings.txtOtworz

        plikA = ""
        plikB = ""

        NUD_StronPrzekladki.Value = 1

        sb_StronyPrzekladki.Value = False
        tlp_StronyPrzekladki.Visible = sb_StronyPrzekladki.Value

        Refresh()
    End Sub

    ''' <summary>
    ''' Returns the text after the last comma, e.g. "10,20,30" gives "30"; a string without commas
    ''' is returned whole, since Split then yields one element.
    ''' </summary>
    Function Prawy_przecinek(ByVal txt As String) As String
        Dim temp() As String = txt.Split(","c)
        Return temp(temp.GetUpperBound(0))
    End Function

    Private Sub Button_Przeloz_Click(sender As Object, e As EventArgs) Handles Button_Przeloz.Click
        If plikA = "" Then SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWybierz_plik_do_przekladania, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, "", "", "!"c, False) : Exit Sub
        If plikB = "" Then SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWybierz_plik_przekladki, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, "", "", "!"c, False) : Exit Sub
' Keeps retrying preparation of the output file until it succeeds, or until the file is reported
' locked, which abandons the run.
Aa:     If ImpositionState.TryPrepareOutputFile(IO.Path.GetDirectoryName(plikA) + "\Impozycja\" + IO.Path.GetFileNameWithoutExtension(plikA) + Predruk_Tmp) = False Then
            If ImpositionState.IsOutputFileLocked Then Exit Sub
            GoTo Aa
        End If

        If ImpositionState.IsOutputFileLocked = False Then

            ' The switch picks the mode: on repeats one chosen insert page, off pairs pages one to
            ' one.
            If sb_StronyPrzekladki.Value Then Przeloz_Pojedynczo()
            If sb_StronyPrzekladki.Value = False Then Przeloz_Zbiorowo()
            Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Collective mode: each main page n is followed by insert page n, for as long as the insert
    ''' file has pages.
    ''' </summary>
    Sub Przeloz_Zbiorowo()
        ESC = False

        CP.Visible = True
        CP.Value = 1
        CP.Maximum = pdf_licznik

        SettingsExporter.OutputFileSuffix = ""

        Dim NazwFile_out As String = IO.Path.GetDirectoryName(plikA) + "\Impozycja\" + IO.Path.GetFileNameWithoutExtension(plikA) & SettingsExporter.OutputFileSuffix & Predruk_Tmp

        Dim Dokument As New ceTe.DynamicPDF.Document
        Dim Plik_A As New ceTe.DynamicPDF.Merger.PdfDocument(plikA)
        Dim Plik_B As New ceTe.DynamicPDF.Merger.PdfDocument(plikB)

        For n = 1 To pdf_licznik

            Application.DoEvents()
            If ESC Then
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                    CP.Value = 0
                    CP.Visible = False
                    Exit Sub
                Else
                    ESC = False
                End If
            End If

            Dim PageA As New ceTe.DynamicPDF.Merger.ImportedPage(Plik_A.GetPage(n))
            If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(PageA)
            Dokument.Pages.Add(PageA)

            ' MaxValue holds the insert's page count, set when it was opened, so surplus main
            ' pages are appended alone; with 5 main and 3 insert pages the result is A1 B1 A2 B2
            ' A3 B3 A4 A5.
            If n <= NUD_StronPrzekladki.MaxValue Then
                Dim PageB As New ceTe.DynamicPDF.Merger.ImportedPage(Plik_B.GetPage(n))
                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(PageB)
                Dokument.Pages.Add(PageB)

                ' The 180-degree option turns only the insert pages, never the main pages.
                If CheckBox_180.Value = True Then PageB.Rotate = 180
                If CheckBox_180.Value = False Then PageB.Rotate = 0

            End If

            ' Progress starts at 1 and gains one per main page processed.
            CP.Value = CP.Value + 1

        Next

        SettingsExporter.SaveDocument(Dokument, NazwFile_out, ChB_Optymalizacja.Value)

        ' Opens the saved PDF and its folder with the shell; if either launch fails, only the
        ' progress display is reset, because the file is already written.
        Try
            Process.Start(NazwFile_out)
            Process.Start(IO.Path.GetDirectoryName(NazwFile_out))
        Catch ex As Exception
            CP.Visible = False
            CP.Value = 0
        End Try

        CP.Value = 0
        CP.Visible = False
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' While work runs, Escape must reach the KeyDown flag instead of closing the form, so the
    ''' cancel button is detached and restored afterwards. The layout panel fills the form during
    ''' work.
    ''' </summary>
    Private Sub CP_VisibleChanged(sender As Object, e As EventArgs) Handles CP.VisibleChanged
        If CP.Visible Then
            Me.CancelButton = Nothing
            TLP.Dock = DockStyle.Fill
            Cursor.Current = Cursors.WaitCursor
        Else
            TLP.Dock = DockStyle.None
            Me.CancelButton = BTB_Anuluj
            Cursor.Current = Cursors.Default
        End If

        Refresh()
    End Sub

    ''' <summary>
    ''' Single mode: one insert page, chosen with NUD_StronPrzekladki, is placed after every main
    ''' page.
    ''' </summary>
    Public Sub Przeloz_Pojedynczo()
        ESC = False

        CP.Visible = True
        CP.Value = 1
        CP.Maximum = pdf_licznik

        SettingsExporter.OutputFileSuffix = ""

        Dim NazwFile_out As String = IO.Path.GetDirectoryName(plikA) + "\Impozycja\" + IO.Path.GetFileNameWithoutExtension(plikA) & SettingsExporter.OutputFileSuffix & Predruk_Tmp

        Dim Dokument As New ceTe.DynamicPDF.Merger.MergeDocument
        Dim Plik_A As New ceTe.DynamicPDF.Merger.PdfDocument(plikA)
        Dim Plik_B As New ceTe.DynamicPDF.Merger.PdfDocument(plikB)
        ' A single imported page object is created once, and its rotation is set once before the
        ' loop. That same page is added after each main page.
        Dim PageB As New ceTe.DynamicPDF.Merger.ImportedPage(Plik_B.GetPage(NUD_StronPrzekladki.Value))

        If CheckBox_180.Value = True Then PageB.Rotate = 180
        If CheckBox_180.Value = False Then PageB.Rotate = 0

        ' With 3 main pages and insert page 2 selected, the output is A1 B2 A2 B2 A3 B2.
        For n = 1 To pdf_licznik

            Application.DoEvents()
            If ESC Then
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                    CP.Value = 0
                    CP.Visible = False
                    Exit Sub
                Else
                    ESC = False
                End If
            End If

            Dim PageA As New ceTe.DynamicPDF.Merger.ImportedPage(Plik_A.GetPage(n))
            Dokument.Pages.Add(PageA)
            If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(PageA)

            Dokument.Pages.Add(PageB)
            If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(PageB)
            CP.Value = CP.Value + 1

        Next

        SettingsExporter.SaveDocument(Dokument, NazwFile_out, ChB_Optymalizacja.Value)

        Try
            Process.Start(NazwFile_out)
            Process.Start(IO.Path.GetDirectoryName(NazwFile_out))
        Catch ex As Exception
            CP.Visible = False
            CP.Value = 0
        End Try

        CP.Value = 0
        CP.Visible = False
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub Button_Otworz1_Click(sender As Object, e As EventArgs) Handles Button_Otworz1.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Converts the chosen source to PDF; an empty result leaves plikA empty, so a later
            ' interleave run is refused.
            plikA = ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            If plikA <> "" Then
                GroupPanel1.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany + " (" + ImpositionState.SourcePageCountText + My.Resources.ResourceStrings.txtPages + ")"
                ' The page count comes from the text ImpositionState set during conversion.
                pdf_licznik = CInt(ImpositionState.SourcePageCountText)
            End If

            Button_Otworz1.Text = SettingsExporter.Abbreviate(plikA, 48)
        End If

        Refresh()
    End Sub

    Private Sub Button_Otworz2_Click(sender As Object, e As EventArgs) Handles Button_Otworz2.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            plikB = ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            If plikB <> "" Then
                GroupPanel2.Text = My.Resources.ResourceStrings.txtPrzekladka + " (" + ImpositionState.SourcePageCountText + My.Resources.ResourceStrings.txtPages + ")"
                ' Caps the insert page selector at the insert's page count, which also limits
                ' pairing in collective mode, and resets the selection to the first page.
                NUD_StronPrzekladki.MaxValue = CInt(ImpositionState.SourcePageCountText)
                NUD_StronPrzekladki.Value = 1
            End If

            Button_Otworz2.Text = SettingsExporter.Abbreviate(plikB, 48)
        End If

    End Sub

    Private Sub sb_StronyPrzekladki_ValueChanged(sender As Object, e As EventArgs) Handles sb_StronyPrzekladki.ValueChanged
        tlp_StronyPrzekladki.Visible = sb_StronyPrzekladki.Value
    End Sub

    Private Sub ChB_Optymalizacja_ValueChanged(sender As Object, e As EventArgs) Handles ChB_Optymalizacja.ValueChanged
        ' The optimisation warning appears only when the option is switched on and the global flag
        ' still allows it. Either answer clears the flag if the user ticked the don't-show box, so
        ' later toggles stay silent.
        If ChB_Optymalizacja.Value AndAlso Form_Glowna.Komunikat_sb_Optymalizacja Then
            If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, My.Resources.ResourceStrings.txtOstrzezenie, "", "", My.Resources.ResourceStrings.txtTak, "?"c, True) = DialogResult.Cancel Then
                If DialogForm.ChB_NiePokazujKomunikatu.Checked Then Form_Glowna.Komunikat_sb_Optymalizacja = False
            Else
                If DialogForm.ChB_NiePokazujKomunikatu.Checked Then Form_Glowna.Komunikat_sb_Optymalizacja = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Makes the form visible and turns off SettingsExporter decorations while this form is open.
    ''' </summary>
    Private Sub Dodatkowe_Przekladacz_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Opacity = 100
        SettingsExporter.DecorationsEnabled = False
    End Sub

    ''' <summary>
    ''' Decorations are turned back on when the form closes, matching the switch-off in the Shown
    ''' handler.
    ''' </summary>
    Private Sub Dodatkowe_Przekladacz_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SettingsExporter.DecorationsEnabled = True
    End Sub

End Class
End Namespace
