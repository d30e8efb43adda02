' Turns a text file of barcode values, one per line, into PDF barcodes drawn with the DynamicPDF
' library. Each non-blank line becomes one page sized to an EAN-13 or EAN-8 symbol, with an
' optional 2- or 5-digit supplement, plus margins and an optional coloured background. The click
' handler first builds the background and bar colours, either process CMYK or a named spot ink. It
' then follows one of two paths chosen by SB_KodyOsobno: all pages gathered into one document
' saved under a name picked in a save dialog, or one numbered PDF per line written beside the
' input file. Both paths read the file through VB channel 1, test przerwac_dzialanie_modulu after
' Application.DoEvents so the run can be stopped with a confirmation, and drive the CP progress
' bar, whose value doubles as the row number quoted in error dialogs.
Option Explicit On

Imports System.IO
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports SettingsExport
Imports App.Geometry


Namespace Prinera
Partial Public Class Dodatkowe_EAN13_v1
    Inherits DevComponents.DotNetBar.Office2007Form


    ''' <summary>
    ''' Runs entirely on the UI thread, and Application.DoEvents inside each loop keeps the form
    ''' responsive. Cancelling the open dialog skips straight to the final Refresh.
    ''' </summary>
    Private Sub ExportBarcodePdf(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Otworz1.Click
        ' Holds the current input line; it is declared at method level so the error dialogs in
        ' every catch block can quote the line that failed.
        Dim bufor As String = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            ' OutputPath is the chosen input text file, not a PDF. Both paths reread it to count
            ' lines and to derive output names and folders.
            OutputPath = OpenFileDialog1.FileName

            ' Sciezka starts as a .txt path beside the input. Each path overwrites it with the
            ' real PDF target before use. In the per-code path its folder is the one opened at the
            ' end.
            Dim Sciezka As String = Path.GetDirectoryName(OutputPath) & "\" & Path.GetFileNameWithoutExtension(OutputPath) & ".txt"
            ' Proposes the input name with a .pdf extension, so codes.txt is offered as codes.pdf
            ' in the single-document save dialog.
            SaveFileDialog1.FileName = Path.GetFileNameWithoutExtension(OutputPath) & ".pdf"

            ' Clearing the stop flag here means a stop request left over from an earlier run does
            ' not end this one at its first line.
            przerwac_dzialanie_modulu = False

            ' kolor1 fills the background rectangle behind each code. The Background sliders are
            ' percentages, so dividing by 100 gives the 0 to 1 range the colour classes take: 20
            ' percent cyan becomes 0.2.
            Dim kolor1 As ceTe.DynamicPDF.Color = Nothing
            If Not ktSpot Then
                kolor1 = New ceTe.DynamicPDF.CmykColor(BackgroundCyan / 100, BackgroundMagenta / 100, BackgroundYellow / 100, BackgroundBlack / 100)
            End If
            If ktSpot Then
                Dim KolorC As New ceTe.DynamicPDF.CmykColor(BackgroundCyan / 100, BackgroundMagenta / 100, BackgroundYellow / 100, BackgroundBlack / 100)
                ' The spot ink keeps the CMYK values as its alternate colour. ktSpotTinta divided
                ' by 100 sets the tint, so 50 gives a half-strength spot.
                Dim KolorCinka As New ceTe.DynamicPDF.SpotColorInk(ktSpotName, KolorC)
                kolor1 = New ceTe.DynamicPDF.SpotColor(ktSpotTinta / 100, KolorCinka)
                ' The name "Registration Marks" switches to the shared ImpositionState.CutMarkInk,
                ' replacing the ink just built under that name.
                If ktSpotName = "Registration Marks" Then
                    kolor1 = New ceTe.DynamicPDF.SpotColor(ktSpotTinta / 100, ImpositionState.CutMarkInk)
                End If

                If ktSpotName <> "Registration Marks" Then
                    ' Removing before adding replaces any entry already stored under this ink name
                    ' with the current CMYK values. They are written as a string such as
                    ' "0x100x100x0" for C 0, M 100, Y 100, K 0. The registration ink is left out,
                    ' since it does not use these values.
                    SettingsExporter.FontCache.Remove(ktSpotName)
                    SettingsExporter.FontCache.Add(ktSpotName, BackgroundCyan & "x" & BackgroundMagenta & "x" & BackgroundYellow & "x" & BackgroundBlack)
                End If
            End If

            ' kolor0 is the bar colour and follows the same rules as kolor1, using the Code
            ' sliders and the kkSpot settings.
            Dim kolor0 As ceTe.DynamicPDF.Color = Nothing
            If Not kkSpot Then
                kolor0 = New ceTe.DynamicPDF.CmykColor(CodeCyan / 100, CodeMagenta / 100, CodeYellow / 100, CodeBlack / 100)
            End If
            If kkSpot Then
                Dim KolorCk As New ceTe.DynamicPDF.CmykColor(CodeCyan / 100, CodeMagenta / 100, CodeYellow / 100, CodeBlack / 100)
                Dim KolorCinka As New ceTe.DynamicPDF.SpotColorInk(kkSpotName, KolorCk)
                kolor0 = New ceTe.DynamicPDF.SpotColor(kkSpotTinta / 100, KolorCinka)
                If kkSpotName = "Registration Marks" Then
                    kolor0 = New ceTe.DynamicPDF.SpotColor(kkSpotTinta / 100, ImpositionState.CutMarkInk)
                End If


                ' Same cache update as for the background ink, keyed by the bar ink name.
                If kkSpotName <> "Registration Marks" Then
                    SettingsExporter.FontCache.Remove(kkSpotName)
                    SettingsExporter.FontCache.Add(kkSpotName, CodeCyan & "x" & CodeMagenta & "x" & CodeYellow & "x" & CodeBlack)
                End If
            End If

            ' nud_Skala is a percentage: 100 gives a scale of 1 and 80 gives 0.8. The result is
            ' passed to every barcode constructor below.
            Dim skala As Single = Convert.ToSingle(nud_Skala.Value / 100)

            ' Shared by all six symbol branches in both paths. Each branch reassigns them, and the
            ' page from the last branch that ran is the one added to the document.
            Dim myRect1 As ceTe.DynamicPDF.PageElements.Rectangle = Nothing
            Dim myPage1 As Page = Nothing

            ' Single-document path: every code becomes a page of one PDF named in the save dialog.
            ' Cancelling that dialog ends the handler with nothing written.
            If Not SB_KodyOsobno.Value Then

                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Sciezka = SaveFileDialog1.FileName

                    Cursor.Current = Cursors.WaitCursor
                    CP.Visible = True
                    CP.Value = 1
                    ' Maximum counts every line, blank ones included, while the value advances
                    ' only per drawn code. With blank lines in the file, the bar therefore stops
                    ' short of its end.
                    CP.Maximum = File.ReadAllLines(OutputPath).Length

                    ' Channel 1 is the VB file number used by EOF, LineInput and FileClose. Every
                    ' exit below closes it before returning.
                    FileOpen(1, OutputPath, OpenMode.Input)
                    ' Collects all pages and is saved only after the whole file has been read, so
                    ' an error or a stop on any line leaves no combined output.
                    Dim myDocument1 As New ceTe.DynamicPDF.Document

                    Cursor.Current = Cursors.WaitCursor
                    Do While Not EOF(1)

                        ' DoEvents lets pending UI events run, and this is the only point in the
                        ' loop where the stop flag can change before it is tested.
                        Application.DoEvents()

                        If przerwac_dzialanie_modulu = True Then

                            ' Answering yes closes the input and returns without saving. Answering
                            ' no clears the flag and carries on with the current line.
                            If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                                CP.Value = 0
                                CP.Visible = False
                                FileClose(1)
                                Return
                            Else
                                przerwac_dzialanie_modulu = False
                            End If

                        End If

                        ' LineInput returns the next line without its line terminator.
                        bufor = LineInput(1)

                        ' Skips blank lines. In VB a string compared with Nothing is treated as
                        ' empty, so both tests reject the same empty line.
                        If bufor <> "" Or bufor <> Nothing Then
                            Try
                                ' Each of the six branches is tied to one radio choice and one
                                ' SB_EAN8 state. RB_0cyfr, RB_2cyfry and RB_5cyfr pick no
                                ' supplement, a 2-digit or a 5-digit supplement, and SB_EAN8 picks
                                ' EAN-8 over EAN-13.
                                If RB_0cyfr.Checked = True And SB_EAN8.Value = False Then
                                    Dim myEan130 As New ceTe.DynamicPDF.PageElements.BarCoding.Ean13(bufor, 0, 0, skala)
                                    ' The page is the symbol plus a margin on each side. With
                                    ' GetSymbolWidth 90, Height 60, Nud_MarginesLP 3,
                                    ' Nud_MarginesGD 2 and UnitScale 1, the rectangle is 96 by 64,
                                    ' filled with kolor1. UnitScale converts the margin fields
                                    ' into page units.
                                    myRect1 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, myEan130.GetSymbolWidth + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, myEan130.Height + Convert.ToSingle(2 * Nud_MarginesGD.Value) * SettingsExporter.UnitScale, 0, kolor1)
                                    myEan130.Color = kolor0
                                    ' Offsetting the symbol by one margin on each axis centres it
                                    ' in that rectangle, at (3, 2) in the example above.
                                    myEan130.X = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale
                                    myEan130.Y = Convert.ToSingle(Nud_MarginesGD.Value) * SettingsExporter.UnitScale
                                    ' The page takes the rectangle's size with no page margin, so
                                    ' each page is exactly the code plus its margins.
                                    myPage1 = New Page(myRect1.Width, myRect1.Height, 0)
                                    ' With the transparent-background switch on, the rectangle
                                    ' still sets the page size but is not drawn.
                                    If Not SB_TloPrzezroczyste.Value Then
                                        myPage1.Elements.Add(myRect1)
                                    End If
                                    myPage1.Elements.Add(myEan130)
                                    ' When merging is enabled, SettingsExporter decorates the
                                    ' finished page after the code has been placed.
                                    If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(myPage1)
                                End If

                                ' The supplement variants take the same layout; their symbol width
                                ' and height already include the add-on digits, so the page grows
                                ' to fit.
                                If RB_2cyfry.Checked = True And SB_EAN8.Value = False Then
                                    Dim myEan132 As New ceTe.DynamicPDF.PageElements.BarCoding.Ean13Sup2(bufor, 0, 0, skala)
                                    myRect1 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, myEan132.GetSymbolWidth + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, myEan132.Height + Convert.ToSingle(2 * Nud_MarginesGD.Value) * SettingsExporter.UnitScale, 0, kolor1)
                                    myEan132.Color = kolor0
                                    myEan132.X = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale
                                    myEan132.Y = Convert.ToSingle(Nud_MarginesGD.Value) * SettingsExporter.UnitScale
                                    myPage1 = New Page(myRect1.Width, myRect1.Height, 0)
                                    If Not SB_TloPrzezroczyste.Value Then
                                        myPage1.Elements.Add(myRect1)
                                    End If
                                    myPage1.Elements.Add(myEan132)
                                    If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(myPage1)
                                End If

                                If RB_5cyfr.Checked = True And SB_EAN8.Value = False Then
                                    Dim myEan135 As New ceTe.DynamicPDF.PageElements.BarCoding.Ean13Sup5(bufor, 0, 0, skala)
                                    myRect1 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, myEan135.GetSymbolWidth + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, myEan135.Height + Convert.ToSingle(2 * Nud_MarginesGD.Value) * SettingsExporter.UnitScale, 0, kolor1)
                                    myEan135.Color = kolor0
                                    myEan135.X = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale
                                    myEan135.Y = Convert.ToSingle(Nud_MarginesGD.Value) * SettingsExporter.UnitScale
                                    myPage1 = New Page(myRect1.Width, myRect1.Height, 0)
                                    If Not SB_TloPrzezroczyste.Value Then
                                        myPage1.Elements.Add(myRect1)
                                    End If
                                    myPage1.Elements.Add(myEan135)
                                    If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(myPage1)
                                End If


                                'EAN 8
                                If RB_0cyfr.Checked = True And SB_EAN8.Value = True Then
                                    ' The EAN-8 branches mirror the EAN-13 ones. The library's
                                    ' EAN-8 length error is matched below by its literal message
                                    ' text rather than a resource string.
                                    Dim myEan80 As New ceTe.DynamicPDF.PageElements.BarCoding.Ean8(bufor, 0, 0, skala)
                                    myRect1 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, myEan80.GetSymbolWidth + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, myEan80.Height + Convert.ToSingle(2 * Nud_MarginesGD.Value) * SettingsExporter.UnitScale, 0, kolor1)
                                    myEan80.Color = kolor0
                                    myEan80.X = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale
                                    myEan80.Y = Convert.ToSingle(Nud_MarginesGD.Value) * SettingsExporter.UnitScale
                                    myPage1 = New Page(myRect1.Width, myRect1.Height, 0)
                                    If Not SB_TloPrzezroczyste.Value Then
                                        myPage1.Elements.Add(myRect1)
                                    End If
                                    myPage1.Elements.Add(myEan80)
                                    If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(myPage1)
                                End If

                                If RB_2cyfry.Checked = True And SB_EAN8.Value = True Then
                                    Dim myEan82 As New ceTe.DynamicPDF.PageElements.BarCoding.Ean8Sup2(bufor, 0, 0, skala)
                                    myRect1 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, myEan82.GetSymbolWidth + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, myEan82.Height + Convert.ToSingle(2 * Nud_MarginesGD.Value) * SettingsExporter.UnitScale, 0, kolor1)
                                    myEan82.Color = kolor0
                                    myEan82.X = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale
                                    myEan82.Y = Convert.ToSingle(Nud_MarginesGD.Value) * SettingsExporter.UnitScale
                                    myPage1 = New Page(myRect1.Width, myRect1.Height, 0)
                                    If Not SB_TloPrzezroczyste.Value Then
                                        myPage1.Elements.Add(myRect1)
                                    End If
                                    myPage1.Elements.Add(myEan82)
                                    If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(myPage1)
                                End If

                                If RB_5cyfr.Checked = True And SB_EAN8.Value = True Then
                                    Dim myEan85 As New ceTe.DynamicPDF.PageElements.BarCoding.Ean8Sup5(bufor, 0, 0, skala)
                                    myRect1 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, myEan85.GetSymbolWidth + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, myEan85.Height + Convert.ToSingle(2 * Nud_MarginesGD.Value) * SettingsExporter.UnitScale, 0, kolor1)
                                    myEan85.Color = kolor0
                                    myEan85.X = Convert.ToSingle(Nud_MarginesLP.Value) * SettingsExporter.UnitScale
                                    myEan85.Y = Convert.ToSingle(Nud_MarginesGD.Value) * SettingsExporter.UnitScale
                                    myPage1 = New Page(myRect1.Width, myRect1.Height, 0)
                                    If Not SB_TloPrzezroczyste.Value Then
                                        myPage1.Elements.Add(myRect1)
                                    End If
                                    myPage1.Elements.Add(myEan85)
                                    If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(myPage1)
                                End If

                            Catch ex As Exception
                                ' Errors are recognised by their message text, and unknown ones
                                ' are shown as raw text. CP.Value is 1 plus the number of codes
                                ' already drawn, so the quoted row number skips blank lines. After
                                ' the dialog the run stops, with nothing saved.
                                Select Case ex.Message
                                    Case My.Resources.Resources.Invalid_character_found_in_argument
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtNieprawidlowy_znak & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                    Case My.Resources.Resources.EAN_13_value_must_be_12_or_13_
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtZlaDlugoscKoduEAN13 & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                    Case "EAN8 value must be 8 or 7"
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtZlaDlugoscKoduEAN8 & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                    Case Else
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & ex.Message.ToString & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                End Select
                                FileClose(1)
                                CP.Visible = False
                                CP.Value = 0
                                Return
                            End Try

                            ' myDocument2 holds only this one page and is drawn to _pdfStream at
                            ' once. The same page object also joins myDocument1 for the final
                            ' save.
                            Dim myDocument2 As New ceTe.DynamicPDF.Document

                            myDocument1.Pages.Add(myPage1)

                            myDocument2.Pages.Add(myPage1)

                            ' A drawing failure here ends the run the same way as a failure to
                            ' build the symbol.
                            Try
                                myDocument2.Draw(_pdfStream)
                                ' Advancing only after a successful draw keeps CP.Value equal to
                                ' the row number that the next error dialog will quote.
                                CP.Value += 1

                            Catch ex As Exception
                                Select Case ex.Message
                                    Case My.Resources.Resources.Invalid_character_found_in_argument
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtNieprawidlowy_znak & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                    Case My.Resources.Resources.EAN_13_value_must_be_12_or_13_
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtZlaDlugoscKoduEAN13 & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                    Case "EAN8 value must be 8 or 7"
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtZlaDlugoscKoduEAN8 & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                    Case Else
                                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & ex.Message.ToString & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                End Select
                                FileClose(1)
                                CP.Visible = False
                                CP.Value = 0
                                Return
                            End Try

                        End If
                    Loop

                    FileClose(1)

                    ' The combined document goes to the path from the save dialog. Only when
                    ' SaveDocument reports success are the folder, and then the PDF itself, opened
                    ' through the shell.
                    If SettingsExporter.SaveDocument(myDocument1, SaveFileDialog1.FileName, False) Then
                        Try
                            Process.Start(Path.GetDirectoryName(Sciezka))
                            Process.Start(Sciezka)
                        Catch ex As Exception
                            FileClose(1)
                            CP.Visible = False
                            CP.Value = 0
                        End Try
                    End If

                    ' Runs whether or not the save succeeded, so the progress bar is hidden in
                    ' both cases.
                    FileClose(1)
                    CP.Visible = False
                    CP.Value = 0
                End If
            End If

            ' Per-code path: no save dialog. Each non-blank line is written at once to its own
            ' numbered PDF in the input file's folder, so files written before an error or a stop
            ' remain on disk.
            If SB_KodyOsobno.Value Then
                Cursor.Current = Cursors.WaitCursor
                CP.Visible = True
                CP.Value = 1
                CP.Maximum = File.ReadAllLines(OutputPath).Length

                Dim i As Integer = 0

                Dim bl As String = ""
                ' Same channel and stop handling as the single-document path.
                FileOpen(1, OutputPath, OpenMode.Input)
                Cursor.Current = Cursors.WaitCursor
                Do While Not EOF(1)
                    Application.DoEvents()

                    If przerwac_dzialanie_modulu = True Then

                        If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                            CP.Value = 0
                            CP.Visible = False
                            FileClose(1)
                            Return
                        Else
                            przerwac_dzialanie_modulu = False
                        End If

                    End If

                    bufor = LineInput(1)

                    If bufor <> "" Or bufor <> Nothing Then
                        ' A fresh document for each line, so each file contains only its own page.
                        Dim myDocument1 As New ceTe.DynamicPDF.Document
                        If CP.Value < CP.Maximum Then
                            bl = ""
                            ' Left-pads the row number with zeros to the digit count of CP.Maximum
                            ' so file names sort in order. With 250 lines, row 7 gets two zeros
                            ' and becomes 007, and row 42 becomes 042. When CP.Value reaches
                            ' CP.Maximum no padding is added, since the widths already match.
                            For i = 1 To Len(CStr(Val(CP.Maximum))) - Len(CStr(Val(CP.Value)))
                                bl = bl & "0"
                            Next

                        Else
                            bl = ""

                        End If
                        If SB_EAN8.Value = False Then
                            ' For input codes.txt, row 7 of 250 is saved as codes_EAN13_007.pdf in
                            ' the same folder; with SB_EAN8 on, the tag is _EAN8_.
                            Sciezka = Path.GetDirectoryName(OutputPath) & "\" & Path.GetFileNameWithoutExtension(OutputPath) & "_EAN13_" & bl & CP.Value & ".pdf"
                        End If
                        If SB_EAN8.Value = True Then
                            Sciezka = Path.GetDirectoryName(OutputPath) & "\" & Path.GetFileNameWithoutExtension(OutputPath) & "_EAN8_" & bl & CP.Value & ".pdf"
                        End If

                        Try
                            'EAN 13
                            If RB_0cyfr.Checked = True And SB_EAN8.Value = False Then

                                ' Same page layout as in the single-document path. CType and
                                ' Convert.ToSingle yield the same Single value here.
                                Dim myEan130 As New ceTe.DynamicPDF.PageElements.BarCoding.Ean13(bufor, 0, 0, skala)
                                myRect1 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, myEan130.GetSymbolWidth + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, myEan130.Height + Convert.ToSingle(2 * Nud_MarginesGD.Value) * SettingsExporter.UnitScale, 0, kolor1)
                                myEan130.Color = kolor0
                                myEan130.X = CType(Nud_MarginesLP.Value, Single) * SettingsExporter.UnitScale
                                myEan130.Y = CType(Nud_MarginesGD.Value, Single) * SettingsExporter.UnitScale
                                myPage1 = New Page(myRect1.Width, myRect1.Height, 0)
                                If Not SB_TloPrzezroczyste.Value Then
                                    myPage1.Elements.Add(myRect1)
                                End If
                                myPage1.Elements.Add(myEan130)
                                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(myPage1)

                            End If

                            If RB_2cyfry.Checked = True And SB_EAN8.Value = False Then


                                Dim myEan132 As New ceTe.DynamicPDF.PageElements.BarCoding.Ean13Sup2(bufor, 0, 0, skala)
                                myRect1 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, myEan132.GetSymbolWidth + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, myEan132.Height + Convert.ToSingle(2 * Nud_MarginesGD.Value) * SettingsExporter.UnitScale, 0, kolor1)
                                myEan132.Color = kolor0
                                myEan132.X = CType(Nud_MarginesLP.Value, Single) * SettingsExporter.UnitScale
                                myEan132.Y = CType(Nud_MarginesGD.Value, Single) * SettingsExporter.UnitScale
                                myPage1 = New Page(myRect1.Width, myRect1.Height, 0)
                                If Not SB_TloPrzezroczyste.Value Then
                                    myPage1.Elements.Add(myRect1)
                                End If
                                myPage1.Elements.Add(myEan132)
                                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(myPage1)

                            End If

                            If RB_5cyfr.Checked = True And SB_EAN8.Value = False Then

                                Dim myEan135 As New ceTe.DynamicPDF.PageElements.BarCoding.Ean13Sup5(bufor, 0, 0, skala)
                                myRect1 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, myEan135.GetSymbolWidth + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, myEan135.Height + Convert.ToSingle(2 * Nud_MarginesGD.Value) * SettingsExporter.UnitScale, 0, kolor1)
                                myEan135.Color = kolor0
                                myEan135.X = CType(Nud_MarginesLP.Value, Single) * SettingsExporter.UnitScale
                                myEan135.Y = CType(Nud_MarginesGD.Value, Single) * SettingsExporter.UnitScale
                                myPage1 = New Page(myRect1.Width, myRect1.Height, 0)
                                If Not SB_TloPrzezroczyste.Value Then
                                    myPage1.Elements.Add(myRect1)
                                End If
                                myPage1.Elements.Add(myEan135)
                                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(myPage1)

                            End If


                            'EAN 8
                            If RB_0cyfr.Checked = True And SB_EAN8.Value = True Then

                                Dim myEan80 As New ceTe.DynamicPDF.PageElements.BarCoding.Ean8(bufor, 0, 0, skala)
                                myRect1 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, myEan80.GetSymbolWidth + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, myEan80.Height + Convert.ToSingle(2 * Nud_MarginesGD.Value) * SettingsExporter.UnitScale, 0, kolor1)
                                myEan80.Color = kolor0
                                myEan80.X = CType(Nud_MarginesLP.Value, Single) * SettingsExporter.UnitScale
                                myEan80.Y = CType(Nud_MarginesGD.Value, Single) * SettingsExporter.UnitScale
                                myPage1 = New Page(myRect1.Width, myRect1.Height, 0)
                                If Not SB_TloPrzezroczyste.Value Then
                                    myPage1.Elements.Add(myRect1)
                                End If
                                myPage1.Elements.Add(myEan80)
                                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(myPage1)

                            End If

                            If RB_2cyfry.Checked = True And SB_EAN8.Value = True Then

                                Dim myEan82 As New ceTe.DynamicPDF.PageElements.BarCoding.Ean8Sup2(bufor, 0, 0, skala)
                                myRect1 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, myEan82.GetSymbolWidth + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, myEan82.Height + Convert.ToSingle(2 * Nud_MarginesGD.Value) * SettingsExporter.UnitScale, 0, kolor1)
                                myEan82.Color = kolor0
                                myEan82.X = CType(Nud_MarginesLP.Value, Single) * SettingsExporter.UnitScale
                                myEan82.Y = CType(Nud_MarginesGD.Value, Single) * SettingsExporter.UnitScale
                                myPage1 = New Page(myRect1.Width, myRect1.Height, 0)
                                If Not SB_TloPrzezroczyste.Value Then
                                    myPage1.Elements.Add(myRect1)
                                End If
                                myPage1.Elements.Add(myEan82)
                                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(myPage1)

                            End If

                            If RB_5cyfr.Checked = True And SB_EAN8.Value = True Then

                                Dim myEan85 As New ceTe.DynamicPDF.PageElements.BarCoding.Ean8Sup5(bufor, 0, 0, skala)
                                myRect1 = New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, myEan85.GetSymbolWidth + Convert.ToSingle(2 * Nud_MarginesLP.Value) * SettingsExporter.UnitScale, myEan85.Height + Convert.ToSingle(2 * Nud_MarginesGD.Value) * SettingsExporter.UnitScale, 0, kolor1)
                                myEan85.Color = kolor0
                                myEan85.X = CType(Nud_MarginesLP.Value, Single) * SettingsExporter.UnitScale
                                myEan85.Y = CType(Nud_MarginesGD.Value, Single) * SettingsExporter.UnitScale
                                myPage1 = New Page(myRect1.Width, myRect1.Height, 0)
                                If Not SB_TloPrzezroczyste.Value Then
                                    myPage1.Elements.Add(myRect1)
                                End If
                                myPage1.Elements.Add(myEan85)
                                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(myPage1)

                            End If


                            ' The page goes into this line's own document, which is saved below.
                            myDocument1.Pages.Add(myPage1)
                        Catch ex As Exception
                            ' A failure to build the symbol stops the run with the same
                            ' row-numbered dialogs; files written for earlier lines stay on disk.
                            Select Case ex.Message
                                Case My.Resources.Resources.Invalid_character_found_in_argument
                                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtNieprawidlowy_znak & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                Case My.Resources.Resources.EAN_13_value_must_be_12_or_13_
                                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtZlaDlugoscKoduEAN13 & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                Case "EAN8 value must be 8 or 7"
                                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtZlaDlugoscKoduEAN8 & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                Case Else
                                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & ex.Message.ToString & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                            End Select

                            FileClose(1)

                            CP.Visible = False
                            CP.Value = 0
                            Return
                        End Try


                        Try
                            ' Setting the flag before the loop means a failed attempt ends the
                            ' loop at once unless TryPrepareOutputFile has cleared the flag. The
                            ' same flag then decides whether the save below runs.
                            ImpositionState.IsOutputFileLocked = True
                            Do While Not ImpositionState.TryPrepareOutputFile(Sciezka)
                                If ImpositionState.IsOutputFileLocked Then
                                    Exit Do
                                End If
                            Loop

                            ' These optimisation, compression and disk-buffering settings are
                            ' applied only to the per-code documents; the combined document in the
                            ' other path is saved without them.
                            Dim optymalizacja As New ceTe.DynamicPDF.DocumentOptimization(False)
                            myDocument1.CompressionLevel = 6
                            myDocument1.Optimization = optymalizacja
                            Dim buforowanie As New ceTe.DynamicPDF.DiskBufferingOptions With {.Enabled = False, .Location = SettingsExporter.BasePath}
                            myDocument1.DiskBuffering = buforowanie

                            ' If the output file is still marked locked, this code is not saved.
                            ' The counter below still advances, so the next row keeps its own
                            ' number.
                            If Not ImpositionState.IsOutputFileLocked Then
                                Try
                                    ' The Boolean that SaveDocument returns is not checked here;
                                    ' only an exception stops the run.
                                    SettingsExporter.SaveDocument(myDocument1, Sciezka, False)
                                Catch ex As Exception
                                    Select Case ex.Message
                                        Case My.Resources.Resources.Invalid_character_found_in_argument
                                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtNieprawidlowy_znak & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                        Case My.Resources.Resources.EAN_13_value_must_be_12_or_13_
                                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtZlaDlugoscKoduEAN13 & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                        Case "EAN8 value must be 8 or 7"
                                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtZlaDlugoscKoduEAN8 & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                        Case Else
                                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & ex.Message.ToString & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                                    End Select

                                    FileClose(1)
                                    CP.Visible = False
                                    CP.Value = 0
                                    Return
                                End Try
                            End If

                            ' Advancing here gives the next file its number and keeps the row
                            ' quoted in error dialogs in step.
                            CP.Value += 1
                        Catch ex As Exception

                            ' Only the invalid-character and EAN-13 length messages get a dialog
                            ' at this level. Any other exception closes the input and ends the run
                            ' without a message.
                            If ex.Message = My.Resources.Resources.Invalid_character_found_in_argument Then
                                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtNieprawidlowy_znak & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                            End If

                            If ex.Message = My.Resources.Resources.EAN_13_value_must_be_12_or_13_ Then
                                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & "nr: " & CP.Value & ":  " & bufor & " - " & My.Resources.ResourceStrings.txtZlaDlugoscKoduEAN13 & My.Resources.ResourceStrings.txtWykonywanieModuluZostaniePrzerwane, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                            End If

                            FileClose(1)
                            CP.Visible = False
                            CP.Value = 0
                            Return
                        End Try

                    End If
                Loop
                ' All lines have been handled, so the input is closed and the progress bar hidden.
                FileClose(1)


                CP.Visible = False
                CP.Value = 0

                Try
                    ' Opens the folder holding the written files, which is always the input file's
                    ' folder. A failure to launch it is ignored.
                    Process.Start(Path.GetDirectoryName(Sciezka))

                Catch ex As Exception
                End Try
            End If
        End If
        ' Reached after either path finishes or a dialog is cancelled. The early Returns on error
        ' or stop skip it.
        Refresh()
        Cursor.Current = Cursors.Default
    End Sub


End Class
End Namespace
