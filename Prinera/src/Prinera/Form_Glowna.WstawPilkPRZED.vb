' Loads the pages of a source file into the layout grid tabela, one new row per page, inserted
' just below row od_wiersza. ImpositionState.ConvertSourceToPdf runs first and supplies the page
' count. Each page is then measured through SettingsExporter, and its sizes, gaps, rotation and
' orientation are written into grid columns 0 to 19. Pages with a rotation angle depend on a user
' choice, which can be remembered in Komunikat_ObrotyWPDF. When ImpositionState.IsRotated is found
' set between pages, the user can stop, continue, or switch to copying geometry from grid rows 0
' and 1 through SettingsExporter.IsPrinterReady.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Rows go in at od_wiersza + i for i from 1, so od_wiersza = 4 with three pages fills rows 5,
    ''' 6 and 7. The abort branches in the loop re-enable the form and clear IsRotated and
    ''' IsPrinterReady. The early exit after a failed conversion restores only the crop marks flag.
    ''' </summary>
    Public Sub WstawPilkPRZED(ByVal plik_dodawany As String, od_wiersza As Integer, ByVal pokazuj_pasek_postepu As Boolean, odczytaj_pdf_komunikat As Boolean)
        ' Crop marks and auto-rotation stay off while pages are read. Every Exit Sub path inside
        ' the loop turns crop marks back on, as does the failed-conversion exit.
        ImpositionState.IsCropMarksEnabled = False
        ImpositionState.IsAutoRotate = False
        Dim donumber As Integer = 0

        ' Both progress bars start from zero on each call; only one of them advances, chosen by
        ' the active source tab.
        CP_PagePDF_i.Value = 0 : CP_PagePDF_m.Value = 0
        If ImpositionState.IsSplitPages Then donumber = 1
        ' An empty result from the conversion means the file could not be prepared, so the method
        ' leaves before the PDF is opened or any row is added.
        If ImpositionState.ConvertSourceToPdf(plik_dodawany, 1) <> "" Then
            donumber = CInt(ImpositionState.SourcePageCountText)
        Else
            ImpositionState.IsCropMarksEnabled = True
            Exit Sub
        End If
        ' The bar maximum equals the page count, so the bar is full at the last page, where the
        ' loop sets the value to donumber.
        CP_PagePDF_i.Maximum = donumber : CP_PagePDF_m.Maximum = donumber
        Dim pliknazwa As String = System.IO.Path.GetFileName(plik_dodawany)
        Dim loadedFile As ceTe.DynamicPDF.Merger.PdfDocument
        ' The opened document is passed to each per-page measurement and to ObrocStroneZPliku when
        ' a page is rotated.
        loadedFile = New ceTe.DynamicPDF.Merger.PdfDocument(plik_dodawany)

        If plik_dodawany = "" Then Me.Enabled = True : Exit Sub
        ' The label shows the page count text for the whole load and is cleared by the abort
        ' branches.
        Label_nazwa.Text = My.Resources.ResourceStrings.witam + " " + ImpositionState.SourcePageCountText + Environment.NewLine + My.Resources.ResourceStrings.txtESC

#Region "wklejanie stron"
        ' With a page count of 0 the loop body never runs and only the IsRotated reset after the
        ' loop takes effect.
        For i As Integer = 1 To donumber
            Dim obrocona As Boolean = False

            ' DoEvents lets queued UI events run before each page, so the IsRotated flag checked
            ' below can change between pages.
            System.Windows.Forms.Application.DoEvents()
            ' No bar moves if ActiveSourceTab is neither "input" nor "montaz".
            If pokazuj_pasek_postepu Then
                If SettingsExporter.ActiveSourceTab = "input" Then
                    CP_PagePDF_i.Value = i
                End If
                If SettingsExporter.ActiveSourceTab = "montaz" Then
                    CP_PagePDF_m.Value = i
                End If
            End If
            ' The flag is checked only when pages are not split, and every outcome of the dialogs
            ' below clears it, so the question is asked at most once per set of the flag.
            If ImpositionState.IsRotated And Not ImpositionState.IsSplitPages Then
                ' The three-button dialog is shown only when the grid already holds at least two
                ' rows. Its second answer makes later pages copy from rows 0 and 1, so those rows
                ' must exist.
                If tabela.Rows.Count > 1 And Not SettingsExporter.IsPrinterReady Then
                    ' Answer 1 stops the loop and leaves the rows inserted so far. Answer 2 sets
                    ' IsPrinterReady, so this and every later page is copied instead of measured.
                    ' Answer 3 only clears the flag and loading continues.
                    Select Case SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_wczytywanie2 + " " + My.Resources.ResourceStrings.txtPomin_wczytywanie, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtPrzerwij, My.Resources.ResourceStrings.txtPomin, My.Resources.ResourceStrings.txtAnuluj, "?"c, False)
                        Case 1
                            ImpositionState.IsBleedEnabled = True
                            Me.Enabled = True
                            Label_nazwa.Text = ""
                            ImpositionState.IsRotated = False
                            SettingsExporter.IsPrinterReady = False
                            Exit For
                        ' IsPrinterReady becomes true in this same iteration, so the measuring
                        ' block below is skipped and the copy block fills the row for page i.
                        Case 2
                            ImpositionState.IsRotated = False
                            SettingsExporter.IsPrinterReady = True
                        ' Clearing the flag alone resumes normal measuring with the next
                        ' statement.
                        Case 3
                            ImpositionState.IsRotated = False
                    End Select
                Else

                    ' With two buttons, OK stops the load and any other result clears the flag and
                    ' continues measuring.
                    If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_wczytywanie, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                        ImpositionState.IsBleedEnabled = True
                        Me.Enabled = True
                        Label_nazwa.Text = ""
                        ImpositionState.IsRotated = False
                        SettingsExporter.IsPrinterReady = False
                        Exit For
                    Else
                        ImpositionState.IsRotated = False
                    End If
                End If
            End If
            ' This block and the copy block after it are mutually exclusive for one page, because
            ' the abort paths here that clear IsPrinterReady also leave the method.
            If Not SettingsExporter.IsPrinterReady Then

                ' The measurement fills SettingsExporter.PageRotation and CurrentPage, which the
                ' rotation check and the column writes below read.
                SettingsExporter.TryMeasureDocumentPage(loadedFile, i, False)
#Region "OBROTY"

                ' A nonzero angle leads to a choice between using a rotated copy, keeping the page
                ' as it is, or aborting. A zero angle inserts the row directly.
                If SettingsExporter.PageRotation <> 0 Then

                    ' A value of 0 means no choice is stored, so the dialog is shown. Values 1, 2
                    ' and 3 repeat the remembered answer without asking, and the method never
                    ' resets the stored value.
                    If Komunikat_ObrotyWPDF = 0 Then

                        ' The ticked checkbox on DialogForm stores the chosen answer number in
                        ' Komunikat_ObrotyWPDF, so later rotated pages skip the dialog.
                        Select Case SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik + " " + pliknazwa + " " + My.Resources.ResourceStrings.txtStrona + " " + CStr(i) + " " + My.Resources.ResourceStrings.txtKatObrotu + " " + CStr(SettingsExporter.PageRotation) + " " + My.Resources.ResourceStrings.txt_StronyWPdfObrocone, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtObroc, My.Resources.ResourceStrings.txtPomin, My.Resources.ResourceStrings.txtPrzerwij, "?"c, True)
                            Case 1
                                If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked Then Komunikat_ObrotyWPDF = 1
                                ' When ObrocStroneZPliku succeeds, the row points at
                                ' ImpositionState.PendingFilePath instead of the source file. When
                                ' it fails, the whole load stops.
                                If ObrocStroneZPliku(loadedFile, i) Then
                                    obrocona = True

                                    ' The rotated file is measured at its page 1, so CurrentPage
                                    ' and the trim sizes written below describe the rotated page,
                                    ' not page i of the source.
                                    SettingsExporter.TryMeasureFilePage(ImpositionState.PendingFilePath, 1, False)
                                    ' Column 1 is set to 1 here, and the obrocona flag stops the
                                    ' common block below from overwriting columns 1, 2 and 6 for
                                    ' this row.
                                    tabela.Rows.Insert(od_wiersza + i, 1)

                                    tabela.Item(2, od_wiersza + i).Value = IO.Path.GetFileName(ImpositionState.PendingFilePath)
                                    tabela.Item(6, od_wiersza + i).Value = ImpositionState.PendingFilePath

                                    tabela.Item(0, od_wiersza + i).Value = i ' numer strony
                                    tabela.Item(1, od_wiersza + i).Value = 1 'sztuk

                                Else
                                    ImpositionState.IsBleedEnabled = True
                                    Me.Enabled = True
                                    Label_nazwa.Text = "" : ImpositionState.IsRotated = False : SettingsExporter.IsPrinterReady = False
                                    ImpositionState.IsCropMarksEnabled = True
                                    Exit Sub
                                End If
                            ' Keeping the page re-measures page i of the source and builds the row
                            ' from the source file name and LastOpenedFile.
                            Case 2
                                If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked Then Komunikat_ObrotyWPDF = 2
                                SettingsExporter.TryMeasureDocumentPage(loadedFile, i, False)
                                tabela.Rows.Insert(od_wiersza + i, 1)
                                tabela.Item(2, od_wiersza + i).Value = pliknazwa
                                tabela.Item(6, od_wiersza + i).Value = ImpositionState.LastOpenedFile
                                tabela.Item(0, od_wiersza + i).Value = i 'nr strony
                                tabela.Item(1, od_wiersza + i).Value = i ' sztuk
                            ' Aborting leaves any rows already inserted for earlier pages in the
                            ' grid.
                            Case 3
                                If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked Then Komunikat_ObrotyWPDF = 3
                                ImpositionState.IsBleedEnabled = True
                                Me.Enabled = True
                                Label_nazwa.Text = "" : ImpositionState.IsRotated = False : SettingsExporter.IsPrinterReady = False
                                ImpositionState.IsCropMarksEnabled = True
                                Exit Sub
                        End Select

                    Else
                        ' Stored choice 1 repeats the rotate path without a dialog; a failed
                        ' rotation still ends the load.
                        If Komunikat_ObrotyWPDF = 1 Then
                            If ObrocStroneZPliku(loadedFile, i) Then
                                obrocona = True

                                SettingsExporter.TryMeasureFilePage(ImpositionState.PendingFilePath, 1, False)
                                tabela.Rows.Insert(od_wiersza + i, 1)

                                tabela.Item(2, od_wiersza + i).Value = IO.Path.GetFileName(ImpositionState.PendingFilePath)
                                tabela.Item(6, od_wiersza + i).Value = ImpositionState.PendingFilePath

                                tabela.Item(0, od_wiersza + i).Value = i ' numer strony
                                tabela.Item(1, od_wiersza + i).Value = 1 'sztuk

                            Else
                                ImpositionState.IsBleedEnabled = True
                                Me.Enabled = True
                                Label_nazwa.Text = "" : ImpositionState.IsRotated = False : SettingsExporter.IsPrinterReady = False
                                ImpositionState.IsCropMarksEnabled = True
                                Exit Sub
                            End If

                        End If

                        ' Stored choice 2 keeps the page unrotated, just as answer 2 does in the
                        ' dialog.
                        If Komunikat_ObrotyWPDF = 2 Then

                            SettingsExporter.TryMeasureDocumentPage(loadedFile, i, False)
                            tabela.Rows.Insert(od_wiersza + i, 1)
                            tabela.Item(2, od_wiersza + i).Value = pliknazwa
                            tabela.Item(6, od_wiersza + i).Value = ImpositionState.LastOpenedFile
                            tabela.Item(0, od_wiersza + i).Value = i 'nr strony
                            tabela.Item(1, od_wiersza + i).Value = i 'sztuk 
                        End If

                        ' Stored choice 3 stops at the first rotated page and then only informs
                        ' the user, because no further choice is offered.
                        If Komunikat_ObrotyWPDF = 3 Then
                            ImpositionState.IsBleedEnabled = True
                            Me.Enabled = True
                            Label_nazwa.Text = "" : ImpositionState.IsRotated = False : SettingsExporter.IsPrinterReady = False
                            ImpositionState.IsCropMarksEnabled = True

                            ' Only the third button carries text, so this acts as an information
                            ' message about the page that stopped the load.
                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik + " " + pliknazwa + " " + My.Resources.ResourceStrings.txtStrona + " " + CStr(i) + " " + My.Resources.ResourceStrings.txtKatObrotu + " " + CStr(SettingsExporter.PageRotation) + " " + My.Resources.ResourceStrings.txt_StronyWPdfObrocone2, My.Resources.ResourceStrings.txtOstrzezenie, "", "", My.Resources.ResourceStrings.txtOK, "?"c, False)

                            Exit Sub
                        End If

                    End If
                Else
                    ' An unrotated page uses the measurement already made, with no second call.
                    tabela.Rows.Insert(od_wiersza + i, 1)
                    tabela.Item(2, od_wiersza + i).Value = pliknazwa
                    tabela.Item(6, od_wiersza + i).Value = ImpositionState.LastOpenedFile
                    tabela.Item(0, od_wiersza + i).Value = i 'nr strony
                    tabela.Item(1, od_wiersza + i).Value = i 'sztuk
                End If

#End Region

                ' Column 0 is written again here, so this value is what the row keeps whichever
                ' rotation branch ran. A rotated page keeps its columns 1, 2 and 6.
                tabela.Item(0, od_wiersza + i).Value = i 'nr strony
                ' For a rotated page, columns 1, 2 and 6 keep the values from the rotation branch,
                ' so quantity stays 1 and the name and path refer to the rotated file.
                If Not obrocona Then tabela.Item(1, od_wiersza + i).Value = i 'sztuk

                If Not obrocona Then tabela.Item(2, od_wiersza + i).Value = pliknazwa 'nazwa pliku
                ' Trim sizes are rounded to one decimal, so 209.97 becomes 210.0.
                tabela.Item(3, od_wiersza + i).Value = Math.Round(ImpositionState.TrimWidthMm, 1) 'TrimBox width
                tabela.Item(4, od_wiersza + i).Value = Math.Round(ImpositionState.TrimHeightMm, 1)           'TrimBox height

                ' CropBox and TrimBox come from the page measured last, which is the rotated
                ' file's page when one was made.
                tabela.Item(7, od_wiersza + i).Value = SettingsExporter.CurrentPage.CropBox.Width
                'CropBox szerokość
                tabela.Item(8, od_wiersza + i).Value = SettingsExporter.CurrentPage.CropBox.Height
                'CropBox wysokość

                tabela.Item(10, od_wiersza + i).Value = SettingsExporter.CurrentPage.TrimBox.Width
                'TrimBox szerokość
                tabela.Item(11, od_wiersza + i).Value = SettingsExporter.CurrentPage.TrimBox.Height
                'TrimBox wysokość

                tabela.Item(5, od_wiersza + i).Value = ImpositionState.SourcePageCountText ' strony
                If Not obrocona Then tabela.Item(6, od_wiersza + i).Value = ImpositionState.LastOpenedFile

                tabela.Item(9, od_wiersza + i).Value = My.Resources.ResourceStrings.txtWK_BoczSpad  'spady boczne

                tabela.Item(12, od_wiersza + i).Value = ImpositionState.PageGapLeftMm
                tabela.Item(13, od_wiersza + i).Value = ImpositionState.PageGapRightMm
                tabela.Item(14, od_wiersza + i).Value = ImpositionState.PageGapBottomMm
                tabela.Item(15, od_wiersza + i).Value = ImpositionState.PageGapTopMm
                tabela.Item(17, od_wiersza + i).Value = 0 ' KratkaNaBieguny: 0 - nie (puste), 1 - tak

                ' Column 18 holds the detected angle as text for measured rows; copied rows get
                ' the txtKrzyznowa text instead.
                tabela.Item(18, od_wiersza + i).Value = SettingsExporter.PageRotation.ToString
                tabela.Item(19, od_wiersza + i).Value = CStr(ImpositionState.IsPdfXCompliant)

                ' Orientation compares trim width with height; 210 × 297 gives txtPion, 297 × 210
                ' gives txtPoziom, and a square page also gives txtPion because equality counts as
                ' the first case.
                If tabela.Item(3, od_wiersza + i).Value <= tabela.Item(4, od_wiersza + i).Value Then
                    tabela.Item(16, od_wiersza + i).Value = My.Resources.ResourceStrings.txtPion
                Else
                    tabela.Item(16, od_wiersza + i).Value = My.Resources.ResourceStrings.txtPoziom
                End If

            End If
            ' This runs both when the flag was already true on entry, when no page is measured at
            ' all, and when it was just set by the dialog above for the current page.
            If SettingsExporter.IsPrinterReady Then
                tabela.Rows.Insert(od_wiersza + i, 1)
                ' Even pages copy from row 1 and odd pages from row 0, and both get page number
                ' i. For example, i = 3 gives number 3 from row 0, and i = 4 gives number 4 from
                ' row 1.
                If i Mod 2 = 0 Then     ' wstawianie zwyczajne
                    tabela.Item(0, od_wiersza + i).Value = i 'nr strony
                    tabela.Item(1, od_wiersza + i).Value = i 'sztuk
                    tabela.Item(2, od_wiersza + i).Value = pliknazwa 'nazwa pliku
                    ' Geometry and gap columns are read from row 1, so they reflect whatever page
                    ' occupies that row now, not page i of the source.
                    tabela.Item(3, od_wiersza + i).Value = tabela.Item(3, 1).Value 'TrimBox width
                    tabela.Item(4, od_wiersza + i).Value = tabela.Item(4, 1).Value 'TrimBox height
                    tabela.Item(7, od_wiersza + i).Value = tabela.Item(7, 1).Value 'CropBox szerokość
                    tabela.Item(8, od_wiersza + i).Value = tabela.Item(8, 1).Value 'CropBox wysokość
                    tabela.Item(10, od_wiersza + i).Value = tabela.Item(10, 1).Value 'TrimBox szerokość
                    tabela.Item(11, od_wiersza + i).Value = tabela.Item(11, 1).Value 'TrimBox wysokość
                    tabela.Item(5, od_wiersza + i).Value = tabela.Item(5, 1).Value 'wiele stron
                    tabela.Item(6, od_wiersza + i).Value = ImpositionState.LastOpenedFile 'pdf
                    tabela.Item(12, od_wiersza + i).Value = tabela.Item(12, 1).Value 'rozstaw spadow
                    tabela.Item(13, od_wiersza + i).Value = tabela.Item(13, 1).Value 'rozstaw spadow
                    tabela.Item(14, od_wiersza + i).Value = tabela.Item(14, 1).Value 'rozstaw spadow
                    tabela.Item(15, od_wiersza + i).Value = tabela.Item(15, 1).Value 'rozstaw spadow

                    tabela.Item(9, od_wiersza + i).Value = My.Resources.ResourceStrings.txtWK_BoczSpad  'spady boczne 

                    tabela.Item(17, od_wiersza + i).Value = 0  ' KratkaNaBieguny: 0 - nie (puste), 1 - tak
                    ' Copied rows take their orientation from the copied trim sizes, using the
                    ' same test as measured rows.
                    tabela.Item(18, od_wiersza + i).Value = My.Resources.ResourceStrings.txtKrzyznowa
                    tabela.Item(19, od_wiersza + i).Value = CStr(ImpositionState.IsPdfXCompliant)
                    If tabela.Item(3, od_wiersza + i).Value <= tabela.Item(4, od_wiersza + i).Value Then
                        tabela.Item(16, od_wiersza + i).Value = My.Resources.ResourceStrings.txtPion
                    Else
                        tabela.Item(16, od_wiersza + i).Value = My.Resources.ResourceStrings.txtPoziom
                    End If
                Else
                    tabela.Item(0, od_wiersza + i).Value = i 'nr strony
                    tabela.Item(1, od_wiersza + i).Value = i 'sztuk
                    tabela.Item(2, od_wiersza + i).Value = pliknazwa 'nazwa pliku
                    tabela.Item(3, od_wiersza + i).Value = tabela.Item(3, 0).Value 'TrimBox width
                    tabela.Item(4, od_wiersza + i).Value = tabela.Item(4, 0).Value 'TrimBox height
                    tabela.Item(7, od_wiersza + i).Value = tabela.Item(7, 0).Value 'CropBox szerokość
                    tabela.Item(8, od_wiersza + i).Value = tabela.Item(8, 0).Value 'CropBox wysokość
                    tabela.Item(10, od_wiersza + i).Value = tabela.Item(10, 0).Value 'TrimBox szerokość
                    tabela.Item(11, od_wiersza + i).Value = tabela.Item(11, 0).Value 'TrimBox wysokość
                    tabela.Item(5, od_wiersza + i).Value = tabela.Item(5, 0).Value 'wiele stron
                    tabela.Item(6, od_wiersza + i).Value = ImpositionState.LastOpenedFile 'pdf
                    tabela.Item(12, od_wiersza + i).Value = tabela.Item(12, 0).Value 'rozstaw spadow
                    tabela.Item(13, od_wiersza + i).Value = tabela.Item(13, 0).Value 'rozstaw spadow
                    tabela.Item(14, od_wiersza + i).Value = tabela.Item(14, 0).Value 'rozstaw spadow
                    tabela.Item(15, od_wiersza + i).Value = tabela.Item(15, 0).Value 'rozstaw spadow
                    tabela.Item(9, od_wiersza + i).Value = My.Resources.ResourceStrings.txtWK_BoczSpad  'spady boczne 

                    tabela.Item(17, od_wiersza + i).Value = 0  ' KratkaNaBieguny: 0 - nie (puste), 1 - tak
                    tabela.Item(18, od_wiersza + i).Value = My.Resources.ResourceStrings.txtKrzyznowa
                    tabela.Item(19, od_wiersza + i).Value = CStr(ImpositionState.IsPdfXCompliant)
                    If tabela.Item(3, od_wiersza + i).Value <= tabela.Item(4, od_wiersza + i).Value Then
                        tabela.Item(16, od_wiersza + i).Value = My.Resources.ResourceStrings.txtPion
                    Else
                        tabela.Item(16, od_wiersza + i).Value = My.Resources.ResourceStrings.txtPoziom
                    End If

                End If
            End If


        Next i
        ' The flag is cleared after the loop, whether it ended normally or through Exit For, so
        ' the next load starts without a pending request.
        ImpositionState.IsRotated = False

#End Region


    End Sub 'wstaw_pilk


End Class
End Namespace
