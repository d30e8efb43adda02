' Turns text into Code 128 barcodes laid out as PDF pages, either for a single value typed into
' the form or for every line of a chosen text file. Oblicz_kod rebuilds a preview whenever a size,
' margin, text or alignment control changes, shows the resulting page size and enables the export
' button only when the value could be drawn. The export paths share one recipe: colours are built
' from the stored CMYK percentages or spot settings, the page is sized to the symbol plus twice
' each margin, and the code is placed at the margin offset. Colours are edited through Form_Kolor
' by way of shared ImpositionState fields, and a batch can be interrupted with Escape through the
' Przerwij flag.
Imports DevComponents.DotNetBar
Imports System.ComponentModel
Imports System.IO
Imports ceTe.DynamicPDF
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
''' <summary>
''' State that outlives a single export sits in fields: the two colour sets, the spot settings, the
''' input path and the abort flag. Every size, margin and option is read straight from the controls
''' at the moment a page is built.
''' </summary>
Public Class Dodatkowe_Code128
    ''' <summary>
    ''' Receives each PDF drawn by the preview and by the batch's per-line draw. The preview
    ''' replaces it with a new stream every time it runs, while the batch keeps drawing into
    ''' whichever stream is current.
    ''' </summary>
    Dim Bufor_do_pdf As MemoryStream
    ''' <summary>
    ''' Set by the Escape key handler and polled once per input line in both batch loops. A declined
    ''' abort prompt resets it to False so the loop carries on.
    ''' </summary>
    Private Przerwij As Boolean = False
    Private ReadOnly Grub1 As Integer = 0

    ' ------------------------------------
    Private Kolor_K1 As Single = 0
    ''' <summary>
    ''' Together with Kolor_K1 these hold the code colour as CMYK percentages; the defaults give
    ''' black (k 100). Each is divided by 100 when a DynamicPDF CmykColor is built, so k 100 becomes
    ''' 1.0.
    ''' </summary>
    Private Kolor_K2 As Single = 0
    Private Kolor_K3 As Single = 0
    Private Kolor_K4 As Single = 100

    ''' <summary>
    ''' Background colour in the same percentage form, all zero by default, i.e. no ink. The
    ''' background rectangle is only placed on the page when SB_TloPrzezroczyste is off.
    ''' </summary>
    Private Kolor_T1 As Single = 0
    Private Kolor_T2 As Single = 0
    Private Kolor_T3 As Single = 0
    Private Kolor_T4 As Single = 0

    ''' <summary>
    ''' Spot settings for the bars and text. When kkSpot is True the exports use a SpotColor named
    ''' kkSpotName with kkSpotTinta divided by 100 as its tint (50 gives 0.5), and the Kolor_K
    ''' values become the ink's CMYK alternate.
    ''' </summary>
    Public kkSpot As Boolean
    Public kkSpotName As String
    Public kkSpotTinta As Byte

    ''' <summary>
    ''' Spot settings for the background rectangle, paired with the Kolor_T values in the same way.
    ''' </summary>
    Public ktSpot As Boolean
    Public ktSpotName As String
    Public ktSpotTinta As Byte
    ' ------------------------------------

    Dim Zapamietaj_Wartosc_Z_Kontrolki As String = ""
    Dim Nazwa_Kodu As String
    ''' <summary>
    ''' Path of the text file chosen in Button_Otworz1_Click; the single-code export also uses its
    ''' folder for its initial output path.
    ''' </summary>
    Dim Plik_In As String

    ''' <summary>
    ''' Resets the form each time it loads: left alignment, parameter panel collapsed, progress
    ''' hidden, both spot flags off. The form stays transparent until the Shown handler raises the
    ''' opacity. Oblicz_kod runs last so the size label and button state match the emptied text box.
    ''' </summary>
    Private Sub Dodatkowe_Code128_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        ' -----------------------------------------------------------------------------
        ButtonX_Wykonaj.Enabled = False
        ' -----------------------------------------------------------------------------
        btn_KolorKodu.Text = My.Resources.ResourceStrings.txtKolor_kodu & ": c" & Kolor_K1 & " m" & Kolor_K2 & " y" & Kolor_K3 & " k" & Kolor_K4
        btn_KolorTla.Text = My.Resources.ResourceStrings.txtKolor_tla & ": c" & Kolor_T1 & " m" & Kolor_T2 & " y" & Kolor_T3 & " k" & Kolor_T4
        ' -----------------------------------------------------------------------------
        Nazwa_Kodu = ""
        ' -----------------------------------------------------------------------------
        EP_Parametry.Expanded = False
        CP.Visible = False
        TB_SingleCode.Text = ""
        ButtonX_Wykonaj.Enabled = False
        ButtonX_TARight.Checked = False
        ButtonX_TALeft.Checked = True
        ButtonX_TACenter.Checked = False
        ' -----------------------------------------------------------------------------
        kkSpot = False
        ktSpot = False

        Oblicz_kod()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Builds a throwaway one-page document to preview the current settings. An empty text box is
    ''' replaced by the placeholder 1234567890 so the page size can still be measured and shown in
    ''' Lbl_rozmiar. Any exception while creating or drawing the code leaves ButtonX_Wykonaj
    ''' disabled, and an empty text box disables it afterwards, so the button ends enabled only for
    ''' a typed value that drew without error.
    ''' </summary>
    Sub Oblicz_kod()
        Cursor.Current = Cursors.WaitCursor
        ButtonX_Wykonaj.Enabled = False

        Bufor_do_pdf = New MemoryStream
        Dim MyDocument As New ceTe.DynamicPDF.Document
        Dim RectA4 As ceTe.DynamicPDF.PageElements.Rectangle = Nothing
        Dim pTemp As ceTe.DynamicPDF.Page = Nothing
        ' -----------------------------
        Dim TMP_K As New ceTe.DynamicPDF.CmykColor(Kolor_T1 / 100, Kolor_T2 / 100, Kolor_T3 / 100, Kolor_T4 / 100)
        '  -----------------------------

        Zapamietaj_Wartosc_Z_Kontrolki = TB_SingleCode.Text
        ' Scale percentage turned into a factor, e.g. 100 becomes 1.0 and 150 becomes 1.5; it is
        ' passed as the last Code128 constructor argument.
        Dim Skala As Single = nud_Skala.Value / 100
        ' Code height from the control times UnitScale. The product is stored as an Integer, so a
        ' fractional result is rounded to a whole number.
        Dim Wysokosc_kodu As Integer = Nud_WysokoscKodu.Value * SettingsExporter.UnitScale
        ' -----------------------------

        If Zapamietaj_Wartosc_Z_Kontrolki = "" Then
            Zapamietaj_Wartosc_Z_Kontrolki = "1234567890"
        End If

        Try
            Dim Code128 As New ceTe.DynamicPDF.PageElements.BarCoding.Code128(Zapamietaj_Wartosc_Z_Kontrolki, 0, 0, Wysokosc_kodu, Skala)
            Code128.Font = Form_Glowna.MyFontNormalH
            Code128.FontSize = Nud_RozmiarTekstu.Value
            Code128.ShowText = ChB_PokazTekst.Value
            Code128.TextAlign = ceTe.DynamicPDF.Align.Left

            ' Page width is the symbol width plus the left/right margin on both sides, height the
            ' code height plus the top/bottom margin twice. For example a symbol 150 wide with
            ' margin 2 and UnitScale 10 gives 150 + 2*2*10 = 190.
            RectA4 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, Code128.GetSymbolWidth() + 2 * Nud_MarginesLP.Value * SettingsExporter.UnitScale, Wysokosc_kodu + 2 * Nud_MarginesGD.Value * SettingsExporter.UnitScale, 0.0F, TMP_K)
            pTemp = New ceTe.DynamicPDF.Page(RectA4.Width, RectA4.Height, 0)
            pTemp.Elements.Add(Code128)

            ' Converts the page dimensions with ScaleFactor and rounds them to one decimal for the
            ' mm label; Abs keeps the figure positive whatever sign the dimension has.
            Lbl_rozmiar.Text = System.Math.Round(System.Math.Abs(pTemp.Dimensions.Width) * SettingsExporter.ScaleFactor, 1) & " x " & System.Math.Round(System.Math.Abs(pTemp.Dimensions.Height) * SettingsExporter.ScaleFactor, 1) & " mm"
            MyDocument.Pages.Add(pTemp)
            ' Drawing is where the value is fully rendered, so the export button is enabled only
            ' after this returns.
            MyDocument.Draw(Bufor_do_pdf)
            ButtonX_Wykonaj.Enabled = True
        Catch ex As Exception

            ButtonX_Wykonaj.Enabled = False
        End Try

        ' Checked after the Try because the placeholder can draw successfully even though nothing
        ' has been typed to export.
        If TB_SingleCode.Text = "" Then
            ButtonX_Wykonaj.Enabled = False
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Batch export from a text file with one code value per line. Colours and alignment are
    ''' resolved once before the loop. SB_KodyOsobno chooses the mode: off writes every code as a
    ''' page of one PDF named through a save dialog, on writes a separate numbered PDF per line next
    ''' to the input file. Both loops read through legacy file channel 1, and each exit path closes
    ''' it.
    ''' </summary>
    Private Sub Button_Otworz1_Click(sender As Object, e As EventArgs) Handles Button_Otworz1.Click
        Dim TMP_S As String = ""
        Dim KanalNF As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            Plik_In = OpenFileDialog1.FileName
            ' Default output path in the input folder with a .pdf extension. Both modes overwrite
            ' it before saving, but the separate-files mode still opens its folder at the end when
            ' no line produced a file.
            KanalNF = Path.GetDirectoryName(Plik_In) & "\" & Path.GetFileNameWithoutExtension(Plik_In) & ".pdf"

            SaveFileDialog1.FileName = Path.GetFileNameWithoutExtension(Plik_In) & ".pdf"
            Przerwij = False

            ' Background colour: plain CMYK, or a spot colour whose ink carries the CMYK values as
            ' its alternate. When the spot name equals the resource string txtWykrojnik, the
            ' shared ImpositionState.CutMarkInk replaces the ink built from the name.
            Dim TMP_K As ceTe.DynamicPDF.Color = Nothing
            ' -----------------------------
            If ktSpot = False Then
                TMP_K = New ceTe.DynamicPDF.CmykColor(Kolor_T1 / 100, Kolor_T2 / 100, Kolor_T3 / 100, Kolor_T4 / 100)
            End If
            If ktSpot = True Then
                Dim ktSNK As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(Kolor_T1 / 100, Kolor_T2 / 100, Kolor_T3 / 100, Kolor_T4 / 100)
                Dim ktSIn As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(ktSpotName, ktSNK)
                TMP_K = New ceTe.DynamicPDF.SpotColor(ktSpotTinta / 100, ktSIn)
                If ktSpotName = My.Resources.ResourceStrings.txtWykrojnik Then
                    TMP_K = New ceTe.DynamicPDF.SpotColor(ktSpotTinta / 100, ImpositionState.CutMarkInk)
                End If

                ' Other spot names are recorded in SettingsExporter.FontCache as c+m+y+k, for
                ' example 0+0+0+100, replacing any earlier entry under the same name.
                If ktSpotName <> My.Resources.ResourceStrings.txtWykrojnik Then
                    SettingsExporter.FontCache.Remove(ktSpotName)
                    SettingsExporter.FontCache.Add(ktSpotName, Kolor_T1 & "+" & Kolor_T2 & "+" & Kolor_T3 & "+" & Kolor_T4)
                End If
            End If
            ' -----------------------------
            Dim TMP_Kod As ceTe.DynamicPDF.Color = Nothing
            ' Bar and text colour, resolved by the same rules from the Kolor_K values and the
            ' kkSpot settings.
            If kkSpot = False Then
                TMP_Kod = New ceTe.DynamicPDF.CmykColor(Kolor_K1 / 100, Kolor_K2 / 100, Kolor_K3 / 100, Kolor_K4 / 100)
            End If

            If kkSpot = True Then
                Dim ktSNK As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(Kolor_K1 / 100, Kolor_K2 / 100, Kolor_K3 / 100, Kolor_K4 / 100)
                Dim ktSIn As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(kkSpotName, ktSNK)
                TMP_Kod = New ceTe.DynamicPDF.SpotColor(kkSpotTinta / 100, ktSIn)
                If kkSpotName = My.Resources.ResourceStrings.txtWykrojnik Then
                    TMP_Kod = New ceTe.DynamicPDF.SpotColor(kkSpotTinta / 100, ImpositionState.CutMarkInk)
                End If

                If kkSpotName <> My.Resources.ResourceStrings.txtWykrojnik Then
                    SettingsExporter.FontCache.Remove(kkSpotName)
                    SettingsExporter.FontCache.Add(kkSpotName, Kolor_K1 & "+" & Kolor_K2 & "+" & Kolor_K3 & "+" & Kolor_K4)
                End If
            End If
            ' -----------------------------

            Dim Skala As Single = nud_Skala.Value / 100
            Dim Wysokosc_kodu As Integer = Nud_WysokoscKodu.Value * SettingsExporter.UnitScale

            Dim RectA4 As ceTe.DynamicPDF.PageElements.Rectangle = Nothing
            Dim pTemp As ceTe.DynamicPDF.Page = Nothing
            ' -----------------------------
            Dim Ustawieniontalignment As ceTe.DynamicPDF.Align = ceTe.DynamicPDF.Align.Left


            ' Later checks override earlier ones. ButtonX_T_Checked_Changed unchecks the other two
            ' on every click, and left stays in effect when none is checked.
            If ButtonX_TALeft.Checked = True Then
                Ustawieniontalignment = ceTe.DynamicPDF.Align.Left
            End If

            If ButtonX_TACenter.Checked = True Then
                Ustawieniontalignment = ceTe.DynamicPDF.Align.Center
            End If

            If ButtonX_TARight.Checked = True Then
                Ustawieniontalignment = ceTe.DynamicPDF.Align.Right
            End If

            ' Combined mode: nothing is read or written unless the save dialog is confirmed.
            If SB_KodyOsobno.Value = False Then
                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    KanalNF = SaveFileDialog1.FileName

                    Cursor.Current = Cursors.WaitCursor
                    CP.Visible = True
                    CP.Value = 1
                    ' The progress maximum is the file's total line count, including lines that
                    ' are later skipped as empty.
                    CP.Maximum = File.ReadAllLines(Plik_In).Length

                    ' Channel 1 is the legacy VB file handle; every early exit below calls
                    ' FileClose(1) before leaving.
                    FileOpen(1, Plik_In, OpenMode.Input)
                    Dim MyDocument_in As New ceTe.DynamicPDF.Document

                    Cursor.Current = Cursors.WaitCursor
                    ' Application.DoEvents lets the Escape key event run between lines, so
                    ' Przerwij can be set while the batch is working.
                    Do While EOF(1) = False
                        Application.DoEvents()
                        ' -----------------------------
                        If Przerwij = True Then
                            ' A confirmed prompt abandons the batch without saving anything; any
                            ' other answer clears the flag and continues with the next line.
                            If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                                CP.Value = 0
                                CP.Visible = False
                                FileClose(1)
                                Exit Sub
                            End If
                            Przerwij = False
                        End If
                        ' -----------------------------
                        TMP_S = LineInput(1)
                        ' Lines that fail this emptiness test produce no page and do not advance
                        ' CP.Value.
                        If TMP_S <> "" Or TMP_S <> Nothing Then
                            Dim MyDocument_out_jeden As ceTe.DynamicPDF.Document

                            Try
                                ' Any exception while building a page reports the line and stops
                                ' the whole batch; pages gathered for earlier lines are not saved.
                                Dim Code128 As New ceTe.DynamicPDF.PageElements.BarCoding.Code128(TMP_S, 0, 0, Wysokosc_kodu, Skala)
                                Code128.Font = Form_Glowna.MyFontNormalH
                                Code128.FontSize = Nud_RozmiarTekstu.Value
                                Code128.TextColor = TMP_Kod
                                Code128.ShowText = ChB_PokazTekst.Value
                                Code128.TextAlign = Ustawieniontalignment

                                ' Same sizing as the preview; the code is then offset by one
                                ' margin on each axis so the space around it is equal on both
                                ' sides.
                                RectA4 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, Code128.GetSymbolWidth() + 2 * Nud_MarginesLP.Value * SettingsExporter.UnitScale, Wysokosc_kodu + 2 * Nud_MarginesGD.Value * SettingsExporter.UnitScale, 0.0F, TMP_K)
                                Code128.Color = TMP_Kod
                                Code128.X = Nud_MarginesLP.Value * SettingsExporter.UnitScale
                                Code128.Y = Nud_MarginesGD.Value * SettingsExporter.UnitScale

                                pTemp = New ceTe.DynamicPDF.Page(RectA4.Width, RectA4.Height, 0)
                                ' With a transparent background the rectangle is left off the
                                ' page, but its width and height still set the page size.
                                If SB_TloPrzezroczyste.Value = False Then
                                    pTemp.Elements.Add(RectA4)
                                End If
                                pTemp.Elements.Add(Code128)


                                ' When merging is enabled, SettingsExporter adds its secondary
                                ' area to every page.
                                If SettingsExporter.IsMergeEnabled = True Then
                                    SettingsExporter.DecorateWithSecondaryArea(pTemp)
                                End If

                            Catch ex As Exception
                                ' The number shown is CP.Value, which starts at 1 and rises only
                                ' after a page draws, so it is the 1-based position among the
                                ' lines not skipped.
                                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & " " & CP.Value & ": " & TMP_S & ": " & ex.Message.ToString() & vbCrLf & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                FileClose(1)
                                CP.Visible = False
                                CP.Value = 0
                                Exit Sub
                            End Try
                            ' The page goes into the combined document and also into a one-page
                            ' document that is drawn at once, so a drawing failure is reported
                            ' against the current line instead of surfacing only when the combined
                            ' file is saved.
                            MyDocument_out_jeden = New ceTe.DynamicPDF.Document
                            MyDocument_in.Pages.Add(pTemp)
                            MyDocument_out_jeden.Pages.Add(pTemp)

                            Try
                                MyDocument_out_jeden.Draw(Bufor_do_pdf)
                                CP.Value = CP.Value + 1
                            Catch ex As Exception
                                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & " " & CP.Value & ": " & TMP_S & ": " & ex.Message.ToString() & vbCrLf & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                FileClose(1)
                                CP.Visible = False
                                CP.Value = 0

                                Exit Sub
                            End Try
                        End If
                    Loop

                    FileClose(1)
                    ' After a successful save the shell opens the output folder and then the PDF;
                    ' a failure there only shows a message, as the file is already written.
                    If SettingsExporter.SaveDocument(MyDocument_in, SaveFileDialog1.FileName, False) = True Then
                        Try
                            System.Diagnostics.Process.Start(Path.GetDirectoryName(KanalNF))
                            System.Diagnostics.Process.Start(KanalNF)

                        Catch ex As Exception
                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & " " & CP.Value & ": " & TMP_S & ": " & ex.Message.ToString() & vbCrLf & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                            FileClose(1)
                            CP.Visible = False
                            CP.Value = 0
                        End Try
                    End If
                    FileClose(1)

                    CP.Visible = False
                    CP.Value = 0
                End If
            End If

            '''''''''''''''
            If SB_KodyOsobno.Value = True Then
                ' Separate-files mode: no save dialog, and each accepted line becomes its own PDF
                ' in the input file's folder.
                Cursor.Current = Cursors.WaitCursor
                CP.Visible = True
                CP.Value = 1
                CP.Maximum = File.ReadAllLines(Plik_In).Length
                Dim Licznik_Linii As Integer = 0
                Dim Zera_Str As String = ""

                FileOpen(1, Plik_In, OpenMode.Input)

                Cursor.Current = Cursors.WaitCursor
                Do While EOF(1) = False
                    Application.DoEvents()
                    ' -----------------------------
                    If Przerwij = True Then
                        If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                            CP.Value = 0
                            CP.Visible = False
                            FileClose(1)
                            Exit Sub
                        End If
                        Przerwij = False
                    End If
                    ' -----------------------------
                    TMP_S = LineInput(1)

                    If TMP_S <> "" Or TMP_S <> Nothing Then
                        Dim MyDocument_out_jeden As New ceTe.DynamicPDF.Document

                        ' Pads the counter with leading zeros to the digit count of the line total
                        ' so the files sort in order. With 120 lines, counter 7 gives 3 - 1 = 2
                        ' zeros and the name ending " - 007.pdf"; once the counter reaches the
                        ' total no padding is added.
                        If CP.Value < CP.Maximum Then
                            Zera_Str = ""
                            For Licznik_Linii = 1 To Len(CStr(Val(CP.Maximum))) - Len(CStr(Val(CP.Value)))
                                Zera_Str &= "0"
                            Next Licznik_Linii
                        Else
                            Zera_Str = ""
                        End If
                        KanalNF = Path.GetDirectoryName(Plik_In) & "\" & Path.GetFileNameWithoutExtension(Plik_In) & " - " & Zera_Str & CP.Value & ".pdf"


                        Try
                            Dim Code128 As New ceTe.DynamicPDF.PageElements.BarCoding.Code128(TMP_S, 0, 0, Wysokosc_kodu, Skala)
                            Code128.Font = Form_Glowna.MyFontNormalH
                            Code128.FontSize = Nud_RozmiarTekstu.Value
                            Code128.TextColor = TMP_Kod
                            Code128.ShowText = ChB_PokazTekst.Value
                            Code128.TextAlign = Ustawieniontalignment

                            RectA4 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, Code128.GetSymbolWidth() + 2 * Nud_MarginesLP.Value * SettingsExporter.UnitScale, Wysokosc_kodu + 2 * Nud_MarginesGD.Value * SettingsExporter.UnitScale, 0.0F, TMP_K)
                            Code128.Color = TMP_Kod
                            Code128.X = Nud_MarginesLP.Value * SettingsExporter.UnitScale
                            Code128.Y = Nud_MarginesGD.Value * SettingsExporter.UnitScale

                            pTemp = New ceTe.DynamicPDF.Page(RectA4.Width, RectA4.Height, 0)
                            If SB_TloPrzezroczyste.Value = False Then
                                pTemp.Elements.Add(RectA4)
                            End If
                            pTemp.Elements.Add(Code128)

                            If SettingsExporter.IsMergeEnabled = True Then
                                SettingsExporter.DecorateWithSecondaryArea(pTemp)
                            End If

                            MyDocument_out_jeden.Pages.Add(pTemp)
                        Catch ex As Exception
                            ' Unlike the combined mode, files already written for earlier lines
                            ' stay on disk when a later line fails.
                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & " " & CP.Value & ": " & TMP_S & ": " & ex.Message.ToString() & vbCrLf & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                            FileClose(1)
                            CP.Visible = False
                            CP.Value = 0

                            Exit Sub
                        End Try

                        ' IsOutputFileLocked is raised before TryPrepareOutputFile is tried. The
                        ' loop ends either when that call returns True or after a failed try while
                        ' the flag is still set, and the file is written only if the flag is False
                        ' by then; otherwise no file is written for this line, no message is
                        ' shown, and the counter still advances.
                        Try
                            ImpositionState.IsOutputFileLocked = True
                            Do Until ImpositionState.TryPrepareOutputFile(KanalNF)
                                If ImpositionState.IsOutputFileLocked = True Then
                                    Exit Do
                                End If
                            Loop

                            ' Per-file output settings: optimisation built with False, compression
                            ' level 6, and disk buffering switched off with its location set to
                            ' the SettingsExporter base folder.
                            Dim oOptimization As New ceTe.DynamicPDF.DocumentOptimization(False)
                            MyDocument_out_jeden.CompressionLevel = 6
                            MyDocument_out_jeden.Optimization = oOptimization

                            Dim oDiskBufferingOptions As DiskBufferingOptions = New DiskBufferingOptions
                            oDiskBufferingOptions.Enabled = False
                            oDiskBufferingOptions.Location = SettingsExporter.BasePath & "\"
                            MyDocument_out_jeden.DiskBuffering = oDiskBufferingOptions

                            If ImpositionState.IsOutputFileLocked = False Then
                                Try
                                    SettingsExporter.SaveDocument(MyDocument_out_jeden, KanalNF, False)
                                Catch ex As Exception
                                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & " " & CP.Value & ": " & TMP_S & ": " & ex.Message.ToString() & vbCrLf & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                    FileClose(1)
                                    CP.Visible = False
                                    CP.Value = 0

                                    Exit Sub
                                End Try
                            End If

                            ' The counter advances after the save attempt, so the next file name
                            ' and any later error message use the following number.
                            CP.Value = CP.Value + 1
                        Catch ex As Exception
                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & " " & CP.Value & ": " & TMP_S & ": " & ex.Message.ToString() & vbCrLf & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                            FileClose(1)
                            CP.Visible = False
                            CP.Value = 0

                            Exit Sub
                        End Try
                    End If
                Loop
                FileClose(1)
                CP.Visible = False
                CP.Value = 0

                ' Opens the folder of the last computed path; a failure here is ignored because
                ' every file has already been written.
                Try
                    System.Diagnostics.Process.Start(Path.GetDirectoryName(KanalNF))
                Catch ex As Exception
                End Try

            End If
        End If

        Me.Refresh()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Form_Kolor reads and writes the colour through shared ImpositionState fields. CyanPercent,
    ''' MagentaPercent, YellowPercent and BlackPercent carry c, m, y and k, while IsSpotColor, SpotColorName and
    ''' f_Kolor_Spot_Tinta carry the spot flag, name and tint. Their earlier values are not restored
    ''' here.
    ''' </summary>
    Private Sub btn_KolorKodu_Click(sender As Object, e As EventArgs) Handles btn_KolorKodu.Click
        ' The current code colour is staged in the shared fields before the dialog opens.
        ImpositionState.CyanPercent = Kolor_K1
        ImpositionState.MagentaPercent = Kolor_K2
        ImpositionState.YellowPercent = Kolor_K3
        ImpositionState.BlackPercent = Kolor_K4

        ImpositionState.IsSpotColor = kkSpot
        ImpositionState.SpotColorName = kkSpotName
        ImpositionState.SpotTint = kkSpotTinta
        Form_Kolor.ShowDialog()

        ' Cancelling leaves the code colour unchanged, though the staged values stay in
        ' ImpositionState.
        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            Kolor_K1 = ImpositionState.CyanPercent
            Kolor_K2 = ImpositionState.MagentaPercent
            Kolor_K3 = ImpositionState.YellowPercent
            Kolor_K4 = ImpositionState.BlackPercent

            kkSpot = ImpositionState.IsSpotColor
            kkSpotName = ImpositionState.SpotColorName
            kkSpotTinta = ImpositionState.SpotTint


            ' The caption shows CMYK percentages, or the spot name and its tint as a percentage
            ' when a spot colour was chosen.
            If kkSpot = False Then btn_KolorKodu.Text = My.Resources.ResourceStrings.txtKolor_kodu & ": c" & Kolor_K1 & " m" & Kolor_K2 & " y" & Kolor_K3 & " k" & Kolor_K4
            If kkSpot = True Then btn_KolorKodu.Text = My.Resources.ResourceStrings.txtKolor_kodu & ": " & kkSpotName & " " & My.Resources.ResourceStrings.txtOdcien & ": " & kkSpotTinta & "%"

        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Edits the background colour through the same shared fields and Form_Kolor as the code colour
    ''' button; only an OK result copies the values back into the Kolor_T and kt fields and
    ''' refreshes the caption.
    ''' </summary>
    Private Sub btn_KolorTla_Click(sender As Object, e As EventArgs) Handles btn_KolorTla.Click
        ImpositionState.CyanPercent = Kolor_T1
        ImpositionState.MagentaPercent = Kolor_T2
        ImpositionState.YellowPercent = Kolor_T3
        ImpositionState.BlackPercent = Kolor_T4

        ImpositionState.IsSpotColor = ktSpot
        ImpositionState.SpotColorName = ktSpotName
        ImpositionState.SpotTint = ktSpotTinta
        Form_Kolor.ShowDialog()

        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            Kolor_T1 = ImpositionState.CyanPercent
            Kolor_T2 = ImpositionState.MagentaPercent
            Kolor_T3 = ImpositionState.YellowPercent
            Kolor_T4 = ImpositionState.BlackPercent

            ktSpot = ImpositionState.IsSpotColor
            ktSpotName = ImpositionState.SpotColorName
            ktSpotTinta = ImpositionState.SpotTint

            If ktSpot = False Then btn_KolorTla.Text = My.Resources.ResourceStrings.txtKolor_tla & ": c" & Kolor_T1 & " m" & Kolor_T2 & " y" & Kolor_T3 & " k" & Kolor_T4
            If ktSpot = True Then btn_KolorTla.Text = My.Resources.ResourceStrings.txtKolor_tla & ": " & ktSpotName & " " & My.Resources.ResourceStrings.txtOdcien & ": " & ktSpotTinta & "%"
        End If
    End Sub

    ''' <summary>
    ''' Scale changes only refresh the preview; the exports read nud_Skala again when they run.
    ''' </summary>
    Private Sub nud_Skala_ValueChanged(sender As Object, e As EventArgs) Handles nud_Skala.ValueChanged
        Oblicz_kod()
    End Sub

    ''' <summary>
    ''' Exports the value typed in TB_SingleCode as a one-page PDF, applying the colour, alignment,
    ''' position, background and merge settings that the preview does not. The suggested file name
    ''' is the value plus .pdf, and after a successful save the folder and the file are opened, with
    ''' shell errors ignored.
    ''' </summary>
    Private Sub ButtonX_Wykonaj_Click(sender As Object, e As EventArgs) Handles ButtonX_Wykonaj.Click
        Cursor.Current = Cursors.WaitCursor

        Dim MyDocument As New ceTe.DynamicPDF.Document
        ' -----------------------------
        Dim TMP_K As ceTe.DynamicPDF.Color = Nothing
        ' -----------------------------
        If ktSpot = False Then
            TMP_K = New ceTe.DynamicPDF.CmykColor(Kolor_T1 / 100, Kolor_T2 / 100, Kolor_T3 / 100, Kolor_T4 / 100)
        End If

        If ktSpot = True Then
            Dim ktSNK As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(Kolor_T1 / 100, Kolor_T2 / 100, Kolor_T3 / 100, Kolor_T4 / 100)
            Dim ktSIn As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(ktSpotName, ktSNK)
            TMP_K = New ceTe.DynamicPDF.SpotColor(ktSpotTinta / 100, ktSIn)
            If ktSpotName = My.Resources.ResourceStrings.txtWykrojnik Then
                TMP_K = New ceTe.DynamicPDF.SpotColor(ktSpotTinta / 100, ImpositionState.CutMarkInk)
            End If

            If ktSpotName <> My.Resources.ResourceStrings.txtWykrojnik Then
                SettingsExporter.FontCache.Remove(ktSpotName)
                SettingsExporter.FontCache.Add(ktSpotName, Kolor_T1 & "+" & Kolor_T2 & "+" & Kolor_T3 & "+" & Kolor_T4)
            End If
        End If
        ' -----------------------------
        Dim TMP_Kod As ceTe.DynamicPDF.Color = Nothing
        If kkSpot = False Then
            TMP_Kod = New ceTe.DynamicPDF.CmykColor(Kolor_K1 / 100, Kolor_K2 / 100, Kolor_K3 / 100, Kolor_K4 / 100)
        End If

        If kkSpot = True Then
            Dim ktSNK As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(Kolor_K1 / 100, Kolor_K2 / 100, Kolor_K3 / 100, Kolor_K4 / 100)
            Dim ktSIn As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(kkSpotName, ktSNK)
            TMP_Kod = New ceTe.DynamicPDF.SpotColor(kkSpotTinta / 100, ktSIn)
            If kkSpotName = My.Resources.ResourceStrings.txtWykrojnik Then
                TMP_Kod = New ceTe.DynamicPDF.SpotColor(kkSpotTinta / 100, ImpositionState.CutMarkInk)
            End If

            If kkSpotName <> My.Resources.ResourceStrings.txtWykrojnik Then
                SettingsExporter.FontCache.Remove(kkSpotName)
                SettingsExporter.FontCache.Add(kkSpotName, Kolor_K1 & "+" & Kolor_K2 & "+" & Kolor_K3 & "+" & Kolor_K4)
            End If
        End If
        ' -----------------------------

        Dim Skala As Single = nud_Skala.Value / 100
        Dim Wysokosc_kodu As Integer = Nud_WysokoscKodu.Value * SettingsExporter.UnitScale

        Dim RectA4 As ceTe.DynamicPDF.PageElements.Rectangle = Nothing
        Dim pTemp As ceTe.DynamicPDF.Page = Nothing
        Zapamietaj_Wartosc_Z_Kontrolki = TB_SingleCode.Text
        ' -----------------------------------------------------------------------------
        Dim Ustawieniontalignment As ceTe.DynamicPDF.Align = ceTe.DynamicPDF.Align.Left

        If ButtonX_TALeft.Checked = True Then
            Ustawieniontalignment = ceTe.DynamicPDF.Align.Left
        End If
        If ButtonX_TACenter.Checked = True Then
            Ustawieniontalignment = ceTe.DynamicPDF.Align.Center
        End If
        If ButtonX_TARight.Checked = True Then
            Ustawieniontalignment = ceTe.DynamicPDF.Align.Right
        End If
        ' -----------------------------------------------------------------------------
        Dim Code128 As New ceTe.DynamicPDF.PageElements.BarCoding.Code128(Zapamietaj_Wartosc_Z_Kontrolki, 0, 0, Wysokosc_kodu, Skala)
        Code128.Font = Form_Glowna.MyFontNormalH
        Code128.FontSize = Nud_RozmiarTekstu.Value
        Code128.TextColor = TMP_Kod
        Code128.ShowText = ChB_PokazTekst.Value
        Code128.TextAlign = Ustawieniontalignment
        ' -----------------------------------------------------------------------------
        RectA4 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, Code128.GetSymbolWidth() + 2 * Nud_MarginesLP.Value * SettingsExporter.UnitScale, Wysokosc_kodu + 2 * Nud_MarginesGD.Value * SettingsExporter.UnitScale, 0.0F, TMP_K)
        Code128.Color = TMP_Kod
        Code128.X = Nud_MarginesLP.Value * SettingsExporter.UnitScale
        Code128.Y = Nud_MarginesGD.Value * SettingsExporter.UnitScale

        pTemp = New ceTe.DynamicPDF.Page(RectA4.Width, RectA4.Height, 0)
        If SB_TloPrzezroczyste.Value = False Then
            pTemp.Elements.Add(RectA4)
        End If
        pTemp.Elements.Add(Code128)

        If SettingsExporter.IsMergeEnabled = True Then
            SettingsExporter.DecorateWithSecondaryArea(pTemp)
        End If

        MyDocument.Pages.Add(pTemp)
        ' Initial path is the input file's folder plus the value; when the dialog is confirmed it
        ' is replaced by the chosen name before use.
        Dim TMP_Dane_do_zapisu As String = Path.GetDirectoryName(Plik_In) & "\" & Zapamietaj_Wartosc_Z_Kontrolki & ".pdf"

        SaveFileDialog1.FileName = Zapamietaj_Wartosc_Z_Kontrolki & ".pdf"

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TMP_Dane_do_zapisu = SaveFileDialog1.FileName
            If SettingsExporter.SaveDocument(MyDocument, SaveFileDialog1.FileName, False) = True Then
                Try
                    System.Diagnostics.Process.Start(Path.GetDirectoryName(TMP_Dane_do_zapisu))
                    System.Diagnostics.Process.Start(TMP_Dane_do_zapisu)
                Catch ex As Exception
                End Try
            End If
        End If
        Me.Refresh()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Margin changes alter the page size, so the preview and the size label are recomputed.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles Nud_MarginesLP.ValueChanged
        Oblicz_kod()
    End Sub

    ''' <summary>
    ''' Same recomputation for the top/bottom margin, which feeds the page height.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged_1(sender As Object, e As EventArgs) Handles Nud_MarginesGD.ValueChanged
        Oblicz_kod()
    End Sub

    Private Sub NumericUpDown1_ValueChanged_2(sender As Object, e As EventArgs)
        Oblicz_kod()
    End Sub

    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs)
        Oblicz_kod()
    End Sub

    Private Sub NumericUpDown3_ValueChanged(sender As Object, e As EventArgs)
        Oblicz_kod()
    End Sub

    Private Sub NumericUpDown4_ValueChanged(sender As Object, e As EventArgs)
        Oblicz_kod()
    End Sub

    ''' <summary>
    ''' Each keystroke rebuilds the preview, which also decides whether the export button is
    ''' enabled.
    ''' </summary>
    Private Sub TB_SingleCode_TextChanged(sender As Object, e As EventArgs) Handles TB_SingleCode.TextChanged
        Oblicz_kod()
    End Sub

    ''' <summary>
    ''' Switches the layout between batch and normal mode. While the progress control is visible,
    ''' Escape is no longer bound to BTB_Anuluj and the parameter panels are hidden; when it hides
    ''' again the binding and panels return.
    ''' </summary>
    Private Sub CP_VisibleChanged(sender As Object, e As EventArgs) Handles CP.VisibleChanged
        If CP.Visible = True Then
            Me.CancelButton = Nothing
            TableLayoutPanel13.Visible = False
            EP_Parametry.Visible = False
            TLP.Dock = DockStyle.Fill
            Cursor.Current = Cursors.WaitCursor
        Else
            Me.CancelButton = BTB_Anuluj
            TLP.Dock = DockStyle.None
            EP_Parametry.Visible = True
            TableLayoutPanel13.Visible = True
            Cursor.Current = Cursors.Default
        End If
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' Escape only raises the flag; the running batch loop notices it on its next line and asks
    ''' before stopping.
    ''' </summary>
    Private Sub Debug_Module_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Przerwij = True
        End If
    End Sub

    Private Sub Nud_WysokoscKodu_ValueChanged(sender As Object, e As EventArgs) Handles Nud_WysokoscKodu.ValueChanged
        Oblicz_kod()
    End Sub

    Private Sub ChB_PokazTekst_ValueChanged(sender As Object, e As EventArgs) Handles ChB_PokazTekst.ValueChanged
        Oblicz_kod()
    End Sub

    ''' <summary>
    ''' Makes the three alignment buttons act as a group by unchecking the other two according to
    ''' the sender's Name; the clicked button's own checked state is left to the control.
    ''' </summary>
    Private Sub ButtonX_T_Checked_Changed(sender As Object, e As EventArgs) Handles ButtonX_TALeft.Click, ButtonX_TACenter.Click, ButtonX_TARight.Click
        If sender.Name.ToString = "ButtonX_TALeft" Then
            ButtonX_TARight.Checked = False
            ButtonX_TACenter.Checked = False
        End If

        If sender.Name.ToString = "ButtonX_TARight" Then
            ButtonX_TALeft.Checked = False
            ButtonX_TACenter.Checked = False
        End If

        If sender.Name.ToString = "ButtonX_TACenter" Then
            ButtonX_TARight.Checked = False
            ButtonX_TALeft.Checked = False
        End If
        Oblicz_kod()
    End Sub

    ''' <summary>
    ''' Opacity was 0 since Load, so the form appears only now. SettingsExporter.DecorationsEnabled
    ''' stays off while this form is open and is switched back on by the Closing handler.
    ''' </summary>
    Private Sub Dodatkowe_Code128_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Opacity = 100
        SettingsExporter.DecorationsEnabled = False
    End Sub

    ''' <summary>
    ''' Restores the shared flag that the Shown handler cleared, so it is back on however the form
    ''' is closed.
    ''' </summary>
    Private Sub Dodatkowe_Code128_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SettingsExporter.DecorationsEnabled = True
    End Sub

End Class
End Namespace
