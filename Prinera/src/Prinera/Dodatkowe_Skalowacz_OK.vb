' Builds a rescaled copy of a PDF with the DynamicPDF Merger library, driven by a WinForms dialog.
' The user opens a file, which is measured through SettingsExporter and ImpositionState. The user
' then picks percentage or millimetre sizing, whether the trim box or the whole page is scaled,
' and optionally a new sheet size and a page range. Button_Start_Click checks the input and
' chooses a path. When SettingsExporter.IsBorderVisible is False, Skaluj writes every page to a
' "_CP" file. Otherwise SkalujzTabeli writes the single page named in TextBox_Zakres into a
' "Skalowane" folder and sets the dialog result. Shown and Closing switch
' SettingsExporter.DecorationsEnabled off and back on around the dialog's lifetime.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports System.IO
Imports SettingsExport
Imports App.Geometry
Imports My.Resources

Namespace Prinera
Public Class Dodatkowe_Skalowacz_OK

#Region "Skalowacz"
    ''' <summary>
    ''' Number of pages the Start handler works with: the source page count in normal mode, or 1 in
    ''' the single-page mode.
    ''' </summary>
    Private IlPage As Integer = 0
    ''' <summary>
    ''' Cancel request flag. The Escape handler sets it, Skaluj polls it once per page, and each run
    ''' starts by clearing it.
    ''' </summary>
    Private bl_Anulowac As Boolean = False
    ''' <summary>
    ''' Full path of the PDF being processed, or "" when none is chosen. It is public, so a caller
    ''' can set it before the form loads in the single-page mode.
    ''' </summary>
    Public NazwaPDFprzetwarzany As String
    ''' <summary>
    ''' Output path built in Button_Start_Click and written by Skaluj.
    ''' </summary>
    Private PoprawionePDF As String
    Private ReadOnly ModulWlaczony As Integer

    Private H_Arkusza_mm, L_Arkusza_mm As Single
    Private ReadOnly ModulWlaczonyGlowny As Boolean = False
    ''' <summary>
    ''' Per-page include flags, indexed by 1-based page number. Index 0 is never read by the loops
    ''' below.
    ''' </summary>
    Private zakres_stron_alert_B_arkusza As Boolean() = New Boolean(1) {}
    ''' <summary>
    ''' Trim box size of the measured first page, stored in PDF box units rather than millimetres.
    ''' </summary>
    Private W_AreaPDFprzetwarzany, H_AreaPDFprzetwarzany As Single

    Public Sub New()

        ' To wywołanie jest wymagane przez projektanta.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Escape does not stop the work directly. It only raises the flag, and Skaluj notices it after
    ''' its next Application.DoEvents call.
    ''' </summary>
    Private Sub Dodatkowe_Skalowacz_OK_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            bl_Anulowac = True

        End If

    End Sub

    Private Sub Dodatkowe_Skalowacz_OK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form stays fully transparent until the Shown handler raises Opacity, so the layout
        ' changes below are not seen while they happen.
        Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        ' The progress panel starts hidden. CP_VisibleChanged toggles TLP between Fill and None as
        ' the progress indicator appears and disappears.
        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False

        bl_Anulowac = False
        GroupPanel3.Text = ResourceStrings.txtPDF_przetwarzany & ": "

        NUD_Hproc.Value = 100
        NUD_Vproc.Value = 100
        NUD_Hmm.Value = 10
        NUD_Vmm.Value = 10
        H_Arkusza_mm = 10
        L_Arkusza_mm = 10


        ' Load always starts in millimetre mode. The percentage inputs and their labels are hidden
        ' to match SB_SkalowanieProcentowe_ValueChanged's False branch.
        SB_SkalowanieProcentowe.Value = False

        NUD_Hproc.Visible = False
        NUD_Vproc.Visible = False
        L5.Visible = False ' labelka
        L6.Visible = False ' labelka

        ' Normal mode: the user must open a file, and the page range and optimization controls
        ' stay available.
        If SettingsExporter.IsBorderVisible = False Then
            NazwaPDFprzetwarzany = ""
            TextBox_Zakres.Text = ""
            Button_Otworz.Text = ResourceStrings.txtOtworz 'obsluga boxow i informacji

            NazwaPDFprzetwarzany = ""
            TextBox_Zakres.Text = ""
            Button_Otworz.Text = ResourceStrings.txtOtworz 'obsluga boxow i informacji
            Button_Otworz.Enabled = True
            TableLayoutPanel3.Enabled = True
            ChB_Optymalizacja.Enabled = True

        Else
            ' Single-page mode: range entry and optimization are locked. Only the file already
            ' placed in NazwaPDFprzetwarzany is used, and page sizes are read from the page number
            ' held in TextBox_Zakres.
            TableLayoutPanel3.Enabled = False
            ChB_Optymalizacja.Value = False
            ChB_Optymalizacja.Enabled = False


            If NazwaPDFprzetwarzany <> "" Then
                ' CInt requires TextBox_Zakres to hold a valid page number here. The caller is
                ' expected to fill it before the form loads in this mode.
                If SettingsExporter.TryMeasureFilePage(NazwaPDFprzetwarzany, CInt(TextBox_Zakres.Text), True) = True Then
                    NUD_Hproc.Value = 100
                    NUD_Vproc.Value = 100
                    ' Rounding to one decimal and passing through CStr gives the NumericUpDown a
                    ' decimal value such as 210.0 rather than a long binary fraction.
                    NUD_Hmm.Value = CDec(CStr(Math.Round(ImpositionState.TrimWidthMm, 1)))
                    NUD_Vmm.Value = CDec(CStr(Math.Round(ImpositionState.TrimHeightMm, 1)))
                    ' The new-sheet fields start at the crop box size times
                    ' SettingsExporter.ScaleFactor. A new size therefore begins equal to the
                    ' current page size, which gives zero offsets.
                    nud_Szer.Value = CDec(CStr(Math.Round(SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor, 1)))
                    nud_Wys.Value = CDec(CStr(Math.Round(SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor, 1)))

                    H_Arkusza_mm = NUD_Hmm.Value
                    L_Arkusza_mm = NUD_Vmm.Value

                    W_AreaPDFprzetwarzany = SettingsExporter.CurrentPage.TrimBox.Width
                    H_AreaPDFprzetwarzany = SettingsExporter.CurrentPage.TrimBox.Height
                    ' The page count shown here comes from ImpositionState.SourcePageCountText as
                    ' left by the measuring call above.
                    GroupPanel1.Text = ResourceStrings.txtPDF_przetwarzany & ": " & ImpositionState.SourcePageCountText & " " & ResourceStrings.txtStron.ToLower & ")"

                    ' The size caption follows the scaling target. Trim-box mode shows the trim
                    ' size in millimetres, and whole-page mode shows the crop box size times
                    ' ScaleFactor. sb_SkalujMediaBox_ValueChanged uses the same pair.
                    If sb_SkalujMediaBox.Value = False Then
                        GroupPanel3.Text = ResourceStrings.txtRozmiar_pierwszej_strony & ": " & Math.Round(ImpositionState.TrimWidthMm, 1) & " mm x " & Math.Round(ImpositionState.TrimHeightMm, 1) & " mm"
                    End If

                    If sb_SkalujMediaBox.Value = True Then
                        GroupPanel3.Text = ResourceStrings.txtRozmiar_pierwszej_strony & ": " & Math.Round(SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor, 1) & " mm x " & Math.Round(SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor, 1) & " mm"
                    End If

                    Button_Otworz.Text = SettingsExporter.Abbreviate(NazwaPDFprzetwarzany, 48)
                    Button_Otworz.Enabled = False
                End If
            End If
        End If
        ' The new-sheet-size panel can only be used when the whole page is being scaled.
        tlp_Strona.Enabled = sb_SkalujMediaBox.Value

        ' The new-size option is reset on every load, so offsets start at zero until the user
        ' turns it on again.
        sb_NowyRozmiar.Value = False
        tlp_NowyRozmiar.Visible = sb_NowyRozmiar.Value
        Refresh()

    End Sub
    ''' <summary>
    ''' Returns the text after the last comma. For "1,2,15" it returns "15". With no comma it
    ''' returns the whole string, and with a trailing comma it returns "".
    ''' </summary>
    Public Function Prawy_przecinek(ByVal txt As String) As String
        Dim slowa() As String
        slowa = txt.Split(","c)
        Return slowa(slowa.GetUpperBound(0))
    End Function
    ''' <summary>
    ''' Checks the input, prepares the output file, then runs Skaluj (normal mode) or SkalujzTabeli
    ''' followed by Close (single-page mode).
    ''' </summary>
    Private Sub Button_Start_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Start.Click
        If NazwaPDFprzetwarzany = "" Then

            SettingsExporter.ShowMessageDialog(ResourceStrings.txtWybierz_plik_do_przetworzenia, ResourceStrings.txtKomunikat, "OK", "", "", "?"c, False)
            Exit Sub
        End If

        ' The suffix is stored in SettingsExporter before the path is built, so "C:\a\doc.pdf"
        ' becomes "C:\a\doc_CP.pdf".
        SettingsExporter.OutputFileSuffix = "_CP"
        PoprawionePDF = Path.GetDirectoryName(NazwaPDFprzetwarzany) & "\" & Path.GetFileNameWithoutExtension(NazwaPDFprzetwarzany) & SettingsExporter.OutputFileSuffix & ".pdf"

        ' Repeats the preparation while it fails. The loop leaves through the jump to wyjscie2
        ' only once ImpositionState reports the output file as locked.
        While ImpositionState.TryPrepareOutputFile(PoprawionePDF) = False
            If ImpositionState.IsOutputFileLocked = True Then GoTo wyjscie2
        End While


        ' No page is written when the output file is locked.
        If ImpositionState.IsOutputFileLocked = False Then
            Dim i As Integer
            ' Character check only. Ranges such as "1-3, 7" pass here, and their meaning is
            ' checked later by SettingsExporter.ParsePageRange.
            If SB_ZakresStron.Value = True Then ' sprawdzanie czy poprawnie zostalo wpisane zakres stron do arkusza
                If TextBox_Zakres.Text.Length = 0 Then

                    SettingsExporter.ShowMessageDialog(ResourceStrings.txtPodaj_numery_stron_do_przetworzenia, ResourceStrings.txtKomunikat, "OK", "", "", "?"c, False)
                    Exit Sub
                End If

                ' Mid is 1-based, so i runs over every character of the range text from the first
                ' to the last.
                For i = 1 To TextBox_Zakres.Text.Length
                    ' Only digits, space, comma and hyphen are accepted. The first other character
                    ' is shown in the message, and the run stops before anything is written.
                    If Mid(TextBox_Zakres.Text, i, 1) = "0" Or Mid(TextBox_Zakres.Text, i, 1) = "1" Or Mid(TextBox_Zakres.Text, i, 1) = "2" Or Mid(TextBox_Zakres.Text, i, 1) = "3" Or Mid(TextBox_Zakres.Text, i, 1) = "4" Or Mid(TextBox_Zakres.Text, i, 1) = "5" Or Mid(TextBox_Zakres.Text, i, 1) = "6" Or Mid(TextBox_Zakres.Text, i, 1) = "7" Or Mid(TextBox_Zakres.Text, i, 1) = "8" Or Mid(TextBox_Zakres.Text, i, 1) = "9" Or Mid(TextBox_Zakres.Text, i, 1) = " " Or Mid(TextBox_Zakres.Text, i, 1) = "," Or Mid(TextBox_Zakres.Text, i, 1) = "-" Then
                    Else
                        SettingsExporter.ShowMessageDialog(ResourceStrings.txtNiedozwolony_znak_w_definicji_zakresu & " " & Mid(TextBox_Zakres.Text, i, 1), ResourceStrings.txtKomunikat, "OK", "", "", "!"c, False)
                        Exit Sub
                    End If
                Next i

            End If

            ' Normal mode: builds the page flag array and scales the whole document.
            If SettingsExporter.IsBorderVisible = False Then


                ' Reads the page count as text from ImpositionState. CInt fails if that text is
                ' not a number.
                IlPage = CInt(ImpositionState.SourcePageCountText) 'sprawdzenie ile jest stron w dokumencie
                ReDim zakres_stron_alert_B_arkusza(0)
                ' Upper bound IlPage gives IlPage+1 elements, so page p maps to index p. For 12
                ' pages, indices 1 to 12 are used.
                zakres_stron_alert_B_arkusza = New Boolean(IlPage) {}


                ' Without a range every page is flagged, so Skaluj rescales all of them.
                If SB_ZakresStron.Value = False Then

                    For i = 1 To IlPage 'ilosc stron
                        zakres_stron_alert_B_arkusza(i) = True
                    Next

                    Skaluj()

                Else

                    ' ParsePageRange receives the range text, the flag array and the page count.
                    ' Skaluj runs only when it returns True. On False nothing is written.
                    If SettingsExporter.ParsePageRange(TextBox_Zakres.Text, zakres_stron_alert_B_arkusza, CInt(ImpositionState.SourcePageCountText)) = True Then
                        Skaluj()

                    End If

                End If


            End If

            ' Single-page mode handles exactly one page. SkalujzTabeli sets DialogResult from the
            ' save result, and the form then closes.
            If SettingsExporter.IsBorderVisible = True Then

                IlPage = 1
                SkalujzTabeli()
                Close()

            End If

            Refresh()
        End If


