' Maintains the recent-PDF menu under Button_WczytajPDF from a text file in
' SettingsExporter.BasePath, and handles the ribbon commands that choose the pages per group and
' the binding kind for imposition. Aktualizuj_liste_ostatnich_pdf reads the recent list, reorders
' it and writes it back, while PruneMissingRecentFiles drops entries whose files are gone and then
' calls Aktualizuj_liste_ostatnich_projektow. The mode handlers follow one sequence. They set
' LayoutCalculator.GroupSize, FoldCount2 and ReductionMark, keep the ribbon check marks exclusive
' and set SettingsExporter.RowTotal; unless settings are loading, they then rebuild the
' fold-schema list and, once ValidatePageCount passes, mark used files, renumber and refresh the
' layout buttons. Each handler undocks TableLayoutPanelFortyEight at the start and docks it to
' Fill again only on that successful path.
Imports DevComponents.DotNetBar
Imports System.IO
Imports SettingsExport
Imports Imposition
Imports App.Geometry
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Obsluga Ostatnio wczyniecych plikow"

    ''' <summary>
    ''' Puts nazwa_pdf at the top of the recent list, rebuilds the menu items from it and writes the
    ''' list back. Slot 0 holds the new entry and slots 1 to 20 hold the file's lines, but only
    ''' slots 0 to 19 are shown and saved, so the line read into slot 20 is dropped. Example: a file
    ''' of 20 distinct lines plus a new name gives the new name followed by the first 19 old lines.
    ''' </summary>
    Public Sub Aktualizuj_liste_ostatnich_pdf(ByVal nazwa_pdf As String)
        Dim sciezka As String = Nothing
        sciezka = SettingsExporter.BasePath & "Prinera_lastfile.txt"
        ' The reader opens here, outside the Try block, and must be closed before the StreamWriter
        ' below reopens the same path.
        Dim sr As New StreamReader(sciezka)
        ' An upper bound of 20 gives 21 slots, numbered 0 to 20.
        Dim lastfiletext(20) As String


        Try
            'tablica sukcesywnie aktualizuje liste plikow przechowywanych
            Button_WczytajPDF.SubItems.Clear()

            'Zapisywanie na pierwszej lini odpowiedniego projektu
            lastfiletext(0) = nazwa_pdf
            'Dalsze linijki pliku
            For k As Integer = 1 To 20
                ' ReadLine returns Nothing once the file runs out; the check below turns those
                ' slots into empty strings, so later tests and writes skip them.
                lastfiletext(k) = sr.ReadLine

                'Sprawdzanie czy projekt nie byl w liste,
                ' w razie czego projekt przenoszony jest
                ' na miejsce pierwsze zapisanie listy projektow
                If nazwa_pdf = lastfiletext(k) Then
                    ' The duplicate is blanked rather than shifted, so the other entries keep
                    ' their order; empty slots are skipped when showing and writing, which leaves
                    ' the name only once, at slot 0.
                    lastfiletext(k) = ""
                End If

                If lastfiletext(k) = Nothing Then
                    lastfiletext(k) = ""
                End If
            Next

            For k As Integer = 0 To 19

                If lastfiletext(k) <> "" Then
                    ' Each line is split on '#': the first field is the path shown as the item
                    ' text, and the second field picks the icon.
                    Dim lst As String() = lastfiletext(k).Split("#"c)


                    ' Menu items go to tabela_lastpdffile indexes 1 to 20, which leaves index 21
                    ' for the remove-unavailable item added after the loop.
                    If lst(0) <> "" Then

                        'Wpisywanie do listy przyciskow, na podstawie zapisanej tablicy
                        tabela_lastpdffile(k + 1) = New DevComponents.DotNetBar.ButtonItem("myLastPDF" & (k + 1), lst(0))
                        tabela_lastpdffile(k + 1).ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
                        tabela_lastpdffile(k + 1).Command = CMD_WczytajPlikzLastPDFFIle
                        ' The whole line, including the part after '#', is passed as the command
                        ' parameter, not only the path.
                        tabela_lastpdffile(k + 1).CommandParameter = lastfiletext(k).ToString
                        tabela_lastpdffile(k + 1).SymbolSize = 10
                        ' A second field equal to "2" gets one symbol, and any other value gets
                        ' the other.
                        If lst(1) = "2" Then
                            tabela_lastpdffile(k + 1).Symbol = "59742"
                        Else
                            tabela_lastpdffile(k + 1).Symbol = "59748"
                        End If

                        Button_WczytajPDF.SubItems.Add(tabela_lastpdffile(k + 1))

                    End If


                End If

            Next

            ' The reader is closed on both the normal and the Catch path, which frees the file for
            ' the StreamWriter later in this method.
            sr.Close()

        Catch ex As Exception
            sr.Close()
        End Try

        'dodawanie ItemsContainer - Aktualizacja ostatnich Pdffile 
        If Button_WczytajPDF.SubItems.Count > 0 Then
            ' This item is added only when at least one recent entry was listed, and BeginGroup
            ' draws a separator above it.
            tabela_lastpdffile(21) = New DevComponents.DotNetBar.ButtonItem("myLastPDF" & 21, My.Resources.ResourceStrings.txtUsun_niedostepne)
            tabela_lastpdffile(21).ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
            tabela_lastpdffile(21).BeginGroup = True
            tabela_lastpdffile(21).Symbol = "38744"
            tabela_lastpdffile(21).SymbolSize = 10
            tabela_lastpdffile(21).Command = CMD_UsunNiedostepnePDFzlisty
            Button_WczytajPDF.SubItems.Add(tabela_lastpdffile(21))
        End If

        ' Creating the StreamWriter overwrites the file, so the list is rewritten from slots 0 to
        ' 19 with empty slots left out.
        Dim sw As New StreamWriter(sciezka)

        Try
            For k As Integer = 0 To 19
                Try
                    If lastfiletext(k) <> "" Then
                        sw.WriteLine(lastfiletext(k))
                    End If
                Catch ex As Exception

                End Try
            Next
            Cursor.Current = Cursors.Default
        Catch ex As Exception

        End Try

        sw.Close()
    End Sub

    ''' <summary>
    ''' Rewrites the recent file, keeping only lines whose path field names an existing file, then
    ''' calls Aktualizuj_liste_ostatnich_projektow with an empty name. Slot 0 is unused here: lines
    ''' go to slots 1 to 20, so at most 20 lines are read and any beyond them are lost on rewrite.
    ''' </summary>
    Private Sub PruneMissingRecentFiles(sender As Object, e As System.EventArgs) Handles CMD_UsunNiedostepnePRzlisty.Executed
        Dim SSC As String = Nothing
        SSC = SettingsExporter.BasePath & "Prinera_lastfile.txt"

        Dim sr As New StreamReader(SSC)
        Dim lastfiletext(20) As String


        Try
            'Dalsze linijki pliku
            For k As Integer = 1 To 20
                lastfiletext(k) = sr.ReadLine

                'Sprawdzanie czy projeckie isniej wczesniej
                If lastfiletext(k) <> "" Then
                    Dim lst = lastfiletext(k).Split("#"c)

                    ' File.Exists also returns False for paths it cannot check, so those entries
                    ' are removed as well.
                    If Not System.IO.File.Exists(lst(0)) Then
                        lastfiletext(k) = ""
                    End If

                Else
                    lastfiletext(k) = ""
                End If

            Next

            sr.Close()
        Catch ex As Exception
            sr.Close()
        End Try



        ' Opened only after the reader is closed on both paths above, and it truncates the file.
        Dim sw As New StreamWriter(SSC)

        Try
            ' Slots 1 to 20 are written, so every entry read from the file that still exists is
            ' kept.
            For k As Integer = 1 To 20
                Try
                    If lastfiletext(k) <> "" Then
                        sw.WriteLine(lastfiletext(k))
                    End If
                Catch ex As Exception

                End Try
            Next
            Cursor.Current = Cursors.Default
        Catch ex As Exception

        End Try

        sw.Close()


        'aktualizacja ostatnich projektow
        Aktualizuj_liste_ostatnich_projektow("")

    End Sub
#End Region

    ''' <summary>
    ''' Runs before the KeyPoint menu opens and decides which of the four side items it shows. If
    ''' both custom signature marks and marks help are on, all four are shown. Otherwise the checked
    ''' binding button decides: the B double-sided variants keep only left and right, the C variants
    ''' only top and bottom, and single-sided shows all four. If several buttons were checked, the
    ''' last matching block wins; if none is checked, the items keep their previous visibility.
    ''' </summary>
    Private Sub UpdateItemVisibility(sender As Object, e As DevComponents.DotNetBar.Events.CancelableEventSourceArgs) Handles KeyPoint.BeforeMenuOpen
        If SheetData.CustomSignatureMarks And SheetData.SignatureMarksHelp Then
            itemLeft.Visible = True
            itemRight.Visible = True
            itemTop.Visible = True
            itemBottom.Visible = True
        Else

            If ButtonX_DwustronnyPelnyB.Checked = True Or ButtonX_DwustronnyNiepelnyB.Checked = True Then
                itemTop.Visible = False
                itemBottom.Visible = False

                itemLeft.Visible = True
                itemRight.Visible = True

            End If

            If ButtonX_DwustronnyPelnyC.Checked = True Or ButtonX_DwustronnyNiepelnyC.Checked = True Then
                itemTop.Visible = True
                itemBottom.Visible = True

                itemLeft.Visible = False
                itemRight.Visible = False

            End If

            If ButtonX_Jednostronny.Checked = True Then
                itemTop.Visible = True
                itemBottom.Visible = True

                itemLeft.Visible = True
                itemRight.Visible = True

            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the default instance of DodatkoweEAN13 as a modal dialog and returns when it closes.
    ''' </summary>
    Private Sub ShowEan13Options(sender As Object, e As EventArgs) Handles Button_EAN13_v2.Click
        My.Forms.DodatkoweEAN13.ShowDialog()
    End Sub

#Region "Ribbon Sklejka"

    ''' <summary>
    ''' Switches to two-page groups and keeps the page-count buttons mutually exclusive by hand. Any
    ''' checked binding among the seven disabled below is replaced by the glued item of its own
    ''' group, AOA or ANA. The two Klejona items are not touched.
    ''' </summary>
    Private Sub SelectTwoPageMode(sender As Object, e As EventArgs) Handles CMD_ButtonX_2.Executed
        ' The panel stays undocked while the settings change and is docked to Fill again only when
        ' ValidatePageCount passes below, so a failed check leaves it undocked.
        TableLayoutPanelFortyEight.Dock = DockStyle.None

        ButtonX_2.Checked = True
        ButtonX_4.Checked = False
        ButtonX_8.Checked = False
        ButtonX_12.Checked = False
        ButtonX_16.Checked = False

        ' The checked item is swapped before the disabling below, so the selection ends on an item
        ' that is still enabled.
        If BI_ZeszytowaAWA.Checked = True Or BI_SzytoKlejona.Checked = True Then
            LayoutCalculator.ReductionMark = "Klejona"
            BI_KlejonaAOA.Checked = True
            BI_ZeszytowaAWA.Checked = False
            BI_SzytoKlejona.Checked = False
        End If
        If BI_StronyPowielone.Checked = True Or BI_ZeszytowaANA.Checked = True Or BI_4Powielone.Checked = True Or BI_KartkiPowieloneK.Checked = True Or BI_SzytoKlejona4.Checked = True Then
            LayoutCalculator.ReductionMark = "Klejona"
            BI_KlejonaANA.Checked = True
            BI_StronyPowielone.Checked = False
            BI_ZeszytowaANA.Checked = False
            BI_4Powielone.Checked = False
            BI_KartkiPowieloneK.Checked = False
            BI_SzytoKlejona4.Checked = False
        End If

        BI_ZeszytowaAWA.Enabled = False
        BI_SzytoKlejona.Enabled = False
        BI_ZeszytowaANA.Enabled = False
        BI_StronyPowielone.Enabled = False
        BI_4Powielone.Enabled = False
        BI_KartkiPowieloneK.Enabled = False
        BI_SzytoKlejona4.Enabled = False

        LayoutCalculator.GroupSize = 2

        ' RowTotal falls back to the group size when the grid is empty; for example, no rows gives
        ' RowTotal 2, while 7 rows gives 7.
        If DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else
            SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If

        ' While settings are loading, the schema list, validation and renumbering are skipped, and
        ' only the state set above changes.
        If Not SettingsExporter.IsLoading Then
            If ImpositionState.IsWatermarkEnabled Then
                SettingsExporter.RecalculatePrintArea()
            End If

            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()
            ' Used files are marked, pages renumbered and layout buttons refreshed only when the
            ' page count passes validation.
            If LayoutCalculator.ValidatePageCount() Then
                SettingsExporter.MarkUsedFiles()
                DGW_ListaPlikowM.Focus()
                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)
                TableLayoutPanelFortyEight.Dock = DockStyle.Fill
            End If
        End If

        ' An empty file grid always ends with the impose button disabled, whatever the path above
        ' did.
        If DGW_ListaPlikowM.RowCount = 0 Then

            ButtonX3_WykonajImpozycje_M.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Switches to four-page groups with FoldCount2 of 2 and enables all seven binding options that
    ''' the two-page mode disables. Unlike the other handlers here, it recalculates the print area
    ''' whether or not the watermark is on, and it calls Zmien_skladke_M before marking used files.
    ''' </summary>
    Private Sub SelectFourPageMode(sender As Object, e As EventArgs) Handles CMD_ButtonX_4.Executed
        TableLayoutPanelFortyEight.Dock = DockStyle.None

        ButtonX_2.Checked = False
        ButtonX_4.Checked = True
        ButtonX_8.Checked = False
        ButtonX_12.Checked = False
        ButtonX_16.Checked = False

        BI_ZeszytowaAWA.Enabled = True
        BI_ZeszytowaANA.Enabled = True
        BI_SzytoKlejona.Enabled = True
        BI_SzytoKlejona4.Enabled = True
        BI_4Powielone.Enabled = True
        BI_KartkiPowieloneK.Enabled = True
        BI_StronyPowielone.Enabled = True

        LayoutCalculator.GroupSize = 4
        LayoutCalculator.FoldCount2 = 2

        If DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else
            SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If

        If Not SettingsExporter.IsLoading Then

            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()
            SettingsExporter.RecalculatePrintArea()
            If Not SettingsExporter.IsLoading AndAlso LayoutCalculator.ValidatePageCount() Then
                Zmien_skladke_M()
                SettingsExporter.MarkUsedFiles()
                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)
                TableLayoutPanelFortyEight.Dock = DockStyle.Fill
            End If
        End If
        If DGW_ListaPlikowM.RowCount = 0 Then
            ButtonX3_WykonajImpozycje_M.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs when the ribbon start button is clicked, and enables the second save-settings item only
    ''' when ImpositionState.ExportFileSuffix is not empty.
    ''' </summary>
    Private Sub UpdateSaveSettingsState(sender As Object, e As EventArgs) Handles Office2007StartButton1.Click
        If ImpositionState.ExportFileSuffix <> "" Then
            ButtonItem_ZapiszUstawienia2.Enabled = True
        Else
            ButtonItem_ZapiszUstawienia2.Enabled = False
        End If
    End Sub
#End Region

#Region "Sklejka CMD"
    ''' <summary>
    ''' Selects glued AOA binding. GroupSize and FoldCount2 come from the checked page-count button,
    ''' with FoldCount2 half the group size (4 gives 2, 8 gives 4, 12 gives 6, 16 gives 8). With
    ''' ButtonX_2 checked, none of these tests match and both values stay as they were.
    ''' </summary>
    Private Sub ApplyGluedBindingAoa(sender As System.Object, e As System.EventArgs) Handles CMD_BI_KlejonaAOA.Executed
        LayoutCalculator.ReductionMark = "Klejona"

        TableLayoutPanelFortyEight.Dock = DockStyle.None

        If ButtonX_4.Checked = True Then
            LayoutCalculator.GroupSize = 4
        End If
        If ButtonX_8.Checked = True Then
            LayoutCalculator.GroupSize = 8
        End If
        If ButtonX_12.Checked = True Then
            LayoutCalculator.GroupSize = 12
        End If
        If ButtonX_16.Checked = True Then
            LayoutCalculator.GroupSize = 16
        End If

        If ButtonX_4.Checked = True Then
            LayoutCalculator.FoldCount2 = 2
        End If
        If ButtonX_8.Checked = True Then
            LayoutCalculator.FoldCount2 = 4
        End If
        If ButtonX_12.Checked = True Then
            LayoutCalculator.FoldCount2 = 6
        End If
        If ButtonX_16.Checked = True Then
            LayoutCalculator.FoldCount2 = 8
        End If


        ' All nine binding items are first unchecked and enabled, and the chosen one is checked
        ' further down, so exactly one binding ends up selected.
        BI_KlejonaAOA.Checked = False
        BI_ZeszytowaAWA.Checked = False
        BI_SzytoKlejona.Checked = False

        BI_KlejonaANA.Checked = False
        BI_ZeszytowaANA.Checked = False
        BI_StronyPowielone.Checked = False
        BI_4Powielone.Checked = False
        BI_KartkiPowieloneK.Checked = False
        BI_SzytoKlejona4.Checked = False


        BI_KlejonaAOA.Enabled = True
        BI_ZeszytowaAWA.Enabled = True
        BI_SzytoKlejona.Enabled = True

        BI_KlejonaANA.Enabled = True
        BI_ZeszytowaANA.Enabled = True
        BI_StronyPowielone.Enabled = True
        BI_4Powielone.Enabled = True
        BI_KartkiPowieloneK.Enabled = True
        BI_SzytoKlejona4.Enabled = True

        ' With two-page groups, the same seven items as in SelectTwoPageMode are disabled again,
        ' leaving only the two glued items enabled.
        If LayoutCalculator.GroupSize = 2 Then
            BI_ZeszytowaAWA.Enabled = False
            BI_SzytoKlejona.Enabled = False

            BI_ZeszytowaANA.Enabled = False
            BI_StronyPowielone.Enabled = False
            BI_4Powielone.Enabled = False
            BI_KartkiPowieloneK.Enabled = False
            BI_SzytoKlejona4.Enabled = False
        End If


        BI_KlejonaAOA.Checked = True
        ' The caption is built from the item text split on '•': for "A • B" the parts are "A " and
        ' " B", Remove drops the leading space of the second part, and the caption becomes "A :B".
        Dim tmp As String() = BI_KlejonaAOA.Text.Split("•"c)
        ButtonX_RodzajOprawy.Text = tmp(0) + ":" + tmp(1).Remove(0, 1)
        ButtonX_RodzajOprawy.Symbol = My.Resources.ResourceStrings.txtSymbol_Klejona

        ' With the watermark on, glued binding enables the signature-mark button and disables the
        ' reduction-mark button; the stitched handler does the reverse.
        If ImpositionState.IsWatermarkEnabled Then
            ButtonX_ZnacznikiSygnaturaG.Enabled = True
            ButtonX_ZnacznikiRedukcja.Enabled = False
        End If

        If DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else
            SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If

        ' Same refresh sequence as the page-count handlers: recalculate the print area only when
        ' the watermark is on, refill the schema list for the current group size, then validate
        ' before marking files and renumbering.
        If Not SettingsExporter.IsLoading Then
            If ImpositionState.IsWatermarkEnabled Then
                SettingsExporter.RecalculatePrintArea()
            End If

            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()
            If LayoutCalculator.ValidatePageCount() Then
                SettingsExporter.MarkUsedFiles()
                DGW_ListaPlikowM.Focus()
                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)
                TableLayoutPanelFortyEight.Dock = DockStyle.Fill
            End If
        End If


        If DGW_ListaPlikowM.RowCount = 0 Then
            ButtonX3_WykonajImpozycje_M.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Selects stitched AWA binding, with ReductionMark "Zeszytowa" and the same mapping from page
    ''' count to group size and folds as the glued handler. Unlike that handler, it disables nothing
    ''' when GroupSize is 2, so all nine binding items stay enabled.
    ''' </summary>
    Private Sub ApplyStitchedBindingAwa(sender As System.Object, e As System.EventArgs) Handles CMD_BI_ZeszytowaAWA.Executed
        LayoutCalculator.ReductionMark = "Zeszytowa"

        TableLayoutPanelFortyEight.Dock = DockStyle.None

        If ButtonX_4.Checked = True Then
            LayoutCalculator.GroupSize = 4
        End If
        If ButtonX_8.Checked = True Then
            LayoutCalculator.GroupSize = 8
        End If
        If ButtonX_12.Checked = True Then
            LayoutCalculator.GroupSize = 12
        End If
        If ButtonX_16.Checked = True Then
            LayoutCalculator.GroupSize = 16
        End If

        If ButtonX_4.Checked = True Then
            LayoutCalculator.FoldCount2 = 2
        End If
        If ButtonX_8.Checked = True Then
            LayoutCalculator.FoldCount2 = 4
        End If
        If ButtonX_12.Checked = True Then
            LayoutCalculator.FoldCount2 = 6
        End If
        If ButtonX_16.Checked = True Then
            LayoutCalculator.FoldCount2 = 8
        End If


        BI_KlejonaAOA.Checked = False
        BI_ZeszytowaAWA.Checked = False
        BI_SzytoKlejona.Checked = False

        BI_KlejonaANA.Checked = False
        BI_ZeszytowaANA.Checked = False
        BI_StronyPowielone.Checked = False
        BI_4Powielone.Checked = False
        BI_KartkiPowieloneK.Checked = False
        BI_SzytoKlejona4.Checked = False


        BI_KlejonaAOA.Enabled = True
        BI_ZeszytowaAWA.Enabled = True
        BI_SzytoKlejona.Enabled = True

        BI_KlejonaANA.Enabled = True
        BI_ZeszytowaANA.Enabled = True
        BI_StronyPowielone.Enabled = True
        BI_4Powielone.Enabled = True
        BI_KartkiPowieloneK.Enabled = True
        BI_SzytoKlejona4.Enabled = True



        BI_ZeszytowaAWA.Checked = True
        Dim tmp As String() = BI_ZeszytowaAWA.Text.Split("•"c)
        ButtonX_RodzajOprawy.Text = tmp(0) + ":" + tmp(1).Remove(0, 1)
        ButtonX_RodzajOprawy.Symbol = My.Resources.ResourceStrings.txtSymbol_Zeszytowa

        If ImpositionState.IsWatermarkEnabled Then
            ButtonX_ZnacznikiSygnaturaG.Enabled = False
            ButtonX_ZnacznikiRedukcja.Enabled = True
        End If

        If DGW_ListaPlikowM.RowCount = 0 Then
            SettingsExporter.RowTotal = LayoutCalculator.GroupSize
        Else
            SettingsExporter.RowTotal = DGW_ListaPlikowM.RowCount
        End If

        If Not SettingsExporter.IsLoading Then
            If ImpositionState.IsWatermarkEnabled Then
                SettingsExporter.RecalculatePrintArea()
            End If

            LayoutCalculator.FillSchemaList(LayoutCalculator.GroupSize)
            CBox_SchematFalcowania.Focus()

            If LayoutCalculator.ValidatePageCount() Then
                SettingsExporter.MarkUsedFiles()
                DGW_ListaPlikowM.Focus()
                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)
                TableLayoutPanelFortyEight.Dock = DockStyle.Fill
            End If
        End If


        ' As in the other handlers, an empty grid leaves the impose button disabled even after a
        ' successful refresh.
        If DGW_ListaPlikowM.RowCount = 0 Then
            ButtonX3_WykonajImpozycje_M.Enabled = False
        End If


    End Sub
#End Region

End Class
End Namespace
