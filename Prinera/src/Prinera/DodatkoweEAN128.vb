' Windows form that turns a text file of codes into a PDF of EAN-128 barcodes, one code per line
' and one barcode per page. Opening a file counts its lines and leaves the last line in the shared
' barcode object. DrawBarcode then builds a one-page preview: DynamicPDF writes a blank page sized
' to the barcode to kod.pdf under BasePath, and that file is loaded into PdfDocument1 and given a
' barcode annotation. Every option control and the colour and font dialogs re-run DrawBarcode,
' which does nothing until a file has been accepted. The execute button writes a temporary PDF
' with one blank page per line, annotates each page with its line's barcode using the same
' settings, saves the result beside the input and reloads the preview.
Imports System.Collections.ObjectModel
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Graphics
Imports O2S.Components.PDFView4NET.Graphics.Fonts
Imports O2S.Components.PDFView4NET.Annotations
Imports O2S.Components.PDFView4NET.Graphics.Barcodes

Namespace Prinera
Public Class DodatkoweEAN128

    Dim WizualneZwiekszenie As Boolean = False    'Widok po zwiększeniu
    Dim NazwaProgramu As String = Application.StartupPath & "\"    ' the first button's text, as DodatkoweEAN13 passes it
    ''' <summary>
    ''' Set True only when the open handler gets a non-empty line back from ReadFirstCode;
    ''' DrawBarcode does nothing while it is False, so option changes made before a file is accepted
    ''' only update the controls.
    ''' </summary>
    Dim Czy_kod_poprawny As Boolean = False
    ''' <summary>
    ''' Line count of the chosen text file, filled by ReadFirstCode; the batch run creates this many
    ''' pages and uses it as the progress bar maximum.
    ''' </summary>
    Dim Ilosc_kodow_w_pliku As Integer = 0

    'Przechowanie zawartości wyszukiwania
    Dim HighlightAnnot(5) As O2S.Components.PDFView4NET.Annotations.PDFHighlightAnnotation
    Dim HighlightColor(5) As Color

    'Kolor_kodu
    Dim Kod_Kolor_Cyjan As Single = 0
    Dim Kod_Kolor_Magenta As Single = 0
    Dim Kod_Kolor_Yellow As Single = 0
    ''' <summary>
    ''' Each colour component is a percentage from 0 to 100 and is divided by 100 when the
    ''' PDFCmykColor is built; bars and text start as 100% black, and the background starts at 0 in
    ''' all four inks.
    ''' </summary>
    Dim Kod_Kolor_Black As Single = 100

    'Kolor_textu
    Dim Kod_Text_Kolor_Cyjan As Single = 0
    Dim Kod_Text_Kolor_Magenta As Single = 0
    Dim Kod_Text_Kolor_Yellow As Single = 0
    Dim Kod_Text_Kolor_Black As Single = 100

    'Kolor_tla
    Dim Kod_Tlo_Kolor_Cyjan As Single = 0
    Dim Kod_Tlo_Kolor_Magenta As Single = 0
    Dim Kod_Tlo_Kolor_Yellow As Single = 0
    Dim Kod_Tlo_Kolor_Black As Single = 0

    ''' <summary>
    ''' One annotation reused by every preview redraw: it is resized and added again to the freshly
    ''' loaded kod.pdf page each time.
    ''' </summary>
    Dim PDFBarcodeAnnot As O2S.Components.PDFView4NET.Annotations.PDFBarcodeAnnotation = New O2S.Components.PDFView4NET.Annotations.PDFBarcodeAnnotation
    ''' <summary>
    ''' One barcode object shared by the preview and the batch run; its Data holds the last line
    ''' ReadFirstCode read until the batch loop overwrites it line by line.
    ''' </summary>
    Dim EAN128Barcode As O2S.Components.PDFView4NET.Graphics.Barcodes.PDFEAN128Barcode = New O2S.Components.PDFView4NET.Graphics.Barcodes.PDFEAN128Barcode

    Dim Plik_Wynik_EAN As String
    ''' <summary>
    ''' Font for the human-readable text; it is created at load from the dialog's current font and
    ''' replaced when the user picks another.
    ''' </summary>
    Dim Barcode_Font As O2S.Components.PDFView4NET.Graphics.Fonts.PDFFontBase

    Dim Margines_x As Double
    Dim Margines_y As Double

    ''' <summary>
    ''' Path of the text file of codes, one code per line; the temporary and output PDF names are
    ''' built from its folder and base name.
    ''' </summary>
    Dim Plik_wej As String
    Dim Plik_tymczasowy As String
    ''' <summary>
    ''' DynamicPDF document used only to write the blank preview page; a new one replaces it on
    ''' every redraw.
    ''' </summary>
    Dim doc2 As ceTe.DynamicPDF.Document

    Dim Plik_wyj As String
    Dim PDFBarcodeAnn As PDFAnnotation

    Dim Czy_dodac_tekst_waermark_do_pdf As Boolean = False

    Dim JPG_Image1 As PDFImageAppearance

#Region " MENU Strony "