' Target of the locked-file jump, which leaves the handler without writing anything.
wyjscie2:

    End Sub


    ''' <summary>
    ''' Copies every source page into a new MergeDocument. Flagged pages are scaled by the chosen
    ''' mode, and unflagged pages are copied at their crop box size. The result is saved to
    ''' PoprawionePDF, and the file and its folder are then opened.
    ''' </summary>
    Public Sub Skaluj()
        Dim mergeDoc As New MergeDocument
        ' The source document is opened once, and each output page imports its page from this one
        ' object.
        Dim pdfDoc As New PdfDocument(NazwaPDFprzetwarzany)
        Dim p As Integer
        Dim Strona_nr As Integer = 0
        bl_Anulowac = False


        ' Progress runs from 1 up to the page count. Showing CP triggers CP_VisibleChanged, which
        ' docks the progress panel and switches to the wait cursor.
        CP.Visible = True
        CP.Value = 1
        CP.Maximum = CInt(ImpositionState.SourcePageCountText)
        Me.Refresh()
        For p = 1 To CInt(ImpositionState.SourcePageCountText)
            ' Processes pending window messages so that the Escape key and repaints are handled
            ' during the loop.
            Application.DoEvents()

            If bl_Anulowac = True Then
                ' Confirming (OK) abandons the run before SaveDocument, so no output file is
                ' written. Any other answer clears the flag and continues with this page.
                If SettingsExporter.ShowMessageDialog(ResourceStrings.txtPrzerwac_dzialanie_modulu, ResourceStrings.txtKomunikat, ResourceStrings.txtTak, ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                    CP.Value = 0
                    CP.Visible = False
                    Exit Sub

                Else
                    bl_Anulowac = False

                End If

            End If

            ' Measures page p before any CurrentPage box is read, so each page is sized from its
            ' own boxes and not from the first page's.
            SettingsExporter.TryMeasureFilePage(NazwaPDFprzetwarzany, p, True)

            Strona_nr = p

            Dim currentImportedPage As ceTe.DynamicPDF.Merger.PdfPage
            Dim page As Page

            Dim mediaBoxHeight As Single
            ' nowa pozycja strony na pdflu
            Dim pageWidth As Single = 0
            Dim pageHeight As Single = 0
            Dim mediaBoxWidth As Single = 0
            Dim scaleX As Single = 0
            Dim scaleY As Single = 0
            ' nowe wartosci na wyliczenie wielkosci kartki przy scale na wszystkie boxy
            Dim Width_noweBoxy As Single = 0
            Dim Height_noweBoxy As Single = 0
            Dim offsetX_noweBoxy As Single = 0
            Dim offsetY_noweBoxy As Single = 0

            ' Only flagged pages are rescaled. The Else branch copies the page unchanged.
            If zakres_stron_alert_B_arkusza(p) = True Then
                ' Trim-box mode: the entered size is the target trim size. The crop box grows by
                ' the same factors, and the sheet equals the scaled crop box.
                If sb_SkalujMediaBox.Value = False Then
                    If SB_SkalowanieProcentowe.Value = True Then

                        ' Percentage of the trim width. A trim width of 600 at 50 % gives 300, so
                        ' scaleX is 0.5. A crop width of 620 then gives a page width of 310.
                        mediaBoxWidth = SettingsExporter.CurrentPage.TrimBox.Width / 100 * Convert.ToSingle(NUD_Hproc.Value)

                        mediaBoxHeight = SettingsExporter.CurrentPage.TrimBox.Height / 100 * Convert.ToSingle(NUD_Vproc.Value)

                        scaleX = mediaBoxWidth / SettingsExporter.CurrentPage.TrimBox.Width
                        scaleY = mediaBoxHeight / SettingsExporter.CurrentPage.TrimBox.Height
                        pageWidth = SettingsExporter.CurrentPage.CropBox.Width * scaleX
                        pageHeight = SettingsExporter.CurrentPage.CropBox.Height * scaleY

                    End If

                    If SB_SkalowanieProcentowe.Value = False Then

                        ' Neither proportion switch is on: width and height are set separately, so
                        ' the two scales can differ and the page can be distorted.
                        If sb_H_prop.Value = False And sb_V_prop.Value = False Then
                            mediaBoxWidth = Convert.ToSingle(NUD_Hmm.Value) * SettingsExporter.UnitScale

                            mediaBoxHeight = Convert.ToSingle(NUD_Vmm.Value) * SettingsExporter.UnitScale

                            scaleX = mediaBoxWidth / SettingsExporter.CurrentPage.TrimBox.Width
                            scaleY = mediaBoxHeight / SettingsExporter.CurrentPage.TrimBox.Height
                            pageWidth = SettingsExporter.CurrentPage.CropBox.Width * scaleX
                            pageHeight = SettingsExporter.CurrentPage.CropBox.Height * scaleY

                        End If


                        If sb_H_prop.Value = True And sb_V_prop.Value = False Then

                            ' In this branch mediaBoxHeight holds the ratio itself, entered height
                            ' over trim height. Example: 420 / 840 = 0.5. Both axes use that
                            ' ratio, so the width follows proportionally.
                            mediaBoxHeight = (Convert.ToSingle(NUD_Vmm.Value) * SettingsExporter.UnitScale) / SettingsExporter.CurrentPage.TrimBox.Height
                            scaleY = mediaBoxHeight
                            scaleX = scaleY

                            pageWidth = SettingsExporter.CurrentPage.CropBox.Width * scaleX
                            pageHeight = SettingsExporter.CurrentPage.CropBox.Height * scaleY

                        End If

                        If sb_H_prop.Value = False And sb_V_prop.Value = True Then

                            ' The entered width times UnitScale is rounded to one decimal before
                            ' dividing. Its ratio to the trim width then drives both axes.
                            mediaBoxWidth = Math.Round(Convert.ToSingle(NUD_Hmm.Value) * SettingsExporter.UnitScale, 1)


                            scaleX = mediaBoxWidth / SettingsExporter.CurrentPage.TrimBox.Width

                            scaleY = scaleX
                            pageWidth = SettingsExporter.CurrentPage.CropBox.Width * scaleX
                            pageHeight = SettingsExporter.CurrentPage.CropBox.Height * scaleY

                        End If

                    End If

                    ' In trim-box mode the sheet is exactly the scaled crop box, and the content
                    ' sits at the origin with no offset.
                    Width_noweBoxy = pageWidth
                    Height_noweBoxy = pageHeight
                    offsetX_noweBoxy = 0
                    offsetY_noweBoxy = 0
                End If

                ' Whole-page mode: the entered size is the target crop box size, and the trim box
                ' is scaled by the resulting factors.
                If sb_SkalujMediaBox.Value = True Then
                    If SB_SkalowanieProcentowe.Value = True Then ' skalowanie procentowe --- skalowanie calej kartki mediabox

                        ' Percentage of the crop box. A crop of 620 x 880 at 50 % and 25 % gives
                        ' 310 x 220, with scaleX 0.5 and scaleY 0.25.
                        pageWidth = SettingsExporter.CurrentPage.CropBox.Width / 100 * Convert.ToSingle(NUD_Hproc.Value)
                        pageHeight = SettingsExporter.CurrentPage.CropBox.Height / 100 * Convert.ToSingle(NUD_Vproc.Value)

                        scaleX = pageWidth / SettingsExporter.CurrentPage.CropBox.Width
                        scaleY = pageHeight / SettingsExporter.CurrentPage.CropBox.Height

                        mediaBoxWidth = SettingsExporter.CurrentPage.TrimBox.Width * scaleX
                        mediaBoxHeight = SettingsExporter.CurrentPage.TrimBox.Height * scaleY


                    End If

                    If SB_SkalowanieProcentowe.Value = False Then

                        ' The scale factors come from the entered millimetre size times UnitScale
                        ' divided by the crop box, one factor per axis.
                        If sb_H_prop.Value = False And sb_V_prop.Value = False Then ' obie proporcje puste to skaluje pdfl wg realnych wymiarow mm
                            pageWidth = Convert.ToSingle(NUD_Hmm.Value) * SettingsExporter.UnitScale
                            pageHeight = Convert.ToSingle(NUD_Vmm.Value) * SettingsExporter.UnitScale
                            scaleX = pageWidth / SettingsExporter.CurrentPage.CropBox.Width
                            scaleY = pageHeight / SettingsExporter.CurrentPage.CropBox.Height
                            mediaBoxWidth = SettingsExporter.CurrentPage.TrimBox.Width * scaleX
                            mediaBoxHeight = SettingsExporter.CurrentPage.TrimBox.Height * scaleY

                        End If


                        ' Height is entered, and the width is the crop width times the same
                        ' factor, so the aspect ratio is kept.
                        If sb_H_prop.Value = True And sb_V_prop.Value = False Then

                            pageHeight = Convert.ToSingle(NUD_Vmm.Value) * SettingsExporter.UnitScale
                            scaleY = pageHeight / SettingsExporter.CurrentPage.CropBox.Height
                            scaleX = scaleY
                            pageWidth = SettingsExporter.CurrentPage.CropBox.Width * scaleX


                        End If

                        ' Width is entered, and the height is the crop height times the same
                        ' factor.
                        If sb_H_prop.Value = False And sb_V_prop.Value = True Then
                            pageWidth = Convert.ToSingle(NUD_Hmm.Value) * SettingsExporter.UnitScale
                            scaleX = pageWidth / SettingsExporter.CurrentPage.CropBox.Width
                            scaleY = scaleX
                            pageHeight = SettingsExporter.CurrentPage.CropBox.Height * scaleY

                        End If

                    End If

                    ' Without a new size the sheet equals the scaled page. With one, it takes
                    ' nud_Szer by nud_Wys times UnitScale.
                    If sb_NowyRozmiar.Value = False Then
                        Width_noweBoxy = pageWidth
                    End If

                    If sb_NowyRozmiar.Value = False Then
                        Height_noweBoxy = pageHeight
                    End If

                    If sb_NowyRozmiar.Value = True Then
                        Width_noweBoxy = Convert.ToSingle(nud_Szer.Value) * SettingsExporter.UnitScale
                    End If

                    If sb_NowyRozmiar.Value = True Then
                        Height_noweBoxy = Convert.ToSingle(nud_Wys.Value) * SettingsExporter.UnitScale
                    End If

                    If sb_NowyRozmiar.Value = False Then
                        offsetX_noweBoxy = 0
                    End If
                    If sb_NowyRozmiar.Value = False Then
                        offsetY_noweBoxy = 0
                    End If

                    ' Centres the scaled page on the new sheet. A sheet width of 400 with a page
                    ' width of 310 gives an offset of 45 on each side. A smaller sheet gives a
                    ' negative offset.
                    If sb_NowyRozmiar.Value = True Then
                        offsetX_noweBoxy = (Convert.ToSingle(nud_Szer.Value) * SettingsExporter.UnitScale - pageWidth) / 2 ' przesuniecie punktu lowerleft
                    End If

                    If sb_NowyRozmiar.Value = True Then
                        offsetY_noweBoxy = (Convert.ToSingle(nud_Wys.Value) * SettingsExporter.UnitScale - pageHeight) / 2
                    End If

                End If

                ' The page size is the sheet size. When the content is larger than the sheet, part
                ' of it lies outside the page.
                page = New Page(Width_noweBoxy, Height_noweBoxy, 0)
                currentImportedPage = pdfDoc.GetPage(p)
                ' The primary decoration is added before the imported area, so it comes first in
                ' the page's element order. The secondary decoration is added after it.
                If SettingsExporter.IsMergeEnabled = True Then SettingsExporter.DecorateWithPrimaryArea(page)


                ' The imported page is placed at the computed offset, and its Width and Height
                ' force it to the scaled size.
                Dim importedPageArea As ImportedPageArea = New ImportedPageArea(currentImportedPage, offsetX_noweBoxy, offsetY_noweBoxy, 1)
                importedPageArea.Width = pageWidth
                importedPageArea.Height = pageHeight

                ' Starts from the new page's own edge and body, with zero margins, so only the
                ' trim box below differs from the page's defaults.
                Dim myExtendedDimensions As New ExtendedPageDimensions(page.Dimensions.Edge, page.Dimensions.Body)

                myExtendedDimensions.TopMargin = 0
                myExtendedDimensions.BottomMargin = 0
                myExtendedDimensions.LeftMargin = 0
                myExtendedDimensions.RightMargin = 0

                ' The trim box keeps its source position and size, scaled by the same factors.
                ' ImpositionState.PageGapTop and PageGapLeft give its distance from the page edge.
                myExtendedDimensions.TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width * scaleX
                myExtendedDimensions.TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height * scaleY
                myExtendedDimensions.TrimBox.Top = ImpositionState.PageGapTop * scaleY
                myExtendedDimensions.TrimBox.Bottom = myExtendedDimensions.TrimBox.Top + (SettingsExporter.CurrentPage.TrimBox.Height * scaleY)
                myExtendedDimensions.TrimBox.Left = ImpositionState.PageGapLeft * scaleX
                myExtendedDimensions.TrimBox.Right = myExtendedDimensions.TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width * scaleX
                ' These extended dimensions, and so the scaled trim box, are applied only in
                ' trim-box mode or in whole-page mode without a new size. With a new sheet size
                ' the page keeps the plain size it was created with.
                If sb_SkalujMediaBox.Value = True And sb_NowyRozmiar.Value = False Then ' skalowanie mediabox bez nowego rozmiaru CP
                    page.Dimensions = myExtendedDimensions
                End If

                If sb_SkalujMediaBox.Value = False Then
                    page.Dimensions = myExtendedDimensions
                End If


                page.Elements.Add(importedPageArea)

                ' Every output page gets the rotation held in SettingsExporter.PageRotation,
                ' whether it was scaled or not.
                page.Rotate = SettingsExporter.PageRotation

                If SettingsExporter.IsMergeEnabled = True Then SettingsExporter.DecorateWithSecondaryArea(page)

                mergeDoc.Pages.Add(page)

            Else
                ' Unflagged page: the output page has the crop box size, the content is placed at
                ' the origin without scaling, and the trim box keeps its source size and gaps.
                page = New Page(SettingsExporter.CurrentPage.CropBox.Width, SettingsExporter.CurrentPage.CropBox.Height, 0)

                If SettingsExporter.IsMergeEnabled = True Then SettingsExporter.DecorateWithPrimaryArea(page)

                currentImportedPage = pdfDoc.GetPage(Strona_nr)

                Dim importedPageArea As ImportedPageArea = New ImportedPageArea(currentImportedPage, 0, 0, 1)
                importedPageArea.Width = SettingsExporter.CurrentPage.CropBox.Width
                importedPageArea.Height = SettingsExporter.CurrentPage.CropBox.Height


                Dim myExtendedDimensions As New ExtendedPageDimensions(page.Dimensions.Edge, page.Dimensions.Body)

                myExtendedDimensions.TopMargin = 0
                myExtendedDimensions.BottomMargin = 0
                myExtendedDimensions.LeftMargin = 0
                myExtendedDimensions.RightMargin = 0

                myExtendedDimensions.TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                myExtendedDimensions.TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                myExtendedDimensions.TrimBox.Top = ImpositionState.PageGapTop
                myExtendedDimensions.TrimBox.Bottom = myExtendedDimensions.TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
                myExtendedDimensions.TrimBox.Left = ImpositionState.PageGapLeft
                myExtendedDimensions.TrimBox.Right = myExtendedDimensions.TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width


                page.Dimensions = myExtendedDimensions

                page.Elements.Add(importedPageArea)

                page.Rotate = SettingsExporter.PageRotation

                If SettingsExporter.IsMergeEnabled = True Then SettingsExporter.DecorateWithSecondaryArea(page)

                mergeDoc.Pages.Add(page)

            End If
            ' Advances once per source page, flagged or not, so the final value equals the page
            ' count plus one.
            CP.Value = CP.Value + 1
        Next

        ' ChB_Optymalizacja is passed to SaveDocument unchanged. The save happens only when the
        ' loop runs to its end.
        SettingsExporter.SaveDocument(mergeDoc, PoprawionePDF, ChB_Optymalizacja.Value)

        'otworzic powstaly plik!
        Try
            ' Opens the new PDF and then its folder with their shell associations.
            Process.Start(PoprawionePDF)
            Process.Start(Path.GetDirectoryName(PoprawionePDF))

        Catch ex As Exception
            ' If either opening call throws, the progress indicator is hidden here and again
            ' below, and no message is shown.
            CP.Visible = False
            CP.Value = 0

        End Try


        CP.Value = 0
        CP.Visible = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Single-page version of the scaling in Skaluj. It handles the page whose number is in
    ''' TextBox_Zakres and uses the same mode rules and offsets. It saves to a "Skalowane" folder
    ''' and reports success through DialogResult.
    ''' </summary>
    Public Sub SkalujzTabeli()
        Dim mergeDoc As New MergeDocument
        Dim pdfDoc As New PdfDocument(NazwaPDFprzetwarzany)

        Dim currentImportedPage As ceTe.DynamicPDF.Merger.PdfPage
        ' The page number is read with CInt and kept in ImpositionState.PlatePageCount. Both the
        ' measurement and the page import below use that number.
        ImpositionState.PlatePageCount = CInt(TextBox_Zakres.Text)
        bl_Anulowac = False
        Refresh()

        ' CurrentPage must describe the chosen page before the scale factors are computed.
        SettingsExporter.TryMeasureFilePage(NazwaPDFprzetwarzany, ImpositionState.PlatePageCount, True)

        Dim page As Page

        ' The output folder is built beside ImpositionState.LastOpenedFile, not beside the source
        ' PDF, and is created when it is missing.
        Dim pathSaveAsPDFnew As String = Path.Combine(Path.GetDirectoryName(ImpositionState.LastOpenedFile), "Skalowane")
        'sprawdzenie czy sciezka istnieje
        If Not Directory.Exists(pathSaveAsPDFnew) Then
            Directory.CreateDirectory(pathSaveAsPDFnew)
        End If

        ' The output path is kept in SettingsExporter.LastError. For page 3 of "doc.pdf" the file
        ' name is "doc_s3.pdf".
        SettingsExporter.LastError = Path.Combine(pathSaveAsPDFnew, Path.GetFileNameWithoutExtension(NazwaPDFprzetwarzany) & "_s" & ImpositionState.PlatePageCount & ".pdf")


        ' nowa pozycja strony na pdflu
        Dim pageWidth As Single
        Dim pageHeight As Single
        Dim mediaBoxWidth As Single
        Dim mediaBoxHeight As Single
        Dim scaleX As Single
        Dim scaleY As Single
        ' nowe wartosci na wyliczenie wielkosci kartki przy scale na wszystkie boxy
        Dim Width_noweBoxy As Single
        Dim Height_noweBoxy As Single
        Dim offsetX_noweBoxy As Single
        Dim offsetY_noweBoxy As Single

        ' Trim-box mode, with the same three millimetre cases and the percentage case as in
        ' Skaluj.
        If sb_SkalujMediaBox.Value = False Then

            If SB_SkalowanieProcentowe.Value = True Then

                mediaBoxWidth = SettingsExporter.CurrentPage.TrimBox.Width / 100 * Convert.ToSingle(NUD_Hproc.Value)

                mediaBoxHeight = SettingsExporter.CurrentPage.TrimBox.Height / 100 * Convert.ToSingle(NUD_Vproc.Value)

                scaleX = mediaBoxWidth / SettingsExporter.CurrentPage.TrimBox.Width
                scaleY = mediaBoxHeight / SettingsExporter.CurrentPage.TrimBox.Height
                pageWidth = SettingsExporter.CurrentPage.CropBox.Width * scaleX
                pageHeight = SettingsExporter.CurrentPage.CropBox.Height * scaleY

            End If

            If SB_SkalowanieProcentowe.Value = False Then

                If sb_H_prop.Value = False And sb_V_prop.Value = False Then
                    mediaBoxWidth = Convert.ToSingle(NUD_Hmm.Value) * SettingsExporter.UnitScale
                    mediaBoxHeight = Convert.ToSingle(NUD_Vmm.Value) * SettingsExporter.UnitScale
                    scaleX = mediaBoxWidth / SettingsExporter.CurrentPage.TrimBox.Width
                    scaleY = mediaBoxHeight / SettingsExporter.CurrentPage.TrimBox.Height
                    pageWidth = SettingsExporter.CurrentPage.CropBox.Width * scaleX
                    pageHeight = SettingsExporter.CurrentPage.CropBox.Height * scaleY

                End If

                If sb_H_prop.Value = True And sb_V_prop.Value = False Then

                    mediaBoxHeight = (Convert.ToSingle(NUD_Vmm.Value) * SettingsExporter.UnitScale) / SettingsExporter.CurrentPage.TrimBox.Height
                    scaleY = mediaBoxHeight
                    scaleX = scaleY


                    pageWidth = SettingsExporter.CurrentPage.CropBox.Width * scaleX
                    pageHeight = SettingsExporter.CurrentPage.CropBox.Height * scaleY


                End If

                If sb_H_prop.Value = False And sb_V_prop.Value = True Then

                    mediaBoxWidth = Math.Round(Convert.ToSingle(NUD_Hmm.Value) * SettingsExporter.UnitScale, 1)


                    scaleX = mediaBoxWidth / SettingsExporter.CurrentPage.TrimBox.Width
                    scaleY = scaleX
                    pageWidth = SettingsExporter.CurrentPage.CropBox.Width * scaleX
                    pageHeight = SettingsExporter.CurrentPage.CropBox.Height * scaleY

                End If


            End If

            Width_noweBoxy = pageWidth
            Height_noweBoxy = pageHeight
            offsetX_noweBoxy = 0
            offsetY_noweBoxy = 0
        End If
        ' Whole-page mode, including optional centring on a new sheet. It matches the flagged-page
        ' branch of Skaluj.
        If sb_SkalujMediaBox.Value = True Then
            If SB_SkalowanieProcentowe.Value = True Then ' skalowanie procentowe

                pageWidth = SettingsExporter.CurrentPage.CropBox.Width / 100 * Convert.ToSingle(NUD_Hproc.Value)
                pageHeight = SettingsExporter.CurrentPage.CropBox.Height / 100 * Convert.ToSingle(NUD_Vproc.Value)


                scaleX = pageWidth / SettingsExporter.CurrentPage.CropBox.Width
                scaleY = pageHeight / SettingsExporter.CurrentPage.CropBox.Height

                mediaBoxWidth = SettingsExporter.CurrentPage.TrimBox.Width * scaleX
                mediaBoxHeight = SettingsExporter.CurrentPage.TrimBox.Height * scaleY
            End If

            If SB_SkalowanieProcentowe.Value = False Then ' skalowanie zadane

                If sb_H_prop.Value = False And sb_V_prop.Value = False Then
                    pageWidth = Convert.ToSingle(NUD_Hmm.Value) * SettingsExporter.UnitScale
                    pageHeight = Convert.ToSingle(NUD_Vmm.Value) * SettingsExporter.UnitScale
                    scaleX = pageWidth / SettingsExporter.CurrentPage.CropBox.Width
                    scaleY = pageHeight / SettingsExporter.CurrentPage.CropBox.Height
                    mediaBoxWidth = SettingsExporter.CurrentPage.TrimBox.Width * scaleX
                    mediaBoxHeight = SettingsExporter.CurrentPage.TrimBox.Height * scaleY

                End If

                If sb_H_prop.Value = True And sb_V_prop.Value = False Then

                    pageHeight = Convert.ToSingle(NUD_Vmm.Value) * SettingsExporter.UnitScale
                    scaleY = pageHeight / SettingsExporter.CurrentPage.CropBox.Height
                    scaleX = scaleY

                    pageWidth = SettingsExporter.CurrentPage.CropBox.Width * scaleX

                End If

                If sb_H_prop.Value = False And sb_V_prop.Value = True Then
                    pageWidth = Convert.ToSingle(NUD_Hmm.Value) * SettingsExporter.UnitScale

                    scaleX = pageWidth / SettingsExporter.CurrentPage.CropBox.Width
                    scaleY = scaleX
                    pageHeight = SettingsExporter.CurrentPage.CropBox.Height * scaleY

                End If

            End If


            If sb_NowyRozmiar.Value = False Then
                Width_noweBoxy = pageWidth
            End If

            If sb_NowyRozmiar.Value = False Then
                Height_noweBoxy = pageHeight
            End If

            If sb_NowyRozmiar.Value = True Then
                Width_noweBoxy = Convert.ToSingle(nud_Szer.Value) * SettingsExporter.UnitScale
            End If

            If sb_NowyRozmiar.Value = True Then
                Height_noweBoxy = Convert.ToSingle(nud_Wys.Value) * SettingsExporter.UnitScale
            End If

            If sb_NowyRozmiar.Value = False Then
                offsetX_noweBoxy = 0
            End If
            If sb_NowyRozmiar.Value = False Then
                offsetY_noweBoxy = 0
            End If

            If sb_NowyRozmiar.Value = True Then
                offsetX_noweBoxy = (Convert.ToSingle(nud_Szer.Value) * SettingsExporter.UnitScale - pageWidth) / 2
            End If

            If sb_NowyRozmiar.Value = True Then
                offsetY_noweBoxy = (Convert.ToSingle(nud_Wys.Value) * SettingsExporter.UnitScale - pageHeight) / 2
            End If

        End If


        ' The variables are declared without initial values, so any combination left unassigned by
        ' the branches above uses 0.
        page = New Page(Width_noweBoxy, Height_noweBoxy, 0)


        currentImportedPage = pdfDoc.GetPage(ImpositionState.PlatePageCount)


        Dim importedPageArea As ImportedPageArea = New ImportedPageArea(currentImportedPage, offsetX_noweBoxy, offsetY_noweBoxy, 1)
        importedPageArea.Width = pageWidth
        importedPageArea.Height = pageHeight

        Dim mya As New ExtendedPageDimensions(page.Dimensions.Edge, page.Dimensions.Body)

        mya.TopMargin = 0
        mya.BottomMargin = 0
        mya.LeftMargin = 0
        mya.RightMargin = 0


        mya.TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width * scaleX
        mya.TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height * scaleY
        mya.TrimBox.Top = ImpositionState.PageGapTop * scaleY
        mya.TrimBox.Bottom = mya.TrimBox.Top + (SettingsExporter.CurrentPage.TrimBox.Height * scaleY)
        mya.TrimBox.Left = ImpositionState.PageGapLeft * scaleX
        mya.TrimBox.Right = mya.TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width * scaleX


        ' Dimensions are applied under the same conditions as in Skaluj. No decorations are added
        ' in this path.
        If sb_SkalujMediaBox.Value = True And sb_NowyRozmiar.Value = False Then ' skalowanie mediabox bez nowego rozmiaru CP
            page.Dimensions = mya
        End If

        If sb_SkalujMediaBox.Value = False Then
            page.Dimensions = mya
        End If

        page.Elements.Add(importedPageArea)

        page.Rotate = SettingsExporter.PageRotation

        mergeDoc.Pages.Add(page)
        ' CP stays hidden in this path, so only its value changes.
        CP.Value = CP.Value + 1
        ' A failed save returns Cancel and a successful one returns OK. Button_Start_Click then
        ' closes the form.
        If SettingsExporter.SaveDocument(mergeDoc, SettingsExporter.LastError, ChB_Optymalizacja.Value) = False Then

            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

