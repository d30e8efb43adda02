' Sets up a form that lays up to eight source files (slots 1 to 8) over a base page, and loads or
' clears the file in whichever slot is active. Per-slot settings live in parallel arrays indexed
' directly by slot number; index 0 holds the base file's page range and name. Opening a file sends
' it through ImpositionState.ConvertSourceToPdf and fills the active slot from the reported page
' count. Clearing resets the slot to one-page defaults. IsInitialized is held False while controls
' are set in code, so value-changed handlers skip their work; it is set True again before
' Wypelnij_tablice_stron, UpdatePageCount or RebuildPreview run.
Imports System.IO
Imports System.Math

Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Forms
Imports ceTe.DynamicPDF.Printing
Imports ceTe.DynamicPDF.Text

Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "----------INICJALIZACJA, ZAMYKANIE---------------------------------------------------"
    ''' <summary>
    ''' Two grey tints that differ only in the black channel, 0.1 against 0.3, with cyan, magenta
    ''' and yellow at zero.
    ''' </summary>
    Private ReadOnly _checkerLightColor As New CmykColor(0.0F, 0.0F, 0.0F, 0.1F)
    Private ReadOnly _checkerDarkColor As New CmykColor(0.0F, 0.0F, 0.0F, 0.3F)

    Dim _offsetX As Single = 0
    Dim _offsetY As Single = 0
    Dim AnyFileMissing As Boolean = False
    Dim TrimWidth As Single = 0
    Dim TrimHeight As Single = 0
    Dim TrimTop As Single = 0
    Dim TrimLeft As Single = 0
    Dim SelectedFilePath As String = ""
    Dim TotalPages As Integer = 0
    Dim ActiveItemIndex As Integer = 0
    Dim _isLoading As Boolean = False
    ''' <summary>
    ''' Escape sets CancelRequested below, not this field; both start False.
    ''' </summary>
    Dim _cancelRequested As Boolean = False
    ''' <summary>
    ''' Bounds 8 and 1 give a 9 by 2 table, rows 0 to 8 and columns 0 to 1.
    ''' </summary>
    Dim PageMap(,) As Integer = New Integer(8, 1) {}
    Dim CancelRequested As Boolean = False
    Dim BasePdfPath As String = ""
    Private ReadOnly _pageEnabledFlags As Boolean() = New Boolean(1) {}
    ''' <summary>
    ''' Every per-slot array has upper bound 8 (nine elements), so ActiveItemIndex 1 to 8 indexes
    ''' them with no offset and element 0 is free for the base file.
    ''' </summary>
    Private ReadOnly FileGroups As Integer() = New Integer(8) {}
    Private ReadOnly ItemToPages As Integer() = New Integer(8) {}
    Private ReadOnly ItemFromPages As Integer() = New Integer(8) {}
    Private ReadOnly ItemCopyCounts As Integer() = New Integer(8) {}
    Private ReadOnly _horizontalOffsets As Single() = New Single(8) {}
    Private ReadOnly _verticalOffsets As Single() = New Single(8) {}
    Private ReadOnly _fileNames As String() = New String(8) {}
    Private ReadOnly FilePaths As String() = New String(8) {}
    Private ReadOnly IsFixedPage As Boolean() = New Boolean(8) {}
    Private ReadOnly _frameColors As RgbColor() = New RgbColor(8) {}
    Private ReadOnly _cellWidths As Single() = New Single(8) {}
    Private ReadOnly _cellHeights As Single() = New Single(8) {}
    Private ReadOnly _horizontalAlignments As String() = New String(8) {}
    Private ReadOnly _verticalAlignments As String() = New String(8) {}
    ''' <summary>
    ''' Guard read by value-changed handlers such as HandleFromPageChanged, so setting controls from
    ''' code does not rebuild page tables or the preview part-way through setup.
    ''' </summary>
    Dim IsInitialized As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub HandleFormKeyDown(d As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            CancelRequested = True
        End If
    End Sub

    ''' <summary>
    ''' Resets every slot to an empty one-page file, sets page-range and page-size defaults, selects
    ''' slot 1, and builds the first preview only after IsInitialized is True.
    ''' </summary>
    Private Sub OnFormLoad(ByVal d As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form starts fully transparent; nothing in this handler raises the opacity again.
        Me.Opacity = 0.0
        SettingsExporter.ApplyColorScheme(Me)

        ' Frame colours are assigned to slots 1 to 8 only, and element 0 keeps its default.
        _frameColors(1) = RgbColor.Maroon
        _frameColors(2) = RgbColor.Sienna
        _frameColors(3) = RgbColor.DarkOrange
        _frameColors(4) = RgbColor.Olive
        _frameColors(5) = RgbColor.Green
        _frameColors(6) = RgbColor.Teal
        _frameColors(7) = RgbColor.RoyalBlue
        _frameColors(8) = RgbColor.Purple
        IsInitialized = False

        NUD_szerokosc_strony_NK.Value = 100
        NUD_wysokosc_strony_NK.Value = 100

        nud_Spad.Value = 3

        II_IloscStronDefiniowany.Value = 1
        ItemToPages(0) = 1
        ItemFromPages(0) = 1
        II_DoStronyBazowy.Value = 1
        II_OdStronyBazowy.Value = 1
        _fileNames(0) = ""
        FilePaths(0) = ""
        lbl_PdfBazowyNazwa.Text = ""

        GP_Podklad.Text = My.Resources.ResourceStrings.txtPlik & " " & My.Resources.ResourceStrings.txtNiewybrany

        Dim iKolejnyObiekt As Integer = 0
        ' All page controls are written on each pass, but every slot gets the same value 1, so
        ' they end at 1 whatever the slot.
        For iKolejnyObiekt = 1 To 8
            ItemToPages(iKolejnyObiekt) = 1
            FileGroups(iKolejnyObiekt) = 1
            ItemFromPages(iKolejnyObiekt) = 1
            ItemCopyCounts(iKolejnyObiekt) = 1

            II_Do_strony_0.Maximum = FileGroups(iKolejnyObiekt)
            II_Od_strony_0.Maximum = FileGroups(iKolejnyObiekt)
            II_Do_strony_0.Value = FileGroups(iKolejnyObiekt)
            II_Od_strony_0.Value = ItemFromPages(iKolejnyObiekt)
            II_Zacznij_Od.Value = ItemFromPages(iKolejnyObiekt)
            _fileNames(iKolejnyObiekt) = ""
            FilePaths(iKolejnyObiekt) = ""
            ' Each slot stores the combo text as it is at this point, which is before the defaults
            ' on the lines below are selected.
            _horizontalAlignments(iKolejnyObiekt) = HorizontalAlignCombo.Text
            _verticalAlignments(iKolejnyObiekt) = VerticalAlignCombo.Text
        Next
        gp_NazwaNakladany.Text = My.Resources.ResourceStrings.txtPlik & " " & My.Resources.ResourceStrings.txtNiewybrany
        Label_S0.Text = ""


        HorizontalAlignCombo.SelectedItem = My.Resources.ResourceStrings.LocalizedTextL
        VerticalAlignCombo.SelectedItem = My.Resources.ResourceStrings.LocalizedTextG

        item1.Symbol = "1"
        item2.Symbol = "2"
        item3.Symbol = "3"
        item4.Symbol = "4"
        item5.Symbol = "5"
        item6.Symbol = "6"
        item7.Symbol = "7"
        item8.Symbol = "8"

        btn_PreviewTrue.Checked = False
        II_PokazStrone.Value = 1
        ' The switch is forced False, so the Else branch always runs here: the custom-size group
        ' is hidden and the base-file group is shown.
        SB_RozmiarStronyDefiniowany.Value = False
        If SB_RozmiarStronyDefiniowany.Value = True Then
            GP_WlasneRozmiary.Visible = True
            GP_Podklad.Visible = False

        Else
            GP_WlasneRozmiary.Visible = False
            GP_Podklad.Visible = True
        End If

        ' Clicking slot 1 in code happens while IsInitialized is still False; ActiveItemIndex is
        ' then set explicitly to 1.
        item1.RaiseClick()
        Me.ActiveItemIndex = 1
        CancelRequested = False
        SB_Polacz.Value = True
        BasePdfPath = ""
        RootLayoutPanel.Dock = DockStyle.None
        ProgressIndicator.Visible = False
        ProgressIndicator.IsRunning = False
        RootLayoutPanel.Visible = False
        RootLayoutPanel.Dock = DockStyle.None
        ButtonX_OtworzPodklad.Checked = False
        ButtonX_KasujPodklad.Checked = False
        ButtonX_PodgladPodklad.Checked = False
        Button_OtworzNakladane.Checked = False
        Button_K0.Checked = False
        Button_E0.Checked = False
        btn_ViewerSzerokosc.Checked = False
        btn_ViewerFit.Checked = False
        btn_ViewerWysokosc.Checked = False
        btn_Zoom100.Checked = False
        btn_Zoom200.Checked = False
        btn_Zoom500.Checked = False
        btn_WorkMode.Checked = False
        btn_SIATKA.Checked = False
        btn_Lupka.Checked = False
        btn_TB.Checked = True
        btn_PreviewTrue.Checked = False
        ' Set True only after every control has its default, so the two calls below see a complete
        ' state.
        IsInitialized = True

        UpdatePageCount()
        RebuildPreview()
    End Sub
    ''' <summary>
    ''' Converts the chosen file, then points the active slot at the result with its whole page
    ''' range, and rebuilds the page tables and preview.
    ''' </summary>
    Private Sub HandleOpenFileClick(d As Object, e As EventArgs) Handles Button_OtworzNakladane.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            IsInitialized = False
            ' This raw path is replaced right away by the converted path; an empty result means
            ' conversion gave nothing, so the guard is lifted and the handler returns with the
            ' slot unchanged.
            BasePdfPath = OpenFileDialog1.FileName
            BasePdfPath = ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            If BasePdfPath = "" Then
                Me.Enabled = True
                IsInitialized = True
                Exit Sub
            End If

            ' The page count arrives as text and is parsed with CInt. For a 5-page file, To and
            ' FileGroups become 5 and From becomes 1, so both spinners get maximum 5, with "to" at
            ' 5 and "from" at 1.
            ItemToPages(Me.ActiveItemIndex) = CInt(ImpositionState.SourcePageCountText)
            FileGroups(Me.ActiveItemIndex) = CInt(ImpositionState.SourcePageCountText)
            ItemFromPages(Me.ActiveItemIndex) = 1
            ItemCopyCounts(Me.ActiveItemIndex) = 1
            II_Do_strony_0.Maximum = FileGroups(Me.ActiveItemIndex)
            II_Od_strony_0.Maximum = FileGroups(Me.ActiveItemIndex)
            II_Do_strony_0.Value = FileGroups(Me.ActiveItemIndex)
            II_Od_strony_0.Value = ItemFromPages(Me.ActiveItemIndex)
            II_Zacznij_Od.Value = ItemFromPages(Me.ActiveItemIndex)

            ' The switch is allowed only when the range is one page. A 1-page file gives 1 to 1
            ' and enables it; a 5-page file gives 1 to 5, so it is turned off and disabled before
            ' its value is stored in IsFixedPage.
            If ItemToPages(Me.ActiveItemIndex) = ItemFromPages(Me.ActiveItemIndex) Then
                ApplyToAllSwitch.Enabled = True
            Else
                ApplyToAllSwitch.Value = False
                ApplyToAllSwitch.Enabled = False
            End If

            IsFixedPage(Me.ActiveItemIndex) = ApplyToAllSwitch.Value

            gp_NazwaNakladany.Text = My.Resources.ResourceStrings.txtPlik & " " & FileGroups(Me.ActiveItemIndex) & " str."
            ' Alignment and offsets reset only if the slot was empty before; replacing a file
            ' keeps the previous placement. This check reads the old name, so it must run before
            ' the name is overwritten below.
            If _fileNames(Me.ActiveItemIndex) = "" Then
                HorizontalAlignCombo.SelectedItem = My.Resources.ResourceStrings.LocalizedTextL
                VerticalAlignCombo.SelectedItem = My.Resources.ResourceStrings.LocalizedTextG
                DI_poziom_0.Value = 0
                DI_pion_0.Value = 0
            End If

            _fileNames(ActiveItemIndex) = IO.Path.GetFileName(BasePdfPath)
            FilePaths(ActiveItemIndex) = BasePdfPath
            Label_S0.Text = _fileNames(Me.ActiveItemIndex)

            ' A loaded slot shows a symbol character six code points past its empty-state digit,
            ' e.g. slot 1 goes from "1" to "7" and slot 4 from "4" to ":"; rmPlik mirrors the
            ' active slot.
            If ActiveItemIndex = 1 Then item1.Symbol = "7"
            If ActiveItemIndex = 2 Then item2.Symbol = "8"
            If ActiveItemIndex = 3 Then item3.Symbol = "9"
            If ActiveItemIndex = 4 Then item4.Symbol = ":"
            If ActiveItemIndex = 5 Then item5.Symbol = ";"
            If ActiveItemIndex = 6 Then item6.Symbol = "<"
            If ActiveItemIndex = 7 Then item7.Symbol = "="
            If ActiveItemIndex = 8 Then item8.Symbol = ">"

            If ActiveItemIndex = 1 Then rmPlik.Symbol = "7"
            If ActiveItemIndex = 2 Then rmPlik.Symbol = "8"
            If ActiveItemIndex = 3 Then rmPlik.Symbol = "9"
            If ActiveItemIndex = 4 Then rmPlik.Symbol = ":"
            If ActiveItemIndex = 5 Then rmPlik.Symbol = ";"
            If ActiveItemIndex = 6 Then rmPlik.Symbol = "<"
            If ActiveItemIndex = 7 Then rmPlik.Symbol = "="
            If ActiveItemIndex = 8 Then rmPlik.Symbol = ">"

            ' The editing panels are enabled only while the active slot has a file name.
            If Label_S0.Text <> "" Then
                tlp_Wezel.Enabled = True
                NodeCoordinatesLayoutPanel.Enabled = True
                tlp_ZakresStron.Enabled = True
                OptionsLayoutPanel.Enabled = True
            Else
                tlp_Wezel.Enabled = False
                NodeCoordinatesLayoutPanel.Enabled = False
                tlp_ZakresStron.Enabled = False
                OptionsLayoutPanel.Enabled = False
            End If

            ' Current combo and offset values are copied into the slot so it keeps them after a
            ' switch to another slot.
            _horizontalAlignments(ActiveItemIndex) = HorizontalAlignCombo.Text
            _verticalAlignments(ActiveItemIndex) = VerticalAlignCombo.Text
            _horizontalOffsets(ActiveItemIndex) = DI_poziom_0.Value
            _verticalOffsets(ActiveItemIndex) = DI_pion_0.Value
            ' Re-enabled before the page tables and preview are rebuilt, after all slot state is
            ' written.
            IsInitialized = True

            Wypelnij_tablice_stron()

            RebuildPreview()

        End If

        ' Runs whether or not the dialog was confirmed.
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Returns the active slot to the state OnFormLoad gives it: a one-page range, digit symbol,
    ''' empty name and path, and default alignment.
    ''' </summary>
    Private Sub HandleClearSlotClick(d As Object, e As EventArgs) Handles Button_K0.Click
        IsInitialized = False
        ItemToPages(ActiveItemIndex) = 1
        FileGroups(ActiveItemIndex) = 1
        ItemFromPages(ActiveItemIndex) = 1
        ItemCopyCounts(ActiveItemIndex) = 1
        II_Do_strony_0.Maximum = FileGroups(ActiveItemIndex)
        II_Od_strony_0.Maximum = FileGroups(ActiveItemIndex)
        II_Do_strony_0.Value = FileGroups(ActiveItemIndex)
        II_Od_strony_0.Value = ItemFromPages(ActiveItemIndex)
        II_Zacznij_Od.Value = ItemFromPages(ActiveItemIndex)

        gp_NazwaNakladany.Text = My.Resources.ResourceStrings.txtPlik & " " & My.Resources.ResourceStrings.txtNiewybrany


        If ActiveItemIndex = 1 Then item1.Symbol = "1"
        If ActiveItemIndex = 2 Then item2.Symbol = "2"
        If ActiveItemIndex = 3 Then item3.Symbol = "3"
        If ActiveItemIndex = 4 Then item4.Symbol = "4"
        If ActiveItemIndex = 5 Then item5.Symbol = "5"
        If ActiveItemIndex = 6 Then item6.Symbol = "6"
        If ActiveItemIndex = 7 Then item7.Symbol = "7"
        If ActiveItemIndex = 8 Then item8.Symbol = "8"

        If ActiveItemIndex = 1 Then rmPlik.Symbol = "1"
        If ActiveItemIndex = 2 Then rmPlik.Symbol = "2"
        If ActiveItemIndex = 3 Then rmPlik.Symbol = "3"
        If ActiveItemIndex = 4 Then rmPlik.Symbol = "4"
        If ActiveItemIndex = 5 Then rmPlik.Symbol = "5"
        If ActiveItemIndex = 6 Then rmPlik.Symbol = "6"
        If ActiveItemIndex = 7 Then rmPlik.Symbol = "7"
        If ActiveItemIndex = 8 Then rmPlik.Symbol = "8"

        _fileNames(ActiveItemIndex) = ""
        FilePaths(ActiveItemIndex) = ""

        ' The name is now empty, so the check below always takes the Else branch and disables the
        ' editing panels.
        Label_S0.Text = _fileNames(ActiveItemIndex)

        HorizontalAlignCombo.SelectedItem = My.Resources.ResourceStrings.LocalizedTextL
        VerticalAlignCombo.SelectedItem = My.Resources.ResourceStrings.LocalizedTextG
        _horizontalAlignments(ActiveItemIndex) = HorizontalAlignCombo.Text
        _verticalAlignments(ActiveItemIndex) = VerticalAlignCombo.Text

        If Label_S0.Text <> "" Then
            tlp_Wezel.Enabled = True
            NodeCoordinatesLayoutPanel.Enabled = True
            tlp_ZakresStron.Enabled = True
            OptionsLayoutPanel.Enabled = True
        Else
            tlp_Wezel.Enabled = False
            NodeCoordinatesLayoutPanel.Enabled = False
            tlp_ZakresStron.Enabled = False
            OptionsLayoutPanel.Enabled = False
        End If

        IsInitialized = True

        ' Refreshes the page count, unlike opening a file, which calls Wypelnij_tablice_stron.
        UpdatePageCount()
        RebuildPreview()


    End Sub
    Private Sub HandleOpenFileLinkClick(d As Object, e As EventArgs) Handles Button_E0.Click
        ' The slot number is the last character of the sender's late-bound Wstaw_liczbe_do_nazwy,
        ' converted implicitly to an index. Process.Start opens that slot's path with the shell's
        ' default handler.
        Process.Start(FilePaths(Microsoft.VisualBasic.Right(d.Wstaw_liczbe_do_nazwy, 1)))
    End Sub

#End Region
    ''' <summary>
    ''' Applies the same one-page rule as opening a file. With To at 5, moving From to 5 enables the
    ''' switch; any other value turns it off and disables it.
    ''' </summary>
    Private Sub HandleFromPageChanged(d As Object, e As EventArgs) Handles II_Od_strony_0.ValueChanged
        If IsInitialized = True Then
            ItemFromPages(ActiveItemIndex) = II_Od_strony_0.Value
            If ItemToPages(ActiveItemIndex) = ItemFromPages(ActiveItemIndex) Then
                ApplyToAllSwitch.Enabled = True
            Else
                ApplyToAllSwitch.Value = False
                ApplyToAllSwitch.Enabled = False
            End If
            Wypelnij_tablice_stron()
            RebuildPreview()
        End If
    End Sub

End Class
End Namespace
