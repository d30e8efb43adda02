' Builds one grid row in tabela per page of an added file, inserting each page's row right after
' row od_wiersza. WstawPilkPO first has ImpositionState.ConvertSourceToPdf prepare the source and
' report its page count, then opens ImpositionState.LastOpenedFile with DynamicPDF. For each page
' it either measures the page through SettingsExporter or, once SettingsExporter.IsPrinterReady is
' set, copies size columns from grid rows 0 and 1. Rotated pages are sent to ObrocStroneZPliku,
' kept as they are, or stop the load. The user's answer can be stored in Komunikat_ObrotyWPDF and
' reused for later pages. Shared flags on ImpositionState and SettingsExporter carry the abort and
' skip choices between loop passes.
Imports System.IO
Imports App.Geometry
Imports SettingsExport


Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' od_wiersza is the grid row after which page rows go. Page n lands at row od_wiersza + n, so
    ''' with od_wiersza = 4 a three-page file fills rows 5, 6 and 7. The other two flags are not
    ''' read in this body. Every early exit after the conversion step sets IsCropMarksEnabled back
    ''' to True.
    ''' </summary>
    Public Sub WstawPilkPO(ByVal plik_dodawany As String, ByVal od_wiersza As Integer, ByVal pokazuj_pasek_postepu As Boolean, ByVal odczytaj_pdf_komunikat As Boolean)
        ImpositionState.IsCropMarksEnabled = False ' dodano 13.09.12
        ImpositionState.IsAutoRotate = False

        Dim IloscStron As Integer = 0
        ' Both progress bars restart at zero. Their Maximum is set to the page count below, so the
        ' loop value licznik never goes past it.
        CP_PagePDF_i.Value = 0
        CP_PagePDF_m.Value = 0



        If ImpositionState.IsSplitPages Then
            IloscStron = 1
        End If

        ' A non-empty result from ConvertSourceToPdf counts as success, and the page count is then
        ' read from SourcePageCountText. That text must hold a whole number or CInt throws. An
        ' empty result turns crop marks back on and leaves without touching the grid.
        If ImpositionState.ConvertSourceToPdf(plik_dodawany, 1) <> "" Then
            IloscStron = CInt(ImpositionState.SourcePageCountText)
        Else
            ImpositionState.IsCropMarksEnabled = True
            Exit Sub
        End If
        ' Only the file name is kept here, for grid column 2 and the rotation messages. Column 6
        ' gets the full path.
        Dim PathsStr As String = Path.GetFileName(ImpositionState.LastOpenedFile)
        ' Measuring and rotating both work on the document at LastOpenedFile as it stands after
        ' the conversion call, not on plik_dodawany.
        Dim MergedDoc As New ceTe.DynamicPDF.Merger.PdfDocument(ImpositionState.LastOpenedFile) 'To JEST PDF DOKLEJANY
        CP_PagePDF_i.Maximum = IloscStron
        CP_PagePDF_m.Maximum = IloscStron


        ' An empty path is only caught after the conversion attempt. It re-enables the form and
        ' inserts no rows.
        If plik_dodawany = "" Then
            Me.Enabled = True
            Exit Sub
        End If

        Label_nazwa.Text = txtDoklejanie & ImpositionState.SourcePageCountText & txtStronPdf & vbCrLf & My.Resources.ResourceStrings.txtESC

        ' Pages are numbered from 1, matching the page index passed to the measuring and rotating
        ' calls.
        For licznik As Integer = 1 To IloscStron
            ' Pending window messages are processed before each page, so the form repaints and the
            ' progress bar shows the new value.
            Application.DoEvents()


            ' Żeby pasek ładowania plików nie przeszkadzał i nie był widoczny podczas wczytywania autzamiana na napis !!!

            If pokazuj_pasek_postepu Then
                ' Only the bar that belongs to the active source tab advances. The tab captions
                ' come from StringTable.
                If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71346) Then CP_PagePDF_i.Value = licznik
                If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71436) Then CP_PagePDF_m.Value = licznik
            End If


            ' When IsRotated is set and pages are not split, the user is asked whether to stop
            ' before this page is handled.
            If ImpositionState.IsRotated = True And ImpositionState.IsSplitPages = False Then
                ' Modyfikacja 13.10.2010 wcześniej tabela.Rows.Count <> 1 przy uwzględnieniu strony startowej
                If tabela.Rows.Count > 1 And SettingsExporter.IsPrinterReady = False Then
                    ' The three-button form is used only when the grid holds more than one row and
                    ' skipping has not been chosen yet. Otherwise the yes/no form below is shown.
                    Dim Result As Integer
                    Result = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_wczytywanie2 & vbCrLf & My.Resources.ResourceStrings.txtPomin_wczytywanie, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtPrzerwij, My.Resources.ResourceStrings.txtPomin, My.Resources.ResourceStrings.txtAnuluj, "?"c, False)

                    Select Case Result ' Przerwij wczytywanie
                        ' Abort: the form is restored and the flags are cleared. Exit For then
                        ' goes straight to the final reset of IsRotated, leaving rows already
                        ' inserted in place.
                        Case 1

                            ImpositionState.IsBleedEnabled = True
                            Me.Enabled = True
                            Label_nazwa.Text = ""
                            ImpositionState.IsRotated = False
                            SettingsExporter.IsPrinterReady = False
                            Exit For
                        ' Skip: setting IsPrinterReady makes this page and all later ones bypass
                        ' measuring. They get copied row values in the block at the end of the
                        ' loop instead.
                        Case 2
                            ImpositionState.IsRotated = False
                            SettingsExporter.IsPrinterReady = True
                        ' Cancel only clears the question flag and carries on loading normally.
                        Case 3
                            ImpositionState.IsRotated = False
                    End Select

                Else

                    Dim Result3 As Integer = SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_wczytywanie, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False)

                    Select Case Result3
                        ' A confirmed stop ends the loop in the same way as the abort case above.
                        ' Any other answer clears IsRotated and continues.
                        Case DialogResult.OK
                            ImpositionState.IsBleedEnabled = True
                            Me.Enabled = True
                            Label_nazwa.Text = ""
                            ImpositionState.IsRotated = False
                            SettingsExporter.IsPrinterReady = False
                            Exit For
                        Case Else
                            ImpositionState.IsRotated = False
                    End Select
                End If
            End If

            If SettingsExporter.IsPrinterReady = False Then ' Sprawdzamy czy nacisnięto przycisk Pomiń
                ' Sprawdzenie czy w pliku są te obroty jeżlie tak to za każdym razem takie obroty muszą być
                SettingsExporter.TryMeasureDocumentPage(MergedDoc, licznik, False)


                ' A page with a non-zero rotation angle needs a decision. Komunikat_ObrotyWPDF
                ' equal to 0 means ask; 1, 2 or 3 replays a stored answer without a dialog.
                If SettingsExporter.PageRotation <> 0 Then
                    If Komunikat_ObrotyWPDF = 0 Then
                        ' Buttons map to 1 = rotate, 2 = keep the rotation, 3 = stop. If the
                        ' dialog's "don't show again" box is ticked, the choice is stored for
                        ' later rotated pages.
                        Select Case SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " " & PathsStr & ", " & My.Resources.ResourceStrings.txtStrona & " " & licznik & ", " & My.Resources.ResourceStrings.txtKatObrotu & " " & SettingsExporter.PageRotation & vbCrLf & My.Resources.ResourceStrings.txt_StronyWPdfObrocone, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtObroc, My.Resources.ResourceStrings.txt_ObrocTwierdzenieNapis, My.Resources.ResourceStrings.txtPrzerwij, "?"c, True)
                            Case 1
                                If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked Then Komunikat_ObrotyWPDF = 1
                                ' The row points to ImpositionState.PendingFilePath rather than
                                ' the source file, and that file is measured at page 1. This
                                ' happens only when ObrocStroneZPliku reports success.
                                If ObrocStroneZPliku(MergedDoc, licznik) Then
                                    SettingsExporter.TryMeasureFilePage(ImpositionState.PendingFilePath, 1, False)
                                    tabela.Rows.Insert(od_wiersza + licznik, 1) ' Uzupełniamy pustą liniję
                                    tabela.Item(2, od_wiersza + licznik).Value = Path.GetFileName(ImpositionState.PendingFilePath)
                                    tabela.Item(6, od_wiersza + licznik).Value = ImpositionState.PendingFilePath
                                    tabela.Item(0, od_wiersza + licznik).Value = licznik ' Ustawiamy wartosc

                                    tabela.Item(1, od_wiersza + licznik).Value = 1 ' Zaznaczamy, że jest to pojedyńcza strona z archiwum

                                Else
                                    ' A failed rotation stops the whole load, restores the form
                                    ' and turns crop marks back on. Rows from earlier pages stay
                                    ' in the grid.
                                    ImpositionState.IsBleedEnabled = True
                                    Me.Enabled = True
                                    Label_nazwa.Text = ""
                                    ImpositionState.IsRotated = False
                                    SettingsExporter.IsPrinterReady = False
                                    ImpositionState.IsCropMarksEnabled = True
                                    Exit Sub
                                End If

                            ' Keeping the rotation re-measures the same page and writes a row that
                            ' points at the source document, with its page number in column 1.
                            Case 2
                                If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked Then Komunikat_ObrotyWPDF = 2
                                SettingsExporter.TryMeasureDocumentPage(MergedDoc, licznik, False)
                                tabela.Rows.Insert(od_wiersza + licznik, 1) ' Uzupełniamy pustą liniję      
                                tabela.Item(2, od_wiersza + licznik).Value = PathsStr
                                tabela.Item(6, od_wiersza + licznik).Value = ImpositionState.LastOpenedFile
                                tabela.Item(0, od_wiersza + licznik).Value = licznik ' Ustawiamy wartosc
                                tabela.Item(1, od_wiersza + licznik).Value = licznik

                            ' Stop restores the form and leaves the method without adding a row
                            ' for this page.
                            Case 3
                                If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked Then Komunikat_ObrotyWPDF = 3
                                ImpositionState.IsBleedEnabled = True
                                Me.Enabled = True
                                Label_nazwa.Text = ""
                                ImpositionState.IsRotated = False
                                SettingsExporter.IsPrinterReady = False
                                ImpositionState.IsCropMarksEnabled = True
                                Exit Sub


                        End Select
                    ElseIf Komunikat_ObrotyWPDF = 1 Then
                        ' A stored "rotate" answer repeats the rotate path above without asking.
                        If ObrocStroneZPliku(MergedDoc, licznik) Then
                            SettingsExporter.TryMeasureFilePage(ImpositionState.PendingFilePath, 1, False)
                            tabela.Rows.Insert(od_wiersza + licznik, 1) ' Uzupełniamy pustą liniję
                            tabela.Item(2, od_wiersza + licznik).Value = Path.GetFileName(ImpositionState.PendingFilePath)
                            tabela.Item(6, od_wiersza + licznik).Value = ImpositionState.PendingFilePath
                            tabela.Item(0, od_wiersza + licznik).Value = licznik ' Ustawiamy wartosc

                            tabela.Item(1, od_wiersza + licznik).Value = 1 ' Zaznaczamy, że jest to pojedyńcza strona z archiwum

                        Else
                            ImpositionState.IsBleedEnabled = True
                            Me.Enabled = True
                            Label_nazwa.Text = ""
                            ImpositionState.IsRotated = False
                            SettingsExporter.IsPrinterReady = False
                            ImpositionState.IsCropMarksEnabled = True
                            Exit Sub
                        End If
                    ElseIf Komunikat_ObrotyWPDF = 2 Then
                        ' A stored "keep" answer repeats the keep path above without asking.
                        SettingsExporter.TryMeasureDocumentPage(MergedDoc, licznik, False)

                        tabela.Rows.Insert(od_wiersza + licznik, 1) ' Uzupełniamy pustą liniję      
                        tabela.Item(2, od_wiersza + licznik).Value = PathsStr
                        tabela.Item(6, od_wiersza + licznik).Value = ImpositionState.LastOpenedFile
                        tabela.Item(0, od_wiersza + licznik).Value = licznik ' Ustawiamy wartosc
                        tabela.Item(1, od_wiersza + licznik).Value = licznik

                    ElseIf Komunikat_ObrotyWPDF = 3 Then
                        ' A stored "stop" answer aborts at the first rotated page. It then shows a
                        ' close-only notice naming the file, page and angle.
                        ImpositionState.IsBleedEnabled = True
                        Me.Enabled = True
                        Label_nazwa.Text = ""
                        ImpositionState.IsRotated = False
                        SettingsExporter.IsPrinterReady = False
                        ImpositionState.IsCropMarksEnabled = True

                        SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " " & PathsStr & ", " & My.Resources.ResourceStrings.txtStrona & " " & licznik & ", " & My.Resources.ResourceStrings.txtKatObrotu & " " & SettingsExporter.PageRotation & vbCrLf & My.Resources.ResourceStrings.txt_StronyWPdfObrocone2, My.Resources.ResourceStrings.txtOstrzezenie, "", "", My.Resources.ResourceStrings.txtClose, "?"c, False)


                        Exit Sub
                    End If

                Else
                    ' Insert New Row
                    tabela.Rows.Insert(od_wiersza + licznik, 1) ' Uzupełniamy pustą liniję


                    ' Pages with no rotation take the plain path: a row pointing at the source
                    ' file, with column 1 holding the page number.
                    tabela.Item(2, od_wiersza + licznik).Value = PathsStr
                    tabela.Item(6, od_wiersza + licznik).Value = ImpositionState.LastOpenedFile
                    tabela.Item(0, od_wiersza + licznik).Value = licznik ' Ustawiamy wartosc

                    tabela.Item(1, od_wiersza + licznik).Value = licznik

                End If


                ' Trim sizes in millimetres are rounded to one decimal place. Columns 7/8 and
                ' 10/11 take the raw CropBox and TrimBox sizes of the measured page.
                tabela.Item(3, od_wiersza + licznik).Value = Math.Round(ImpositionState.TrimWidthMm, 1)
                tabela.Item(4, od_wiersza + licznik).Value = Math.Round(ImpositionState.TrimHeightMm, 1)
                tabela.Item(7, od_wiersza + licznik).Value = SettingsExporter.CurrentPage.CropBox.Width
                tabela.Item(8, od_wiersza + licznik).Value = SettingsExporter.CurrentPage.CropBox.Height

                tabela.Item(10, od_wiersza + licznik).Value = SettingsExporter.CurrentPage.TrimBox.Width
                tabela.Item(11, od_wiersza + licznik).Value = SettingsExporter.CurrentPage.TrimBox.Height

                ' Each row of the file gets the same page-count text.
                tabela.Item(5, od_wiersza + licznik).Value = ImpositionState.SourcePageCountText

                tabela.Item(9, od_wiersza + licznik).Value = "***"

                ' Columns 12 to 15 hold the left, right, bottom and top gaps in that order.
                tabela.Item(12, od_wiersza + licznik).Value = ImpositionState.PageGapLeftMm
                tabela.Item(13, od_wiersza + licznik).Value = ImpositionState.PageGapRightMm
                tabela.Item(14, od_wiersza + licznik).Value = ImpositionState.PageGapBottomMm
                tabela.Item(15, od_wiersza + licznik).Value = ImpositionState.PageGapTopMm


                tabela.Item(17, od_wiersza + licznik).Value = 0
                ' The measured rotation angle is stored as text, so rows that were rotated or kept
                ' show the original angle.
                tabela.Item(18, od_wiersza + licznik).Value = SettingsExporter.PageRotation.ToString

                tabela.Item(19, od_wiersza + licznik).Value = CStr(ImpositionState.IsPdfXCompliant)


                ' Orientation is taken from the rounded sizes in columns 3 and 4. Width less than
                ' or equal to height gives ↕, so 210 by 297 and a square page are both ↕; 297 by
                ' 210 gives ↔.
                If (tabela.Item(3, od_wiersza + licznik).Value <= tabela.Item(4, od_wiersza + licznik).Value) Then
                    tabela.Item(16, od_wiersza + licznik).Value = "↕"
                Else
                    tabela.Item(16, od_wiersza + licznik).Value = "↔"
                End If
            End If

            ' Once skipping is on, nothing is measured. The size, gap and page-count columns are
            ' copied from an existing grid row instead.
            If SettingsExporter.IsPrinterReady Then
                tabela.Rows.Insert(od_wiersza + licznik, 1) ' Uzupełniamy pustą liniję
                ' Even pages copy from grid row 1 and odd pages from grid row 0. Page 4 takes its
                ' sizes from row 1 and page 5 from row 0, so both of those rows must already
                ' exist.
                If licznik Mod 2 = 0 Then
                    tabela.Item(0, od_wiersza + licznik).Value = licznik ' Ustawiamy poprzednią wartość dla Lp na bo jest insert
                    tabela.Item(1, od_wiersza + licznik).Value = licznik ' Ustawiamy poprzednią wartość
                    tabela.Item(2, od_wiersza + licznik).Value = PathsStr
                    tabela.Item(3, od_wiersza + licznik).Value = tabela.Item(3, 1).Value
                    tabela.Item(4, od_wiersza + licznik).Value = tabela.Item(4, 1).Value
                    tabela.Item(7, od_wiersza + licznik).Value = tabela.Item(7, 1).Value
                    tabela.Item(8, od_wiersza + licznik).Value = tabela.Item(8, 1).Value
                    tabela.Item(10, od_wiersza + licznik).Value = tabela.Item(10, 1).Value
                    tabela.Item(11, od_wiersza + licznik).Value = tabela.Item(11, 1).Value
                    tabela.Item(5, od_wiersza + licznik).Value = tabela.Item(5, 1).Value
                    tabela.Item(6, od_wiersza + licznik).Value = ImpositionState.LastOpenedFile
                    tabela.Item(12, od_wiersza + licznik).Value = tabela.Item(12, 1).Value
                    tabela.Item(13, od_wiersza + licznik).Value = tabela.Item(13, 1).Value
                    tabela.Item(14, od_wiersza + licznik).Value = tabela.Item(14, 1).Value
                    tabela.Item(15, od_wiersza + licznik).Value = tabela.Item(15, 1).Value
                    tabela.Item(9, od_wiersza + licznik).Value = "***"
                    tabela.Item(17, od_wiersza + licznik).Value = 0

                    ' Copied rows always record rotation "0" because no page was measured.
                    tabela.Item(18, od_wiersza + licznik).Value = "0"
                    tabela.Item(19, od_wiersza + licznik).Value = CStr(ImpositionState.IsPdfXCompliant)

                    If (tabela.Item(3, od_wiersza + licznik).Value <= tabela.Item(4, od_wiersza + licznik).Value) Then
                        tabela.Item(16, od_wiersza + licznik).Value = "↕"
                    Else
                        tabela.Item(16, od_wiersza + licznik).Value = "↔"
                    End If
                Else
                    ' On odd pages column 0 equals column 1. For example, page 3 gets 3
                    ' in column 0 and 3 in column 1.
                    tabela.Item(0, od_wiersza + licznik).Value = licznik ' Ustawiamy poprzednią wartość dla Lp na bo jest insert
                    tabela.Item(1, od_wiersza + licznik).Value = licznik ' Ustawiamy poprzednią wartość
                    tabela.Item(2, od_wiersza + licznik).Value = PathsStr
                    ' The source is row 0 here. Apart from that, the values written are the same
                    ' as in the even-page branch.
                    tabela.Item(3, od_wiersza + licznik).Value = tabela.Item(3, 0).Value
                    tabela.Item(4, od_wiersza + licznik).Value = tabela.Item(4, 0).Value
                    tabela.Item(7, od_wiersza + licznik).Value = tabela.Item(7, 0).Value
                    tabela.Item(8, od_wiersza + licznik).Value = tabela.Item(8, 0).Value
                    tabela.Item(10, od_wiersza + licznik).Value = tabela.Item(10, 0).Value
                    tabela.Item(11, od_wiersza + licznik).Value = tabela.Item(11, 0).Value
                    tabela.Item(5, od_wiersza + licznik).Value = tabela.Item(5, 0).Value
                    tabela.Item(6, od_wiersza + licznik).Value = ImpositionState.LastOpenedFile
                    tabela.Item(12, od_wiersza + licznik).Value = tabela.Item(12, 0).Value
                    tabela.Item(13, od_wiersza + licznik).Value = tabela.Item(13, 0).Value
                    tabela.Item(14, od_wiersza + licznik).Value = tabela.Item(14, 0).Value
                    tabela.Item(15, od_wiersza + licznik).Value = tabela.Item(15, 0).Value
                    tabela.Item(9, od_wiersza + licznik).Value = "***"
                    tabela.Item(17, od_wiersza + licznik).Value = 0

                    tabela.Item(18, od_wiersza + licznik).Value = "0"
                    tabela.Item(19, od_wiersza + licznik).Value = CStr(ImpositionState.IsPdfXCompliant)

                    ' The arrow is worked out again from the copied sizes, using the same rule as
                    ' for measured rows.
                    If (tabela.Item(3, od_wiersza + licznik).Value <= tabela.Item(4, od_wiersza + licznik).Value) Then
                        tabela.Item(16, od_wiersza + licznik).Value = "↕"
                    Else
                        tabela.Item(16, od_wiersza + licznik).Value = "↔"
                    End If
                End If

            End If
        Next

        ' IsRotated is cleared whether the loop ran to the end or was left through Exit For.
        ImpositionState.IsRotated = False
    End Sub




End Class
End Namespace
