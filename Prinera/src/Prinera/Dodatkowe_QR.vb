' Implements a WinForms dialog that turns text into QR codes and renders them as PDF pages with
' DynamicPDF. Each settings change (text, margin, version, error-correction radio, encoding mode)
' reruns Oblicz_kod, which builds a preview page, shows its size, and enables the single-code
' export only if building succeeded. Button_Otworz1_Click reads a text file line by line. It
' either collects one page per non-blank line into one PDF or writes each line to its own numbered
' PDF. Code and background colours are held in form fields, edited through Form_Kolor via
' ImpositionState, and turned into CMYK or spot colours only at export time. The userClosing flag,
' set by Escape, is polled inside the batch loops to offer cancellation.
Imports System.ComponentModel
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements.BarCoding
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Public Class Dodatkowe_QR
    'Kontruktor
    Public Sub New()

        'Wywołanie wymagane przez projektanta.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Set to True by the Escape key handler and polled by both batch loops; each loop resets it to
    ''' False when the user declines to abort.
    ''' </summary>
    Dim userClosing As Boolean = False

    ''' <summary>
    ''' In-memory target for PDF drawing. Oblicz_kod replaces it on each preview; the combined batch
    ''' draws each page into it before adding the page to the final document.
    ''' </summary>
    Private loadedPDF As MemoryStream

    ''' <summary>
    ''' Full path of the text file chosen in Button_Otworz1_Click. Its folder and base name drive
    ''' the default output paths in both batch modes and in ButtonX_Wykonaj_Click.
    ''' </summary>
    Dim SciezkaDoUkladuStron As String
    Private ReadOnly No_Internet_Connection As Integer = 0

    ''' <summary>
    ''' CMYK percentages (0–100) for the code colour. The defaults give pure black (K = 100); each
    ''' value is divided by 100 when a colour object is built.
    ''' </summary>
    Dim C_kkSpot As Single = 0
    Dim M_kkSpot As Single = 0
    Dim Y_kkSpot As Single = 0
    Dim K_kkSpot As Single = 100

    ''' <summary>
    ''' CMYK percentages for the background. All zeros by default, so the non-spot background starts
    ''' as a CMYK colour with no ink.
    ''' </summary>
    Dim C_ktSpot As Single = 0
    Dim M_ktSpot As Single = 0
    Dim Y_ktSpot As Single = 0
    Dim K_ktSpot As Single = 0

    ''' <summary>
    ''' Spot-colour state for the code (kk) and the background (kt). When the flag is set, exports
    ''' use the name and tint (tint / 100) instead of plain CMYK, and the CMYK values become the
    ''' spot ink's alternate.
    ''' </summary>
    Public kkSpot As Boolean
    Public kkSpotName As String
    Public kkSpotTinta As Byte
    Public ktSpot As Boolean
    Public ktSpotName As String
    Public ktSpotTinta As Byte

    ''' <summary>
    ''' Text of the single code currently previewed; copied from TB_SingleCode and also reused as
    ''' the default file name for the single-code export.
    ''' </summary>
    Dim NazwaKoduDoPodgladu As String = ""
    Dim LiczbaZnakow As String


    Private Sub Dodatkowe_QR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form is kept fully transparent until the Shown handler, so the colour scheme and the
        ' first preview are in place before anything is displayed.
        Opacity = 0

        SettingsExporter.ApplyColorScheme(Me)


        'Zwalnianie zapisu do syst. Plików
        GP_RozmiarKodu.Enabled = True

        'Usuniecie okna dialogowego zapisu pliki
        SaveFileDialog1.OverwritePrompt = False


        ' Button captions show the current colour as "C,M,Y,K" percentages. With the defaults this
        ' reads 0,0,0,100 for the code and 0,0,0,0 for the background.
        btn_KolorKodu.Text = My.Resources.ResourceStrings.txtKolor_kodu & ": " & C_kkSpot & "," & M_kkSpot & "," & Y_kkSpot & "," & K_kkSpot
        btn_KolorTla.Text = My.Resources.ResourceStrings.txtKolor_tla & ": " & C_ktSpot & "," & M_ktSpot & "," & Y_ktSpot & "," & K_ktSpot


        LiczbaZnakow = ""
        EP_Parametry.Expanded = False
        ' Hiding the progress circle, if it changes visibility, runs
        ' ProgressCircle_VisibleChanged, which restores the parameter panels and the Cancel
        ' button.
        ProgressCircle.Visible = False

        TB_SingleCode.Text = ""

        ' The execute button starts disabled and is enabled only by a successful Oblicz_kod run.
        ButtonX_Wykonaj.Enabled = False

        ' Setting the index may raise SelectedIndexChanged and preview once. The explicit call
        ' below still runs when the index was already 0 and no event fired.
        CB_TrybKodowania.SelectedIndex = 0
        kkSpot = False
        ktSpot = False

        Oblicz_kod()
        Refresh()

    End Sub


    ''' <summary>
    ''' Batch export. It builds one QR page per non-blank line of the chosen file. The SB_KodyOsobno
    ''' switch picks between one combined PDF (via a save dialog) and one PDF per line under a
    ''' QR_Codes subfolder. Any exception on a line reports the line number and text, closes the
    ''' file and stops the whole batch.
    ''' </summary>
    Private Sub Button_Otworz1_Click(sender As Object, e As EventArgs) Handles Button_Otworz1.Click

        Dim wiersz As String = ""

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            Cursor.Current = Cursors.WaitCursor

            SciezkaDoUkladuStron = OpenFileDialog1.FileName


            ' Default output path: QR_Codes\<input name>.pdf next to the input file. Combined mode
            ' replaces it with the save dialog's choice; per-line mode overwrites it for every
            ' line.
            Dim SCIEZKA As String = System.IO.Path.GetDirectoryName(SciezkaDoUkladuStron) & "\QR_Codes\" & System.IO.Path.GetFileNameWithoutExtension(SciezkaDoUkladuStron) & ".pdf"

            SaveFileDialog1.FileName = System.IO.Path.GetFileNameWithoutExtension(SciezkaDoUkladuStron) & ".pdf"

            ' Cleared before the loops start, so an Escape pressed earlier does not immediately
            ' raise the abort prompt.
            userClosing = False

            ' H is the fallback. The radios are tested in H, L, Q, M order, so if more than one
            ' were checked the last match (M) would win.
            Dim ErrorCorrectionLevel As QrCodeErrorCorrectionLevel = QrCodeErrorCorrectionLevel.H

            If RadioH.Checked = True Then ErrorCorrectionLevel = QrCodeErrorCorrectionLevel.H
            If RadioL.Checked = True Then ErrorCorrectionLevel = QrCodeErrorCorrectionLevel.L
            If RadioQ.Checked = True Then ErrorCorrectionLevel = QrCodeErrorCorrectionLevel.Q
            If RadioM.Checked = True Then ErrorCorrectionLevel = QrCodeErrorCorrectionLevel.M

            ' Combo indexes 0–4 map to byte, alphanumeric, numeric, kanji and ECI modes. Any other
            ' index keeps byte encoding.
            Dim TrybQR As QrCodeEncoding = QrCodeEncoding.byteenc
            If CB_TrybKodowania.SelectedIndex = 0 Then TrybQR = QrCodeEncoding.byteenc
            If CB_TrybKodowania.SelectedIndex = 1 Then TrybQR = QrCodeEncoding.alphaNumeric
            If CB_TrybKodowania.SelectedIndex = 2 Then TrybQR = QrCodeEncoding.numeric
            If CB_TrybKodowania.SelectedIndex = 3 Then TrybQR = QrCodeEncoding.kanjimode
            If CB_TrybKodowania.SelectedIndex = 4 Then TrybQR = QrCodeEncoding.ECI

            'Kolor tła kodu QR
            Dim KolorTla As Color = Nothing
            ' Percentages are converted to the 0–1 range the colour classes take. For example,
            ' K_ktSpot = 100 becomes 1.0.
            If Not ktSpot Then KolorTla = New CmykColor(C_ktSpot / 100, M_ktSpot / 100, Y_ktSpot / 100, K_ktSpot / 100)

            If ktSpot Then

                Dim kolorCmyk As CmykColor = New CmykColor(C_ktSpot / 100, M_ktSpot / 100, Y_ktSpot / 100, K_ktSpot / 100)

                Dim spotK As SpotColorInk = New SpotColorInk(ktSpotName, kolorCmyk)
                ' The tint is a percentage held in a Byte, so 50 becomes a 0.5 tint of the named
                ' ink, with the CMYK values as its alternate appearance.
                KolorTla = New SpotColor(ktSpotTinta / 100, spotK)

                ' The name "All" is special-cased: the ink is replaced by
                ' ImpositionState.CutMarkInk, discarding the one built just above.
                If ktSpotName = "All" Then
                    KolorTla = New SpotColor(ktSpotTinta / 100, ImpositionState.CutMarkInk)
                End If

                ' For any other name, the FontCache entry keyed by the spot name is removed and
                ' re-added as "C;M;Y;K". The entry therefore always holds the latest values for
                ' that name.
                If ktSpotName <> "All" Then
                    SettingsExporter.FontCache.Remove(ktSpotName)
                    SettingsExporter.FontCache.Add(ktSpotName, C_ktSpot & ";" & M_ktSpot & ";" & Y_ktSpot & ";" & K_ktSpot)
                End If


            End If


            'Kolor kodu QR
            Dim KolorKodu As Color = Nothing

            ' The code colour is resolved exactly like the background: plain CMYK, a named spot
            ' ink with the CMYK alternate, or CutMarkInk for "All".
            If Not kkSpot Then KolorKodu = New CmykColor(C_kkSpot / 100, M_kkSpot / 100, Y_kkSpot / 100, K_kkSpot / 100)

            If kkSpot Then

                Dim kolorCmyk As CmykColor = New CmykColor(C_kkSpot / 100, M_kkSpot / 100, Y_kkSpot / 100, K_kkSpot / 100)

                Dim spotK As SpotColorInk = New SpotColorInk(kkSpotName, kolorCmyk)
                KolorKodu = New SpotColor(kkSpotTinta / 100, spotK)

                If kkSpotName = "All" Then
                    KolorKodu = New SpotColor(kkSpotTinta / 100, ImpositionState.CutMarkInk)
                End If

                If kkSpotName <> "All" Then
                    SettingsExporter.FontCache.Remove(kkSpotName)
                    SettingsExporter.FontCache.Add(kkSpotName, C_kkSpot & ";" & M_kkSpot & ";" & Y_kkSpot & ";" & K_kkSpot)
                End If


            End If


            Dim WersjaKodu As QrCodeVersion = QrCodeVersion.Version40
            ' A spinner value of 0 selects Version40. Any other value is cast to the enum member
            ' whose underlying number is one less; for example, 5 gives underlying value 4.
            If Nud_Wersja.Value = 0 Then WersjaKodu = QrCodeVersion.Version40 Else WersjaKodu = Nud_Wersja.Value - 1
            'ZAPIS UKŁADU STRON do pojedynczych plików

            If Not SB_KodyOsobno.Value Then
                ' Combined mode: cancelling the save dialog skips the whole batch, and nothing is
                ' read.
                If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

                    SCIEZKA = SaveFileDialog1.FileName


                    Cursor.Current = Cursors.WaitCursor
                    ProgressCircle.Visible = True
                    ProgressCircle.Value = 1
                    ' The maximum counts every line in the file, blank ones included, while the
                    ' value advances only for non-blank lines. The circle may therefore not reach
                    ' its maximum.
                    ProgressCircle.Maximum = File.ReadAllLines(SciezkaDoUkladuStron).Length


                    ' calyUklad collects every page for the single output file;
                    ' dodana_strona_z_kodem is replaced for each line.
                    Dim calyUklad As New Document
                    Dim dodana_strona_z_kodem As New Page

                    ' Classic VB file number 1 is used by both modes. Each early exit closes it
                    ' before returning, so the next run can open it again.
                    FileOpen(1, SciezkaDoUkladuStron, OpenMode.Input)
                    Cursor.Current = Cursors.WaitCursor
                    Do Until EOF(1)


                        ' DoEvents lets the form process Escape during the loop, which is the only
                        ' way userClosing can become True while the batch runs.
                        System.Windows.Forms.Application.DoEvents()

                        If userClosing Then
                            ' Only an OK answer aborts. Any other answer clears the flag and the
                            ' current line is processed normally.
                            If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                                ProgressCircle.Value = 0
                                ProgressCircle.Visible = False
                                FileClose(1)
                                Exit Sub
                            End If
                            userClosing = False
                        End If

                        wiersz = LineInput(1)


                        ' Blank lines are skipped. They produce no page and do not advance the
                        ' counter used for numbering and messages.
                        If wiersz <> "" Or wiersz <> Nothing Then

                            Try

                                ' The code is created at the origin; its position is set after the
                                ' symbol size is known.
                                Dim codeQR = New QrCode(wiersz, 0F, 0F, TrybQR, ErrorCorrectionLevel, WersjaKodu)
                                ' Each QR module is 1 mm wide, so the symbol size follows from the
                                ' version and data length.
                                codeQR.XDimensionMilliMeters = 1
                                ' Page size = symbol size plus the margin on both sides, converted
                                ' by UnitScale. With a margin of 2 the rectangle is symbol width +
                                ' 4·UnitScale wide, and the code sits at (2·UnitScale,
                                ' 2·UnitScale), centred.
                                Dim rec1 As New ceTe.DynamicPDF.PageElements.Rectangle(0, 0,
                                                                                   Math.Abs(codeQR.GetSymbolWidth()) + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale,
                                                                                 Math.Abs(codeQR.GetSymbolHeight()) + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, 0, KolorTla)
                                codeQR.Color = KolorKodu
                                codeQR.X = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale
                                codeQR.Y = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale

                                dodana_strona_z_kodem = New Page(rec1.Width, rec1.Height, 0)

                                ' With the transparent switch on, the background rectangle is left
                                ' out and the page holds only the code, though its size still
                                ' includes the margins.
                                If Not SwitchTransparentBackground.Value Then dodana_strona_z_kodem.Elements.Add(rec1)
                                dodana_strona_z_kodem.Elements.Add(codeQR)

                                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(dodana_strona_z_kodem)


                            Catch ex As Exception
                                ' The branches compare the exception text with the library's exact
                                ' English messages. Matches show a localised explanation; anything
                                ' else shows the raw message. The line number shown is the
                                ' counter's current value.
                                Select Case ex.Message
                                    Case "Barcode data string too long."
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & My.Resources.ResourceStrings.txtZa_dlugi_kodQR & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                    Case "Illegal character Data string contains an invalid character."
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & My.Resources.ResourceStrings.txtNieprawidlowy_znakQR & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                    Case Else
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & ex.Message.ToString & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                End Select


                                FileClose(1)
                                ProgressCircle.Visible = False
                                ProgressCircle.Value = 0
                                Exit Sub
                            End Try

                            Dim doc_tymcz_Z_kodem As Document

                            doc_tymcz_Z_kodem = New Document
                            ' The same page object goes into both the combined document and a
                            ' one-page temporary document.
                            calyUklad.Pages.Add(dodana_strona_z_kodem)
                            doc_tymcz_Z_kodem.Pages.Add(dodana_strona_z_kodem)

                            'Zapis pliku

                            Try

                                ' Drawing the one-page document makes rendering errors surface
                                ' here, per line, with the offending text, instead of only when
                                ' the combined document is saved.
                                doc_tymcz_Z_kodem.Draw(loadedPDF)



                                ' The counter advances only after a page draws. The number in
                                ' error messages is therefore the failing line's position among
                                ' non-blank lines; for example, the third non-blank line reports
                                ' 3.
                                ProgressCircle.Value = ProgressCircle.Value + 1

                            Catch ex As Exception
                                Select Case ex.Message
                                    Case "Barcode data string too long."
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & My.Resources.ResourceStrings.txtZa_dlugi_kodQR & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                    Case "Illegal character Data string contains an invalid character."
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & My.Resources.ResourceStrings.txtNieprawidlowy_znakQR & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                    Case Else
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & ex.Message.ToString & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                End Select

                                FileClose(1)
                                ProgressCircle.Visible = False
                                ProgressCircle.Value = 0
                                Exit Sub

                            End Try


                        End If

                    Loop
                    FileClose(1)
                    ' The combined PDF is written once after the whole file is read. The folder
                    ' and the file are opened through the shell only if SaveDocument reports
                    ' success.
                    If SettingsExporter.SaveDocument(calyUklad, SaveFileDialog1.FileName, False) Then

                        Try
                            Process.Start(System.IO.Path.GetDirectoryName(SCIEZKA))
                            Process.Start(SCIEZKA)

                        Catch ex As Exception
                            ' A failure to launch the shell only resets the progress display; the
                            ' saved file is kept.
                            FileClose(1)
                            ProgressCircle.Visible = False
                            ProgressCircle.Value = 0

                        End Try

                    End If
                    FileClose(1)
                    ProgressCircle.Visible = False
                    ProgressCircle.Value = 0
                End If
            End If


            'ZAPIS KODÓW QR do pojedynczych plików

            If SB_KodyOsobno.Value Then



                ' Per-line mode asks for no save location; every path is derived from the input
                ' file.
                Cursor.Current = Cursors.WaitCursor
                ProgressCircle.Visible = True
                ProgressCircle.Value = 1
                ProgressCircle.Maximum = File.ReadAllLines(SciezkaDoUkladuStron).Length

                'Nazwy plików
                Dim i As Integer = 0
                Dim Znaki_specjalne As String = ""


                FileOpen(1, SciezkaDoUkladuStron, OpenMode.Input)
                Cursor.Current = Cursors.WaitCursor
                Do Until EOF(1)

                    System.Windows.Forms.Application.DoEvents()

                    If userClosing Then
                        If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                            ProgressCircle.Value = 0
                            ProgressCircle.Visible = False
                            FileClose(1)
                            Exit Sub
                        End If
                        userClosing = False
                    End If

                    wiersz = LineInput(1)


                    If wiersz <> "" Or wiersz <> Nothing Then
                        ' A fresh document per line, so each output file holds exactly one page.
                        Dim calyUklad As New Document

                        ' Zero-padding keeps file names the same width as the maximum count. With
                        ' Maximum 120 and Value 7: 3 − 1 = 2 zeros, giving "007". When Value
                        ' reaches Maximum, no padding is added.
                        If ProgressCircle.Value < ProgressCircle.Maximum Then
                            Znaki_specjalne = ""
                            For i = 1 To Len(CStr(Val(ProgressCircle.Maximum))) - Len(CStr(Val(ProgressCircle.Value)))
                                Znaki_specjalne = Znaki_specjalne & "0"
                            Next
                        Else
                            Znaki_specjalne = ""
                        End If

                        ' For example, input "lista.txt", 7th non-blank line of 120 →
                        ' ...\QR_Codes\lista\007.pdf next to the input file.
                        SCIEZKA = System.IO.Path.GetDirectoryName(SciezkaDoUkladuStron) & "\QR_Codes\" & System.IO.Path.GetFileNameWithoutExtension(SciezkaDoUkladuStron) & "\" & Znaki_specjalne & ProgressCircle.Value & ".pdf"
                        Try
                            Dim codeQR = New QrCode(wiersz, 0F, 0F, TrybQR, ErrorCorrectionLevel, WersjaKodu)
                            codeQR.XDimensionMilliMeters = 1
                            Dim rec1 As New ceTe.DynamicPDF.PageElements.Rectangle(0, 0,
                                                                               Math.Abs(codeQR.GetSymbolWidth()) + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale,
                                                                             Math.Abs(codeQR.GetSymbolHeight()) + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, 0, KolorTla)

                            codeQR.Color = KolorKodu
                            codeQR.X = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale
                            codeQR.Y = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale

                            Dim dodana_str_z_kodem2 As New Page(rec1.Width, rec1.Height, 0)

                            If Not SwitchTransparentBackground.Value Then dodana_str_z_kodem2.Elements.Add(rec1)
                            dodana_str_z_kodem2.Elements.Add(codeQR)

                            If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(dodana_str_z_kodem2)

                            calyUklad.Pages.Add(dodana_str_z_kodem2)


                        Catch ex As Exception
                            Select Case ex.Message
                                Case "Barcode data string too long."
                                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & My.Resources.ResourceStrings.txtZa_dlugi_kodQR & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                Case "Illegal character Data string contains an invalid character."
                                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & My.Resources.ResourceStrings.txtNieprawidlowy_znakQR & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                Case Else
                                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & ex.Message.ToString & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                            End Select

                            FileClose(1)
                            ProgressCircle.Visible = False
                            ProgressCircle.Value = 0
                            Exit Sub

                        End Try
                        'Zapis pliku
                        Try
                            ' The flag is raised first. The loop retries only when
                            ' TryPrepareOutputFile returns False and has cleared the flag; a
                            ' failure that leaves the flag set ends the loop.
                            ImpositionState.IsOutputFileLocked = True
                            Do While Not ImpositionState.TryPrepareOutputFile(SCIEZKA)
                                If ImpositionState.IsOutputFileLocked Then Exit Do
                            Loop

                            ' Per-file output settings: no optimisation, compression level 6 and
                            ' disk buffering switched off (with its location still pointed at
                            ' BasePath).
                            Dim optimization As New DocumentOptimization(False)
                            calyUklad.CompressionLevel = 6
                            calyUklad.Optimization = optimization
                            Dim _Disk_buffering_options As New DiskBufferingOptions
                            _Disk_buffering_options.Enabled = False
                            _Disk_buffering_options.Location = SettingsExporter.BasePath & "\"

                            calyUklad.DiskBuffering = _Disk_buffering_options


                            ' The file is written only when preparation left the flag cleared.
                            ' Otherwise this line's file is skipped silently.
                            If Not ImpositionState.IsOutputFileLocked Then

                                Try
                                    SettingsExporter.SaveDocument(calyUklad, SCIEZKA, False)
                                Catch ex As Exception
                                    Select Case ex.Message
                                        Case "Barcode data string too long."
                                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & My.Resources.ResourceStrings.txtZa_dlugi_kodQR & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                        Case "Illegal character Data string contains an invalid character."
                                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & My.Resources.ResourceStrings.txtNieprawidlowy_znakQR & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                        Case Else
                                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & ex.Message.ToString & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                    End Select

                                    FileClose(1)
                                    ProgressCircle.Visible = False
                                    ProgressCircle.Value = 0
                                    Exit Sub

                                End Try

                            End If

                            ' The counter advances whether or not the file was written, so later
                            ' file names stay aligned with their position among non-blank lines.
                            ProgressCircle.Value = ProgressCircle.Value + 1


                        Catch ex As Exception

                            Select Case ex.Message
                                Case "Barcode data string too long."
                                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & My.Resources.ResourceStrings.txtZa_dlugi_kodQR & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                Case "Illegal character Data string contains an invalid character."
                                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & My.Resources.ResourceStrings.txtNieprawidlowy_znakQR & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                Case Else
                                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & ": " & ProgressCircle.Value & " kod: " & wiersz & " " & ex.Message.ToString & " " & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                            End Select

                            FileClose(1)
                            ProgressCircle.Visible = False
                            ProgressCircle.Value = 0
                            Exit Sub
                        End Try

                    End If

                Loop
                ' If every line was blank, SCIEZKA still holds the default path and its QR_Codes
                ' folder is opened. A shell failure is ignored.
                FileClose(1)
                ProgressCircle.Visible = False
                ProgressCircle.Value = 0
                Try
                    Process.Start(System.IO.Path.GetDirectoryName(SCIEZKA))
                Catch ex As Exception

                End Try

            End If

        End If

        ' Restores the cursor for paths that finish normally. Early Exit Sub returns leave the
        ' progress display reset but skip these lines.
        Refresh()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds a preview of TB_SingleCode's text with the current settings. It draws the code into
    ''' loadedPDF and shows the page size. ButtonX_Wykonaj is enabled only if both building and
    ''' drawing succeed, so any exception (too long, invalid character and so on) leaves it
    ''' disabled.
    ''' </summary>
    Sub Oblicz_kod()

        Cursor.Current = Cursors.WaitCursor
        ' Disabled first, so every failing path leaves the button off without extra handling.
        ButtonX_Wykonaj.Enabled = False


        ' A new stream per preview, so drawing starts from an empty buffer each time.
        loadedPDF = New MemoryStream


        Dim _doc As New Document
        Dim ramka As PageElements.Rectangle = Nothing

        ' The preview uses only the background CMYK values; spot settings and the code colour do
        ' not affect it.
        Dim Kolor As New CmykColor(C_ktSpot / 100, M_ktSpot / 100, Y_ktSpot / 100, K_ktSpot / 100)


        NazwaKoduDoPodgladu = TB_SingleCode.Text


        Dim ErrorCorrectionLevel As QrCodeErrorCorrectionLevel = QrCodeErrorCorrectionLevel.H

        If RadioH.Checked = True Then ErrorCorrectionLevel = QrCodeErrorCorrectionLevel.H
        If RadioL.Checked = True Then ErrorCorrectionLevel = QrCodeErrorCorrectionLevel.L
        If RadioQ.Checked = True Then ErrorCorrectionLevel = QrCodeErrorCorrectionLevel.Q
        If RadioM.Checked = True Then ErrorCorrectionLevel = QrCodeErrorCorrectionLevel.M

        Dim TrybQR As QrCodeEncoding = QrCodeEncoding.byteenc
        If CB_TrybKodowania.SelectedIndex = 0 Then TrybQR = QrCodeEncoding.byteenc
        If CB_TrybKodowania.SelectedIndex = 1 Then TrybQR = QrCodeEncoding.alphaNumeric
        If CB_TrybKodowania.SelectedIndex = 2 Then TrybQR = QrCodeEncoding.numeric
        If CB_TrybKodowania.SelectedIndex = 3 Then TrybQR = QrCodeEncoding.kanjimode
        If CB_TrybKodowania.SelectedIndex = 4 Then TrybQR = QrCodeEncoding.ECI

        Dim WersjaKodu As QrCodeVersion = QrCodeVersion.Version40
        If Nud_Wersja.Value = 0 Then WersjaKodu = QrCodeVersion.Version40 Else WersjaKodu = Nud_Wersja.Value - 1


        Try

            Dim codeQR As New QrCode(NazwaKoduDoPodgladu, 0.0F, 0.0F, TrybQR, ErrorCorrectionLevel, WersjaKodu)
            codeQR.XDimensionMilliMeters = 1

            ' The frame is built only to compute the page size with margins; it is never added to
            ' the preview page.
            ramka = New PageElements.Rectangle(0, 0,
                                                  Math.Abs(codeQR.GetSymbolWidth()) + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale,
                                                  Math.Abs(codeQR.GetSymbolHeight()) + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, 0, Kolor)

            codeQR.X = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale
            codeQR.Y = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale

            Dim dodana_strona_z_kodem = New Page(ramka.Width,
                                                 ramka.Height, 0)

            dodana_strona_z_kodem.Elements.Add(codeQR)

            ' The label converts the page size back with ScaleFactor and rounds to one decimal. It
            ' therefore shows the margins as well as the symbol.
            Lbl_rozmiar.Text = Math.Round(Math.Abs(dodana_strona_z_kodem.Dimensions.Width) * SettingsExporter.ScaleFactor, 1) & "mm x " & Math.Round(Math.Abs(dodana_strona_z_kodem.Dimensions.Height) * SettingsExporter.ScaleFactor, 1) & "mm"


            _doc.Pages.Add(dodana_strona_z_kodem)


            ' Drawing is the last step before enabling. Errors the library raises only at render
            ' time also keep the export disabled.
            _doc.Draw(loadedPDF)

            ButtonX_Wykonaj.Enabled = True


        Catch ex As Exception
            ButtonX_Wykonaj.Enabled = False

        End Try

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs)


        Close()
    End Sub

    Private Sub btn_KolorTla_Click(sender As Object, e As EventArgs) Handles btn_KolorTla.Click

        ' The current colour is handed to Form_Kolor through ImpositionState: C in CyanPercent, M in
        ' MagentaPercent, Y in YellowPercent, K in BlackPercent, and the spot flag in IsSpotColor. The read-back
        ' after OK must use the same mapping.
        ImpositionState.BlackPercent = CInt(K_ktSpot)
        ImpositionState.CyanPercent = CInt(C_ktSpot)
        ImpositionState.MagentaPercent = CInt(M_ktSpot)
        ImpositionState.YellowPercent = CInt(Y_ktSpot)
        ' The spot flag, name and tint travel through ImpositionState alongside the CMYK values.
        ImpositionState.IsSpotColor = ktSpot
        ImpositionState.SpotColorName = ktSpotName
        ImpositionState.SpotTint = ktSpotTinta

        Form_Kolor.ShowDialog()

        ' The fields and caption change only on OK; cancelling keeps the previous background
        ' colour.
        If Form_Kolor.DialogResult = DialogResult.OK Then
            C_ktSpot = ImpositionState.CyanPercent
            M_ktSpot = ImpositionState.MagentaPercent
            Y_ktSpot = ImpositionState.YellowPercent
            K_ktSpot = ImpositionState.BlackPercent

            ktSpot = ImpositionState.IsSpotColor
            ktSpotName = ImpositionState.SpotColorName
            ktSpotTinta = ImpositionState.SpotTint


            If Not ktSpot Then btn_KolorTla.Text = My.Resources.ResourceStrings.txtKolor_tla & ": " & C_ktSpot & "," & M_ktSpot & "," & Y_ktSpot & "," & K_ktSpot

            ' Spot colours are captioned by name and tint instead of CMYK numbers.
            If ktSpot Then btn_KolorTla.Text = My.Resources.ResourceStrings.txtKolor_tla & ": " & ktSpotName & ", " & My.Resources.ResourceStrings.txtOdcien & ": " & ktSpotTinta & "%"

        End If

    End Sub


    ''' <summary>
    ''' Same ImpositionState handshake as the background button, applied to the code colour fields.
    ''' </summary>
    Private Sub btn_KolorKodu_Click(sender As Object, e As EventArgs) Handles btn_KolorKodu.Click

        ImpositionState.BlackPercent = CInt(K_kkSpot)
        ImpositionState.CyanPercent = CInt(C_kkSpot)
        ImpositionState.MagentaPercent = CInt(M_kkSpot)
        ImpositionState.YellowPercent = CInt(Y_kkSpot)
        ImpositionState.IsSpotColor = kkSpot
        ImpositionState.SpotColorName = kkSpotName
        ImpositionState.SpotTint = kkSpotTinta

        Form_Kolor.ShowDialog()

        If Form_Kolor.DialogResult = DialogResult.OK Then
            C_kkSpot = ImpositionState.CyanPercent
            M_kkSpot = ImpositionState.MagentaPercent
            Y_kkSpot = ImpositionState.YellowPercent
            K_kkSpot = ImpositionState.BlackPercent

            kkSpot = ImpositionState.IsSpotColor
            kkSpotName = ImpositionState.SpotColorName
            kkSpotTinta = ImpositionState.SpotTint


            If Not kkSpot Then btn_KolorKodu.Text = My.Resources.ResourceStrings.txtKolor_kodu & ": " & C_kkSpot & "," & M_kkSpot & "," & Y_kkSpot & "," & K_kkSpot
            If kkSpot Then btn_KolorKodu.Text = My.Resources.ResourceStrings.txtKolor_kodu & ": " & kkSpotName & ", " & My.Resources.ResourceStrings.txtOdcien & ": " & kkSpotTinta & "%"

        End If


    End Sub


    ''' <summary>
    ''' Exports the single code in TB_SingleCode with the chosen colours. Construction here has no
    ''' Try. It relies on the button having been enabled by Oblicz_kod, which runs on every change
    ''' of text, margin, version, error level and encoding.
    ''' </summary>
    Private Sub ButtonX_Wykonaj_Click(sender As Object, e As EventArgs) Handles ButtonX_Wykonaj.Click



        Cursor.Current = Cursors.WaitCursor

        Dim _doc As New Document
        Dim ramka As PageElements.Rectangle = Nothing


        ' Colour resolution mirrors the batch export: CMYK, a named spot ink, or CutMarkInk for
        ' "All", and the FontCache entry is refreshed for named inks.
        Dim KolorTla As Color = Nothing

        If Not ktSpot Then KolorTla = New CmykColor(C_ktSpot / 100, M_ktSpot / 100, Y_ktSpot / 100, K_ktSpot / 100)

        If ktSpot Then

            Dim cmykColor2 As CmykColor = New CmykColor(C_ktSpot / 100, M_ktSpot / 100, Y_ktSpot / 100, K_ktSpot / 100)

            Dim spotK As SpotColorInk = New SpotColorInk(ktSpotName, cmykColor2)
            KolorTla = New SpotColor(ktSpotTinta / 100, spotK)

            If ktSpotName = "All" Then
                KolorTla = New SpotColor(ktSpotTinta / 100, ImpositionState.CutMarkInk)
            End If

            If ktSpotName <> "All" Then
                SettingsExporter.FontCache.Remove(ktSpotName)
                SettingsExporter.FontCache.Add(ktSpotName, C_ktSpot & ";" & M_ktSpot & ";" & Y_ktSpot & ";" & K_ktSpot)
            End If


        End If

        'Kolor kodu QR
        Dim KolorKodu As Color = Nothing

        If Not kkSpot Then KolorKodu = New CmykColor(C_kkSpot / 100, M_kkSpot / 100, Y_kkSpot / 100, K_kkSpot / 100)


        If kkSpot Then

            Dim cmykColor2 As CmykColor = New CmykColor(C_kkSpot / 100, M_kkSpot / 100, Y_kkSpot / 100, K_kkSpot / 100)

            Dim spotK As SpotColorInk = New SpotColorInk(kkSpotName, cmykColor2)
            KolorKodu = New SpotColor(kkSpotTinta / 100, spotK)

            If kkSpotName = "All" Then
                KolorKodu = New SpotColor(kkSpotTinta / 100, ImpositionState.CutMarkInk)
            End If

            If kkSpotName <> "All" Then
                SettingsExporter.FontCache.Remove(kkSpotName)
                SettingsExporter.FontCache.Add(kkSpotName, C_kkSpot & ";" & M_kkSpot & ";" & Y_kkSpot & ";" & K_kkSpot)
            End If


        End If


        NazwaKoduDoPodgladu = TB_SingleCode.Text


        Dim ErrorCorrectionLevel As QrCodeErrorCorrectionLevel = QrCodeErrorCorrectionLevel.H

        If RadioH.Checked = True Then ErrorCorrectionLevel = QrCodeErrorCorrectionLevel.H
        If RadioL.Checked = True Then ErrorCorrectionLevel = QrCodeErrorCorrectionLevel.L
        If RadioQ.Checked = True Then ErrorCorrectionLevel = QrCodeErrorCorrectionLevel.Q
        If RadioM.Checked = True Then ErrorCorrectionLevel = QrCodeErrorCorrectionLevel.M

        Dim TrybQR As QrCodeEncoding = QrCodeEncoding.byteenc
        If CB_TrybKodowania.SelectedIndex = 0 Then TrybQR = QrCodeEncoding.byteenc
        If CB_TrybKodowania.SelectedIndex = 1 Then TrybQR = QrCodeEncoding.alphaNumeric
        If CB_TrybKodowania.SelectedIndex = 2 Then TrybQR = QrCodeEncoding.numeric
        If CB_TrybKodowania.SelectedIndex = 3 Then TrybQR = QrCodeEncoding.kanjimode
        If CB_TrybKodowania.SelectedIndex = 4 Then TrybQR = QrCodeEncoding.ECI

        Dim WersjaKodu As QrCodeVersion = QrCodeVersion.Version40
        If Nud_Wersja.Value = 0 Then WersjaKodu = QrCodeVersion.Version40 Else WersjaKodu = Nud_Wersja.Value - 1


        Dim codeQR As New QrCode(NazwaKoduDoPodgladu, 0.0F, 0.0F, TrybQR, ErrorCorrectionLevel, WersjaKodu)
        codeQR.XDimensionMilliMeters = 1


        ramka = New PageElements.Rectangle(0, 0,
                                              Math.Abs(codeQR.GetSymbolWidth()) + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale,
                                              Math.Abs(codeQR.GetSymbolHeight()) + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, 0, KolorTla)


        Dim dodana_strona_z_kodem = New Page(ramka.Width,
                                             ramka.Height, 0)
        codeQR.Color = KolorKodu
        codeQR.X = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale
        codeQR.Y = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale


        ' The transparent switch leaves out the background rectangle but keeps the page size with
        ' margins.
        If Not SwitchTransparentBackground.Value Then dodana_strona_z_kodem.Elements.Add(ramka)
        dodana_strona_z_kodem.Elements.Add(codeQR)

        If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(dodana_strona_z_kodem)

        _doc.Pages.Add(dodana_strona_z_kodem)

        Dim SCIEZKA As String
        ' The default file name is the code text itself, placed in QR_Codes beside the last opened
        ' input file. The user can change it in the dialog.
        SCIEZKA = System.IO.Path.GetDirectoryName(SciezkaDoUkladuStron) & "\QR_Codes\" & NazwaKoduDoPodgladu & ".pdf"
        SaveFileDialog1.FileName = NazwaKoduDoPodgladu & ".pdf"

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

            SCIEZKA = SaveFileDialog1.FileName

            ' The folder and file are opened only when SaveDocument reports success; shell errors
            ' are ignored.
            If SettingsExporter.SaveDocument(_doc, SaveFileDialog1.FileName, False) Then
                Try
                    Process.Start(System.IO.Path.GetDirectoryName(SCIEZKA))
                    Process.Start(SCIEZKA)
                Catch ex As Exception

                End Try
            End If
        End If

        Refresh()
        Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Margin, text, version, error-level and encoding changes all rerun the preview, which also
    ''' re-validates the settings for ButtonX_Wykonaj.
    ''' </summary>
    Private Sub Nud_MarginesLP_ValueChanged(sender As Object, e As EventArgs) Handles Nud_MarginesLP.ValueChanged
        Oblicz_kod()
    End Sub


    Private Sub TB_SingleCode_TextChanged(sender As Object, e As EventArgs) Handles TB_SingleCode.TextChanged
        Oblicz_kod()
    End Sub

    Private Sub ProgressCircle_VisibleChanged(sender As Object, e As EventArgs) Handles ProgressCircle.VisibleChanged
        If ProgressCircle.Visible = True Then

            ' While a batch runs, clearing CancelButton stops Escape from activating BTB_Anuluj;
            ' Escape then only sets userClosing. The parameter panels are hidden so settings
            ' cannot change mid-run.
            Me.CancelButton = Nothing
            TableLayoutPanel13.Visible = False
            EP_Parametry.Visible = False
            TableLayoutProgress.Dock = System.Windows.Forms.DockStyle.Fill
            Cursor.Current = Cursors.WaitCursor
        Else
            ' Runs whenever the circle hides, including every batch exit path, and restores the
            ' layout and the Cancel button.
            TableLayoutProgress.Dock = System.Windows.Forms.DockStyle.None
            Me.CancelButton = BTB_Anuluj

            EP_Parametry.Visible = True
            TableLayoutPanel13.Visible = True
            Cursor.Current = Cursors.Default
        End If
        Refresh()
    End Sub


    'Dodatkowe funkcje przycisków i pól
    Private Sub Dodatkowe_QR_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only sets the flag; the batch loops decide, after asking, whether to stop.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            userClosing = True
        End If
    End Sub

    Private Sub Nud_Wersja_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Wersja.ValueChanged
        Oblicz_kod()
    End Sub


    Private Sub RadioL_CheckedChanged(sender As Object, e As EventArgs) Handles RadioL.CheckedChanged
        Oblicz_kod()
    End Sub

    Private Sub RadioM_CheckedChanged(sender As Object, e As EventArgs) Handles RadioM.CheckedChanged
        Oblicz_kod()
    End Sub

    Private Sub RadioQ_CheckedChanged(sender As Object, e As EventArgs) Handles RadioQ.CheckedChanged
        Oblicz_kod()
    End Sub

    Private Sub RadioH_CheckedChanged(sender As Object, e As EventArgs) Handles RadioH.CheckedChanged
        Oblicz_kod()
    End Sub


    Private Sub CB_TrybKodowania_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_TrybKodowania.SelectedIndexChanged
        Oblicz_kod()
    End Sub


    Private Sub Dodatkowe_QR_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Makes the form visible after loading, and turns SettingsExporter decorations off while
        ' this dialog is open.
        Opacity = 100
        SettingsExporter.DecorationsEnabled = False
    End Sub

    Private Sub Dodatkowe_QR_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Turns SettingsExporter decorations back on when the dialog closes, undoing the change
        ' made in the Shown handler.
        SettingsExporter.DecorationsEnabled = True
    End Sub
End Class
End Namespace