#Region " Kod "




    ''' <summary>
    ''' Runs before the form is shown. Opacity 0 keeps the form invisible until Shown raises it, and
    ''' the execute button stays disabled until a file of codes is accepted. Button captions show
    ''' the current colours as C;M;Y;K percentages, e.g. 0;0;0;100 for the default bars.
    ''' </summary>
    Private Sub DodatkoweEAN128_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Opacity = 0
        Czy_kod_poprawny = False
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        ButtonX_Wykonaj.Enabled = False

        GP_RozmiarNettoStrony.Enabled = True
        GP_Powiekszenie.Enabled = True
        Viewer.Visible = False

        'Kolor_kodu
        btn_KolorKodu.Text = My.Resources.ResourceStrings.txtKolor_kodu & ": " & Kod_Kolor_Cyjan & ";" & Kod_Kolor_Magenta & ";" & Kod_Kolor_Yellow & ";" & Kod_Kolor_Black

        btn_KolorNapisu.Text = My.Resources.ResourceStrings.txtKolor_tekstu & ": " & Kod_Text_Kolor_Cyjan & ";" & Kod_Text_Kolor_Magenta & ";" & Kod_Text_Kolor_Yellow & ";" & Kod_Text_Kolor_Black

        btn_KolorTla.Text = My.Resources.ResourceStrings.txtKolor_tla & ": " & Kod_Tlo_Kolor_Cyjan & ";" & Kod_Tlo_Kolor_Magenta & ";" & Kod_Tlo_Kolor_Yellow & ";" & Kod_Tlo_Kolor_Black


        ' At load the font keeps the dialog's own size; only the font button handler forces size
        ' 9.
        Barcode_Font = New TrueTypeFont(FontDialog1.Font, True, True)

        Slider1.Text = My.Resources.ResourceStrings.txtRedukcja_szerokosci_modulu & " " & Slider1.Value & " %"

        GP_RozmiarNettoStrony.Text = My.Resources.ResourceStrings.txtDane_w_pliku_tekstowym & ""

        btn_Font.Text = My.Resources.ResourceStrings.txtFont & " " & FontDialog1.Font.Name.ToString & ", " & FontDialog1.Font.Style.ToString
        ButtonX_Wykonaj.Enabled = False
        Button_Otworz1.Text = My.Resources.ResourceStrings.txtOtworz
        ExpandablePanel1.Expanded = False
        ExpandablePanel2.Expanded = False
        ExpandablePanel3.Expanded = False
        ExpandablePanel4.Expanded = False
        ProgressBar_Postep.Visible = False
        Czy_kod_poprawny = False
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' FitWidth lets the viewer choose the zoom. Copying that value into nud_Zoom keeps the numeric
    ''' box in step, and the box's ValueChanged handler writes the same value back to the viewer.
    ''' </summary>
    Private Sub btn_Szer_Click(sender As System.Object, e As System.EventArgs) Handles btn_Szer.Click
        Me.Viewer.ZoomMode = PDFZoomMode.FitWidth
        nud_Zoom.Value = Me.Viewer.Zoom
        Me.Viewer.WorkMode = UserInteractiveWorkMode.ZoomMode
    End Sub

    Private Sub btn_Wys_Click(sender As System.Object, e As System.EventArgs) Handles btn_Wys.Click
        Me.Viewer.ZoomMode = PDFZoomMode.FitHeight
        nud_Zoom.Value = Me.Viewer.Zoom
        Me.Viewer.WorkMode = UserInteractiveWorkMode.ZoomMode
    End Sub

    ''' <summary>
    ''' Every zoom path ends here: the preset buttons only set nud_Zoom, and this handler passes the
    ''' value on to the viewer.
    ''' </summary>
    Private Sub nud_Zoom_ValueChanged(sender As Object, e As System.EventArgs) Handles nud_Zoom.ValueChanged
        Me.Viewer.Zoom = Convert.ToDouble(nud_Zoom.Value)
    End Sub

    Private Sub ZoomButton50_Click(sender As System.Object, e As System.EventArgs) Handles ZoomButton50.Click
        nud_Zoom.Value = 50
    End Sub

    Private Sub ZoomButton100_Click(sender As System.Object, e As System.EventArgs) Handles ZoomButton100.Click
        nud_Zoom.Value = 100
    End Sub

    Private Sub ZoomButton500_Click(sender As System.Object, e As System.EventArgs) Handles ZoomButton500.Click
        nud_Zoom.Value = 500
    End Sub

    Private Sub ZoomButton1000_Click(sender As System.Object, e As System.EventArgs) Handles ZoomButton1000.Click
        nud_Zoom.Value = 1000
    End Sub

    ''' <summary>
    ''' Scrollbars are hidden both before and after switching to FitPage, so they are hidden again
    ''' once the zoom mode has changed.
    ''' </summary>
    Private Sub btn_Fit_Click(sender As System.Object, e As System.EventArgs) Handles btn_Fit.Click
        Me.Viewer.HorizontalScroll.Visible = False
        Me.Viewer.VerticalScroll.Visible = False
        Me.Viewer.ZoomMode = PDFZoomMode.FitPage
        Me.Viewer.HorizontalScroll.Visible = False
        Me.Viewer.VerticalScroll.Visible = False
    End Sub

    ''' <summary>
    ''' Accepts a file only if ReadFirstCode returns a non-empty string, which is the file's last
    ''' line. An empty file, or one whose last line is empty, is rejected with a warning and the
    ''' execute button is disabled.
    ''' </summary>
    Private Sub Button_Otworz1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Otworz1.Click
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            Plik_wej = OpenFileDialog1.FileName

            If Plik_wej <> "" Then

                'odczyt pierwszego kodu
                Dim Czy_ok As String = ReadFirstCode(Plik_wej)

                If Czy_ok <> "" Then
                    Czy_kod_poprawny = True
                    DrawBarcode()
                    ButtonX_Wykonaj.Enabled = True
                    ' Example: a file kody.txt with 250 lines puts the file name and "Ilość
                    ' kodów:250" in the group title, and the button shows the path shortened to 45
                    ' characters.
                    GP_RozmiarNettoStrony.Text = My.Resources.ResourceStrings.txtDane_w_pliku_tekstowym & " " & System.IO.Path.GetFileName(Plik_wej) & " Ilość kodów:" & CStr(Ilosc_kodow_w_pliku) & ""
                    Button_Otworz1.Text = SettingsExport.SettingsExporter.Abbreviate(Plik_wej, 45)
                Else
                    Czy_kod_poprawny = False

                    ' After a rejection Czy_kod_poprawny is False, so any earlier preview stays on
                    ' screen and later option changes do not redraw it.
                    SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtEAN13_1, My.Resources.ResourceStrings.txtOstrzezenie, NazwaProgramu, "", "", "i"c, False)

                    ButtonX_Wykonaj.Enabled = False
                End If

            End If
            Cursor.Current = Cursors.Default
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Normalises one line to a 12-character code. Spaces are removed and the first 12 characters
    ''' kept, and the result is returned only if there were at least 12 and each one is found in
    ''' kod_wiersz; otherwise the result is an empty string. Example: "1234 5678 90123" becomes
    ''' "123456789012", while "AB12" is too short and gives "".
    ''' </summary>
    Function ReadCode(ByVal read_wiersz As String) As String
        Dim read_rezltat As String = ""
        Dim kod_wiersz As String = "0123456789abcdefghijklmnopqrstuvwxyz"

        read_rezltat = read_wiersz
        read_rezltat = read_rezltat.Replace(" ", "")
        read_rezltat = Microsoft.VisualBasic.Left(read_rezltat, 12)

        If Len(read_rezltat) = 12 Then

            Dim i As Integer = 0 'znak

            Dim liczba_ok As Boolean = True

            For i = 1 To 12

                Dim znak As String = Mid(read_rezltat, i, 1)

                ' InStr returns 0 when the character is not in kod_wiersz, so a single bad
                ' character empties the whole result.
                If InStr(kod_wiersz, znak) = 0 Then
                    liczba_ok = False
                    read_rezltat = ""
                    Exit For
                End If
            Next i
        Else
            read_rezltat = ""
        End If

        ReadCode = read_rezltat
    End Function

    ''' <summary>
    ''' Reads the file from start to end through file number 1. It counts the lines into
    ''' Ilosc_kodow_w_pliku and sets EAN128Barcode.Data to each line in turn, so both Data and the
    ''' return value end up as the last line read. For an empty file the loop never runs: the count
    ''' is 0 and the result is empty, which the caller treats as a rejection.
    ''' </summary>
    Function ReadFirstCode(ByVal plik As String) As String
        Dim read_wiersz As String = ""

        Ilosc_kodow_w_pliku = 0
        ' File number 1 is closed before the function returns, which leaves the number free for
        ' the batch run.
        FileOpen(1, plik, OpenMode.Input)
        Do While Not EOF(1)
            read_wiersz = LineInput(1)
            EAN128Barcode.Data = read_wiersz
            Ilosc_kodow_w_pliku = Ilosc_kodow_w_pliku + 1
        Loop
        FileClose(1)

        ReadFirstCode = read_wiersz

    End Function

    ''' <summary>
    ''' Rebuilds the preview from the current controls. It writes a blank page sized to the barcode
    ''' to kod.pdf, loads that file, attaches PDFBarcodeAnnot to page 0, then saves and reloads so
    ''' the viewer shows the annotated file. It is called from the open handler and from every
    ''' option, font and colour change, and it changes nothing unless Czy_kod_poprawny is True.
    ''' </summary>
    Sub DrawBarcode()
        If Czy_kod_poprawny = True Then
            Cursor.Current = Cursors.WaitCursor
            Viewer.Visible = False

            ' The previous preview is closed and a fresh DynamicPDF document is started, so each
            ' redraw begins with an empty page list.
            PdfDocument1.Close()
            doc2 = Nothing
            doc2 = New ceTe.DynamicPDF.Document

            EAN128Barcode.Font = Barcode_Font
            EAN128Barcode.DisplayStartStopSymbols = True
            ' The preview hides the check digit text, while the batch run sets DisplayCheckSum to
            ' True.
            EAN128Barcode.DisplayCheckSum = False
            EAN128Barcode.ApplicationIdentifier = "01"
            'Tekst dla kodów na dole kodu
            If sb_ZTekstem.Value = True Then
                EAN128Barcode.DataDisplayLocation = BarcodeTextLocation.NoDisplay
            Else
                If sb_TekstNad.Value = True Then
                    If sb_ZWcieciem.Value = True Then
                        ' To display the barcode data above the barcode.
                        EAN128Barcode.DataDisplayLocation = BarcodeTextLocation.AboveJustified
                    End If

                    If sb_ZWcieciem.Value = False Then
                        ' To display the barcode data above the barcode.
                        EAN128Barcode.DataDisplayLocation = BarcodeTextLocation.AboveRegular
                    End If
                End If
                If sb_TekstNad.Value = False Then
                    If sb_ZWcieciem.Value = True Then
                        EAN128Barcode.DataDisplayLocation = BarcodeTextLocation.BelowJustified
                    End If

                    If sb_ZWcieciem.Value = False Then
                        EAN128Barcode.DataDisplayLocation = BarcodeTextLocation.BelowRegular
                    End If
                End If
            End If

            'Dodawanie cecki- jakas kontrola
            EAN128Barcode.EnableCheckSum = True

            'Wysokosc i szerokosc kodu
            EAN128Barcode.YDimension = Convert.ToSingle(CodeHeightNumeric.Value) * SettingsExport.SettingsExporter.UnitScale
            ' Height and module width both come from their numeric boxes scaled by the same
            ' UnitScale, so the two boxes share one unit.
            EAN128Barcode.XDimension = Convert.ToSingle(nud_SzerokoscKodu.Value) * SettingsExport.SettingsExporter.UnitScale

            ' Set the margins before and after the barcode.
            EAN128Barcode.TopQuietZone = nud_OdstepNad.Value * EAN128Barcode.XDimension
            EAN128Barcode.BottomQuietZone = nud_OdstepPod.Value * EAN128Barcode.XDimension
            EAN128Barcode.LeftQuietZone = nud_OdstepLewa.Value * EAN128Barcode.XDimension
            EAN128Barcode.RightQuietZone = nud_OdstepPrawa.Value * EAN128Barcode.XDimension

            ' The slider is a percentage of the module width and is passed negated. Example:
            ' slider 20 with an XDimension of 2.5 gives -0.2 × 2.5 = -0.5.
            EAN128Barcode.BarWidthReduction = (-Slider1.Value / 100) * EAN128Barcode.XDimension

            'Dodaje jako ustawienie juz byc moze byl
            PDFBarcodeAnnot.PDFRectangle = New PDFRectangle(0, 0, EAN128Barcode.Width, EAN128Barcode.Height)

            ' Percentages become the 0–1 fractions that PDFCmykColor takes: the default bar colour
            ' 0;0;0;100 becomes (0, 0, 0, 1).
            EAN128Barcode.BarColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(Kod_Kolor_Cyjan / 100, Kod_Kolor_Magenta / 100, Kod_Kolor_Yellow / 100, Kod_Kolor_Black / 100)
            EAN128Barcode.TextColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(Kod_Text_Kolor_Cyjan / 100, Kod_Text_Kolor_Magenta / 100, Kod_Text_Kolor_Yellow / 100, Kod_Text_Kolor_Black / 100)
            EAN128Barcode.BackColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(Kod_Tlo_Kolor_Cyjan / 100, Kod_Tlo_Kolor_Magenta / 100, Kod_Tlo_Kolor_Yellow / 100, Kod_Tlo_Kolor_Black / 100)

            ' The size label multiplies the barcode's Width and Height by ScaleFactor, takes the
            ' absolute value and rounds to one decimal before appending mm.
            GP_Viewer.Text = My.Resources.ResourceStrings.txtRozmiary_strony & " " & Math.Round(Math.Abs(EAN128Barcode.Width) * SettingsExport.SettingsExporter.ScaleFactor, 1) & "x" & Math.Round(Math.Abs(EAN128Barcode.Height) * SettingsExport.SettingsExporter.ScaleFactor, 1) & " mm"

            ' The page is exactly the barcode's Width by Height, so the annotation rectangle
            ' placed at (0,0) with the same size fills the page.
            Dim CurrentPage As New ceTe.DynamicPDF.Page(CType(EAN128Barcode.Width, Single), CType(EAN128Barcode.Height, Single), 0)
            'Add the page to the document.
            doc2.Pages.Add(CurrentPage)
            ' kod.pdf under BasePath is the single preview file; every redraw overwrites it, and
            ' the batch run reloads it when it finishes.
            doc2.Draw(SettingsExport.SettingsExporter.BasePath & "\kod.pdf")

            PdfDocument1.Load(SettingsExport.SettingsExporter.BasePath & "\kod.pdf")
            Viewer.PageNumber = 0
            PDFBarcodeAnnot.Barcode = EAN128Barcode

            ' Viewer.PageNumber was just set to 0, so the annotation goes on the only page of the
            ' preview.
            Dim AnnotCollection As Collection(Of PDFAnnotation) = PdfDocument1.Pages(Viewer.PageNumber).Annotations
            AnnotCollection.Add(PDFBarcodeAnnot)

            Viewer.ShowAnnotations = True
            Viewer.Visible = True

            Viewer.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitPage
            Me.Viewer.HorizontalScroll.Visible = False
            Me.Viewer.VerticalScroll.Visible = False

            ' Saving writes the annotation into kod.pdf, and reloading shows that saved file. If
            ' either step throws, the viewer is hidden, the document is closed and warning
            ' txtEAN13_2 is shown, leaving no preview.
            Try
                PdfDocument1.Save(SettingsExport.SettingsExporter.BasePath & "\kod.pdf") ' zapis pliku do sciezki
                PdfDocument1.Load(SettingsExport.SettingsExporter.BasePath & "\kod.pdf") ' pokazanie dokumentu
                Viewer.ZoomMode = PDFZoomMode.FitPage
            Catch ex As Exception
                Viewer.Visible = False
                PdfDocument1.Close()

                SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtEAN13_2, My.Resources.ResourceStrings.txtOstrzezenie, NazwaProgramu, "", "", "i"c, False)
            End Try

        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the colour dialog for the bar colour. The stored percentages go in through
    ''' ImpositionState, and spot colour is switched off with its button disabled so only CMYK can
    ''' be chosen. On OK the four values come back, the caption is rewritten and the preview is
    ''' redrawn.
    ''' </summary>
    Private Sub btn_KolorKodu_Click(sender As System.Object, e As System.EventArgs) Handles btn_KolorKodu.Click

        ' Form_Kolor exchanges CMYK through ImpositionState: CyanPercent holds C, MagentaPercent M,
        ' YellowPercent Y and BlackPercent K. CInt rounds the stored values to whole percents on the
        ' way in.
        App.Geometry.ImpositionState.CyanPercent = CInt(Kod_Kolor_Cyjan)
        App.Geometry.ImpositionState.MagentaPercent = CInt(Kod_Kolor_Magenta)
        App.Geometry.ImpositionState.YellowPercent = CInt(Kod_Kolor_Yellow)
        App.Geometry.ImpositionState.BlackPercent = CInt(Kod_Kolor_Black)

        App.Geometry.ImpositionState.IsSpotColor = False
        App.Geometry.ImpositionState.SpotColorName = ""

        App.Geometry.ImpositionState.SpotTint = 100

        My.Forms.Form_Kolor.ButtonX_ColorSpot.Enabled = False
        My.Forms.Form_Kolor.ButtonX_ColorCMYK.Checked = True

        My.Forms.Form_Kolor.ShowDialog()

        ' Cancelling leaves the stored bar percentages and the caption unchanged.
        If My.Forms.Form_Kolor.DialogResult = DialogResult.OK Then
            Kod_Kolor_Cyjan = App.Geometry.ImpositionState.CyanPercent
            Kod_Kolor_Magenta = App.Geometry.ImpositionState.MagentaPercent
            Kod_Kolor_Yellow = App.Geometry.ImpositionState.YellowPercent
            Kod_Kolor_Black = App.Geometry.ImpositionState.BlackPercent

            btn_KolorKodu.Text = My.Resources.ResourceStrings.txtKolor_kodu & ": " & Kod_Kolor_Cyjan & ";" & Kod_Kolor_Magenta & ";" & Kod_Kolor_Yellow & ";" & Kod_Kolor_Black

            DrawBarcode()
        End If

        ' The spot button is re-enabled whatever the dialog result, so the next use of the default
        ' Form_Kolor instance finds it enabled.
        My.Forms.Form_Kolor.ButtonX_ColorSpot.Enabled = True
    End Sub

    Private Sub ButtonX_Anuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A new TrueTypeFont is built from the chosen font, and its size is then set to 9 whatever
    ''' size was picked in the dialog; the caption shows only the font name and style.
    ''' </summary>
    Private Sub btn_Font_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Font.Click
        If FontDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Barcode_Font = New TrueTypeFont(FontDialog1.Font, True, True)
            Barcode_Font.Size = 9

            btn_Font.Text = My.Resources.ResourceStrings.txtFont & " " & FontDialog1.Font.Name.ToString & ", " & FontDialog1.Font.Style.ToString
            DrawBarcode()
        End If
    End Sub

    ''' <summary>
    ''' Same exchange through ImpositionState as for the bar colour, applied to the text colour
    ''' fields.
    ''' </summary>
    Private Sub btn_KolorNapisu_Click(sender As System.Object, e As System.EventArgs) Handles btn_KolorNapisu.Click

        App.Geometry.ImpositionState.CyanPercent = CInt(Kod_Text_Kolor_Cyjan)
        App.Geometry.ImpositionState.MagentaPercent = CInt(Kod_Text_Kolor_Magenta)
        App.Geometry.ImpositionState.YellowPercent = CInt(Kod_Text_Kolor_Yellow)
        App.Geometry.ImpositionState.BlackPercent = CInt(Kod_Text_Kolor_Black)

        App.Geometry.ImpositionState.IsSpotColor = False
        App.Geometry.ImpositionState.SpotColorName = ""

        App.Geometry.ImpositionState.SpotTint = 100

        My.Forms.Form_Kolor.ButtonX_ColorSpot.Enabled = False
        My.Forms.Form_Kolor.ButtonX_ColorCMYK.Checked = True

        My.Forms.Form_Kolor.ShowDialog()

        If My.Forms.Form_Kolor.DialogResult = DialogResult.OK Then
            Kod_Text_Kolor_Cyjan = App.Geometry.ImpositionState.CyanPercent
            Kod_Text_Kolor_Magenta = App.Geometry.ImpositionState.MagentaPercent
            Kod_Text_Kolor_Yellow = App.Geometry.ImpositionState.YellowPercent
            Kod_Text_Kolor_Black = App.Geometry.ImpositionState.BlackPercent

            btn_KolorNapisu.Text = My.Resources.ResourceStrings.txtKolor_tekstu & ": " & Kod_Text_Kolor_Cyjan & ";" & Kod_Text_Kolor_Magenta & ";" & Kod_Text_Kolor_Yellow & ";" & Kod_Text_Kolor_Black

            DrawBarcode()
        End If

        My.Forms.Form_Kolor.ButtonX_ColorSpot.Enabled = True
    End Sub

    ''' <summary>
    ''' Same exchange for the background colour; the default background goes in as 0;0;0;0.
    ''' </summary>
    Private Sub btn_KolorTla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KolorTla.Click

        App.Geometry.ImpositionState.CyanPercent = CInt(Kod_Tlo_Kolor_Cyjan)
        App.Geometry.ImpositionState.MagentaPercent = CInt(Kod_Tlo_Kolor_Magenta)
        App.Geometry.ImpositionState.YellowPercent = CInt(Kod_Tlo_Kolor_Yellow)
        App.Geometry.ImpositionState.BlackPercent = CInt(Kod_Tlo_Kolor_Black)

        App.Geometry.ImpositionState.IsSpotColor = False
        App.Geometry.ImpositionState.SpotColorName = ""

        App.Geometry.ImpositionState.SpotTint = 100

        My.Forms.Form_Kolor.ButtonX_ColorSpot.Enabled = False
        My.Forms.Form_Kolor.ButtonX_ColorCMYK.Checked = True

        My.Forms.Form_Kolor.ShowDialog()

        If My.Forms.Form_Kolor.DialogResult = DialogResult.OK Then
            Kod_Tlo_Kolor_Cyjan = App.Geometry.ImpositionState.CyanPercent
            Kod_Tlo_Kolor_Magenta = App.Geometry.ImpositionState.MagentaPercent
            Kod_Tlo_Kolor_Yellow = App.Geometry.ImpositionState.YellowPercent
            Kod_Tlo_Kolor_Black = App.Geometry.ImpositionState.BlackPercent

            btn_KolorTla.Text = My.Resources.ResourceStrings.txtKolor_tla & ": " & Kod_Tlo_Kolor_Cyjan & ";" & Kod_Tlo_Kolor_Magenta & ";" & Kod_Tlo_Kolor_Yellow & ";" & Kod_Tlo_Kolor_Black

            DrawBarcode()
        End If

        My.Forms.Form_Kolor.ButtonX_ColorSpot.Enabled = True

    End Sub

#End Region

#Region " Tekst "
    ''' <summary>
    ''' Each text switch only triggers a redraw, because DrawBarcode reads all three switches
    ''' itself.
    ''' </summary>
    Private Sub sb_TekstNad_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_TekstNad.ValueChanged
        DrawBarcode()
    End Sub

    Private Sub sb_ZWcieciem_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_ZWcieciem.ValueChanged
        DrawBarcode()
    End Sub

    Private Sub sb_ZTekstem_ValueChanged(sender As System.Object, e As System.EventArgs) Handles sb_ZTekstem.ValueChanged
        DrawBarcode()
    End Sub

    ''' <summary>
    ''' The box is disabled while the preview is rebuilt and enabled again afterwards; the other
    ''' spacing boxes and the slider follow the same pattern.
    ''' </summary>
    Private Sub CodeHeightNumeric_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodeHeightNumeric.ValueChanged
        CodeHeightNumeric.Enabled = False
        DrawBarcode()
        CodeHeightNumeric.Enabled = True
    End Sub

    Private Sub nud_SzerokoscKodu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_SzerokoscKodu.ValueChanged
        nud_SzerokoscKodu.Enabled = False
        DrawBarcode()
        nud_SzerokoscKodu.Enabled = True
    End Sub

    Private Sub nud_OdstepNad_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_OdstepNad.ValueChanged
        nud_OdstepNad.Enabled = False
        DrawBarcode()
        nud_OdstepNad.Enabled = True
    End Sub

    Private Sub nud_OdstepPod_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_OdstepPod.ValueChanged
        nud_OdstepPod.Enabled = False
        DrawBarcode()
        nud_OdstepPod.Enabled = True
    End Sub

    Private Sub nud_OdstepLewa_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_OdstepLewa.ValueChanged
        nud_OdstepLewa.Enabled = False
        DrawBarcode()
        nud_OdstepLewa.Enabled = True
    End Sub

    Private Sub nud_OdstepPrawa_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_OdstepPrawa.ValueChanged
        nud_OdstepPrawa.Enabled = False
        DrawBarcode()
        nud_OdstepPrawa.Enabled = True
    End Sub

#End Region

#Region " Deformacja "

    Private Sub sb_ReductionFa_ValueChanged(sender As Object, e As System.EventArgs) Handles sb_ReductionFa.ValueChanged
        DrawBarcode()
    End Sub

    Private Sub sb_UseEllipse_ValueChanged(sender As Object, e As System.EventArgs)
        DrawBarcode()
    End Sub

    ''' <summary>
    ''' The caption shows the slider value as a percentage, e.g. "20 %", before the redraw applies
    ''' it as a width reduction.
    ''' </summary>
    Private Sub Slider1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Slider1.ValueChanged
        Slider1.Enabled = False
        Slider1.Text = My.Resources.ResourceStrings.txtRedukcja_szerokosci_modulu & " " & Slider1.Value & " %"

        DrawBarcode()
        Slider1.Enabled = True
    End Sub

#End Region


    ''' <summary>
    ''' The four panels behave as an accordion: expanding one collapses the other three, while
    ''' collapsing one expands nothing.
    ''' </summary>
    Private Sub ExpandablePanel1_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel1.ExpandedChanged
        If ExpandablePanel1.Expanded = True Then
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
        End If
    End Sub

    Private Sub ExpandablePanel2_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel2.ExpandedChanged
        If ExpandablePanel2.Expanded = True Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
        End If
    End Sub

    Private Sub ExpandablePanel3_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel3.ExpandedChanged
        If ExpandablePanel3.Expanded = True Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel4.Expanded = False
        End If
    End Sub

    Private Sub ExpandablePanel4_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel4.ExpandedChanged
        If ExpandablePanel4.Expanded = True Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
        End If
    End Sub

#End Region

#Region " Wykonanie "

    ''' <summary>
    ''' Produces the output in two passes. First, a DynamicPDF document with Ilosc_kodow_w_pliku
    ''' blank pages is written to a _temp.pdf beside the input, each page the size of the current
    ''' barcode. Then the input is read again line by line: each line becomes the barcode data with
    ''' the current options, and a new annotation holding it is added to the matching page. The
    ''' result is saved beside the input, the preview is reloaded and the temporary file is deleted.
    ''' </summary>
    Private Sub ButtonX_Wykonaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Wykonaj.Click
        Cursor.Current = Cursors.WaitCursor

        Viewer.Visible = False
        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        ' The bar advances one step per line, and its maximum is the count made when the file was
        ' opened.
        ProgressBar_Postep.Maximum = Ilosc_kodow_w_pliku

        'Odczytanie plików z tekstu w pliku
        Dim plik_czytany As String = ""

        ' Example: folder\kody.txt gives folder\kody_temp.pdf here and folder\kody (EAN128).pdf as
        ' the result.
        Dim poiz_temp_dostopu As String = IO.Path.GetDirectoryName(Plik_wej) & "\" & IO.Path.GetFileNameWithoutExtension(Plik_wej) & "_temp.pdf"

        Dim doc3 As ceTe.DynamicPDF.Document = New ceTe.DynamicPDF.Document

        Dim pagecount As Integer

        ' The loop counter is the shared ImpositionState.OutputPageCount, so after the loop that
        ' property holds Ilosc_kodow_w_pliku + 1. Every page takes the Width and Height the
        ' barcode has at this moment, from the last preview, so all pages share one size.
        For App.Geometry.ImpositionState.OutputPageCount = 1 To Ilosc_kodow_w_pliku Step 1
            Dim CurrentPage As New ceTe.DynamicPDF.Page(CType(EAN128Barcode.Width, Single), CType(EAN128Barcode.Height, Single), 0)
            'Add the page to the document.
            doc3.Pages.Add(CurrentPage)
        Next
        doc3.Draw(poiz_temp_dostopu)

        ' doc3 is replaced once drawing is done; the rest of the run works on the temporary file
        ' through PdfDocument1.
        doc3 = New ceTe.DynamicPDF.Document

        FileOpen(1, Plik_wej, OpenMode.Input)
        Try
            ' pagecount counts the lines read, so line n is annotated on page n - 1 of the
            ' temporary file that PdfDocument1 loads next.
            pagecount = 0

        PdfDocument1.Load(poiz_temp_dostopu)

        Cursor.Current = Cursors.WaitCursor

        Do While Not EOF(1)
            ProgressBar_Postep.Value = ProgressBar_Postep.Value + 1

            ' Refresh repaints the form so the progress bar visibly advances while the loop runs
            ' on the UI thread.
            Me.Refresh()

            plik_czytany = LineInput(1)
            pagecount = pagecount + 1

            ' Each line gets a new annotation, unlike the single PDFBarcodeAnnot used by the
            ' preview, so every page carries its own annotation object.
            Dim PDFBarcodeAnnot_temp As O2S.Components.PDFView4NET.Annotations.PDFBarcodeAnnotation = New O2S.Components.PDFView4NET.Annotations.PDFBarcodeAnnotation

            ' The current controls are applied to the shared barcode again for every line,
            ' matching DrawBarcode except that the check digit text is displayed and
            ' ApplicationIdentifier keeps the value DrawBarcode last set.
            EAN128Barcode.Data = plik_czytany

            'Tekst dla kodów na dole kodu
            EAN128Barcode.Font = Barcode_Font
            EAN128Barcode.DisplayStartStopSymbols = True
            EAN128Barcode.DisplayCheckSum = True
            If sb_ZTekstem.Value = True Then
                EAN128Barcode.DataDisplayLocation = BarcodeTextLocation.NoDisplay
            Else
                If sb_TekstNad.Value = True Then
                    If sb_ZWcieciem.Value = True Then
                        ' To display the barcode data above the barcode.
                        EAN128Barcode.DataDisplayLocation = BarcodeTextLocation.AboveJustified
                    End If

                    If sb_ZWcieciem.Value = False Then
                        ' To display the barcode data above the barcode.
                        EAN128Barcode.DataDisplayLocation = BarcodeTextLocation.AboveRegular
                    End If
                End If
                If sb_TekstNad.Value = False Then
                    If sb_ZWcieciem.Value = True Then
                        EAN128Barcode.DataDisplayLocation = BarcodeTextLocation.BelowJustified
                    End If

                    If sb_ZWcieciem.Value = False Then
                        EAN128Barcode.DataDisplayLocation = BarcodeTextLocation.BelowRegular
                    End If
                End If
            End If

            'Dodawanie cecki- jakas kontrola
            EAN128Barcode.EnableCheckSum = True

            'Wysokosc i szerokosc kodu
            EAN128Barcode.YDimension = Convert.ToSingle(CodeHeightNumeric.Value) * SettingsExport.SettingsExporter.UnitScale
            EAN128Barcode.XDimension = Convert.ToSingle(nud_SzerokoscKodu.Value) * SettingsExport.SettingsExporter.UnitScale

            ' Set the margins before and after the barcode.
            EAN128Barcode.TopQuietZone = nud_OdstepNad.Value * EAN128Barcode.XDimension
            EAN128Barcode.BottomQuietZone = nud_OdstepPod.Value * EAN128Barcode.XDimension
            EAN128Barcode.LeftQuietZone = nud_OdstepLewa.Value * EAN128Barcode.XDimension
            EAN128Barcode.RightQuietZone = nud_OdstepPrawa.Value * EAN128Barcode.XDimension


            EAN128Barcode.BarWidthReduction = (-Slider1.Value / 100) * EAN128Barcode.XDimension

            'Dodaje jako ustawienie juz byc moze byl
            PDFBarcodeAnnot_temp.PDFRectangle = New PDFRectangle(0, 0, EAN128Barcode.Width, EAN128Barcode.Height)

            EAN128Barcode.BarColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(Kod_Kolor_Cyjan / 100, Kod_Kolor_Magenta / 100, Kod_Kolor_Yellow / 100, Kod_Kolor_Black / 100)
            EAN128Barcode.TextColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(Kod_Text_Kolor_Cyjan / 100, Kod_Text_Kolor_Magenta / 100, Kod_Text_Kolor_Yellow / 100, Kod_Text_Kolor_Black / 100)
            EAN128Barcode.BackColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(Kod_Tlo_Kolor_Cyjan / 100, Kod_Tlo_Kolor_Magenta / 100, Kod_Tlo_Kolor_Yellow / 100, Kod_Tlo_Kolor_Black / 100)

            PDFBarcodeAnnot_temp.Barcode = EAN128Barcode

            ' The page count was fixed by the count taken when the file was opened, so it must
            ' still match the file's line count when this pass reads it.
            Dim AnnotCollection As Collection(Of PDFAnnotation) = PdfDocument1.Pages(pagecount - 1).Annotations
            AnnotCollection.Add(PDFBarcodeAnnot_temp)
        Loop
        Catch
            FileClose(1)
            Throw
        End Try

        ' Czy_zapisano records whether the save succeeded, and it decides below whether the result
        ' is announced and opened.
        Dim Czy_zapisano As Boolean = False
        Try
            Plik_Wynik_EAN = System.IO.Path.GetDirectoryName(Plik_wej) & "\" & System.IO.Path.GetFileNameWithoutExtension(Plik_wej) & " (EAN128).pdf"

            PdfDocument1.Save(Plik_Wynik_EAN)
            Czy_zapisano = True
            PdfDocument1.Close()

            ' After the output is closed, the preview file is loaded back so the viewer shows the
            ' single-page preview again.
            PdfDocument1.Load(SettingsExport.SettingsExporter.BasePath & "\kod.pdf") ' pokazanie dokumentu

            Viewer.Visible = True
            Viewer.ZoomMode = PDFZoomMode.FitPage

        Catch ex As Exception
            ' A failed save or reload shows warning txtEAN13_3; the viewer is still made visible
            ' and the temporary file deleted below.
            SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtEAN13_3, My.Resources.ResourceStrings.txtOstrzezenie, NazwaProgramu, "", "", "i"c, False)
        End Try

        Viewer.Visible = True
        ProgressBar_Postep.Visible = False

        Cursor.Current = Cursors.Default

        ' File number 1 stays open for the whole second pass and is closed here, or at once if that pass fails.
        FileClose(1)

        Try
            ' The temporary file is removed whether or not the save worked; a deletion error is
            ' shown in a message box instead of stopping the handler.
            If IO.File.Exists(poiz_temp_dostopu) Then
                IO.File.Delete(poiz_temp_dostopu)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' On success the user is informed, then Process.Start opens the output folder and the
        ' saved PDF with their default shell handlers.
        If Czy_zapisano Then
            SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtEAN_Adnotacje, My.Resources.ResourceStrings.txtOstrzezenie, NazwaProgramu, "", "", "i"c, False)

            ''odpalenie programu zewnetrzneho
            System.Diagnostics.Process.Start(IO.Path.GetDirectoryName(Plik_Wynik_EAN))
            System.Diagnostics.Process.Start(Plik_Wynik_EAN)
        End If

        Me.Refresh()

        Cursor.Current = Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' Opacity was 0 during Load, so the form only appears once it is ready. Form.Opacity takes
    ''' values from 0 to 1 and clamps larger ones, so 100 gives full opacity.
    ''' </summary>
    Private Sub DodatkoweEAN128_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Opacity = 100
    End Sub
End Class
End Namespace
