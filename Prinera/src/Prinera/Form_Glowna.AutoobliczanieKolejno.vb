' Lays out files across print sheets automatically and writes upright copies of rotated PDF pages.
' The ribbon handler checks the file table and the usage grid, then opens the auto-calculation
' dialog. It resizes the sheet grid to the requested count and calls AutoobliczanieKolejno. That
' method reads per-sheet file counts from the dialog's arraytemp and writes file names into
' ImpositionState.FoldMarkFlagGrid from the chosen corner in the chosen direction. The handler
' then selects the last sheet and refreshes the summary, numbering and drawing. ObrocStroneZPliku
' stands apart: it measures one page through SettingsExporter and, if the page is rotated, saves
' an upright copy next to the last opened file.
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm



#Region " Autoobliczanie na podstawie autoobliczania (Ribbon) - jeden ujety "

    ''' <summary>
    ''' Does nothing but restore the cursor when ImpositionState.IsGripperSingleMode is True. Each
    ''' failed check below shows a message and exits before the dialog opens.
    ''' </summary>
    Private Sub OnGenerateSheetsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_AutoObliczanie.Click
        If ImpositionState.IsGripperSingleMode = False Then
            If DGW_ListaPlikowI.Rows.Count = 0 Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtBrakPlikowWTabeli, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                Exit Sub
            End If
            ' A 1×1 usage grid gives a product of 1, so there is only one usage and nothing to
            ' distribute.
            If NUD_UzytkiKolumny.Value * NUD_UzytkiWiersze.Value = 1 Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtJedenUzytekNaArkuszu, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                Exit Sub
            End If
            If DGW_ListaPlikowI.Rows.Count = 1 Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtJedenPlikWTabeli, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                Exit Sub
            End If
            ' The earlier checks guarantee at least two rows here. Sheets change only when the
            ' dialog returns OK.
            If DGW_ListaPlikowI.Rows.Count > 0 Then
                If Form_Autoobliczanie.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.Cursor = Cursors.WaitCursor
                    zmiana_arkusza = False
                    Me.Cursor = Cursors.WaitCursor
                    ' nowa_ilosc_arkuszyF6 first holds the requested total. In the Else branch it
                    ' is reused as the number of columns to add.
                    nowa_ilosc_arkuszyF6 = Convert.ToInt32(Form_Autoobliczanie.NUD_IloscArkuszy.Value)
                    ' Fewer sheets requested than exist truncates the grid. An equal count falls
                    ' into the Else branch and adds zero.
                    If nowa_ilosc_arkuszyF6 < DGW_Arkusze.ColumnCount Then
                        DGW_Arkusze.ColumnCount = nowa_ilosc_arkuszyF6
                    Else
                        nowa_ilosc_arkuszyF6 -= DGW_Arkusze.ColumnCount
                        ' Caps the total at 10000. For example, with 9990 columns and 10010
                        ' requested, the difference is 20, the sum exceeds the cap, and only 10
                        ' columns are added.
                        If nowa_ilosc_arkuszyF6 + DGW_Arkusze.ColumnCount > 10000 Then
                            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtMaksymalna_liczba_arkuszy, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "?"c, False)
                            Me.Cursor = Cursors.WaitCursor
                            DodajArkusze((10000 - DGW_Arkusze.ColumnCount))
                        Else
                            DodajArkusze(nowa_ilosc_arkuszyF6)
                        End If
                    End If
                    Me.Cursor = Cursors.WaitCursor
                    ' CzyszczenieArkuszy runs after the resize and before AutoobliczanieKolejno
                    ' fills the sheets.
                    CzyszczenieArkuszy()
                    AutoobliczanieKolejno()

                    zmiana_arkusza = True

                    zmiana_arkusza = False
                    ' AutoobliczanieKolejno leaves ActiveSheetIndex one past the last sheet.
                    ' Resetting it to the column count makes the last sheet active (1-based), and
                    ' the 0-based grid needs the -1 below.
                    ImpositionState.ActiveSheetIndex = DGW_Arkusze.ColumnCount
                    If ImpositionState.ActiveSheetIndex = DGW_Arkusze.ColumnCount Then
                        DGW_Arkusze.FirstDisplayedScrollingColumnIndex = ImpositionState.ActiveSheetIndex - 1
                    End If
                    ' Item takes (column, row), so this selects the first row of the last sheet
                    ' column.
                    DGW_Arkusze.Item(ImpositionState.ActiveSheetIndex - 1, 0).Selected = True

                    zmiana_arkusza = True

                    ' Summary, renumbering and CTP drawing run only after the grid holds the new
                    ' layout.
                    Podsumuj_skladke_I()

                    Przenumeruj()
                    Rysuj_ctp(True)

                End If

            End If
        End If
        ' Reached after the dialog closes either way, and in gripper single mode. The early exits
        ' never changed the cursor.
        Me.Cursor = Cursors.Default


    End Sub


    ''' <summary>
    ''' Fills every sheet from 1 to the dialog's sheet count. For each sheet it expands the per-file
    ''' counts into a flat list of names, then writes that list into FoldMarkFlagGrid in the
    ''' selected order.
    ''' </summary>
    Public Sub AutoobliczanieKolejno()
        Dim i As Integer
        ' The VB upper bound gives UsagePerSheet + 1 slots. Slot 0 is unused, and slots 1 to
        ' UsagePerSheet hold one file name per usage on the current sheet.
        Dim arraytemp(Form_Autoobliczanie.UsagePerSheet) As Object
        Dim iloscarkuszyAA As Integer = Convert.ToInt32(Form_Autoobliczanie.NUD_IloscArkuszy.Value)

        Dim xStart As Integer
        Dim xWarunek As Integer
        Dim yStart As Integer
        Dim yWarunek As Integer
        Dim Krok_X As Integer
        Dim Krok_Y As Integer

        ImpositionState.ActiveSheetIndex = 1

        While ImpositionState.ActiveSheetIndex <= iloscarkuszyAA
            i = 1
            ' Clearing removes the previous sheet's names, so unfilled slots stay Nothing.
            Array.Clear(arraytemp, 0, arraytemp.Length)

            ' Index pp starts at 1 and maps to DGWX row pp - 1. Each cell holds how many usages of
            ' that file go on the current sheet.
            For pp As Integer = 1 To Form_Autoobliczanie.arraytemp.GetLength(1) - 1
                If Form_Autoobliczanie.arraytemp(ImpositionState.ActiveSheetIndex, pp) <> 0 And Form_Autoobliczanie.arraytemp(ImpositionState.ActiveSheetIndex, pp) <> Nothing Then
                    Dim k As Integer = Form_Autoobliczanie.arraytemp(ImpositionState.ActiveSheetIndex, pp)
                    ' ImpositionState.CutCountHorizontal serves as the loop counter. It is shared
                    ' state and is left at k + 1.
                    ImpositionState.CutCountHorizontal = 1
                    While ImpositionState.CutCountHorizontal <= k
                        If pp < Form_Autoobliczanie.arraytemp.GetLength(1) Then
                            ' Example: counts of 2 at pp 1 and 1 at pp 2 give slots 1 and 2 the
                            ' header of row 0, and slot 3 the header of row 1.
                            arraytemp(i) = Form_Autoobliczanie.DGWX.Rows.Item(pp - 1).HeaderCell.Value
                        End If
                        i += 1
                        ImpositionState.CutCountHorizontal += 1
                    End While
                End If
            Next


            'tutaj ustawiam, ze skok wypelnia 
            If Form_Autoobliczanie.Rb_LG.Checked = True Then
                xStart = 1
                xWarunek = Convert.ToInt32(NUD_UzytkiKolumny.Value)
                yStart = 1
                yWarunek = Convert.ToInt32(NUD_UzytkiWiersze.Value)
                Krok_X = 1
                Krok_Y = 1
            End If
            If Form_Autoobliczanie.Rb_PG.Checked = True Then
                xStart = Convert.ToInt32(NUD_UzytkiKolumny.Value)
                xWarunek = 1
                yStart = 1
                yWarunek = Convert.ToInt32(NUD_UzytkiWiersze.Value)
                Krok_X = -1
                Krok_Y = 1
            End If
            If Form_Autoobliczanie.Rb_LD.Checked = True Then
                xStart = 1
                xWarunek = Convert.ToInt32(NUD_UzytkiKolumny.Value)
                yStart = Convert.ToInt32(NUD_UzytkiWiersze.Value)
                yWarunek = 1
                Krok_X = 1
                Krok_Y = -1
            End If
            If Form_Autoobliczanie.Rb_PD.Checked = True Then
                xStart = Convert.ToInt32(NUD_UzytkiKolumny.Value)
                xWarunek = 1
                yStart = Convert.ToInt32(NUD_UzytkiWiersze.Value)
                yWarunek = 1
                Krok_X = -1
                Krok_Y = -1
            End If


            ' ostatni_ujety ends holding the value for the last grid position visited. It is 0
            ' when that position had no slot.
            ostatni_ujety = 0
            ' False fills row by row. Example: 2×2 with Rb_PG visits (2,1), (1,1), (2,2), (1,2)
            ' and takes slots 1 to 4.
            If Form_Autoobliczanie.sb_KierunekWypelnianiaKolumny.Value = False Then
                i = 0
                For pionowo As Integer = yStart To yWarunek Step Krok_Y
                    For poziomo As Integer = xStart To xWarunek Step Krok_X
                        i += 1
                        ' GetLength(0) is UsagePerSheet + 1, so grid positions beyond
                        ' UsagePerSheet keep their previous value.
                        If i < arraytemp.GetLength(0) Then
                            ostatni_ujety = arraytemp(i)
                            ' FoldMarkFlagGrid is indexed (column, row, sheet, 0).
                            ImpositionState.FoldMarkFlagGrid(poziomo, pionowo, ImpositionState.ActiveSheetIndex, 0) = arraytemp(i)
                        Else
                            ostatni_ujety = 0
                        End If
                    Next
                Next
            End If


            ' True fills column by column. The same 2×2 with Rb_PG visits (2,1), (2,2), (1,1),
            ' (1,2).
            If Form_Autoobliczanie.sb_KierunekWypelnianiaKolumny.Value = True Then
                i = 0
                For poziomo As Integer = xStart To xWarunek Step Krok_X
                    For pionowo As Integer = yStart To yWarunek Step Krok_Y
                        i += 1
                        If i < arraytemp.GetLength(0) Then
                            ostatni_ujety = arraytemp(i)
                            ImpositionState.FoldMarkFlagGrid(poziomo, pionowo, ImpositionState.ActiveSheetIndex, 0) = arraytemp(i)
                        Else
                            ostatni_ujety = 0
                        End If
                    Next
                Next
            End If
            ' Leaves ActiveSheetIndex at the sheet count plus one, which the caller resets.
            ImpositionState.ActiveSheetIndex += 1
        End While
    End Sub

#End Region

    Private Sub OnRenameClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem27.Click
        Dodatkowe_RenameName.ShowDialog()
    End Sub

    Private Sub OnAutoCalcClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem33.Click
        Dodatkowe_Autoobliczanie.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lets pending window messages run whenever either PDF page picker changes value.
    ''' </summary>
    Private Sub OnProcessPendingEvents(ByVal sender As Object, ByVal e As System.EventArgs) Handles CP_PagePDF_i.ValueChanged, CP_PagePDF_m.ValueChanged
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns True only when a rotated page was rebuilt upright and saved. It then records the
    ''' path in ImpositionState.PendingFilePath. An unrotated page writes nothing and returns False.
    ''' </summary>
    Public Function ObrocStroneZPliku(ByVal Pdf_Document As PdfDocument, ByVal NrStronyPdf As Integer) As Boolean

        Dim WasitPDF As Boolean = False
        ' The folder beside LastOpenedFile is created even if the page turns out to need no
        ' rotation.
        Dim myFolder As String = Path.Combine(Path.GetDirectoryName(ImpositionState.LastOpenedFile), "Obrócone_Pliki")
        If Not Directory.Exists(myFolder) Then
            Directory.CreateDirectory(myFolder)
        End If
        SettingsExporter.OutputFileSuffix = "Powiekszenie" & "_"
        Dim ipocumentation As ImportedPageArea
        Dim angle As Integer, NewWidth As Single, NewHeight As Single, NewLeft As Single, NewTop As Single
        Dim MergeDocument As New MergeDocument()


        Dim Strona_PDF As PdfPage = Pdf_Document.GetPage(NrStronyPdf)


        ' This call sets the PageRotation and CurrentPage used below. Its return value is ignored.
        SettingsExporter.TryMeasureDocumentPage(Pdf_Document, NrStronyPdf, False)
        If SettingsExporter.PageRotation <> 0 Then
            angle = 0

            angle += SettingsExporter.PageRotation

            ' A single subtraction folds 360 to 719 into 0 to 359, for example 450 into 90 and 360
            ' into 0.
            If angle >= 360 Then angle -= 360


            ' Quarter turns swap the crop box sides. For example, a 595×842 crop at 90 gives an
            ' 842×595 page.
            If angle = 90 Or angle = 270 Then
                NewWidth = SettingsExporter.CurrentPage.CropBox.Height
                NewHeight = SettingsExporter.CurrentPage.CropBox.Width
            End If
            If angle = 0 Or angle = 180 Then
                NewWidth = SettingsExporter.CurrentPage.CropBox.Width
                NewHeight = SettingsExporter.CurrentPage.CropBox.Height
            End If

            Dim Page As New Page(NewWidth, NewHeight, 0)
            ' The imported area's anchor depends on the angle: the top-right corner for 90,
            ' bottom-left for 270, bottom-right for 180, and the origin for 0.
            If angle = 90 Then

                NewLeft = NewWidth
                NewTop = 0

            End If
            If angle = 270 Then

                NewLeft = 0
                NewTop = NewHeight

            End If
            If angle = 0 Then

                NewLeft = 0
                NewTop = 0

            End If
            If angle = 180 Then

                NewLeft = NewWidth
                NewTop = NewHeight

            End If
            ' A scale of 1 keeps the imported page at its original size.
            ipocumentation = New ImportedPageArea(Strona_PDF, NewLeft, NewTop, 1)
            'Margines na stronie
            With Page.Dimensions
                ' Margins are zeroed and the trim box is offset by the page gaps. Top and left use
                ' the top and left gaps at 0, and the bottom and right gaps at 180. At 90 they use
                ' the right and top gaps, and at 270 the left and bottom gaps.
                If angle = 0 Then
                    Dim Wymiary As New ExtendedPageDimensions(.Edge, .Body)
                    With Wymiary
                        .TopMargin = 0
                        .BottomMargin = 0
                        .LeftMargin = 0
                        .RightMargin = 0

                        With .TrimBox
                            .Width = SettingsExporter.CurrentPage.TrimBox.Width
                            .Height = SettingsExporter.CurrentPage.TrimBox.Height
                            .Top = ImpositionState.PageGapTop
                            .Bottom = .Top + SettingsExporter.CurrentPage.TrimBox.Height
                            .Left = ImpositionState.PageGapLeft
                            .Right = .Left + SettingsExporter.CurrentPage.TrimBox.Width
                        End With
                        Page.Dimensions = Wymiary
                    End With
                    ipocumentation.Angle = angle
                End If
                If angle = 180 Then
                    Dim Wymiary As New ExtendedPageDimensions(.Edge, .Body)
                    With Wymiary

                        .TopMargin = 0
                        .BottomMargin = 0
                        .LeftMargin = 0
                        .RightMargin = 0
                        With .TrimBox
                            .Width = SettingsExporter.CurrentPage.TrimBox.Width
                            .Height = SettingsExporter.CurrentPage.TrimBox.Height
                            .Top = ImpositionState.PageGapBottom
                            .Bottom = .Top + SettingsExporter.CurrentPage.TrimBox.Height
                            .Left = ImpositionState.PageGapRight
                            .Right = .Left + SettingsExporter.CurrentPage.TrimBox.Width
                        End With
                        Page.Dimensions = Wymiary
                    End With
                    ipocumentation.Angle = angle
                End If
                If angle = 90 Then
                    Dim Wymiary As New ExtendedPageDimensions(.Edge, .Body)
                    With Wymiary
                        .TopMargin = 0
                        .BottomMargin = 0
                        .LeftMargin = 0
                        .RightMargin = 0

                        With .TrimBox
                            .Width = SettingsExporter.CurrentPage.TrimBox.Width
                            .Height = SettingsExporter.CurrentPage.TrimBox.Height
                            .Top = ImpositionState.PageGapRight
                            ' For quarter turns, Bottom and Right extend by the trim box's other
                            ' side.
                            .Bottom = .Top + SettingsExporter.CurrentPage.TrimBox.Width
                            .Left = ImpositionState.PageGapTop
                            .Right = .Left + SettingsExporter.CurrentPage.TrimBox.Height
                        End With
                        Page.Dimensions = Wymiary
                    End With
                    ipocumentation.Angle = angle
                End If
                If angle = 270 Then
                    Dim Wymiary As New ExtendedPageDimensions(.Edge, .Body)
                    With Wymiary
                        .TopMargin = 0
                        .BottomMargin = 0
                        .LeftMargin = 0
                        .RightMargin = 0

                        With .TrimBox
                            .Width = SettingsExporter.CurrentPage.TrimBox.Width
                            .Height = SettingsExporter.CurrentPage.TrimBox.Height
                            .Top = ImpositionState.PageGapLeft
                            .Bottom = .Top + SettingsExporter.CurrentPage.TrimBox.Width
                            .Left = ImpositionState.PageGapBottom
                            .Right = .Left + SettingsExporter.CurrentPage.TrimBox.Height
                        End With
                        Page.Dimensions = Wymiary
                    End With
                    ipocumentation.Angle = angle
                End If
            End With

            Page.Elements.Add(ipocumentation)
            MergeDocument.Pages.Add(Page)

            ' Example name: for LastOpenedFile "plan.pdf", page 3 and rotation 90, the file is
            ' "plan__Page_3_IMG_90.pdf".
            Dim nazwapliku As String = Path.Combine(myFolder, (Path.GetFileNameWithoutExtension(ImpositionState.LastOpenedFile) & "__Page_" & CStr(NrStronyPdf) & "_IMG_" & CStr(SettingsExporter.PageRotation) & ".pdf"))
            ' Any exception is swallowed, so the result stays False and PendingFilePath keeps its
            ' earlier value.
            Try
                If SettingsExporter.SaveDocument(MergeDocument, nazwapliku, False) = True Then
                    WasitPDF = True
                    ImpositionState.PendingFilePath = (nazwapliku)
                Else
                    WasitPDF = False
                    ' A failed save clears PendingFilePath so no stale copy is referenced.
                    ImpositionState.PendingFilePath = ""
                End If
            Catch ex As Exception

            End Try

        End If
        Return WasitPDF
    End Function


End Class
End Namespace
