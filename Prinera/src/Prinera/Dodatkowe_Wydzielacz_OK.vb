' Splits a chosen PDF into separate output PDFs in one of three ways: by a page range the user
' types, into the first two and last two pages versus the rest, or into odd versus even pages. The
' open button converts the source to PDF through ImpositionState and stores its path. One shared
' click handler checks that path and the input, then calls Wydziel, WydzielOkladke or
' WydzielParzyste depending on which button was clicked. Each of these walks the source pages,
' copies them into MergeDocument objects and saves the results beside the source with a name
' suffix. Escape sets PrzerwacPetle, which every page loop polls so the user can stop a run, while
' CP shows progress.
Imports ceTe.DynamicPDF.Merger
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport
Namespace Prinera
Public Class Dodatkowe_Wydzielacz_OK
    ''' <summary>
    ''' Path of the PDF being processed, set by the open button; an empty string means no usable
    ''' file, and the click handler refuses to run in that case.
    ''' </summary>
    Dim Sciezka_do_pliku As String
    Dim Sciezka_Do_Pliku_Temp As String
    ''' <summary>
    ''' Name fragment placed before the page number when Wydziel saves each selected page to its own
    ''' file; it is built once in the Load handler.
    ''' </summary>
    Dim StronaNazwa As String
    Dim Wydzielane_OK As Integer = 0
    ''' <summary>
    ''' Abort request shared between the Escape key handler and the three page loops; each loop
    ''' resets it to False at start and again when the user declines to stop.
    ''' </summary>
    Dim PrzerwacPetle As Boolean = False
    Dim Licznik As Integer
    ''' <summary>
    ''' While the progress indicator is visible the form's CancelButton is cleared, so Escape only
    ''' raises the abort flag instead of triggering BTB_Anuluj; it is restored when CP is hidden
    ''' again.
    ''' </summary>
    Private Sub CircularProgress1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CP.VisibleChanged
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
    ''' <summary>
    ''' Page selection filled by ParsePageRange and read by Wydziel as Tablica(page number); it is
    ''' resized to 0..page count before each parse, so index 0 is never visited by the page loop.
    ''' </summary>
    Dim Tablica(0 To 1) As Boolean
    ''' <summary>
    ''' ConvertSourceToPdf returns the PDF path to work on, or an empty string, in which case the
    ''' button text and page count label are left unchanged.
    ''' </summary>
    Private Sub Button_Otworz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Sciezka_do_pliku = ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            If Not Sciezka_do_pliku = "" Then
                ' Long paths are shortened to 48 characters so they fit on the button.
                Button_Otworz.Text = SettingsExporter.Abbreviate(Sciezka_do_pliku, 48)
                GroupPanel3.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & "  (" & ImpositionState.SourcePageCountText & " " & My.Resources.ResourceStrings.txtStron.ToLower & ")"
            End If
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all three split buttons and branches on the late-bound sender.Name. The
    ''' checks run in this order: a file must be chosen, the cover split needs at least four pages,
    ''' and a one-page file is rejected for every mode.
    ''' </summary>
    Private Sub CmdZapisz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_Wydziel.Click, Button_WydzielOkladke.Click, ButtonX_WydzielParzyste.Click
        Dim czest As String
        ' The range text is saved here and written back at the end, so the user's input survives
        ' the run.
        czest = TextBox_Zakres.Text

        If Sciezka_do_pliku = "" Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWybierz_plik_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtOK, "", "", "?"c, False)
            Exit Sub
        End If
        If sender.Name = "Button_WydzielOkladke" And ImpositionState.SourcePageCountText < 4 Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWydzielacz_blad1 & My.Resources.ResourceStrings.txt2Nwl & My.Resources.ResourceStrings.txtWybierz_inny_plik, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtOK, "", "", "i"c, False)
            Exit Sub
        End If
        If ImpositionState.SourcePageCountText = 1 Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWydzielacz_blad2 & My.Resources.ResourceStrings.txt2Nwl & My.Resources.ResourceStrings.txtWybierz_inny_plik, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtOK, "", "", "i"c, False)
            Exit Sub
        End If
        If sender.Name = "ButtonX_Wydziel" Then
            If TextBox_Zakres.Text.Length = 0 Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPodaj_numery_stron_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtOK, "", "", "?"c, False)
                Exit Sub
            End If
            ' Each character is checked on its own. Digits, the letters a and A, and the
            ' separators comma, hyphen, slash, dot, bar, space, underscore and semicolon pass. Any
            ' other character is shown in the message and the split is cancelled.
            For k As Integer = 1 To TextBox_Zakres.Text.Length
                If Mid(TextBox_Zakres.Text, k, 1) = "," Or Mid(TextBox_Zakres.Text, k, 1) = "-" Or Mid(TextBox_Zakres.Text, k, 1) = "/" Or _
                Mid(TextBox_Zakres.Text, k, 1) = "." Or Mid(TextBox_Zakres.Text, k, 1) = "|" Or Mid(TextBox_Zakres.Text, k, 1) = " " Or Mid(TextBox_Zakres.Text, k, 1) = "_" Or _
                Mid(TextBox_Zakres.Text, k, 1) = "a" Or Mid(TextBox_Zakres.Text, k, 1) = "A" Or Mid(TextBox_Zakres.Text, k, 1) = ";" Or IsNumeric(Mid(TextBox_Zakres.Text, k, 1)) = True Then
                Else
                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNiedozwolony_znak_w_definicji_zakresu & " ; " & Mid(TextBox_Zakres.Text, k, 1), My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtOK, "", "", "!"c, False)
                    Exit Sub
                End If
            Next
            ReDim Tablica(0 To 0)
            ' ReDim without Preserve clears any earlier selection to False and sizes the array so
            ' that page n sits at index n. For example, a 12-page file gives indices 0..12.
            ReDim Tablica(0 To ImpositionState.SourcePageCountText)
            ' Wydziel runs only if the parser accepts the range; on a False result nothing is
            ' split, but the handler's cleanup below still runs.
            If SettingsExporter.ParsePageRange(TextBox_Zakres.Text, Tablica, ImpositionState.SourcePageCountText) = True Then Wydziel()
        End If
        If sender.Name = "Button_WydzielOkladke" Then WydzielOkladke()
        If sender.Name = "ButtonX_WydzielParzyste" Then WydzielParzyste()
        ' If opening the folder fails, the progress indicator is still reset; the lines after the
        ' Try reset it in either case.
        Try
            Process.Start(IO.Path.GetDirectoryName(Sciezka_Do_Pliku_Temp))
        Catch ex As Exception
            CP.Visible = False
            CP.Value = 0
        End Try
        CP.Value = 0
        CP.Visible = False
        Cursor.Current = Cursors.Default
        TextBox_Zakres.Text = czest
    End Sub
    ''' <summary>
    ''' Sends the first two and last two pages to one document and every page between them to
    ''' another. For example, with a page count of 10, pages 1, 2, 9 and 10 go to mergeDocument and
    ''' pages 3 to 8 go to mergeDocument1.
    ''' </summary>
    Public Sub WydzielOkladke()
        PrzerwacPetle = False
        CP.Visible = True
        CP.Value = 1
        ' The progress maximum equals the page count, and each loop pass adds one to the value
        ' that starts at 1.
        CP.Maximum = ImpositionState.SourcePageCountText
        Me.Refresh()
        Dim mergeDocument = New ceTe.DynamicPDF.Merger.MergeDocument
        Dim mergeDocument1 As New ceTe.DynamicPDF.Merger.MergeDocument
        Dim doc As New ceTe.DynamicPDF.Merger.PdfDocument(Sciezka_do_pliku)
        Dim PlikWyjscioweOkladki As String
        Dim PlikWyjscioweTrescMerge As String
        Dim PlikWyjscioweKsiazki1 As String
        Dim PlikWyjscioweKsiazki2 As String
        For mr As Integer = 1 To ImpositionState.SourcePageCountText
            ' DoEvents lets the form process the Escape key during the loop, because that is the
            ' only way PrzerwacPetle can become True while this method runs.
            Application.DoEvents()
            If PrzerwacPetle = True Then
                ' The run stops only if the dialog returns Ok. Any other answer clears the flag
                ' and processing goes on from the current page.
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = MsgBoxResult.Ok Then
                    CP.Value = 0 : CP.Visible = False
                    Exit Sub
                Else
                    PrzerwacPetle = False
                End If
            End If
            ' These two conditions are exact complements, so each page goes to exactly one of the
            ' two documents.
            If mr <= 2 Or mr >= ImpositionState.SourcePageCount - 1 Then
                Dim i1 = New ceTe.DynamicPDF.Merger.ImportedPage(doc.GetPage(mr))
                ' When merging is enabled, every imported page gets the secondary area decoration
                ' before it is added; the same step is repeated in each split mode.
                If SettingsExporter.IsMergeEnabled = True Then
                    SettingsExporter.DecorateWithSecondaryArea(i1)
                End If

                mergeDocument.Pages.Add(i1)
            End If
            If mr > 2 And mr < ImpositionState.SourcePageCount - 1 Then
                Dim i2 = New ceTe.DynamicPDF.Merger.ImportedPage(doc.GetPage(mr))
                If SettingsExporter.IsMergeEnabled = True Then
                    SettingsExporter.DecorateWithSecondaryArea(i2)
                End If
                mergeDocument1.Pages.Add(i2)
            End If
            CP.Value = CP.Value + 1
        Next
        PlikWyjscioweOkladki = "_zawartosc"
        PlikWyjscioweTrescMerge = "_tekstowa"
        PlikWyjscioweOkladki = "_TEMP_"
        PlikWyjscioweTrescMerge = "_Z_OKLADKAMI"
        '====================================================================
        PlikWyjscioweKsiazki1 = System.IO.Path.GetDirectoryName(Sciezka_do_pliku) & "\" & System.IO.Path.GetFileNameWithoutExtension(Sciezka_do_pliku) & PlikWyjscioweOkladki & ".pdf"
        PlikWyjscioweKsiazki2 = System.IO.Path.GetDirectoryName(Sciezka_do_pliku) & "\" & System.IO.Path.GetFileNameWithoutExtension(Sciezka_do_pliku) & PlikWyjscioweTrescMerge & ".pdf"


        ' A document is saved only if it received pages. A save failure shows an error and leaves
        ' the method, so a failure on the first file also skips the second.
        If mergeDocument.Pages.Count > 0 Then
            Try
                SettingsExporter.SaveDocument(mergeDocument, PlikWyjscioweKsiazki1, ChB_Optymalizacja.Value)
            Catch ex As Exception
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtProgram_nie_moze_polaczyc1, My.Resources.ResourceStrings.txtBlad, My.Resources.ResourceStrings.txtOK, "", "", "!"c, False)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        End If
        If mergeDocument1.Pages.Count > 0 Then
            Try
                SettingsExporter.SaveDocument(mergeDocument1, PlikWyjscioweKsiazki2, ChB_Optymalizacja.Value)
            Catch ex As Exception
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtProgram_nie_moze_polaczyc1, My.Resources.ResourceStrings.txtBlad, My.Resources.ResourceStrings.txtOK, "", "", "!"c, False)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        End If
        Try : Process.Start(IO.Path.GetDirectoryName(PlikWyjscioweKsiazki1)) : Catch : End Try
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Separates odd and even pages by the remainder of the page number divided by 2. For a 5-page
    ''' file, pages 1, 3 and 5 go to mergeDocument and pages 2 and 4 go to mergeDocument1.
    ''' </summary>
    Public Sub WydzielParzyste()

        PrzerwacPetle = False
        CP.Visible = True
        CP.Value = 1
        CP.Maximum = ImpositionState.SourcePageCountText
        Me.Refresh()
        Dim mergeDocument = New ceTe.DynamicPDF.Merger.MergeDocument
        Dim mergeDocument1 As New ceTe.DynamicPDF.Merger.MergeDocument
        Dim doc As New ceTe.DynamicPDF.Merger.PdfDocument(Sciezka_do_pliku)
        Dim PlikWyjscioweOkladki As String
        Dim PlikWyjscioweTrescMerge As String
        Dim PlikWyjscioweKsiazki1 As String
        Dim PlikWyjscioweKsiazki2 As String
        For mr As Integer = 1 To ImpositionState.SourcePageCountText
            Application.DoEvents()
            If PrzerwacPetle = True Then
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = MsgBoxResult.Ok Then
                    CP.Value = 0 : CP.Visible = False
                    Exit Sub
                Else
                    PrzerwacPetle = False
                End If
            End If

            If mr Mod 2 = 1 Then
                Dim i1 = New ceTe.DynamicPDF.Merger.ImportedPage(doc.GetPage(mr))
                If SettingsExporter.IsMergeEnabled = True Then
                    SettingsExporter.DecorateWithSecondaryArea(i1)
                End If
                mergeDocument.Pages.Add(i1)
            End If

            If mr Mod 2 = 0 Then
                Dim i2 = New ceTe.DynamicPDF.Merger.ImportedPage(doc.GetPage(mr))
                If SettingsExporter.IsMergeEnabled = True Then
                    SettingsExporter.DecorateWithSecondaryArea(i2)
                End If
                mergeDocument1.Pages.Add(i2)
            End If
            CP.Value = CP.Value + 1
        Next
        PlikWyjscioweOkladki = "_zawartosc"
        PlikWyjscioweTrescMerge = "_tekstowa"
        PlikWyjscioweOkladki = "_parzyste"
        PlikWyjscioweTrescMerge = "_nieparzyste"
        ' The odd-page document is saved under the _nieparzyste suffix and the even-page document
        ' under _parzyste.
        PlikWyjscioweKsiazki1 = System.IO.Path.GetDirectoryName(Sciezka_do_pliku) & "\" & System.IO.Path.GetFileNameWithoutExtension(Sciezka_do_pliku) & PlikWyjscioweTrescMerge & ".pdf"
        PlikWyjscioweKsiazki2 = System.IO.Path.GetDirectoryName(Sciezka_do_pliku) & "\" & System.IO.Path.GetFileNameWithoutExtension(Sciezka_do_pliku) & PlikWyjscioweOkladki & ".pdf"


        If mergeDocument.Pages.Count > 0 Then
            Try
                SettingsExporter.SaveDocument(mergeDocument, PlikWyjscioweKsiazki1, ChB_Optymalizacja.Value)
            Catch ex As Exception
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtProgram_nie_moze_polaczyc1, My.Resources.ResourceStrings.txtBlad, My.Resources.ResourceStrings.txtOK, "", "", "!"c, False)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        End If
        If mergeDocument1.Pages.Count > 0 Then
            Try
                SettingsExporter.SaveDocument(mergeDocument1, PlikWyjscioweKsiazki2, ChB_Optymalizacja.Value)
            Catch ex As Exception
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtProgram_nie_moze_polaczyc1, My.Resources.ResourceStrings.txtBlad, My.Resources.ResourceStrings.txtOK, "", "", "!"c, False)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        End If
        Try : Process.Start(IO.Path.GetDirectoryName(PlikWyjscioweKsiazki1)) : Catch : End Try
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Copies the pages marked True in Tablica either into one combined document or, when
    ''' SB_WydzielaneOsobno is on, into one file per page. When SB_UtworzBezWydzielonych is on, the
    ''' unmarked pages are gathered into a second document.
    ''' </summary>
    Public Sub Wydziel()
        Dim mergeDocument = New ceTe.DynamicPDF.Merger.MergeDocument
        Dim mergeDocument1 As New ceTe.DynamicPDF.Merger.MergeDocument
        Dim PlikWyjscioweOkladki As String
        Dim PlikWyjscioweTrescMerge As String
        PrzerwacPetle = False
        CP.Visible = True
        CP.Value = 1
        CP.Maximum = ImpositionState.SourcePageCountText
        Dim doc As New ceTe.DynamicPDF.Merger.PdfDocument(Sciezka_do_pliku)

        For mr As Integer = 1 To ImpositionState.SourcePageCountText
            Application.DoEvents()
            If PrzerwacPetle = True Then
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = MsgBoxResult.Ok Then
                    CP.Value = 0 : CP.Visible = False
                    Exit Sub
                Else
                    PrzerwacPetle = False
                End If
            End If
            ' Tablica must already be sized to at least the page count, which the click handler
            ' does before calling this method.
            If Tablica(mr) = True Then
                If SB_WydzielaneOsobno.Value = False Then
                    Dim i1 = New ceTe.DynamicPDF.Merger.ImportedPage(doc.GetPage(mr))
                    If SettingsExporter.IsMergeEnabled = True Then
                        SettingsExporter.DecorateWithSecondaryArea(i1)
                    End If
                    mergeDocument.Pages.Add(i1)
                End If
                If SB_WydzielaneOsobno.Value = True Then
                    ' A fresh document is built for each selected page and saved at once, so in
                    ' this mode mergeDocument receives nothing.
                    Dim pom As New ceTe.DynamicPDF.Merger.MergeDocument
                    Dim i1 = New ceTe.DynamicPDF.Merger.ImportedPage(doc.GetPage(mr))
                    If SettingsExporter.IsMergeEnabled = True Then
                        SettingsExporter.DecorateWithSecondaryArea(i1)
                    End If
                    pom.Pages.Add(i1)
                    pom.Producer = SettingsExporter.ProducerName
                    pom.Creator = SettingsExporter.CreatorName
                    Dim glowka As String = ""
                    ' The page number is padded with leading zeros to the width of the page count,
                    ' so the files sort in page order. For a 120-page file, page 7 gets two zeros
                    ' and becomes 007, while page 45 gets one zero and becomes 045.
                    If Len(CStr(mr)) < Len(ImpositionState.SourcePageCountText) Then
                        For L As Integer = 1 To Len(CStr(Val(ImpositionState.SourcePageCountText))) - Len(CStr(Val(mr)))
                            glowka = glowka & "0"
                        Next
                    End If
                    SettingsExporter.SaveDocument(pom, IO.Path.GetDirectoryName(Sciezka_do_pliku) & "\" & IO.Path.GetFileNameWithoutExtension(Sciezka_do_pliku) & StronaNazwa & glowka & CStr(mr) & ".pdf", ChB_Optymalizacja.Value)  'dodanie na koncu nazwy nr strony
                End If

            End If
            ' Unselected pages are collected only when the keep-the-rest switch is on; otherwise
            ' they appear in no output.
            If SB_UtworzBezWydzielonych.Value = True AndAlso Tablica(mr) = False Then
                Dim i2 = New ceTe.DynamicPDF.Merger.ImportedPage(doc.GetPage(mr))
                If SettingsExporter.IsMergeEnabled = True Then
                    SettingsExporter.DecorateWithSecondaryArea(i2)
                End If
                mergeDocument1.Pages.Add(i2)
            End If
            CP.Value = CP.Value + 1
        Next
        PlikWyjscioweOkladki = "_zawartosc"
        PlikWyjscioweTrescMerge = "_tekstowa"
        PlikWyjscioweOkladki = "_pozostale"
        PlikWyjscioweTrescMerge = "_bez_Wydzielonych"

        ' The combined file (_pozostale) is written only in combined mode. The remainder
        ' file (_bez_Wydzielonych) is written only when the keep-the-rest switch is on.
        If SB_WydzielaneOsobno.Value = False Then
            SettingsExporter.SaveDocument(mergeDocument, IO.Path.GetDirectoryName(Sciezka_do_pliku) & "\" & IO.Path.GetFileNameWithoutExtension(Sciezka_do_pliku) & PlikWyjscioweOkladki & ".pdf", ChB_Optymalizacja.Value)
        End If
        If SB_UtworzBezWydzielonych.Value = True Then
            SettingsExporter.SaveDocument(mergeDocument1, IO.Path.GetDirectoryName(Sciezka_do_pliku) & "\" & IO.Path.GetFileNameWithoutExtension(Sciezka_do_pliku) & PlikWyjscioweTrescMerge & ".pdf", ChB_Optymalizacja.Value)
        End If
        Try
            Process.Start(IO.Path.GetDirectoryName(Sciezka_do_pliku))
        Catch ex As Exception
            CP.Visible = False
            CP.Value = 0
        End Try
        CP.Value = 0
        CP.Visible = False
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Raises the abort flag polled by the page loops; the prompt to confirm is shown at the next
    ''' page, not at once.
    ''' </summary>
    Private Sub Dodatkowe_Wydzielacz_OK_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            PrzerwacPetle = True
        End If
    End Sub
    Private Sub Wydzielacz_Jednostronny_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form stays invisible until the Shown handler raises its opacity.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False
        PrzerwacPetle = False
        ' The per-page file prefix is a localized word, an underscore and the upper-cased first
        ' letter of the localized word for page.
        StronaNazwa = My.Resources.ResourceStrings.txtWydzielony_fragment & "_" & Microsoft.VisualBasic.Left(My.Resources.ResourceStrings.txtStrona, 1).ToUpper
        GroupPanel3.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & "  (     " & My.Resources.ResourceStrings.txtStron.ToLower & ")"
        ' Resetting the path makes the click handler ask for a file until one is opened.
        Sciezka_do_pliku = ""
        TextBox_Zakres.Text = ""
        Button_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
    End Sub
    Private Sub Dodatkowe_Wydzielacz_OK_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        ' DecorationsEnabled stays off while this form is open and is set back on in the closing
        ' handler; the two must stay paired.
        Me.Opacity = 100 : SettingsExporter.DecorationsEnabled = False : Button_Otworz.Focus()
    End Sub
    Private Sub BTB_Anuluj_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    Private Sub ChB_Optymalizacja_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChB_Optymalizacja.ValueChanged
        ' The warning appears only when the switch is turned on and the main form's flag still
        ' asks for it.
        If ChB_Optymalizacja.Value = True AndAlso Form_Glowna.Komunikat_sb_Optymalizacja = True Then
            If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, My.Resources.ResourceStrings.txtOstrzezenie, "", "", _
                My.Resources.ResourceStrings.txtOK, "?"c, True) = DialogResult.Cancel Then
                ' Both branches do the same thing, so the dialog's answer does not matter; only
                ' the don't-show-again checkbox turns off future warnings.
                If DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then Form_Glowna.Komunikat_sb_Optymalizacja = False
            Else
                If DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then Form_Glowna.Komunikat_sb_Optymalizacja = False
            End If
        End If
    End Sub
    Private Sub Dodatkowe_Wydzielacz_OK_FormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SettingsExporter.DecorationsEnabled = True
    End Sub
End Class
End Namespace
