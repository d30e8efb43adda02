' Builds EAN-13 barcode stickers from a text file in a form with a live preview.
' Button_Otworz1_Click sorts each line of the chosen file. Lines whose first 12 characters are
' digits go to a _ANNOT.txt file, and all other lines go to a _kody.txt file.
' Odczytaj_pierwszy_kod then loads the first code into the shared EAN13 barcode. Rysuj_kod redraws
' a one-page preview from the current controls and colours whenever a setting changes, but only
' after the Rysuj flag is set. ButtonX_Wykonaj_Click writes one page per code into a _slE.pdf
' file. File number 1 is reused by several methods, so each must close it before the next opens
' it.
Imports System.IO
Imports System.ComponentModel
Imports ceTe.DynamicPDF
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Graphics.Barcodes
Imports App.Geometry
Imports SettingsExport


Namespace Prinera
''' <summary>
''' Holds its state in private fields. The preview and the batch run both reuse the single EAN13
''' barcode object, so each rebuild sets every barcode property again before it is used.
''' </summary>
Public Class DodatkoweEAN13

    Private Wykonanie As Boolean = False
    ''' <summary>
    ''' Gate for Rysuj_kod: while False, every redraw request from a control handler does nothing.
    ''' It becomes True only after a loaded file yields a valid first code.
    ''' </summary>
    Private Rysuj As Boolean = False
    ''' <summary>
    ''' Number of non-empty lines in the _ANNOT.txt file. It sets both the page count and the
    ''' progress bar maximum of the batch run.
    ''' </summary>
    Private liczba_kodow As Integer = 0
    Private ReadOnly kolorki_znaznika(5) As O2S.Components.PDFView4NET.Annotations.PDFHighlightAnnotation
    Private ReadOnly kolorkiEAN(5) As System.Drawing.Color
    ''' <summary>
    ''' CMYK percentages from 0 to 100 for the bars. They are divided by 100 when applied, so 100
    ''' becomes a channel value of 1.0. The default is pure black.
    ''' </summary>
    Private Kolor_Kodu_Cyan As Single = 0.0
    Private Kolor_Kodu_Magenta As Single = 0.0
    Private Kolor_Kodu_Yellow As Single = 0.0
    Private Kolor_Kodu_Black As Single = 100.0

    ''' <summary>
    ''' Text colour percentages, on the same 0–100 scale as the bar colour. The default is pure
    ''' black.
    ''' </summary>
    Private Kolor_Tekstu_Cyan As Single = 0.0
    Private Kolor_Tekstu_Magenta As Single = 0.0
    Private Kolor_Tekstu_Yellow As Single = 0.0
    Private Kolor_Tekstu_Black As Single = 100.0

    ''' <summary>
    ''' Background colour percentages, all defaulting to 0.
    ''' </summary>
    Private Kolor_Tla_Cyan As Single = 0.0
    Private Kolor_Tla_Magenta As Single = 0.0
    Private Kolor_Tla_Yellow As Single = 0.0
    Private Kolor_Tla_Black As Single = 0.0

    ''' <summary>
    ''' Annotation that carries EAN13 on the preview page. The same instance is added again on each
    ''' redraw.
    ''' </summary>
    Private ReadOnly foto_znak_na_stronie_ean As New O2S.Components.PDFView4NET.Annotations.PDFBarcodeAnnotation
    ''' <summary>
    ''' Shared barcode object. Rysuj_kod configures it for the preview, and ButtonX_Wykonaj_Click
    ''' reconfigures it for each code of the batch.
    ''' </summary>
    Private ReadOnly EAN13 As New O2S.Components.PDFView4NET.Graphics.Barcodes.PDFEAN13Barcode()
    Private Nazwa_Wynikowego_pliku_PDF As String
    ''' <summary>
    ''' Font for the human-readable digits. It is created from FontDialog1.Font in Load and replaced
    ''' in btn_Font_Click.
    ''' </summary>
    Private CzcionkaEAN13 As O2S.Components.PDFView4NET.Graphics.Fonts.PDFFontBase
    Private ReadOnly Polskie_Znaki_BC As Double
    Private ReadOnly Polskie_Znaki_PDF As Double
    ''' <summary>
    ''' Path of the _ANNOT.txt file next to the input file. It receives the accepted 12-digit codes
    ''' and is read by the batch run.
    ''' </summary>
    Private Nazwa_Pliku_rysunku_do_encja As String
    ''' <summary>
    ''' Path of the _kody.txt file, which receives every non-empty input line that Odczytaj_kod
    ''' rejects.
    ''' </summary>
    Private Nazwa_Pliku_rysunku_znaku As String
    Private naklejka As Document

    ''' <summary>
    ''' Holds the path chosen in OpenFileDialog1. Both derived .txt names are built from its folder
    ''' and base name.
    ''' </summary>
    Private lista_plikow_jpg As String
    Private ReadOnly foto_Tlo As O2S.Components.PDFView4NET.Annotations.PDFAnnotation
    Private ReadOnly tikipi As Boolean = False

    Private ReadOnly jpg_obraz_rysunku As O2S.Components.PDFView4NET.Annotations.PDFImageAppearance
    ''' <summary>
    ''' Sets up captions, the font and the collapsed panels with Opacity at 0. The form becomes
    ''' visible in the Shown handler. Rysuj stays False, so control events raised during setup draw
    ''' nothing.
    ''' </summary>
    Private Sub DodatkoweEAN13_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Opacity = 0
        Rysuj = False
        SettingsExporter.ApplyColorScheme(Me)
        ButtonX_Wykonaj.Enabled = False
        GP_RozmiarNettoStrony.Enabled = True
        GP_Powiekszenie.Enabled = True
        Viewer.Visible = False
        ' Each colour button caption lists its four channels as C | M | Y | K, for example "0 | 0
        ' | 0 | 100" for the default bar colour.
        Me.btn_KolorKodu.Text = My.Resources.ResourceStrings.txtKolor_kodu & ": " & Kolor_Kodu_Cyan & " | " & Kolor_Kodu_Magenta & " | " & Kolor_Kodu_Yellow & " | " & Kolor_Kodu_Black
        Me.btn_KolorNapisu.Text = My.Resources.ResourceStrings.txtKolor_tekstu & ": " & Kolor_Tekstu_Cyan & " | " & Kolor_Tekstu_Magenta & " | " & Kolor_Tekstu_Yellow & " | " & Kolor_Tekstu_Black
        Me.btn_KolorTla.Text = My.Resources.ResourceStrings.txtKolor_tla & ": " & Kolor_Tla_Cyan & " | " & Kolor_Tla_Magenta & " | " & Kolor_Tla_Yellow & " | " & Kolor_Tla_Black
        ' The font used for the barcode digits starts as the dialog's current font, so the preview
        ' and batch agree with the btn_Font caption.
        CzcionkaEAN13 = New O2S.Components.PDFView4NET.Graphics.Fonts.TrueTypeFont(FontDialog1.Font, True, True)
        Slider1.Text = My.Resources.ResourceStrings.txtRedukcja_szerokosci_modulu & ": " & Slider1.Value & " %"
        GP_RozmiarNettoStrony.Text = My.Resources.ResourceStrings.txtDane_w_pliku_tekstowym

        Me.btn_Font.Text = My.Resources.ResourceStrings.txtFont & ": " & FontDialog1.Font.Name.ToString & ", style:" & FontDialog1.Font.Style.ToString

        ButtonX_Wykonaj.Enabled = False
        Button_Otworz1.Text = My.Resources.ResourceStrings.txtOtworz
        Me.ExpandablePanel1.Expanded = False
        Me.ExpandablePanel2.Expanded = False
        Me.ExpandablePanel3.Expanded = False
        Me.ExpandablePanel4.Expanded = False
        ProgressBar_Postep.Visible = False

        Rysuj = False
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Fits the page width first, then copies the resulting Viewer.Zoom into nud_Zoom. That raises
    ''' nud_Zoom_ValueChanged, which writes the same value back, so the numeric box and viewer stay
    ''' in step.
    ''' </summary>
    Private Sub btn_Szer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Szer.Click
        Viewer.ZoomMode = PDFZoomMode.FitWidth
        nud_Zoom.Value = CDec(Viewer.Zoom)
        Viewer.WorkMode = UserInteractiveWorkMode.Zoom
    End Sub

    Private Sub btn_Wys_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Wys.Click
        Viewer.ZoomMode = PDFZoomMode.FitHeight
        nud_Zoom.Value = CDec(Viewer.Zoom)
        Viewer.WorkMode = UserInteractiveWorkMode.Zoom
    End Sub

    ''' <summary>
    ''' Single place where a numeric zoom reaches the viewer. The preset buttons below only change
    ''' nud_Zoom and rely on this event.
    ''' </summary>
    Private Sub nud_Zoom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_Zoom.ValueChanged
        Viewer.Zoom = Convert.ToDouble(nud_Zoom.Value)
    End Sub

    Private Sub btn_50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_50.Click
        nud_Zoom.Value = 50
    End Sub

    Private Sub btn_100_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_100.Click
        nud_Zoom.Value = 100
    End Sub

    Private Sub btn_500_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_500.Click
        nud_Zoom.Value = 500
    End Sub

    Private Sub btn_1000_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_1000.Click
        nud_Zoom.Value = 1000
    End Sub

    ''' <summary>
    ''' The scrollbar visibility is set both before and after the zoom mode change, so the FitPage
    ''' layout is framed on both sides by hidden bars.
    ''' </summary>
    Private Sub btn_Fit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Fit.Click
        Viewer.HorizontalScroll.Visible = False
        Viewer.VerticalScroll.Visible = False
        Viewer.ZoomMode = PDFZoomMode.FitPage
        Viewer.HorizontalScroll.Visible = False
        Viewer.VerticalScroll.Visible = False
    End Sub

    ''' <summary>
    ''' Loads a text file, splits its lines into accepted codes and rejected lines, counts the
    ''' codes, and shows a preview of the first one. The two output files are prepared before any
    ''' writing. If either is locked, the input file is closed and nothing is written.
    ''' </summary>
    Private Sub Button_Otworz1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Otworz1.Click
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor

            lista_plikow_jpg = OpenFileDialog1.FileName
            If lista_plikow_jpg <> "" Then
                ' File number 1 stays open for the sorting loop. It must be closed before
                ' Odczytaj_pierwszy_kod reuses the same number.
                FileOpen(1, lista_plikow_jpg, OpenMode.Input)
                Dim Wiersz As String = ""

                ' Both outputs sit beside the input. For an input named list.txt they become
                ' list_ANNOT.txt and list_kody.txt.
                Nazwa_Pliku_rysunku_do_encja = Path.GetDirectoryName(lista_plikow_jpg) & "\" & Path.GetFileNameWithoutExtension(lista_plikow_jpg) & "_ANNOT.txt"
                Nazwa_Pliku_rysunku_znaku = Path.GetDirectoryName(lista_plikow_jpg) & "\" & Path.GetFileNameWithoutExtension(lista_plikow_jpg) & "_kody.txt"
                ' Retries TryPrepareOutputFile until it returns True. The loop stops early when
                ' IsOutputFileLocked turns True, and the check below then abandons the load.
                While Not ImpositionState.TryPrepareOutputFile(Nazwa_Pliku_rysunku_do_encja)
                    If ImpositionState.IsOutputFileLocked Then Exit While
                End While
                If ImpositionState.IsOutputFileLocked Then
                    ' Zamykamy plik 
                    FileClose(1)

                    ' Konczymy dzialanie procedury
                    Exit Sub
                End If
                Wykonanie = False
                While Not ImpositionState.TryPrepareOutputFile(Nazwa_Pliku_rysunku_znaku)
                    If ImpositionState.IsOutputFileLocked Then Exit While
                End While
                If ImpositionState.IsOutputFileLocked Then
                    ' Zamykamy plik 
                    FileClose(1)

                    ' Konczymy dzialanie procedury
                    Exit Sub
                End If
                Wykonanie = False
                Dim licznik_wierszy As Integer
                Dim sw_plik_tworzony_do_rysowania_encja, sw_plik_wtorny As StreamWriter
                ' Both writers overwrite any earlier files with the same names.
                sw_plik_tworzony_do_rysowania_encja = New StreamWriter(Nazwa_Pliku_rysunku_do_encja)
                sw_plik_wtorny = New StreamWriter(Nazwa_Pliku_rysunku_znaku)
                licznik_wierszy = 0

                While Not EOF(1)
                    Wiersz = LineInput(1)

                    ' In VB, Nothing compares equal to an empty string, so this test passes for
                    ' exactly the non-empty lines. Blank lines go to neither output file.
                    If Wiersz <> "" Or Wiersz <> Nothing Then
                        licznik_wierszy += 1
                        ' Odczytaj_kod depends only on the line, so the two tests always agree.
                        ' Each non-empty line lands in exactly one of the two files.
                        If Odczytaj_kod(Wiersz) <> "" Then
                            sw_plik_tworzony_do_rysowania_encja.WriteLine(Odczytaj_kod(Wiersz))

                        End If
                        If Odczytaj_kod(Wiersz) = "" Then
                            sw_plik_wtorny.WriteLine(Wiersz)
                        End If
                    End If

                End While
                sw_plik_tworzony_do_rysowania_encja.Close()
                sw_plik_wtorny.Close()

                ' Recounting from _ANNOT.txt replaces the first count, which included rejected
                ' lines. For example, 10 input lines with 3 invalid ones give liczba_kodow = 7.
                FileClose(1)
                'liczenie liczba kodow
                FileOpen(1, Nazwa_Pliku_rysunku_do_encja, OpenMode.Input)
                licznik_wierszy = 0
                While Not EOF(1)
                    Wiersz = LineInput(1)

                    If Wiersz <> "" Or Wiersz <> Nothing Then
                        licznik_wierszy += 1
                    End If
                End While
                FileClose(1)
                ' Because _ANNOT.txt only ever holds non-empty codes, this count equals the number
                ' of lines the batch loop will read.
                liczba_kodow = licznik_wierszy


                ' Odczytaj_pierwszy_kod also stores the first valid code in EAN13.Data, which
                ' Rysuj_kod then draws. An empty result means no usable code, so drawing stays
                ' disabled.
                If Odczytaj_pierwszy_kod(Nazwa_Pliku_rysunku_do_encja) <> "" Then
                    Rysuj = True
                    Rysuj_kod()


                    ButtonX_Wykonaj.Enabled = True
                    GP_RozmiarNettoStrony.Text = My.Resources.ResourceStrings.txtDane_w_pliku_tekstowym & ":" & Path.GetFileName(Nazwa_Pliku_rysunku_do_encja) & "  " & liczba_kodow.ToString & " " & My.Resources.ResourceStrings.txt_Szt
                    ' The open button then shows the _ANNOT.txt path, shortened to 45 characters
                    ' by Abbreviate.
                    Me.Button_Otworz1.Text = SettingsExporter.Abbreviate(Nazwa_Pliku_rysunku_do_encja, 45)
                Else
                    Rysuj = False
                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtEAN13_1, My.Resources.ResourceStrings.txtOstrzezenie, Application.StartupPath & "\", "", "", "i"c, False)
                    ButtonX_Wykonaj.Enabled = False
                End If
            End If

            Cursor.Current = Cursors.Default
        End If
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Returns the first 12 characters of a line when they are all digits, and otherwise an empty
    ''' string. Any StartupPath prefix is removed first. For example, "590123412345 Item" gives
    ''' "590123412345", while "12345" or "59012341234A" gives "".
    ''' </summary>
    Public Function Odczytaj_kod(ByVal read_wiersz As String) As String
        Odczytaj_kod = ""
        ' A character passes only if InStr finds it in this string, which contains only the digits
        ' 0 to 9.
        Dim Dozwolone_Znaki_w_kodzie As String = "111222333244355466577688799000"


        Odczytaj_kod = read_wiersz
        Odczytaj_kod = Odczytaj_kod.Replace(Application.StartupPath & "\", "")
        ' Left on a shorter string returns the whole string, so the length test below rejects
        ' anything under 12 characters.
        Odczytaj_kod = Microsoft.VisualBasic.Left(Odczytaj_kod, 12)
        If Len(Odczytaj_kod) = 12 Then
            Dim pozycja_litery As Integer = 0
            Dim Czy_Tru As Boolean = True
            'sprawdznie czy sa to cyfry
            For pozycja_litery = 1 To 12
                If InStr(Dozwolone_Znaki_w_kodzie, Mid(Odczytaj_kod, pozycja_litery, 1)) = 0 Then
                    Czy_Tru = False
                    Odczytaj_kod = ""
                    Exit For
                End If
            Next pozycja_litery
            If Czy_Tru = True Then
            End If
        Else
            Odczytaj_kod = ""
        End If
    End Function
    ''' <summary>
    ''' Scans a file for the first line usable as a code and loads it into EAN13.Data. Unlike
    ''' Odczytaj_kod, a short line is padded with zeros on the right, so "1234" becomes
    ''' "123400000000". It returns the code, or an empty string when the file is empty or no line
    ''' passes the digit check.
    ''' </summary>
    Public Function Odczytaj_pierwszy_kod(ByVal plik As String) As String
        Dim Wiersz As String = ""
        Dim Dozwolone_Znaki_w_kodzie As String = "111222333244355466577688799000"


        ' Opens file number 1 itself, so the caller must have closed that number first, as
        ' Button_Otworz1_Click does.
        FileOpen(1, plik, OpenMode.Input)
        While Not EOF(1)
            Wiersz = LineInput(1)
            Wiersz = Wiersz.Replace(Application.StartupPath & "\", "")
            'Tutaj doszliśmy do wyniku wziętego 12 cyfr
            Wiersz = Microsoft.VisualBasic.Left(Wiersz, 12)
            If Len(Wiersz) < 12 Then
                Dim pozycja_litery As Integer = 0
                For pozycja_litery = Len(Wiersz) + 1 To 12
                    Wiersz = Wiersz + "0"
                Next pozycja_litery
            End If
            ' After padding the length is always 12. A line with a non-digit is cleared and the
            ' scan moves on to the next line.
            If Len(Wiersz) = 12 Then
                Dim pozycja_litery As Integer = 0
                Dim Czy_Tru As Boolean = True
                'sprawdznie czy sa to cyfry
                For pozycja_litery = 1 To 12
                    If InStr(Dozwolone_Znaki_w_kodzie, Mid(Wiersz, pozycja_litery, 1)) = 0 Then
                        Czy_Tru = False
                        Wiersz = ""
                        Exit For
                    End If
                Next pozycja_litery
                If Czy_Tru = True Then
                    ' Side effect relied on by the load handler: Rysuj_kod draws whatever code
                    ' EAN13.Data holds.
                    EAN13.Data = Wiersz
                    FileClose(1)
                    Return Wiersz
                End If
            End If
        End While
        FileClose(1)
        Return Wiersz
    End Function
    ''' <summary>
    ''' Rebuilds the preview from the current controls. It draws a blank page exactly the size of
    ''' the barcode to BasePath 1.pdf and loads it. It then adds the barcode annotation at the page
    ''' origin and saves and reloads the result as 3.pdf. A save or load failure hides the viewer
    ''' and shows a warning.
    ''' </summary>
    Public Sub Rysuj_kod()

        If Rysuj = True Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Viewer.Visible = False
            ' The previous preview is closed before 1.pdf is rewritten. A fresh Document is used,
            ' so only one page is ever drawn.
            PdfDocument1.Close()
            naklejka = Nothing
            naklejka = New Document()
            EAN13.Font = CzcionkaEAN13
            EAN13.DisplayStartStopSymbols = True
            EAN13.DisplayCheckSum = True
            ' The text position comes from two switches. TekstNad True with ZWcieciem True gives
            ' AboveBottomEmbedded, and TekstNad True with ZWcieciem False gives
            ' AboveBottomNonEmbedded. With TekstNad False the same pairs give BelowTopEmbedded and
            ' BelowTopNonEmbedded. When sb_ZTekstem is True, no text is shown at all.
            If sb_ZTekstem.Value = True Then
                EAN13.DataDisplayLocation = BarcodeTextLocation.None
            Else
                If sb_TekstNad.Value = True Then
                    If sb_ZWcieciem.Value = True Then EAN13.DataDisplayLocation = BarcodeTextLocation.AboveBottomEmbedded
                    If sb_ZWcieciem.Value = False Then EAN13.DataDisplayLocation = BarcodeTextLocation.AboveBottomNonEmbedded
                End If
                If sb_TekstNad.Value = False Then
                    If sb_ZWcieciem.Value = True Then EAN13.DataDisplayLocation = BarcodeTextLocation.BelowTopEmbedded
                    If sb_ZWcieciem.Value = False Then EAN13.DataDisplayLocation = BarcodeTextLocation.BelowTopNonEmbedded
                End If
            End If

            EAN13.EnableCheckSum = True
            ' The module width XDimension must be set before the quiet zones, because each zone is
            ' a multiple of it. For example, XDimension 2 with nud_OdstepLewa 11 gives a
            ' LeftQuietZone of 22.
            EAN13.YDimension = CSng(nud_WysokoscKodu.Value) * SettingsExporter.UnitScale
            EAN13.XDimension = CSng(nud_SzerokoscKodu.Value) * SettingsExporter.UnitScale
            EAN13.TopQuietZone = CDbl(nud_OdstepNad.Value) * EAN13.XDimension
            EAN13.BottomQuietZone = CDbl(nud_OdstepPod.Value) * EAN13.XDimension
            EAN13.LeftQuietZone = CDbl(nud_OdstepLewa.Value) * EAN13.XDimension
            EAN13.RightQuietZone = CDbl(nud_OdstepPrawa.Value) * EAN13.XDimension
            ' With the switch on, bars shrink by one thirteenth of the module, so XDimension 2.6
            ' gives 0.2. The slider adds a further cut in percent: 10 % of XDimension 2 gives
            ' -0.2.
            If sb_ReductionFa.Value = True Then
                EAN13.BarReductionFactor = (EAN13.XDimension) / 13
            Else
                EAN13.BarReductionFactor = 0
            End If
            EAN13.BarWidthReduction = -Slider1.Value / 100 * EAN13.XDimension

            ' EAN13.Width and Height are read only after every size setting is applied. That lets
            ' the annotation rectangle and the page below have the same size, so the barcode fills
            ' the page exactly.
            foto_znak_na_stronie_ean.PDFRectangle = New PDFRectangle(0, 0, EAN13.Width, EAN13.Height)

            'uaktualniamy kolory
            EAN13.BarColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(CDbl(Kolor_Kodu_Cyan / 100), CDbl(Kolor_Kodu_Magenta / 100), CDbl(Kolor_Kodu_Yellow / 100), CDbl(Kolor_Kodu_Black / 100))
            ' Each percentage becomes a 0–1 CMYK channel, so 50 % magenta becomes 0.5.
            EAN13.TextColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(CDbl(Kolor_Tekstu_Cyan / 100), CDbl(Kolor_Tekstu_Magenta / 100), CDbl(Kolor_Tekstu_Yellow / 100), CDbl(Kolor_Tekstu_Black / 100))
            EAN13.BackColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(CDbl(Kolor_Tla_Cyan / 100), CDbl(Kolor_Tla_Magenta / 100), CDbl(Kolor_Tla_Yellow / 100), CDbl(Kolor_Tla_Black / 100))
            ' The caption shows the absolute barcode size converted by ScaleFactor and rounded to
            ' one decimal, labelled in millimetres.
            GP_Viewer.Text = My.Resources.ResourceStrings.txtRozmiary_strony & ": " & Math.Round(Math.Abs(EAN13.Width) * SettingsExporter.ScaleFactor, 1) & " mm X " & Math.Round(Math.Abs(EAN13.Height) * SettingsExporter.ScaleFactor, 1) & " mm"
            ' Third Page argument is the margin. A zero margin keeps the whole page available to
            ' the barcode.
            Dim strona_plik_wynikowy As Page = New Page(CSng(EAN13.Width), CSng(EAN13.Height), 0.0F)
            naklejka.Pages.Add(strona_plik_wynikowy)

            'najpierw rysujemy kod i kod znakow
            naklejka.Draw(SettingsExporter.BasePath & "1.pdf")

            ' The annotation is added to this loaded copy, not to the DynamicPDF document. It only
            ' becomes part of a file when 3.pdf is saved below.
            PdfDocument1.Load(SettingsExporter.BasePath & "1.pdf")

            Viewer.PageNumber = 0

            ' Attaching the barcode happens after its data and styling are complete, so the
            ' annotation shows the current settings.
            foto_znak_na_stronie_ean.Barcode = EAN13
            PdfDocument1.Pages(Viewer.PageNumber).Annotations.Add(foto_znak_na_stronie_ean)
            Viewer.ShowAnnotations = True
            Viewer.Visible = True
            Viewer.ZoomMode = PDFZoomMode.FitPage
            Viewer.HorizontalScroll.Visible = False
            Viewer.VerticalScroll.Visible = False

            Dim Zdj_part1 As String = Path.GetDirectoryName(lista_plikow_jpg) & "\" & Path.GetFileNameWithoutExtension(lista_plikow_jpg) & "_slE.pdf"

            Try
                ' The reloaded 3.pdf is also what ButtonX_Wykonaj_Click brings back into the
                ' viewer after a batch run.
                PdfDocument1.Save(SettingsExporter.BasePath & "3.pdf")
                PdfDocument1.Load(SettingsExporter.BasePath & "3.pdf")
                Viewer.ZoomMode = PDFZoomMode.FitPage
            Catch ex As Exception
                ' On failure the viewer stays hidden and PdfDocument1 is closed. The next
                ' successful redraw restores both.
                Viewer.Visible = False
                PdfDocument1.Close()
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtEAN13_2, My.Resources.ResourceStrings.txtOstrzezenie, Application.StartupPath & "\", "", "", "i"c, False)
            End Try
        End If
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens Form_Kolor in CMYK-only mode with the current bar colour. On OK it stores the returned
    ''' percentages, updates the caption and redraws. The spot colour button is re-enabled whatever
    ''' the result.
    ''' </summary>
    Private Sub btn_KolorKodu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_KolorKodu.Click
        ' ImpositionState's CyanPercent, MagentaPercent, YellowPercent and BlackPercent carry the cyan, magenta,
        ' yellow and black percentages to Form_Kolor and back. CInt rounds them to whole percent.
        ImpositionState.CyanPercent = CInt(Kolor_Kodu_Cyan)
        ImpositionState.MagentaPercent = CInt(Kolor_Kodu_Magenta)
        ImpositionState.YellowPercent = CInt(Kolor_Kodu_Yellow)
        ImpositionState.BlackPercent = CInt(Kolor_Kodu_Black)
        ' The spot fields are reset, and the spot button is disabled before the dialog opens, so
        ' only a CMYK choice can come back.
        ImpositionState.IsSpotColor = False
        ImpositionState.SpotColorName = ""
        ImpositionState.SpotTint = 100
        Form_Kolor.ButtonX_ColorSpot.Enabled = False
        Form_Kolor.ButtonX_ColorCMYK.Checked = True
        Form_Kolor.ShowDialog()


        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            Kolor_Kodu_Cyan = ImpositionState.CyanPercent
            Kolor_Kodu_Magenta = ImpositionState.MagentaPercent
            Kolor_Kodu_Yellow = ImpositionState.YellowPercent
            Kolor_Kodu_Black = ImpositionState.BlackPercent
            btn_KolorKodu.Text = My.Resources.ResourceStrings.txtKolor_kodu & ": " & Kolor_Kodu_Cyan & " | " & Kolor_Kodu_Magenta & " | " & Kolor_Kodu_Yellow & " | " & Kolor_Kodu_Black
            Rysuj_kod()
        End If
        Form_Kolor.ButtonX_ColorSpot.Enabled = True
    End Sub

    Private Sub btn_Anuluj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_Anuluj.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' A new font is built only on OK. A cancel keeps the old font and does not redraw.
    ''' </summary>
    Private Sub btn_Font_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Font.Click

        If FontDialog1.ShowDialog() = DialogResult.OK Then
            CzcionkaEAN13 = New O2S.Components.PDFView4NET.Graphics.Fonts.TrueTypeFont(FontDialog1.Font, True, True)
            'obecny font
            Me.btn_Font.Text = My.Resources.ResourceStrings.txtFont & ": " & FontDialog1.Font.Name.ToString & ", style:" & FontDialog1.Font.Style.ToString
            Rysuj_kod()
        End If

    End Sub

    ''' <summary>
    ''' Same round trip through ImpositionState and Form_Kolor as the bar colour, but for the digit
    ''' text colour.
    ''' </summary>
    Private Sub btn_KolorNapisu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KolorNapisu.Click

        ImpositionState.CyanPercent = CInt(Kolor_Tekstu_Cyan)
        ImpositionState.MagentaPercent = CInt(Kolor_Tekstu_Magenta)
        ImpositionState.YellowPercent = CInt(Kolor_Tekstu_Yellow)
        ImpositionState.BlackPercent = CInt(Kolor_Tekstu_Black)
        ImpositionState.IsSpotColor = False
        ImpositionState.SpotColorName = ""
        ImpositionState.SpotTint = 100
        Form_Kolor.ButtonX_ColorSpot.Enabled = False
        Form_Kolor.ButtonX_ColorCMYK.Checked = True
        Form_Kolor.ShowDialog()


        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            Kolor_Tekstu_Cyan = ImpositionState.CyanPercent
            Kolor_Tekstu_Magenta = ImpositionState.MagentaPercent
            Kolor_Tekstu_Yellow = ImpositionState.YellowPercent
            Kolor_Tekstu_Black = ImpositionState.BlackPercent
            btn_KolorNapisu.Text = My.Resources.ResourceStrings.txtKolor_tekstu & ": " & Kolor_Tekstu_Cyan & " | " & Kolor_Tekstu_Magenta & " | " & Kolor_Tekstu_Yellow & " | " & Kolor_Tekstu_Black
            Rysuj_kod()
        End If
        Form_Kolor.ButtonX_ColorSpot.Enabled = True
    End Sub

    ''' <summary>
    ''' Same round trip again, for the background colour behind the bars.
    ''' </summary>
    Private Sub btn_KolorTla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_KolorTla.Click

        ImpositionState.CyanPercent = CInt(Kolor_Tla_Cyan)
        ImpositionState.MagentaPercent = CInt(Kolor_Tla_Magenta)
        ImpositionState.YellowPercent = CInt(Kolor_Tla_Yellow)
        ImpositionState.BlackPercent = CInt(Kolor_Tla_Black)
        ImpositionState.IsSpotColor = False
        ImpositionState.SpotColorName = ""
        ImpositionState.SpotTint = 100
        Form_Kolor.ButtonX_ColorSpot.Enabled = False
        Form_Kolor.ButtonX_ColorCMYK.Checked = True
        Form_Kolor.ShowDialog()


        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            Kolor_Tla_Cyan = ImpositionState.CyanPercent
            Kolor_Tla_Magenta = ImpositionState.MagentaPercent
            Kolor_Tla_Yellow = ImpositionState.YellowPercent
            Kolor_Tla_Black = ImpositionState.BlackPercent
            btn_KolorTla.Text = My.Resources.ResourceStrings.txtKolor_tla & ": " & Kolor_Tla_Cyan & " | " & Kolor_Tla_Magenta & " | " & Kolor_Tla_Yellow & " | " & Kolor_Tla_Black
            Rysuj_kod()
        End If
        Form_Kolor.ButtonX_ColorSpot.Enabled = True
    End Sub

    ''' <summary>
    ''' Each switch change redraws at once. Before a file is loaded, Rysuj_kod ignores the request.
    ''' </summary>
    Private Sub sb_TekstNad_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_TekstNad.ValueChanged
        Rysuj_kod()
    End Sub

    Private Sub sb_ZWcieciem_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_ZWcieciem.ValueChanged
        Rysuj_kod()
    End Sub

    Private Sub sb_ZTekstem_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_ZTekstem.ValueChanged
        Rysuj_kod()
    End Sub

    ''' <summary>
    ''' The box is disabled while the redraw runs and re-enabled afterwards. Further input from it
    ''' cannot start another redraw until this one returns.
    ''' </summary>
    Private Sub nud_WysokoscKodu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_WysokoscKodu.ValueChanged
        Me.nud_WysokoscKodu.Enabled = False
        Rysuj_kod()
        Me.nud_WysokoscKodu.Enabled = True
    End Sub

    Private Sub nud_SzerokoscKodu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_SzerokoscKodu.ValueChanged
        Me.nud_SzerokoscKodu.Enabled = False
        Rysuj_kod()
        Me.nud_SzerokoscKodu.Enabled = True
    End Sub

    Private Sub nud_OdstepNad_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_OdstepNad.ValueChanged
        Me.nud_OdstepNad.Enabled = False
        Rysuj_kod()
        Me.nud_OdstepNad.Enabled = True
    End Sub

    Private Sub nud_OdstepPod_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_OdstepPod.ValueChanged
        Me.nud_OdstepPod.Enabled = False
        Rysuj_kod()
        Me.nud_OdstepPod.Enabled = True
    End Sub

    Private Sub nud_OdstepLewa_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_OdstepLewa.ValueChanged
        Me.nud_OdstepLewa.Enabled = False
        Rysuj_kod()
        Me.nud_OdstepLewa.Enabled = True
    End Sub

    Private Sub nud_OdstepPrawa_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_OdstepPrawa.ValueChanged
        Me.nud_OdstepPrawa.Enabled = False
        Rysuj_kod()
        Me.nud_OdstepPrawa.Enabled = True
    End Sub

    Private Sub sb_ReductionFa_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_ReductionFa.ValueChanged
        Rysuj_kod()
    End Sub

    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Rysuj_kod()
    End Sub

    ''' <summary>
    ''' The caption is updated before the redraw, so the percentage shown matches the reduction
    ''' being drawn.
    ''' </summary>
    Private Sub Slider1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Slider1.ValueChanged
        Me.Slider1.Enabled = False
        Me.Slider1.Text = My.Resources.ResourceStrings.txtRedukcja_szerokosci_modulu & ": " & Me.Slider1.Value & " %"
        Rysuj_kod()
        Me.Slider1.Enabled = True
    End Sub

    ''' <summary>
    ''' The four panels act as an accordion: opening one collapses the other three. The resulting
    ''' collapse events do nothing, because only an expand takes action.
    ''' </summary>
    Private Sub ExpandablePanel1_ExpandedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel1.ExpandedChanged
        If Me.ExpandablePanel1.Expanded = True Then
            Me.ExpandablePanel2.Expanded = False
            Me.ExpandablePanel3.Expanded = False
            Me.ExpandablePanel4.Expanded = False
        End If
    End Sub

    Private Sub ExpandablePanel2_ExpandedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel2.ExpandedChanged
        If Me.ExpandablePanel2.Expanded = True Then
            Me.ExpandablePanel1.Expanded = False
            Me.ExpandablePanel3.Expanded = False
            Me.ExpandablePanel4.Expanded = False
        End If
    End Sub

    Private Sub ExpandablePanel3_ExpandedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel3.ExpandedChanged
        If Me.ExpandablePanel3.Expanded = True Then
            Me.ExpandablePanel1.Expanded = False
            Me.ExpandablePanel2.Expanded = False
            Me.ExpandablePanel4.Expanded = False
        End If
    End Sub

    Private Sub ExpandablePanel4_ExpandedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel4.ExpandedChanged
        If Me.ExpandablePanel4.Expanded = True Then
            Me.ExpandablePanel1.Expanded = False
            Me.ExpandablePanel2.Expanded = False
            Me.ExpandablePanel3.Expanded = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the final PDF. It first draws liczba_kodow blank pages sized to the current barcode
    ''' into a temporary _ean.pdf and loads it. It then reads _ANNOT.txt line by line and puts one
    ''' barcode annotation for that code on each page, in order. The result is saved as _slE.pdf,
    ''' the preview 3.pdf is reloaded, and the temporary file is deleted.
    ''' </summary>
    Private Sub ButtonX_Wykonaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Wykonaj.Click

        Cursor.Current = Cursors.WaitCursor
        Viewer.Visible = False
        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Maximum = liczba_kodow
        Dim tmp1 As String = ""
        ' The temporary file name comes from the _ANNOT.txt path. For list_ANNOT.txt it is
        ' list_ANNOT_ean.pdf.
        Dim nazwa_plik_wynikowy1 As String = Path.GetDirectoryName(Nazwa_Pliku_rysunku_do_encja) + "\" + Path.GetFileNameWithoutExtension(Nazwa_Pliku_rysunku_do_encja) & "_ean.pdf"
        Dim naklejka7 As Document = New Document
        Dim licznik As Integer

        ' ImpositionState.OutputPageCount serves as the loop counter, so it ends at liczba_kodow +
        ' 1. Every page takes the barcode size from the last preview.
        For ImpositionState.OutputPageCount = 1 To liczba_kodow
            'jedna strona na kazdy kod
            Dim strona_plik_wynikowy As Page = New Page(CSng(EAN13.Width), CSng(EAN13.Height), 0.0F)
            naklejka7.Pages.Add(strona_plik_wynikowy)
        Next
        ' Only blank pages are drawn here. The barcodes are added later as annotations in
        ' PdfDocument1.
        naklejka7.Draw(nazwa_plik_wynikowy1)

        naklejka7 = New Document
        ' Reads the same file that liczba_kodow was counted from. Line N therefore goes to page
        ' index N - 1, and the page count matches the line count.
        FileOpen(1, Nazwa_Pliku_rysunku_do_encja, OpenMode.Input)
        licznik = 0
        PdfDocument1.Load(nazwa_plik_wynikowy1)
        Cursor.Current = Cursors.WaitCursor
        While Not EOF(1)
            ProgressBar_Postep.Value = ProgressBar_Postep.Value + 1
            Me.Refresh()
            ' Each line is already a validated 12-digit code written by the load handler.
            tmp1 = LineInput(1)

            licznik += 1
            ' A new annotation is created for every page, while all of them share the one EAN13
            ' object configured for the current line.
            Dim foto_nowy_adnot As New O2S.Components.PDFView4NET.Annotations.PDFBarcodeAnnotation
            ' All settings are applied again for each code, in the same order as Rysuj_kod, so the
            ' batch matches the preview layout. That order puts XDimension before the quiet zones
            ' and Width and Height.
            EAN13.Data = tmp1
            EAN13.Font = CzcionkaEAN13
            EAN13.DisplayStartStopSymbols = True
            EAN13.DisplayCheckSum = True
            If sb_ZTekstem.Value = True Then
                EAN13.DataDisplayLocation = BarcodeTextLocation.None
            Else
                If sb_TekstNad.Value = True Then
                    If sb_ZWcieciem.Value = True Then EAN13.DataDisplayLocation = BarcodeTextLocation.AboveBottomEmbedded
                    If sb_ZWcieciem.Value = False Then EAN13.DataDisplayLocation = BarcodeTextLocation.AboveBottomNonEmbedded
                End If
                If sb_TekstNad.Value = False Then
                    If sb_ZWcieciem.Value = True Then EAN13.DataDisplayLocation = BarcodeTextLocation.BelowTopEmbedded
                    If sb_ZWcieciem.Value = False Then EAN13.DataDisplayLocation = BarcodeTextLocation.BelowTopNonEmbedded
                End If
            End If
            EAN13.EnableCheckSum = True
            EAN13.YDimension = CSng(nud_WysokoscKodu.Value) * SettingsExporter.UnitScale
            EAN13.XDimension = CSng(nud_SzerokoscKodu.Value) * SettingsExporter.UnitScale
            EAN13.TopQuietZone = CDbl(nud_OdstepNad.Value) * EAN13.XDimension
            EAN13.BottomQuietZone = CDbl(nud_OdstepPod.Value) * EAN13.XDimension
            EAN13.LeftQuietZone = CDbl(nud_OdstepLewa.Value) * EAN13.XDimension
            EAN13.RightQuietZone = CDbl(nud_OdstepPrawa.Value) * EAN13.XDimension
            If sb_ReductionFa.Value = True Then
                EAN13.BarReductionFactor = (EAN13.XDimension) / 13
            Else
                EAN13.BarReductionFactor = 0
            End If
            EAN13.BarWidthReduction = -Slider1.Value / 100 * EAN13.XDimension
            ' The rectangle is taken after the size settings, so it matches the page that was
            ' created from the same settings.
            foto_nowy_adnot.PDFRectangle = New PDFRectangle(0, 0, EAN13.Width, EAN13.Height)


            'uaktualniamy kolory
            EAN13.BarColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(CDbl(Kolor_Kodu_Cyan / 100), CDbl(Kolor_Kodu_Magenta / 100), CDbl(Kolor_Kodu_Yellow / 100), CDbl(Kolor_Kodu_Black / 100))
            EAN13.TextColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(CDbl(Kolor_Tekstu_Cyan / 100), CDbl(Kolor_Tekstu_Magenta / 100), CDbl(Kolor_Tekstu_Yellow / 100), CDbl(Kolor_Tekstu_Black / 100))
            EAN13.BackColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(CDbl(Kolor_Tla_Cyan / 100), CDbl(Kolor_Tla_Magenta / 100), CDbl(Kolor_Tla_Yellow / 100), CDbl(Kolor_Tla_Black / 100))
            foto_nowy_adnot.Barcode = EAN13
            ' licznik counts from 1, so the first code goes to page index 0.
            PdfDocument1.Pages(licznik - 1).Annotations.Add(foto_nowy_adnot)
        End While
        ' Records whether the save succeeded. Only then are the success message and the opening of
        ' the file run.
        Dim Czy_zapisano As Boolean = False
        Try
            ' The output name also derives from _ANNOT.txt. For list_ANNOT.txt it is
            ' list_ANNOT_slE.pdf.
            Nazwa_Wynikowego_pliku_PDF = Path.GetDirectoryName(Nazwa_Pliku_rysunku_do_encja) & "\" & Path.GetFileNameWithoutExtension(Nazwa_Pliku_rysunku_do_encja) & "_slE.pdf"
            PdfDocument1.Save(Nazwa_Wynikowego_pliku_PDF)
            Czy_zapisano = True
            PdfDocument1.Close()
            ' After saving, the viewer returns to the single-barcode preview in 3.pdf.
            PdfDocument1.Load(SettingsExporter.BasePath & "3.pdf")
            Viewer.Visible = True
            Viewer.ZoomMode = PDFZoomMode.FitPage
        Catch ex As Exception
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtEAN13_3, My.Resources.ResourceStrings.txtOstrzezenie, Application.StartupPath & "\", "", "", "i"c, False)
        End Try
        Viewer.Visible = True
        ProgressBar_Postep.Visible = False
        Cursor.Current = Cursors.Default
        ' File number 1 is closed whether or not the save succeeded, so the next load can reuse
        ' it.
        FileClose(1)
        ' The temporary blank-page file is removed after PdfDocument1 has switched to 3.pdf or
        ' failed to save. A delete failure is shown to the user in a message box.
        Try
            If File.Exists(nazwa_plik_wynikowy1) Then
                File.Delete(nazwa_plik_wynikowy1)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        If Czy_zapisano Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtEAN_Adnotacje, My.Resources.ResourceStrings.txtOstrzezenie, Application.StartupPath & "\", "", "", "i"c, False)
            Try
            ' Opens the output folder and then the PDF with their associated programs. Failures
            ' here are ignored, so they cannot undo the save.
            System.Diagnostics.Process.Start(Path.GetDirectoryName(Nazwa_Wynikowego_pliku_PDF))
            System.Diagnostics.Process.Start(Nazwa_Wynikowego_pliku_PDF)
            Catch ex As Exception
            End Try
        End If

        Me.Refresh()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the form that Load left at Opacity 0, and sets DecorationsEnabled to False while it is
    ''' open.
    ''' </summary>
    Private Sub b_EAN13_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Me.Opacity = 100
        SettingsExporter.DecorationsEnabled = False
    End Sub


    ''' <summary>
    ''' Sets DecorationsEnabled back to True when the form closes.
    ''' </summary>
    Private Sub b_EAN13_closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        SettingsExporter.DecorationsEnabled = True
    End Sub

End Class
End Namespace
