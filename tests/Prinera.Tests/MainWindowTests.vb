Imports System.Drawing

''' <summary>
''' The main window's MONO page list, driven as a user drives it: the tabs are clicked, two images
''' are picked in "Wczytaj PDF"'s file dialog, the program converts and lists them.
''' </summary>
<Collection("Forms")>
Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "MainWindowTests_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly oldBasePath As String = SettingsExport.SettingsExporter.BasePath

    Public Sub New()
        Directory.CreateDirectory(dir)
    End Sub

    ' The load turns the sheet recompute on; off again, a later test can make a new main window.
    Public Sub Dispose() Implements IDisposable.Dispose
        SettingsExport.SettingsExporter.BasePath = oldBasePath
        App.Geometry.ImpositionState.IsWatermarkEnabled = False
        Try : Directory.Delete(dir, True) : Catch : End Try
    End Sub

    Private Sub MakeImage(name As String, w As Integer, h As Integer, format As Imaging.ImageFormat)
        Using b As New Bitmap(w, h)
            b.Save(Path.Combine(dir, name), format)
        End Using
    End Sub

    ' Picks the given files of the test folder in "Wczytaj PDF" on the MONO tab. What the unjoined
    ' startup (MainForm_Load) leaves behind is made first: the settings folder with the
    ' recent-files list, and the mark dialogs read in before the sheet is first recomputed.
    Private Function OpenOnTheMonoTab(fileNames As String) As Prinera.Form_Glowna
        SettingsExport.SettingsExporter.BasePath = dir & Path.DirectorySeparatorChar
        File.WriteAllText(Path.Combine(dir, "Prinera_lastfile.txt"), "")
        Dim marks = {Global.My.Forms.Znaczniki_Opis, Global.My.Forms.Znaczniki_Paski}
        Dim g = Global.My.Forms.Form_Glowna
        g.Show()
        Using New ModalAnswerer()
            g.RibbonTabItem_PRINERA.RaiseClick()
            g.RibbonTabItem_MULTI.RaiseClick()
            g.RibbonTabItem_PRINERA.RaiseClick()
            g.OpenFileDialog1.InitialDirectory = dir
            g.OpenFileDialog1.FileName = fileNames
            g.Button_WczytajPDF.RaiseClick()
        End Using
        Return g
    End Function

    ' The page list the correction dialog works on, shown in a form of its own: a page of another
    ' file, then three pages of a.pdf, the second row current.
    Private Shared Function ShowCorrectionList() As DevComponents.DotNetBar.Controls.DataGridViewX
        Dim grid As New DevComponents.DotNetBar.Controls.DataGridViewX With {.AllowUserToAddRows = False}
        For c = 0 To 16 : grid.Columns.Add("c" & c, "c" & c) : Next
        Dim files = {"o.pdf", "a.pdf", "a.pdf", "a.pdf"}
        For i = 0 To 3
            grid.Rows.Add()
            grid(0, i).Value = i + 1 : grid(1, i).Value = If(i = 0, 1, i) : grid(6, i).Value = files(i)
            grid(7, i).Value = 100.0 : grid(8, i).Value = 200.0
        Next
        Dim host As New Form
        host.Controls.Add(grid)
        host.Show()
        grid.CurrentCell = grid(0, 1)
        Return grid
    End Function

    <Fact>
    Public Sub OpenedImagesAreListedOnTheMonoTab()
        MakeImage("a.png", 300, 200, Imaging.ImageFormat.Png)
        MakeImage("b.jpg", 150, 400, Imaging.ImageFormat.Jpeg)
        Dim g = OpenOnTheMonoTab("""a.png"" ""b.jpg""")
        Dim rows = g.DGW_ListaPlikowI.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Path.GetFileName(CStr(r.Cells(6).Value)).Substring(0, 5) & " " & CStr(r.Cells(3).Value) & "x" & CStr(r.Cells(4).Value))
        Assert.Equal({"a.png 25.4x16.9", "b.jpg 12.7x33.9"}, rows.ToArray())
        g.Close()
    End Sub

    ' The correction dialog's odd-pages option, on a list whose first row is another file's page.
    <Fact>
    Public Sub CorrectionOfOddPagesTakesTheOddPagesOfTheFile()
        Dim g = Global.My.Forms.Form_Glowna
        Dim oldTabela = g.tabela
        Dim grid = ShowCorrectionList()
        g.tabela = grid
        Dim k = Global.My.Forms.Form_Koryguj
        Dim marked As String()
        Try
            k.rb_StronyNieparzyste.Checked = True
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(k.ButtonX_Koryguj, {EventArgs.Empty})
            marked = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(16).Value)).ToArray()
        Finally
            g.tabela = oldTabela
            k.Close()
            grid.FindForm().Close()
        End Try
        Assert.Equal({Nothing, "oo4p", Nothing, "oo4p"}, marked)
    End Sub

    <Fact>
    Public Sub RemovingUnavailableKeepsTwentyExistingRecentFiles()
        SettingsExport.SettingsExporter.BasePath = dir & Path.DirectorySeparatorChar
        Dim entries = Enumerable.Range(1, 20).Select(Function(i) Path.Combine(dir, "f" & i & ".pdf") & "#1").ToArray()
        For Each entry In entries
            File.WriteAllText(entry.Split("#"c)(0), "")
        Next
        File.WriteAllLines(Path.Combine(dir, "Prinera_lastfile.txt"), entries)
        File.WriteAllText(Path.Combine(dir, "p.prn"), "")
        File.WriteAllText(Path.Combine(dir, "LastPROJEKTfile.dll"), Path.Combine(dir, "p.prn") & "#I")
        Dim g = Global.My.Forms.Form_Glowna
        g.Show()
        g.Aktualizuj_liste_ostatnich_projektow("")
        g.Button_WczytajPR.SubItems(g.Button_WczytajPR.SubItems.Count - 1).RaiseClick()
        Assert.Equal(entries, File.ReadAllLines(Path.Combine(dir, "Prinera_lastfile.txt")))
        g.Close()
    End Sub

    ' "Kopiuj" with no row selected copies nothing, and the hidden columns stay hidden.
    <Fact>
    Public Sub CopyWithNothingSelectedKeepsColumnsHidden()
        MakeImage("a.png", 300, 200, Imaging.ImageFormat.Png)
        Dim g = OpenOnTheMonoTab("a.png")
        Using New ModalAnswerer()
            g.DGW_ListaPlikowI.ClearSelection()
            g.Item_Kopiuj.RaiseClick()
        End Using
        Assert.False(g.DGW_ListaPlikowI.Columns(6).Visible)
        g.Close()
    End Sub

    ' The output paper series dialog: a B first size wider than twice its height keeps OK off,
    ' also after the A size is then changed to a valid one.
    <Fact>
    Public Sub OutputPaperSeriesKeepsOkOffWhileTheBSizeIsTooWide()
        Dim f = Global.My.Forms.Form_PapieryWyjscioweKreator
        f.Show()
        Dim okEnabled As Boolean
        Try
            f.Nud_B1Wys.Value = 200
            f.Nud_B1Szer.Value = 500
            f.Nud_A1Wys.Value = 300
            f.Nud_A1Szer.Value = 400
            okEnabled = f.btn_OK.Enabled
        Finally
            f.Close()
        End Try
        Assert.False(okEnabled)
    End Sub

    ' The even/odd shift dialog (ButtonX1): opened with the even shift set on its own, then
    ' cancelled after the switch is turned off and the odd shift changed. The shifts it opened
    ' with come back.
    <Fact>
    Public Sub CancelledShiftDialogRestoresTheIndependentEvenShift()
        Dim g = Global.My.Forms.Form_Glowna
        Dim f = Global.My.Forms.Form_PrzesuniecieLP_na_plycie
        Dim click = Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g.ButtonX1, {EventArgs.Empty})
        Dim pending As Action = Nothing
        Dim shifts As String() = Nothing
        Dim drive As EventHandler =
            Sub()
                If pending IsNot Nothing AndAlso f.Visible Then
                    Dim act = pending
                    pending = Nothing
                    act()
                End If
            End Sub
        AddHandler Application.Idle, drive
        Try
            pending = Sub()
                          f.sb_ParzystaNiezaleznieOD.Value = True
                          f.nud_PP.Value = 3
                          f.nud_PNP.Value = 1
                          f.btn_OK.PerformClick()
                      End Sub
            click()
            pending = Sub()
                          f.sb_ParzystaNiezaleznieOD.Value = False
                          f.nud_PNP.Value = 2
                          f.btn_Anuluj.PerformClick()
                      End Sub
            click()
            shifts = {CStr(f.sb_ParzystaNiezaleznieOD.Value), CStr(f.nud_PP.Value), CStr(f.nud_PNP.Value)}
        Finally
            RemoveHandler Application.Idle, drive
            ' Back to the shifts a new window starts with, for the tests that follow.
            f.sb_ParzystaNiezaleznieOD.Value = False
            f.nud_PNP.Value = 0
            f.nud_PP.Value = 0
        End Try
        Assert.Equal({"True", "3", "1"}, shifts)
    End Sub

    ' The strip dialog's template list, double-clicked while none of its templates is picked.
    <Fact>
    Public Sub DoubleClickOnTheStripTemplateListWithNothingPickedOpensNothing()
        Dim p = Global.My.Forms.Znaczniki_Paski
        p.ListBox1.SelectedIndex = -1
        GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p.ListBox1, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
    End Sub

    ' With the print-area marks switched on, a new vertical cut leaves the mark length locked.
    <Fact>
    Public Sub VerticalCutLeavesTheMarkLengthAsThePrintAreaSwitchSetIt()
        Dim w = Global.My.Forms.Znaczniki_Wycinka
        Dim cut = w.NUD_WycinkaPionowa
        For Each marksOn In {True, False}
            w.sb_ZnacznikPoleZadruku.Value = marksOn
            cut.Value = If(cut.Value < cut.Maximum, cut.Value + 1, cut.Value - 1)
            Assert.Equal(Not marksOn, w.nud_WycinkaZnacznikiDlugosc.Enabled)
        Next
    End Sub

    ' The MULTI sheet count for 37 pages in 16-page signatures, counted after 38 pages: the odd
    ' leftover adds no sheet, and none is kept from the count before.
    <Fact>
    Public Sub OddPageCountKeepsNoExtraSheetsOfTheCountBefore()
        Dim g = Global.My.Forms.Form_Glowna
        Dim oldList = g.DGW_ListaPlikowM
        Dim oldGroup = Imposition.LayoutCalculator.GroupSize
        Dim list As New DevComponents.DotNetBar.Controls.DataGridViewX With {.AllowUserToAddRows = False}
        list.Columns.Add("c0", "c0")
        Dim counts As New List(Of String)
        g.DGW_ListaPlikowM = list
        Try
            Imposition.LayoutCalculator.GroupSize = 16
            For Each pages In {38, 37}
                list.RowCount = pages
                Imposition.LayoutCalculator.CalculateSheets()
                counts.Add(Imposition.LayoutCalculator.ItemCount & "+" & Imposition.LayoutCalculator.ExtraSheets)
            Next
        Finally
            g.DGW_ListaPlikowM = oldList
            Imposition.LayoutCalculator.GroupSize = oldGroup
        End Try
        Assert.Equal({"4+2", "2+0"}, counts)
    End Sub

    ' The restore button of the default order dialog of incomplete sheets puts the built-in
    ' orders back.
    <Fact>
    Public Sub DefaultOrderDialogRestoresTheBuiltInOrders()
        Dim oldCode = Global.My.Settings.Kod_default
        Dim f = Global.My.Forms.Form_DomyslnaKolejnoscNiepelnych
        Dim failure As Exception = Nothing
        f.Show()
        Try
            failure = Record.Exception(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.btn_Restore, {EventArgs.Empty}))
        Finally
            f.Close()
            Global.My.Settings.Kod_default = oldCode
        End Try
        Assert.Null(failure)
        ' The 4-page order, the last of the ten in the setting's default.
        Assert.Equal("2:4", SettingsExport.SettingsExporter.FooterText)
    End Sub

    ' The grid of ups rebuilt for a new column count, after the row count rose while the sheet
    ' recompute was off: the rebuild runs through and the old column keeps its own values.
    <Fact>
    Public Sub ColumnChangeAfterAnUnbuiltRowKeepsTheOldCells()
        Dim g = Global.My.Forms.Form_Glowna
        Dim oldAction = SettingsExport.SettingsExporter.PendingAction
        Dim failure As Exception = Nothing
        App.Geometry.ImpositionState.IsWatermarkEnabled = False
        SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73048)
        Try
            g.NUD_UzytkiKolumny.Value = 1
            g.NUD_UzytkiWiersze.Value = 1
            g.AktualizujSiatkeUzytkow_IKolumny()
            App.Geometry.ImpositionState.CellWidthGrid(1, 0) = 7
            g.NUD_UzytkiWiersze.Value = 2
            g.NUD_UzytkiKolumny.Value = 2
            failure = Record.Exception(Sub() g.AktualizujSiatkeUzytkow_IKolumny())
        Finally
            SettingsExport.SettingsExporter.PendingAction = oldAction
            g.NUD_UzytkiKolumny.Value = 1
            g.NUD_UzytkiWiersze.Value = 1
        End Try
        Assert.Null(failure)
        Assert.Equal(7, App.Geometry.ImpositionState.CellWidthGrid(1, 0))
    End Sub

    ' A column added with the mirrored two-sided action pending: side 1 is mapped from the right
    ' edge, so each of its old columns moves one to the right and the new one is on the left.
    <Fact>
    Public Sub ColumnAddedForTheMirroredSideShiftsEveryOldColumn()
        Dim g = Global.My.Forms.Form_Glowna
        Dim oldAction = SettingsExport.SettingsExporter.PendingAction
        App.Geometry.ImpositionState.IsWatermarkEnabled = False
        SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73024)
        Try
            g.NUD_UzytkiWiersze.Value = 1
            g.NUD_UzytkiKolumny.Value = 2
            g.AktualizujSiatkeUzytkow_IKolumny()
            App.Geometry.ImpositionState.CellWidthGrid(1, 1) = 5
            App.Geometry.ImpositionState.CellWidthGrid(2, 1) = 6
            g.NUD_UzytkiKolumny.Value = 3
            g.AktualizujSiatkeUzytkow_IKolumny()
        Finally
            SettingsExport.SettingsExporter.PendingAction = oldAction
            g.NUD_UzytkiKolumny.Value = 1
        End Try
        Assert.Equal({0, 5, 6}, {1, 2, 3}.Select(Function(i) CInt(App.Geometry.ImpositionState.CellWidthGrid(i, 1))))
    End Sub

    ' The creator wizard confirmed with format 3 while the trim sheet of the layout before (as a
    ' loaded project leaves it) is switched on and holds a page: the new layout starts without it.
    <Fact>
    Public Sub WizardWithFormatThreeStartsWithoutTheTrimSheetBefore()
        SettingsExport.SettingsExporter.BasePath = dir & Path.DirectorySeparatorChar
        KeyHandling.SheetData.EnabledH(0, 0, 0) = True
        KeyHandling.SheetData.PlacementsH(0, 0, 0, 1) = 3
        Dim oldGripper = App.Geometry.ImpositionState.IsGripperSingleMode
        Dim w = Global.My.Forms.Form_WyborKreatora
        Try
            w.Show()
            w.RBA3.PerformClick()
            w.btn_OK1.PerformClick()
        Finally
            App.Geometry.ImpositionState.IsGripperSingleMode = oldGripper
        End Try
        Assert.False(KeyHandling.SheetData.EnabledH(0, 0, 0))
        Assert.Equal(0, KeyHandling.SheetData.PlacementsH(0, 0, 0, 1))
    End Sub

    ' The correction dialog on all pages of one file: every changed row gets its own orientation,
    ' not only the selected one.
    <Fact>
    Public Sub CorrectionOfAFileSetsTheOrientationOfEveryChangedRow()
        Dim g = Global.My.Forms.Form_Glowna
        Dim oldTabela = g.tabela
        Dim oldMulti = g.RibbonTabItem_MULTI.Visible
        Dim grid = ShowCorrectionList()
        g.tabela = grid
        g.RibbonTabItem_MULTI.Visible = False
        Dim k = Global.My.Forms.Form_Koryguj
        Dim orientations As String()
        Try
            k.rb_WszystkieStrony.Checked = True
            k.sb_ZakresPlik.Value = True
            k.NUD_HNetto.Value = 150
            k.NUD_VNetto.Value = 100
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(k.ButtonX_Koryguj, {EventArgs.Empty})
            orientations = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(16).Value)).ToArray()
        Finally
            g.tabela = oldTabela
            g.RibbonTabItem_MULTI.Visible = oldMulti
            k.Close()
            grid.FindForm().Close()
        End Try
        Assert.Equal({Nothing, "Landscape", "Landscape", "Landscape"}, orientations)
    End Sub

    ' A 40-page list in 12-page groups: the third group starts two rows after the second, as
    ' the full groups before it step, not six.
    <Fact>
    Public Sub TwelvePageGroupsAfterTheFullOnesStepAsTheyDo()
        Dim g = Global.My.Forms.Form_Glowna
        Dim oldList = g.DGW_ListaPlikowM
        Dim oldGroup = Imposition.LayoutCalculator.GroupSize
        Dim list As New DevComponents.DotNetBar.Controls.DataGridViewX With {.AllowUserToAddRows = False}
        list.Columns.Add("c0", "c0")
        g.DGW_ListaPlikowM = list
        Try
            Imposition.LayoutCalculator.GroupSize = 12
            list.RowCount = 40
            Imposition.LayoutCalculator.CalculateSheets()
            Imposition.LayoutCalculator.BuildLayout()
        Finally
            g.DGW_ListaPlikowM = oldList
            Imposition.LayoutCalculator.GroupSize = oldGroup
        End Try
        Assert.Equal({1, 3, 5}, Imposition.LayoutCalculator.XPositions.Skip(1).Take(3))
        Assert.Equal({40, 38, 36}, Imposition.LayoutCalculator.ReversePositions.Skip(1).Take(3))
    End Sub

    ' The margin limits of a MULTI sheet of two pages whose page is stored turned by 180 degrees:
    ' the top limit takes that page's bottom margin, not its top one.
    <Fact>
    Public Sub MarginLimitsReadTheStoredPageRotation()
        Dim g = Global.My.Forms.Form_Glowna
        Dim buttons = {g.ButtonX_2, g.ButtonX_4, g.ButtonX_8, g.ButtonX_12, g.ButtonX_16}
        Dim oldChecked = buttons.Select(Function(b) b.Checked).ToArray()
        Dim oldGrid = Imposition.LayoutCalculator.HalfLayoutA
        Dim oldMode = Imposition.LayoutCalculator.CurrentMode
        Dim oldColumns = Imposition.LayoutCalculator.ColumnCount
        SettingsExport.SettingsExporter.IsLoading = True
        Try
            For Each b In buttons : b.Checked = b Is g.ButtonX_2 : Next
            g.NUD_Sg_m.Value = 5
            g.NUD_Sd_m.Value = 2
            Imposition.LayoutCalculator.CurrentMode = 1
            Imposition.LayoutCalculator.ColumnCount = 1
            ReDim Imposition.LayoutCalculator.HalfLayoutA(1, 1)
            Imposition.LayoutCalculator.HalfLayoutA(1, 1) = 180
            SettingsExport.SettingsExporter.Wczytaj_Marginesy_Draw()
        Finally
            For i = 0 To buttons.Length - 1 : buttons(i).Checked = oldChecked(i) : Next
            Imposition.LayoutCalculator.HalfLayoutA = oldGrid
            Imposition.LayoutCalculator.CurrentMode = oldMode
            Imposition.LayoutCalculator.ColumnCount = oldColumns
            SettingsExport.SettingsExporter.IsLoading = False
        End Try
        Assert.Equal(2.0F, SettingsExport.SettingsExporter.MinTopLimit)
    End Sub

    ' The template files of the settings folder checked as startup checks them, before any preview
    ' file was read: a second template of a plain page size is taken.
    <Fact>
    Public Sub SecondTemplateIsCheckedByTheSizeOfItsOwnPage()
        SettingsExport.SettingsExporter.BasePath = dir & Path.DirectorySeparatorChar
        Using doc As New PdfSharp.Pdf.PdfDocument()
            doc.AddPage()
            doc.Save(Path.Combine(dir, "t1Z.pdf"))
        End Using
        Dim oldWidth = App.Geometry.ImpositionState.PaperWidthDelta
        App.Geometry.ImpositionState.PaperWidthDelta = 0
        Dim taken As Boolean
        Try
            Using New ModalAnswerer()
                SettingsExport.SettingsExporter.ValidatePdfFiles()
            End Using
            taken = App.Geometry.ImpositionState.IsCutBeforeFold
        Finally
            App.Geometry.ImpositionState.PaperWidthDelta = oldWidth
            App.Geometry.ImpositionState.IsCutBeforeFold = False
            App.Geometry.ImpositionState.BackPageContents = Nothing
        End Try
        Assert.True(taken)
    End Sub

    ' The settings folder's template folder holding a file that fails conversion beside three
    ' templates: each listed template is stored under its own file.
    <Fact>
    Public Sub ListedTemplatesKeepTheirOwnFilesWhenOneFails()
        SettingsExport.SettingsExporter.BasePath = dir & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Path.Combine(dir, "Tpl"))
        File.WriteAllText(Path.Combine(dir, "Tpl", "broken.txt"), "x")
        For Each n In {"a", "b", "c"}
            MakeImage(Path.Combine("Tpl", n & ".png"), 300, 200, Imaging.ImageFormat.Png)
        Next
        Using New ModalAnswerer()
            SettingsExport.SettingsExporter.LoadTemplates()
        End Using
        Dim items = Global.My.Forms.Form_Glowna.CB_template_I.Items.Cast(Of Object)().Select(Function(item) CStr(item).Split(" "c)(0)).ToArray()
        Assert.Equal(3, items.Length)
        For i = 0 To items.Length - 1
            Assert.EndsWith(items(i), App.Geometry.ImpositionState.TemplateNamesE(i + 1))
        Next
    End Sub

    ' A file inserted by the list's menu after a load switched to skip ("Pomiń") at the stop
    ' request: the new file's page is read itself, not copied from the first row.
    <Fact>
    Public Sub FileAddedAfterASkippedLoadIsReadItself()
        MakeImage("a.png", 300, 200, Imaging.ImageFormat.Png)
        MakeImage("b.jpg", 150, 400, Imaging.ImageFormat.Jpeg)
        Dim g = OpenOnTheMonoTab("""a.png"" ""b.jpg""")
        MakeImage("c.png", 300, 200, Imaging.ImageFormat.Png)
        Directory.CreateDirectory(Path.Combine(dir, "next"))
        MakeImage(Path.Combine("next", "d.jpg"), 150, 400, Imaging.ImageFormat.Jpeg)
        Dim skip As EventHandler =
            Sub()
                For Each f As Form In Application.OpenForms
                    If f.Modal AndAlso f.Visible Then f.DialogResult = If(TypeOf f Is Prinera.DialogForm, DialogResult.Cancel, DialogResult.OK) : Exit For
                Next
            End Sub
        AddHandler Application.Idle, skip
        Try
            App.Geometry.ImpositionState.IsRotated = True
            g.WstawPilkPO(Path.Combine(dir, "c.png"), 1, False, False)
        Finally
            RemoveHandler Application.Idle, skip
            App.Geometry.ImpositionState.IsRotated = False
        End Try
        g.DGW_ListaPlikowI.ClearSelection()
        g.DGW_ListaPlikowI.Rows(2).Selected = True
        Using New ModalAnswerer()
            g.OpenFileDialog1.InitialDirectory = Path.Combine(dir, "next")
            g.OpenFileDialog1.FileName = "d.jpg"
            g.Item_WstawPilkPO.RaiseClick()
        End Using
        Dim rows = g.DGW_ListaPlikowI.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Path.GetFileName(CStr(r.Cells(6).Value)).Substring(0, 5) & " " & CStr(r.Cells(3).Value) & "x" & CStr(r.Cells(4).Value)).ToArray()
        SettingsExport.SettingsExporter.IsPrinterReady = False
        g.Close()
        Assert.Equal({"a.png 25.4x16.9", "b.jpg 12.7x33.9", "c.png 25.4x16.9", "d.jpg 12.7x33.9"}, rows)
    End Sub

    ' The main window's page rotator on a one-page PDF: its '<name>_rotacja.pdf' is written and
    ' becomes the last opened file.
    <Fact>
    Public Sub RotatedFileOfTheMainWindowBecomesTheLastOpenedFile()
        SettingsExport.SettingsExporter.BasePath = dir & Path.DirectorySeparatorChar
        Dim src = Path.Combine(dir, "r.pdf")
        Using doc As New PdfSharp.Pdf.PdfDocument()
            doc.AddPage()
            doc.Save(src)
        End Using
        Dim g = Global.My.Forms.Form_Glowna
        Using New ModalAnswerer()
            g.ObrocStronyWPliku(src, 1)
        End Using
        Assert.True(File.Exists(Path.Combine(dir, "r_rotacja.pdf")))
        Assert.Equal(dir & "\r_rotacja.pdf", App.Geometry.ImpositionState.LastOpenedFile)
    End Sub

End Class
