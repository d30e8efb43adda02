' Sets up the main form's shared fields, culture and fonts, loads files dropped onto the form, and
' derives the mirrored layout grids and per-cell rotations held in ImpositionState. A drop fills
' ListaPlikow, then runs one of two refresh chains, chosen by whether
' SettingsExporter.ActiveSourceTab is "N" or "I", and then redraws. Wyrownaj_rozmiary copies
' scale, offset and lock values between mirrored columns and rows, or from side 0 to side 1.
' Oblicz_Obroty_i_wyrownania walks every sheet column and calls the per-set routine, which fills
' CutMarkFlagGrid through UaktualnijObrotyPoZmianieOrientacji. The rotations read ScaleGrid,
' OffsetGrid and ColumnLockedGrid as they stand, so they reflect the mirroring only if
' Wyrownaj_rozmiary has already run.
Imports SettingsExport
Imports App.Geometry
Imports Imposition

Imports System.IO
Imports System.Globalization

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Public WinRestart As Boolean = False

    ''' <summary>
    ''' The VB bound 21 gives each array 22 slots, indices 0 to 21, all Nothing until assigned.
    ''' </summary>
    Public tabela_lastpdffile(21) As DevComponents.DotNetBar.ButtonItem
    Public tabela_lastprojektfile(21) As DevComponents.DotNetBar.ButtonItem

    Public przebieg As Integer = 1
    Public ilosc_przebiegow As Integer = 1

    'Ustawienia raportu optymalizacji:
    Public Komunikat_sb_Optymalizacja As Boolean = False
    Public Komunikat_PodsumowanieObrotow As Boolean = True
    Public Komunikat_ObrotyWPDF As Integer = 0
    Public Komunikat_ZastepowaniePlikow As Boolean = True

    ''' <summary>
    ''' These initializers run when the form instance is created, before the constructor body, so
    ''' SettingsExporter.FontsFolderPath must already resolve then. Embed = True stores the font
    ''' data in generated PDFs.
    ''' </summary>
    Public MyFontNormalH As New ceTe.DynamicPDF.Text.OpenTypeFont(Path.Combine(SettingsExporter.FontsFolderPath, "arial.ttf")) With {.Embed = True}
    Public MyFontBoldH As New ceTe.DynamicPDF.Text.OpenTypeFont(Path.Combine(SettingsExporter.FontsFolderPath, "arialbd.ttf")) With {.Embed = True}
    Public MyFontNormalC As New ceTe.DynamicPDF.Text.OpenTypeFont(Path.Combine(SettingsExporter.FontsFolderPath, "calibri.ttf")) With {.Embed = True}
    Public MyFontBoldC As New ceTe.DynamicPDF.Text.OpenTypeFont(Path.Combine(SettingsExporter.FontsFolderPath, "calibrib.ttf")) With {.Embed = True}

    ''' <summary>
    ''' InitializeComponent must come first because the later steps touch designer-created controls.
    ''' After it, the culture is fixed, colours are applied and double buffering is turned on.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InfralutionLicensing.InitComponent(CType(Me, DevComponents.DotNetBar.Office2007RibbonForm))

        ' useUserOverride False ignores the user's regional overrides. Forcing "." as the decimal
        ' separator together with the en-US thread cultures makes numeric text such as "2.5" parse
        ' and format the same way on any machine locale.
        SettingsExporter.CurrentCulture = New CultureInfo("en-US", False)
        SettingsExporter.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")

        SetColors()

        ' Double buffering reduces flicker while the form repaints.
        Me.DoubleBuffered = True

    End Sub

    Public nowa_impozycja As Boolean = False

    ''' <summary>
    ''' Both fields point at the Arial objects because those initializers appear earlier in this
    ''' file. Using Calibri means assigning MyFontBoldC or MyFontNormalC here.
    ''' </summary>
    Public MyFontB As ceTe.DynamicPDF.Text.OpenTypeFont = MyFontBoldH
    Public MyFontN As ceTe.DynamicPDF.Text.OpenTypeFont = MyFontNormalH


    Public ostatni_ujety As Integer = 0
    Public nowa_ilosc_arkuszyF5 As Integer = 1
    Public nowa_ilosc_arkuszyF6 As Integer = 1
    Public ilosc_uzytkowF5 As Integer = 1
    Public ilosc_stron_mnoznikF5 As Integer = 1
    Public jest_zmianZWlubZK As Boolean = False

    Public wczytywanie_dragdrop As Boolean = False

    Public rysowanie_ctp As Boolean = False
    Public fileNameRun As String = ""
    Public Niezgodnosc_wersji_jezykowych As Boolean = False
    Public Weryfikacja_OK As Boolean = True
    Public zmiana_kolorow As Boolean = False

    ''' <summary>
    ''' The bound 2 gives three slots per array. No streams are created here.
    ''' </summary>
    Public outputStreamN(2) As MemoryStream
    Public outputStreamM(2) As MemoryStream

    Public aktualny_preview As String = ""

    Public zmiana_arkusza As Boolean = True

    ''' <summary>
    ''' ColorBlack is a dark grey (45, 45, 48), not pure black.
    ''' </summary>
    Public ColorBlack As Color = Color.FromArgb(45, 45, 48)
    Public ColorWhite As Color = Color.WhiteSmoke
    Public ColorSilver As Color = Color.FromArgb(240, 240, 240)
    Public ColorBlue As Color = Color.FromArgb(0, 114, 198)
    Public ColorOrange As Color = Color.FromArgb(237, 142, 0)

    Public powodzenie As Boolean = True

    ''' <summary>
    ''' Drop handler. The ribbon is disabled for the whole load and re-enabled at the end. The
    ''' dropped paths replace ListaPlikow, and then only the branch matching ActiveSourceTab runs.
    ''' The redraw, tooltip and refresh at the end run for any tab value, including one that matches
    ''' neither branch.
    ''' </summary>
    Private Sub LoadDroppedFiles( _
                     d As Object, e As DragEventArgs _
                    ) Handles Me.DragDrop

        My.Forms.Form_KonwersjaBitmap.SB_ZastosujDlaWszystkich.Value = False

        RibbonControl1.Enabled = False

        ' autoConvert True also accepts file-drop data offered in a convertible format.
        Dim dropped_files As String() = e.Data.GetData(DataFormats.FileDrop, True)

        SettingsExporter.IsPrinterReady = False

        If SettingsExporter.ActiveSourceTab = "N" Then

            ListaPlikow.Items.Clear()

            For Each file In dropped_files

                ListaPlikow.Items.Add(file)

            Next
            ' Sorted is set only after the items are added, so it affects later additions and does
            ' not reorder the ones already placed.
            ListaPlikow.Sorted = False

            wczytywanie_dragdrop = True


            ' The first visible row is saved before the list is rebuilt, so the grid's scroll
            ' position can be restored afterwards.
            SettingsExporter.SavedScrollIndex = DGW_ListaPlikowM.FirstDisplayedScrollingRowIndex
            SettingsExporter.IsLoading = False
            ImpositionState.IsDoubleSidedOutput = True
            ' The panel is undocked while the list is rebuilt. It is docked to Fill again only
            ' when ValidatePageCount passes; otherwise it stays at DockStyle.None.
            TableLayoutPanelFortyEight.Dock = System.Windows.Forms.DockStyle.None

            SettingsExporter.UpdatePdfFileList()

            SettingsExporter.RecalculatePrintArea()



            ' The layout steps run only on a valid page count, in this order: rebuild, mark used
            ' files, renumber, then refresh buttons.
            If LayoutCalculator.ValidatePageCount() = True Then
                Zmien_skladke_M()

                SettingsExporter.MarkUsedFiles()

                PrzenumerujM()
                LayoutCalculator.RefreshLayoutButtons(False)



                TableLayoutPanelFortyEight.Dock = System.Windows.Forms.DockStyle.Fill

            End If
            ' Row 0 of tabela supplies the watermark and the top and bottom margins. Cells 7 and 8
            ' must convert to Single under the en-US culture set in the constructor, so "3.5"
            ' reads as 3.5.
            If tabela.RowCount > 0 Then
                ImpositionState.WatermarkText = CType(tabela.Item(6, 0).Value, String)
                ImpositionState.SheetMarginTop = CType(tabela.Item(7, 0).Value, Single)
                ImpositionState.SheetMarginBottom = CType(tabela.Item(8, 0).Value, Single)
                ImpositionState.IsBookletMode = True
            End If

            ZmienMenu_DGW_ListaPlikow()
            SettingsExporter.IsLoading = False
            ImpositionState.IsDoubleSidedOutput = True
            SettingsExporter.IsLoading = False
            SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowM, 0)
            DGW_ListaPlikowM.Focus()
        End If

        ' This branch is a separate If, not an ElseIf. It refreshes the PDF list directly and
        ' skips the page-count validation and layout steps used for "N".
        If SettingsExporter.ActiveSourceTab = "I" Then


            ListaPlikow.Items.Clear()

            For Each file In dropped_files

                ListaPlikow.Items.Add(file)

            Next

            ListaPlikow.Sorted = False

            wczytywanie_dragdrop = True


            SettingsExporter.SavedScrollIndex = DGW_ListaPlikowI.FirstDisplayedScrollingRowIndex
            SettingsExporter.RefreshPdfList()


            SettingsExporter.IsLoading = False
            ImpositionState.IsDoubleSidedOutput = True

            ZmienMenu_DGW_ListaPlikow()
            SettingsExporter.IsLoading = False
            SettingsExporter.DockGridAndRestoreScroll(DGW_ListaPlikowI, 0)
            DGW_ListaPlikowI.Focus()
        End If

        ' Runs after either branch, and also when neither branch matched.
        Rysuj_ctp(False)


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        If RibbonControl1.Enabled = False Then
            RibbonControl1.Enabled = True
        End If

        ' The tooltip shows how many rows of tabela are currently selected.
        GetToolTip().SetToolTip(tabela, "Ilość wyselekcjonowanych wierszy: " & CStr(tabela.SelectedRows.Count))


        SettingsExporter.IsRightToLeft = False

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' A drag is allowed only when the first path's lower-cased extension is pdf, jpg, jpeg, png,
    ''' tif, tiff or gif. Later paths are not checked, so [a.pdf, b.docx] is accepted while [b.docx,
    ''' a.pdf] is refused.
    ''' </summary>
    Private Sub HandleDragOver( _
                     d As Object, e As DragEventArgs
                    ) Handles Me.DragOver

        ' Read before GetDataPresent is checked, but the value is used only inside the If below.
        Dim dropped_files As String() = e.Data.GetData(DataFormats.FileDrop, True)

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            Dim akceptuj As Boolean = False


            If Path.GetExtension(dropped_files(0)).ToLower = ".pdf" Then
                akceptuj = True
            End If

            If Path.GetExtension(dropped_files(0)).ToLower = ".jpg" Then
                akceptuj = True
            End If

            If Path.GetExtension(dropped_files(0)).ToLower = ".jpeg" Then
                akceptuj = True
            End If

            If Path.GetExtension(dropped_files(0)).ToLower = ".png" Then
                akceptuj = True
            End If

            If Path.GetExtension(dropped_files(0)).ToLower = ".tif" Then
                akceptuj = True
            End If

            If Path.GetExtension(dropped_files(0)).ToLower = ".tiff" Then
                akceptuj = True
            End If

            If Path.GetExtension(dropped_files(0)).ToLower = ".gif" Then
                akceptuj = True
            End If

            If akceptuj = True Then
                e.Effect = DragDropEffects.Copy

            Else
                e.Effect = DragDropEffects.None


            End If

        End If

    End Sub

    ''' <summary>
    ''' Clears the cell width and height grids on both sides, then copies values according to the
    ''' checked double-sided buttons. If several buttons are checked, later blocks overwrite entries
    ''' written by earlier ones.
    ''' </summary>
    Public Sub Wyrownaj_rozmiary()

        'Alg: Działa dobrze! Wyrównjemy rozmiary również dodatkowych kolumn o ile zostały wybrane Arkusze dwustronne.

        Dim o As Integer = 1
        Dim u As Integer = 1

        For o = 1 To ImpositionState.PlateColumnsCount

            ImpositionState.CellWidthGrid(o, 0) = 0
            ImpositionState.CellWidthGrid(o, 1) = 0
        Next

        For u = 1 To ImpositionState.PlateRowCount

            ImpositionState.CellHeightGrid(u, 0) = 0
            ImpositionState.CellHeightGrid(u, 1) = 0
        Next

        'Dla strony lewej (źródeł) tworzenie lustra:
        'Jeżeli jest rozłożone A1 to wstawiamy mu A1 A1
        'Jeżeli jest rozłożone A1+0.5 to wstawiamy mu A1+0.5 A1+0.5
        'Jeżeli jest rozłożone A1+B1 to wstawiamy mu A1+B1 A1+B1
        'Jeżeli jest rozłożone A1+B1+C1 to wstawiamy mu A1+B1+C1 A1+B1+C1

        If ButtonX_DwustronnyNiepelnyB.Checked = True Then
            ' Mirrors within side 0. With 4 columns, o runs 1 to 2, so column 4 takes column 1 and
            ' column 3 takes column 2.
            For o = 1 To ImpositionState.PlateColumnsCount / 2
                ImpositionState.ScaleGrid(ImpositionState.PlateColumnsCount - o + 1, 0) = ImpositionState.ScaleGrid(o, 0)
                ImpositionState.ColumnLockedGrid(ImpositionState.PlateColumnsCount - o + 1, 0) = ImpositionState.ColumnLockedGrid(o, 0)
            Next
        End If

        ' Side 1 gets side 0's columns in reverse order, while row offsets and row locks are
        ' copied straight. With 3 columns, side 1 column 3 takes side 0 column 1.
        If ButtonX_DwustronnyPelnyB.Checked = True Then
            For o = 1 To ImpositionState.PlateColumnsCount
                ImpositionState.ScaleGrid(ImpositionState.PlateColumnsCount - o + 1, 1) = ImpositionState.ScaleGrid(o, 0)
                ImpositionState.ColumnLockedGrid(ImpositionState.PlateColumnsCount - o + 1, 1) = ImpositionState.ColumnLockedGrid(o, 0)
            Next
            For u = 1 To ImpositionState.PlateRowCount

                ImpositionState.OffsetGrid(u, 1) = ImpositionState.OffsetGrid(u, 0)
                ImpositionState.CellLockedGrid(u, 1) = ImpositionState.CellLockedGrid(u, 0)

            Next
        End If

        'Dla strony prawej (źródeł) tworzenie lustra:
        'Jeżeli jest rozłożone A1 to wstawiamy mu A1 A1
        'Jeżeli jest rozłożone A1+0.5 to wstawiamy mu A1+0.5 A1+0.5
        'Jeżeli jest rozłożone A1+B1 to wstawiamy mu B1+A1 B1+A1
        'Jeżeli jest rozłożone A1+B1+C1 to wstawiamy mu C1+B1+A1 C1+B1+A1

        If ButtonX_DwustronnyNiepelnyC.Checked = True Then


            ' Mirrors rows within side 0. With 6 rows, row 6 takes row 1, row 5 takes row 2 and
            ' row 4 takes row 3.
            For u = 1 To ImpositionState.PlateRowCount / 2

                ImpositionState.OffsetGrid(ImpositionState.PlateRowCount - u + 1, 0) = ImpositionState.OffsetGrid(u, 0)
                ImpositionState.CellLockedGrid(ImpositionState.PlateRowCount - u + 1, 0) = ImpositionState.CellLockedGrid(u, 0)

            Next
        End If

        If ButtonX_DwustronnyPelnyC.Checked = True Then
            For u = 1 To ImpositionState.PlateRowCount


                ' -(u - PlateRowCount) + 1 equals PlateRowCount - u + 1, so with 4 rows side 1 row 4
                ' gets row 1 and row 1 gets row 4. Rows are reversed while columns are copied
                ' straight.
                ImpositionState.OffsetGrid(-(u - ImpositionState.PlateRowCount) + 1, 1) = ImpositionState.OffsetGrid(u, 0)
                ImpositionState.CellLockedGrid(-(u - ImpositionState.PlateRowCount) + 1, 1) = ImpositionState.CellLockedGrid(u, 0)

            Next


            For o = 1 To ImpositionState.PlateColumnsCount
                ImpositionState.ScaleGrid(o, 1) = ImpositionState.ScaleGrid(o, 0)
                ImpositionState.ColumnLockedGrid(o, 1) = ImpositionState.ColumnLockedGrid(o, 0)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Blok wyliczający jakie obroty i wyrównania mają poszczególne spady i pozycje łamania.
    ''' </summary>
    Public Sub UaktualnijObrotyPoZmianieOrientacji(ByVal akomplet As Integer, ByVal astrona As Integer)
        Dim wyrownanie As String
        Dim jestMakroN As Boolean
        Dim nazwaMakroN_wiersza_tabeli As String
        For i = 1 To ImpositionState.PlateRowCount
            For o = 1 To ImpositionState.PlateColumnsCount
                If ImpositionState.FoldMarkFlagGrid(o, i, akomplet, astrona) <> 0 Then
                    jestMakroN = True
                    ' A nonzero flag is a 1-based row number in DGW_ListaPlikowI, so a flag of 3
                    ' reads column 16 of row index 2.
                    nazwaMakroN_wiersza_tabeli = DGW_ListaPlikowI.Item(16, ImpositionState.FoldMarkFlagGrid(o, i, akomplet, astrona) - 1).Value
                Else
                    jestMakroN = False
                    nazwaMakroN_wiersza_tabeli = "N/A"
                End If
                ' For unlocked columns, the value is taken from set 1 of SideOrderGrid or
                ' SideFlagGrid. SideOrderGrid is used only when the cell has a row name that
                ' differs from DefaultCellText.
                If ImpositionState.ColumnLockedGrid(o, astrona) = False Then 'obsługa A1+A1 u góry arkusza
                    If jestMakroN = True Then
                        If ImpositionState.DefaultCellText <> nazwaMakroN_wiersza_tabeli Then
                            ImpositionState.CutMarkFlagGrid(o, i, akomplet, astrona) = ImpositionState.SideOrderGrid(o, i, 1, astrona)
                        Else
                            ImpositionState.CutMarkFlagGrid(o, i, akomplet, astrona) = ImpositionState.SideFlagGrid(o, i, 1, astrona)
                        End If
                    Else
                        ImpositionState.CutMarkFlagGrid(o, i, akomplet, astrona) = ImpositionState.SideFlagGrid(o, i, 1, astrona)
                    End If
                Else             'obsługa A1+A0 (po rozłożeniu są przy dole arkusza)
                    ' Locked columns compare the column's scale with the row's offset. For
                    ' example, scale 2 and offset 3 gives "N/A"; if column 16 holds "180° (u
                    ' góry)", the strings differ and the result is 90. The comparison is exact,
                    ' degree sign included.
                    If ImpositionState.ScaleGrid(o, astrona) <= ImpositionState.OffsetGrid(i, astrona) Then
                        wyrownanie = "N/A"
                    Else
                        wyrownanie = "180° (u góry)"
                    End If
                    If jestMakroN = True Then
                        'Alg: jeżeli wyrównanie i nazwa z wiersza tabeli są różne to obrót 90, przeciwstawnie 0
                        If wyrownanie <> nazwaMakroN_wiersza_tabeli Then
                            ImpositionState.CutMarkFlagGrid(o, i, akomplet, astrona) = 90
                        Else
                            ImpositionState.CutMarkFlagGrid(o, i, akomplet, astrona) = 0
                        End If
                    Else
                        ImpositionState.CutMarkFlagGrid(o, i, akomplet, astrona) = 0
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Copies set 1 of SideLabelGrid into this set's MarkLabelGrid for both sides. For the two
    ''' named pending actions, rotations are computed for both sides; otherwise only side 0 is
    ''' computed. With zero rows or columns, neither the copy nor the rotation update runs.
    ''' </summary>
    Public Sub Oblicz_Obroty_I_Wyrownania_Na_Komplecie(ByVal aKomplet As Integer)

        If SettingsExporter.PendingAction <> "Impozycja Libre" And SettingsExporter.PendingAction <> "Impozycja NxM" Then
            For o = 1 To ImpositionState.PlateRowCount
                For u = 1 To ImpositionState.PlateColumnsCount
                    ImpositionState.MarkLabelGrid(u, o, aKomplet, 0) = ImpositionState.SideLabelGrid(u, o, 1, 0)
                    ImpositionState.MarkLabelGrid(u, o, aKomplet, 1) = ImpositionState.SideLabelGrid(u, o, 1, 1)

                    UaktualnijObrotyPoZmianieOrientacji(aKomplet, 0)
                Next
            Next


        Else

            For o = 1 To ImpositionState.PlateRowCount
                For u = 1 To ImpositionState.PlateColumnsCount
                    ImpositionState.MarkLabelGrid(u, o, aKomplet, 0) = ImpositionState.SideLabelGrid(u, o, 1, 0)
                    ImpositionState.MarkLabelGrid(u, o, aKomplet, 1) = ImpositionState.SideLabelGrid(u, o, 1, 1)

                    UaktualnijObrotyPoZmianieOrientacji(aKomplet, 0)
                    UaktualnijObrotyPoZmianieOrientacji(aKomplet, 1)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs the per-set computation once for each column of DGW_Arkusze. ActiveSheetIndex serves as
    ''' the loop counter, so it matches the set being processed, and it is restored afterwards. For
    ''' example, with 3 columns and an active index of 2, sets 1 to 3 are processed and the index
    ''' returns to 2. With zero columns, nothing is computed.
    ''' </summary>
    Public Sub Oblicz_Obroty_i_wyrownania()
        Dim p As Integer = ImpositionState.ActiveSheetIndex
        Dim ostatni_kompletu As Integer = DGW_Arkusze.ColumnCount

        'Petla przeliczaniu obrotów do wszystkich kompletów:
        ImpositionState.ActiveSheetIndex = 1
        Do While ImpositionState.ActiveSheetIndex <= ostatni_kompletu
            Oblicz_Obroty_I_Wyrownania_Na_Komplecie(ImpositionState.ActiveSheetIndex)


            ImpositionState.ActiveSheetIndex = ImpositionState.ActiveSheetIndex + 1
        Loop
        ImpositionState.ActiveSheetIndex = p

    End Sub

End Class
End Namespace
