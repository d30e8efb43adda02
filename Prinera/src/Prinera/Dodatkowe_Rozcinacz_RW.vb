' Splits each page of a chosen PDF into a left and a right half, each saved as its own page half
' the width of the source crop box, and can keep the first and the last page whole.
' Button_Otworz_Click loads the file and fills the width and height fields, and the switch
' handlers keep the trim-box options consistent. Rozetnij builds a new document in a fixed order:
' optional whole first page, then split pages, then optional whole last page. It writes the
' document beside the source, then opens it and its folder. Pressing Escape sets a flag that the
' page loop polls, and the user then confirms whether to stop.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Public Class Dodatkowe_Rozcinacz_RW

    ''' <summary>
    ''' Path of the PDF produced by ImpositionState.ConvertSourceToPdf for the chosen file; empty
    ''' means nothing is loaded, and both the cut button and Rozetnij then do no work. The output
    ''' file name is derived from it.
    ''' </summary>
    Private PlikWejsciowyPDF As String
    ''' <summary>
    ''' Set by the Escape key handler and read once per source page in Rozetnij's loop; it is reset
    ''' whenever the user declines to stop.
    ''' </summary>
    Private PrzerwijRozcinanie As Boolean = False
    ''' <summary>
    ''' True only after ConvertSourceToPdf returned a path; SB_ReadTBFirstPage_ValueChanged needs it
    ''' before re-reading trim sizes.
    ''' </summary>
    Private PrawidlowyPlikWejsciowy As Boolean = False
    Private NewFlexPage, NewFlexPage_L As ceTe.DynamicPDF.Page
    Private Slice As ceTe.DynamicPDF.Merger.ImportedPageArea
    ''' <summary>
    ''' Trim width and height in points, shared by all three page-building blocks of Rozetnij. Later
    ''' blocks reuse whatever an earlier block left here, so the first-page block must run before
    ''' the loop when the trim box is read from page 1.
    ''' </summary>
    Private TempW, TempH As Single
    Private ReadOnly Drukuj As ceTe.DynamicPDF.Color = Nothing

    ''' <summary>
    ''' Returns the text after the last comma, or the whole text when there is no comma; for
    ''' example, "a,b,c" gives "c".
    ''' </summary>
    Public Function Prawy_przecinek(txt As String) As String

        Dim wynik As String()
        wynik = txt.Split(",")
        Return wynik(wynik.GetUpperBound(0))

    End Function

    ''' <summary>
    ''' Refuses to cut when no file has been loaded, showing a prompt instead.
    ''' </summary>
    Private Sub Button_Rozetnij_Click(sender As Object, e As EventArgs) Handles Button_Rozetnij.Click

        If PlikWejsciowyPDF = "" Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWybierz_plik_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtOK, "", "", "!"c, False)
            Exit Sub
        End If

        Rozetnij()
        Refresh()

    End Sub

    Public Sub Rozetnij()
        'rozcina pdf

        PrzerwijRozcinanie = False
        CP.Visible = True
        CP.Value = 1
        ' Sets the progress range from the page count, with one less for each end page kept whole.
        ' The bar starts at 1 and moves once per whole page and once per split source page, not
        ' once per half.
        CP.Maximum = ImpositionState.SourcePageCountText * 2

        If SB_RozetnijPS.Value = False Then
            CP.Maximum = CP.Maximum - 1
        End If

        If SB_RozetnijOS.Value = False Then
            CP.Maximum = CP.Maximum - 1
        End If

        Cursor.Current = Cursors.WaitCursor

        If PlikWejsciowyPDF <> "" Then

            Refresh()
            ' Sets the range of source pages to split: with both switches off and 4 pages, pages 2
            ' and 3 are split and pages 1 and 4 are copied whole, giving 6 output pages. With 2
            ' pages and both off, the range is 2 to 1 and the loop does not run.
            Dim poczatek_PS As Integer = 1
            Dim poczatek_OS As Integer = 1
            Dim koniec_OS As Integer = ImpositionState.SourcePageCountText
            Dim Original_Document As New ceTe.DynamicPDF.Document

            If SB_RozetnijPS.Value = False Then
                poczatek_OS = 2
            End If

            If SB_RozetnijOS.Value = False Then
                koniec_OS = koniec_OS - 1
            End If

            ' A single-page file is always split. Button_Otworz_Click forces SB_RozetnijPS on and
            ' disables SB_RozetnijOS, so neither end-page block runs for it.
            If ImpositionState.SourcePageCountText = 1 Then
                poczatek_OS = 1
                koniec_OS = 1
            End If

            Dim TB2 As ceTe.DynamicPDF.PageDimensions
            Dim PageDimensions As ceTe.DynamicPDF.ExtendedPageDimensions

            If SB_RozetnijPS.Value = False Then

                ' Copies page 1 whole onto a page of its own crop-box size. CurrentPage is only
                ' valid after TryMeasureFilePage has run for that page, so the measure call must
                ' come first.
                SettingsExporter.TryMeasureFilePage(PlikWejsciowyPDF, 1, True)
                NewFlexPage = New ceTe.DynamicPDF.Page(SettingsExporter.CurrentPage.CropBox.Width, SettingsExporter.CurrentPage.CropBox.Height, 0)
                Slice = New ceTe.DynamicPDF.Merger.ImportedPageArea(PlikWejsciowyPDF, 1, 0.0F, 0.0F, 1)
                Slice.Contents.ClipTop = 0
                Slice.Contents.ClipBottom = 0
                Slice.Contents.ClipLeft = 0
                Slice.Contents.ClipRight = 0
                NewFlexPage.Elements.Add(Slice)

                TB2 = NewFlexPage.Dimensions
                Dim TB2a As New ceTe.DynamicPDF.ExtendedPageDimensions(TB2.Edge, TB2.Body)
                TB2a.TopMargin = 0
                TB2a.BottomMargin = 0
                TB2a.LeftMargin = 0
                TB2a.RightMargin = 0
                PageDimensions = TB2a

                ' Takes the trim size from page 1 itself unless SB_ReadTBFirstPage is off, in
                ' which case the entered millimetre values are scaled to points.
                TempW = SettingsExporter.CurrentPage.TrimBox.Width
                TempH = SettingsExporter.CurrentPage.TrimBox.Height


                If SB_ReadTBFirstPage.Value = False Then
                    TempW = NUD_Szerokosc.Value * SettingsExporter.UnitScale
                    TempH = NUD_Wysokosc.Value * SettingsExporter.UnitScale
                End If

                PageDimensions.TrimBox.Width = TempW
                PageDimensions.TrimBox.Height = TempH
                ' Centres the trim box on the whole page: media 595 wide with trim 500 gives Left
                ' 47.5 and Right 547.5, and the height is centred the same way.
                PageDimensions.TrimBox.Top = (PageDimensions.MediaBox.Height - PageDimensions.TrimBox.Height) / 2
                PageDimensions.TrimBox.Bottom = PageDimensions.MediaBox.Height - PageDimensions.TrimBox.Top
                PageDimensions.TrimBox.Left = (PageDimensions.MediaBox.Width - PageDimensions.TrimBox.Width) / 2
                PageDimensions.TrimBox.Right = PageDimensions.MediaBox.Width - PageDimensions.TrimBox.Left

                NewFlexPage.Dimensions = PageDimensions
                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(NewFlexPage)

                Original_Document.Pages.Add(NewFlexPage)
                CP.Value = CP.Value + 1

            End If

            Dim u As Integer

            ' Each pass yields exactly two output pages, left half then right half, so the page
            ' order of the result follows the reading order of the source spreads.
            For u = poczatek_OS To koniec_OS
                ' Lets the form process the Escape key while this loop runs on the UI thread; the
                ' user must confirm, and on confirmation nothing is saved.
                Application.DoEvents()
                If PrzerwijRozcinanie Then
                    If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                        CP.Value = 0
                        CP.Visible = False
                        Exit Sub
                    Else
                        PrzerwijRozcinanie = False
                    End If
                End If
                ' Loads CurrentPage for page u so the crop-box width used for the half pages and
                ' the clips belongs to this page.
                SettingsExporter.TryMeasureFilePage(PlikWejsciowyPDF, u, True)

                Dim iv As Integer = 0

                ' iv 1 builds the left half and iv 2 builds the right half, each from a fresh
                ' import of page u.
                For iv = 1 To 2
                    'strona powinna miec wymiary polowy x wymiaru bazowego
                    NewFlexPage_L = New ceTe.DynamicPDF.Page(SettingsExporter.CurrentPage.CropBox.Width / 2, SettingsExporter.CurrentPage.CropBox.Height, 0)
                    Slice = New ceTe.DynamicPDF.Merger.ImportedPageArea(PlikWejsciowyPDF, u, 0.0F, 0.0F, 1)
                    Slice.Contents.ClipTop = 0
                    Slice.Contents.ClipBottom = 0
                    ' Clips away the other half: with a crop width of 842 the new page is 421
                    ' wide. iv 1 clips 0 on the left and 421 on the right, and iv 2 clips 421 on
                    ' the left and 0 on the right.
                    Slice.Contents.ClipLeft = (iv - 1) * (SettingsExporter.CurrentPage.CropBox.Width / 2)
                    Slice.Contents.ClipRight = (2 - iv) * (SettingsExporter.CurrentPage.CropBox.Width / 2)

                    NewFlexPage_L.Elements.Add(Slice)

                    ' Without this, TempW and TempH keep the trim size read from page 1 in the
                    ' first-page block.
                    If SB_ReadTBFirstPage.Value = False Then
                        TempW = NUD_Szerokosc.Value * SettingsExporter.UnitScale
                        TempH = NUD_Wysokosc.Value * SettingsExporter.UnitScale
                    End If

                    If iv = 1 Then
                        TB2 = NewFlexPage_L.Dimensions
                        Dim TB2a As New ceTe.DynamicPDF.ExtendedPageDimensions(TB2.Edge, TB2.Body)
                        TB2a.TopMargin = 0
                        TB2a.BottomMargin = 0
                        TB2a.LeftMargin = 0
                        TB2a.RightMargin = 0
                        PageDimensions = TB2a

                        PageDimensions.TrimBox.Width = TempW
                        PageDimensions.TrimBox.Height = TempH
                        PageDimensions.TrimBox.Top = (PageDimensions.MediaBox.Height - PageDimensions.TrimBox.Height) / 2
                        PageDimensions.TrimBox.Bottom = PageDimensions.MediaBox.Height - PageDimensions.TrimBox.Top
                        ' The left half's trim box sits flush against its right edge, which is the
                        ' cut line: media 421 with trim 400 gives Left 21 and Right 421, while the
                        ' height is centred.
                        PageDimensions.TrimBox.Left = PageDimensions.MediaBox.Width - PageDimensions.TrimBox.Width
                        PageDimensions.TrimBox.Right = PageDimensions.MediaBox.Width

                        NewFlexPage_L.Dimensions = PageDimensions
                        If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(NewFlexPage_L)

                        Original_Document.Pages.Add(NewFlexPage_L)

                    End If

                    If iv = 2 Then

                        TB2 = NewFlexPage_L.Dimensions
                        Dim TB2a As New ceTe.DynamicPDF.ExtendedPageDimensions(TB2.Edge, TB2.Body)
                        TB2a.TopMargin = 0
                        TB2a.BottomMargin = 0
                        TB2a.LeftMargin = 0
                        TB2a.RightMargin = 0
                        PageDimensions = TB2a

                        PageDimensions.TrimBox.Width = TempW
                        PageDimensions.TrimBox.Height = TempH
                        PageDimensions.TrimBox.Top = (PageDimensions.MediaBox.Height - PageDimensions.TrimBox.Height) / 2
                        PageDimensions.TrimBox.Bottom = PageDimensions.MediaBox.Height - PageDimensions.TrimBox.Top
                        ' The right half's trim box starts at the left edge, which is the cut
                        ' line, and spans the trim width; with trim 400, Left 0 and Right 400.
                        PageDimensions.TrimBox.Left = 0
                        PageDimensions.TrimBox.Right = PageDimensions.TrimBox.Width

                        NewFlexPage_L.Dimensions = PageDimensions
                        If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(NewFlexPage_L)
                        Original_Document.Pages.Add(NewFlexPage_L)

                    End If
                Next

                CP.Value = CP.Value + 1

            Next

            ' Copies the last page whole. The Enabled check skips this for single-page files,
            ' where the switch is disabled but may still read off.
            If SB_RozetnijOS.Value = False And SB_RozetnijOS.Enabled = True Then
                SettingsExporter.TryMeasureFilePage(PlikWejsciowyPDF, ImpositionState.SourcePageCountText, True)

                NewFlexPage_L = New ceTe.DynamicPDF.Page(SettingsExporter.CurrentPage.CropBox.Width, SettingsExporter.CurrentPage.CropBox.Height, 0)
                Slice = New ceTe.DynamicPDF.Merger.ImportedPageArea(PlikWejsciowyPDF, ImpositionState.SourcePageCountText, 0.0F, 0.0F, 1)
                Slice.Contents.ClipTop = 0
                Slice.Contents.ClipBottom = 0
                Slice.Contents.ClipLeft = 0
                Slice.Contents.ClipRight = 0

                NewFlexPage_L.Elements.Add(Slice)

                TB2 = NewFlexPage_L.Dimensions
                Dim TB2a As New ceTe.DynamicPDF.ExtendedPageDimensions(TB2.Edge, TB2.Body)
                TB2a.TopMargin = 0
                TB2a.BottomMargin = 0
                TB2a.LeftMargin = 0
                TB2a.RightMargin = 0
                PageDimensions = TB2a

                ' No new trim size is read here; the values left by the loop or by the first-page
                ' block are reused and centred as on the first page.
                PageDimensions.TrimBox.Width = TempW
                PageDimensions.TrimBox.Height = TempH
                PageDimensions.TrimBox.Top = (PageDimensions.MediaBox.Height - PageDimensions.TrimBox.Height) / 2
                PageDimensions.TrimBox.Bottom = PageDimensions.MediaBox.Height - PageDimensions.TrimBox.Top
                PageDimensions.TrimBox.Left = (PageDimensions.MediaBox.Width - PageDimensions.TrimBox.Width) / 2
                PageDimensions.TrimBox.Right = PageDimensions.MediaBox.Width - PageDimensions.TrimBox.Left

                NewFlexPage_L.Dimensions = PageDimensions
                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(NewFlexPage_L)

                Original_Document.Pages.Add(NewFlexPage_L)

                CP.Value = CP.Value + 1

            End If

            ' The result is saved beside the source under its own name, so the source stays whole.
            SettingsExporter.SaveDocument(Original_Document, IO.Path.GetDirectoryName(PlikWejsciowyPDF) & "\" & IO.Path.GetFileNameWithoutExtension(PlikWejsciowyPDF) & " rozcięcie.pdf", False)

            ' Opening the result and its folder may fail without stopping the method; the progress
            ' bar is hidden either way.
            Try
                Process.Start(IO.Path.GetDirectoryName(PlikWejsciowyPDF) & "\" & IO.Path.GetFileNameWithoutExtension(PlikWejsciowyPDF) & " rozcięcie.pdf")
                Process.Start(IO.Path.GetDirectoryName(PlikWejsciowyPDF))

            Catch ex As Exception
                CP.Visible = False
                CP.Value = 0

            End Try

            CP.Value = 0
            CP.Visible = False
            Cursor.Current = Cursors.Default

        End If

    End Sub

    Private Sub Button_Otworz_Click(sender As Object, e As EventArgs) Handles Button_Otworz.Click

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The converted path replaces the chosen one, and the trim size of page 1 is loaded
            ' into the width and height fields.
            PlikWejsciowyPDF = ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            If PlikWejsciowyPDF <> "" Then

                Button_Otworz.Text = SettingsExporter.Abbreviate(PlikWejsciowyPDF, 48)
                NUD_Szerokosc.Value = ImpositionState.TrimWidthMm
                NUD_Wysokosc.Value = ImpositionState.TrimHeightMm
                PrawidlowyPlikWejsciowy = True
                GroupPanel1.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & "= (" & ImpositionState.SourcePageCountText & " " & My.Resources.ResourceStrings.txtstrony & ")"

                ' A single page is treated as one spread: the first-page option is locked on and
                ' the width field is halved, because each half gets half the trim width.
                If ImpositionState.SourcePageCountText = 1 Then
                    SB_RozetnijPS.Value = True
                    SB_RozetnijPS.Enabled = False
                    SB_RozetnijOS.Enabled = False
                    NUD_Szerokosc.Value = ImpositionState.TrimWidthMm / 2
                Else
                    SB_RozetnijPS.Enabled = True
                    SB_RozetnijOS.Enabled = True
                End If

                Refresh()

            Else
                PrawidlowyPlikWejsciowy = False
            End If

        End If

        Refresh()

    End Sub

    Private Sub Dodatkowe_Rozcinacz_RW_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        ' Only sets the flag; the cut loop picks it up at its next source page.
        If e.KeyCode = Keys.Escape Then PrzerwijRozcinanie = True

    End Sub

    Private Sub Dodatkowe_Rozcinacz_RW_Load(sender As Object, e As EventArgs) Handles Me.Load

        Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        TLP.Dock = DockStyle.None
        CP.Visible = False

        CP.IsRunning = False
        PrzerwijRozcinanie = False
        ' Both switches start off, so the trim-from-first-page option starts enabled and the first
        ' and last pages default to staying whole.
        SB_RozetnijOS.Value = False
        SB_RozetnijPS.Value = False

        If SB_RozetnijPS.Value = True Then
            SB_ReadTBFirstPage.Value = False
            SB_ReadTBFirstPage.Enabled = False
        Else
            SB_ReadTBFirstPage.Enabled = True
        End If

        GroupPanel1.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & "= 0 " & My.Resources.ResourceStrings.txtstrony
        PlikWejsciowyPDF = ""
        Button_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
        Refresh()

    End Sub

    Private Sub Dodatkowe_Rozcinacz_RW_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Decorations stay disabled while this form is open and are switched back on in the
        ' Closing handler.
        Opacity = 100
        SettingsExporter.DecorationsEnabled = False
        Button_Otworz.Focus()
    End Sub

    Private Sub BTB_Anuluj_Click(sender As Object, e As EventArgs)
        Close()
    End Sub

    Private Sub SB_RozetnijPS_ValueChanged(sender As Object, e As EventArgs) Handles SB_RozetnijPS.ValueChanged

        ' With the first page split, no whole page 1 exists to read a trim box from, so the option
        ' is forced off and locked. This keeps Rozetnij from using a trim size that was never
        ' read.
        If SB_RozetnijPS.Value = True Then
            SB_ReadTBFirstPage.Value = False
            SB_ReadTBFirstPage.Enabled = False

        Else
            SB_ReadTBFirstPage.Enabled = True
        End If

    End Sub

    Private Sub SB_ReadTBFirstPage_ValueChanged(sender As Object, e As EventArgs) Handles SB_ReadTBFirstPage.ValueChanged

        ' Turning the option on re-reads page 1's trim size into the fields, but only when a valid
        ' file is loaded; tlp2 stays disabled while the option is on.
        If SB_ReadTBFirstPage.Value = True And PrawidlowyPlikWejsciowy = True Then
            ImpositionState.ConvertSourceToPdf(PlikWejsciowyPDF, 1)
            NUD_Szerokosc.Value = ImpositionState.TrimWidthMm
            NUD_Wysokosc.Value = ImpositionState.TrimHeightMm
        End If

        If SB_ReadTBFirstPage.Value = True Then
            tlp2.Enabled = False
        Else
            tlp2.Enabled = True
        End If

    End Sub

    Private Sub ChB_Optymalizacja_ValueChanged(sender As Object, e As EventArgs) Handles ChB_Optymalizacja.ValueChanged

        If ChB_Optymalizacja.Value = True Then
            If My.Forms.Form_Glowna.Komunikat_sb_Optymalizacja = True Then
                ' Both dialog outcomes do the same thing: the warning is silenced for later only
                ' when the "don't show" box was ticked.
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, My.Resources.ResourceStrings.txtOstrzezenie, "", "", My.Resources.ResourceStrings.txtOK, "?"c, True) = DialogResult.Cancel Then
                    If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                        My.Forms.Form_Glowna.Komunikat_sb_Optymalizacja = False
                    End If
                Else
                    If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                        My.Forms.Form_Glowna.Komunikat_sb_Optymalizacja = False
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub CP_VisibleChanged(sender As Object, e As EventArgs) Handles CP.VisibleChanged

        If CP.Visible = True Then
            ' While the progress bar shows, the settings panel is hidden and no cancel button is
            ' bound. Escape therefore reaches the KeyDown handler as a stop request instead of
            ' closing the form.
            CancelButton = Nothing
            TableLayoutPanel1.Visible = False
            TLP.Dock = DockStyle.Fill
            Cursor.Current = Cursors.WaitCursor
        Else
            TLP.Dock = DockStyle.None
            CancelButton = BTB_Anuluj
            TableLayoutPanel1.Visible = True
            Cursor.Current = Cursors.Default
        End If

        Refresh()

    End Sub

    Private Sub Dodatkowe_Rozcinacz_RW_FormClosing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Restores the decoration setting turned off in the Shown handler.
        SettingsExporter.DecorationsEnabled = True

    End Sub

End Class
End Namespace