#End Region

#Region "pobierania dla Skalowacza"
    ''' <summary>
    ''' Opens a file, converts it to PDF through ImpositionState.ConvertSourceToPdf, measures page 1
    ''' and fills the sizing fields with its trim and crop sizes.
    ''' </summary>
    Private Sub Button_Otworz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Otworz.Click

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' An empty result means no usable PDF, and the measuring step is skipped.
            NazwaPDFprzetwarzany = ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1) 'sprawdzenie czy jest PDF
            If NazwaPDFprzetwarzany <> "" Then
                ' On a failed measurement the button text reverts to the plain "open" caption. The
                ' file name stays set, and Start later uses it.
                If SettingsExporter.TryMeasureFilePage(NazwaPDFprzetwarzany, 1, True) = True Then
                    NUD_Hproc.Value = 100
                    NUD_Vproc.Value = 100
                    NUD_Hmm.Value = CDec(CStr(Math.Round(ImpositionState.TrimWidthMm, 1)))
                    NUD_Vmm.Value = CDec(CStr(Math.Round(ImpositionState.TrimHeightMm, 1)))
                    nud_Szer.Value = CDec(CStr(Math.Round(SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor, 1)))
                    nud_Wys.Value = CDec(CStr(Math.Round(SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor, 1)))
                    H_Arkusza_mm = NUD_Hmm.Value
                    L_Arkusza_mm = NUD_Vmm.Value

                    W_AreaPDFprzetwarzany = SettingsExporter.CurrentPage.TrimBox.Width
                    H_AreaPDFprzetwarzany = SettingsExporter.CurrentPage.TrimBox.Height
                    GroupPanel1.Text = ResourceStrings.txtPDF_przetwarzany & ": " & ImpositionState.SourcePageCountText & " " & ResourceStrings.txtStron.ToLower & ")"
                    If sb_SkalujMediaBox.Value = False Then
                        GroupPanel3.Text = ResourceStrings.txtRozmiar_pierwszej_strony & ": " & Math.Round(ImpositionState.TrimWidthMm, 1) & " mm x " & Math.Round(ImpositionState.TrimHeightMm, 1) & " mm"
                    End If

                    If sb_SkalujMediaBox.Value = True Then
                        GroupPanel3.Text = ResourceStrings.txtRozmiar_pierwszej_strony & ": " & Math.Round(SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor, 1) & " mm x " & Math.Round(SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor, 1) & " mm"
                    End If

                    ' Long paths are shortened to 48 characters for the button caption.
                    Button_Otworz.Text = SettingsExporter.Abbreviate(NazwaPDFprzetwarzany, 48)
                Else : Button_Otworz.Text = ResourceStrings.txtOtworz
                End If
            End If

        End If
        Refresh()
    End Sub

    ''' <summary>
    ''' Shows the range box and its label only while range mode is on, and puts focus in the box.
    ''' </summary>
    Private Sub SB_ZakresStron_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_ZakresStron.ValueChanged
        TextBox_Zakres.Visible = SB_ZakresStron.Value
        LabelX1.Visible = SB_ZakresStron.Value
        TextBox_Zakres.Focus()
    End Sub
#End Region

    ''' <summary>
    ''' While progress is shown, the form's CancelButton is removed, so Escape does not trigger
    ''' BTB_Anuluj during a run. It is restored when progress is hidden.
    ''' </summary>
    Private Sub CP_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CP.VisibleChanged
        If CP.Visible = True Then
            Me.CancelButton = Nothing

            TLP.Dock = DockStyle.Fill

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Else
            TLP.Dock = DockStyle.None
            Me.CancelButton = BTB_Anuluj
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

        Refresh()
    End Sub

    Private Sub Dodatkowe_Skalowacz_OK_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Opacity = 100

        ' Turned off while this dialog is open and set back to True in the Closing handler.
        SettingsExporter.DecorationsEnabled = False
        Button_Otworz.Focus()
    End Sub

    ''' <summary>
    ''' Swaps the percentage inputs for the millimetre inputs. It then hides whichever millimetre
    ''' field is driven by a proportion switch.
    ''' </summary>
    Private Sub SB_SkalowanieProcentowe_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_SkalowanieProcentowe.ValueChanged

        If SB_SkalowanieProcentowe.Value = False Then
            NUD_Hproc.Visible = False
            NUD_Vproc.Visible = False
            L5.Visible = False ' labelka
            L6.Visible = False ' labelka
            NUD_Hmm.Visible = True
            NUD_Vmm.Visible = True
            sb_H_prop.Visible = True
            sb_V_prop.Visible = True
            L3.Visible = True ' labelka
            L4.Visible = True ' labelka

        Else
            NUD_Hmm.Visible = False
            NUD_Vmm.Visible = False
            sb_H_prop.Visible = False
            sb_V_prop.Visible = False
            L3.Visible = False ' labelka
            L4.Visible = False ' labelka
            NUD_Hproc.Visible = True
            NUD_Vproc.Visible = True
            L5.Visible = True ' labelka
            L6.Visible = True ' labelka
        End If
        If sb_H_prop.Value = True Then
            NUD_Hmm.Visible = False
            L3.Visible = False ' labelka
        End If

        If sb_V_prop.Value = True Then
            NUD_Vmm.Visible = False
            L4.Visible = False ' labelka
        End If
        ' Start is disabled only when both proportion switches are on in millimetre mode, because
        ' then neither dimension would be entered.
        If sb_H_prop.Value = True And sb_V_prop.Value = True And SB_SkalowanieProcentowe.Value = False Then
            Button_Start.Enabled = False
        Else
            Button_Start.Enabled = True
        End If

    End Sub

    Private Sub ZamknijFormatke(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Height-proportional mode: hides the width field, because the width then follows the entered
    ''' height.
    ''' </summary>
    Private Sub sb_H_prop_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_H_prop.ValueChanged
        If sb_H_prop.Value = True Then
            NUD_Hmm.Visible = False
            L3.Visible = False ' labelka
        Else
            NUD_Hmm.Visible = True
            L3.Visible = True ' labelka
        End If
        ' Keeps the two switches exclusive. Clearing sb_V_prop raises its own ValueChanged, which
        ' shows the height field again.
        If sb_H_prop.Value = True And sb_V_prop.Value = True Then sb_V_prop.Value = False
        If sb_H_prop.Value = True And sb_V_prop.Value = True And SB_SkalowanieProcentowe.Value = False Then
            Button_Start.Enabled = False
        Else
            Button_Start.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Mirror of the handler above for width-proportional mode. Turning it on clears sb_H_prop.
    ''' </summary>
    Private Sub sb_V_prop_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_V_prop.ValueChanged
        If sb_V_prop.Value = True Then
            NUD_Vmm.Visible = False
            L4.Visible = False ' labelka
        Else
            NUD_Vmm.Visible = True
            L4.Visible = True ' labelka
        End If

        If sb_H_prop.Value = True And sb_V_prop.Value = True Then sb_H_prop.Value = False
        If sb_H_prop.Value = True And sb_V_prop.Value = True And SB_SkalowanieProcentowe.Value = False Then
            Button_Start.Enabled = False
        Else
            Button_Start.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Warns only when optimization is switched on and the main form's warning flag is still True.
    ''' </summary>
    Private Sub ChB_Optymalizacja_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChB_Optymalizacja.ValueChanged
        If ChB_Optymalizacja.Value Then
            If My.Forms.Form_Glowna.Komunikat_sb_Optymalizacja = True Then
                If SettingsExporter.ShowMessageDialog(ResourceStrings.txtKomunikatOptymalizacjaON, ResourceStrings.txtOstrzezenie, "", "", "OK", "?"c, True) = DialogResult.Cancel Then

                    ' Whatever the dialog returns, a ticked "do not show" box clears the main
                    ' form's flag, so later switches skip the warning.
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

    ''' <summary>
    ''' The new-size inputs are visible only while the option is on. Skaluj reads nud_Szer and
    ''' nud_Wys only in that case.
    ''' </summary>
    Private Sub sb_NowyRozmiar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_NowyRozmiar.ValueChanged
        tlp_NowyRozmiar.Visible = sb_NowyRozmiar.Value

    End Sub


    ''' <summary>
    ''' Enables the page panel only in whole-page mode and switches the size caption between trim
    ''' size and crop size. The caption uses the last measured page.
    ''' </summary>
    Private Sub sb_SkalujMediaBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_SkalujMediaBox.ValueChanged
        tlp_Strona.Enabled = sb_SkalujMediaBox.Value

        If sb_SkalujMediaBox.Value = False Then
            GroupPanel3.Text = ResourceStrings.txtRozmiar_pierwszej_strony & ": " & Math.Round(ImpositionState.TrimWidthMm, 1) & " mm x " & Math.Round(ImpositionState.TrimHeightMm, 1) & " mm"
        End If

        If sb_SkalujMediaBox.Value = True Then
            GroupPanel3.Text = ResourceStrings.txtRozmiar_pierwszej_strony & ": " & Math.Round(SettingsExporter.CurrentPage.CropBox.Width * SettingsExporter.ScaleFactor, 1) & " mm x " & Math.Round(SettingsExporter.CurrentPage.CropBox.Height * SettingsExporter.ScaleFactor, 1) & " mm"
        End If


    End Sub

    ''' <summary>
    ''' Restores SettingsExporter.DecorationsEnabled, which the Shown handler turned off.
    ''' </summary>
    Private Sub Dodatkowe_Skalowacz_OK_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        SettingsExporter.DecorationsEnabled = True

    End Sub
End Class
End Namespace
